''' <summary>
''' Adds, removes and relabels the custom fields of one view. Each change is written at once, so
''' the dialog returns OK when anything changed and Cancel otherwise.
''' </summary>
Public Class frmCustomization

    Private _viewData As ViewDataBase
    ''' <summary>
    ''' Set by add, remove or rename; FormClosing reads it to report OK however the dialog is
    ''' closed.
    ''' </summary>
    Private _changed As Boolean = False

    ''' <summary>
    ''' Set this before showing the form. It sets the title from the view name and fills the list.
    ''' </summary>
    Public WriteOnly Property ViewData() As ViewDataBase
        Set(ByVal value As ViewDataBase)
            _viewData = value
            ' Appends to the designer title, so setting ViewData twice would give "Title - A - B".
            Me.Text = String.Format("{0} - {1}", Me.Text, _viewData.ViewName)
            LoadFieldsListBox()
        End Set
    End Property

    Private Sub LoadFieldsListBox()
        ' Clearing drops the selection, so after a reload nothing is selected until
        ' btnRename_Click restores the index.
        listBoxFields.Items.Clear()
        For Each fi As FieldInfo In _viewData.GetVisibleViewFields()
            listBoxFields.Items.Add(fi)
        Next
        EnableControls()
    End Sub

    Private ReadOnly Property SelectedField() As FieldInfo
        Get
            ' Nothing when no row is selected, which EnableControls and the SelectedIndexChanged
            ' handler check for.
            Return CType(listBoxFields.SelectedItem, FieldInfo)
        End Get
    End Property

    ''' <summary>
    ''' Only custom fields can be removed or relabelled.
    ''' </summary>
    Private Sub EnableControls()
        ' A built-in field leaves Remove, the label box and Rename disabled. Rename also needs a
        ' label that is not blank after trimming, so "  " leaves it off.
        Dim isCustom As Boolean = Not IsNothing(SelectedField) AndAlso Not SelectedField.BuiltInField
        btnRemove.Enabled = isCustom
        txtFieldLabel.Enabled = isCustom
        btnRename.Enabled = isCustom AndAlso txtFieldLabel.Text.Trim.Length > 0
    End Sub

    Private Sub listBoxFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBoxFields.SelectedIndexChanged
        ' The label box is overwritten only when a row is selected, so an empty selection leaves
        ' the last label text in place.
        If Not IsNothing(SelectedField) Then txtFieldLabel.Text = SelectedField.FieldLabel
        EnableControls()
    End Sub

    Private Sub txtFieldLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldLabel.TextChanged
        EnableControls()
    End Sub

    ''' <summary>
    ''' A Yes/No column starts as No in every existing row.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Using newColumn As New frmNewCustomColumn
            If newColumn.ShowDialog(_viewData) = Windows.Forms.DialogResult.OK Then
                If newColumn.FieldType = Customization.FieldType.YesNo Then
                    _viewData.AddCustomField(newColumn.FieldName.Trim, newColumn.FieldType, 0)
                Else
                    ' The name is trimmed before use, so " Notes " is stored as "Notes".
                    _viewData.AddCustomField(newColumn.FieldName.Trim, newColumn.FieldType)
                End If
                _changed = True
                LoadFieldsListBox()
            End If
        End Using
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' SelectedField is not checked here; EnableControls enables this button only while a
        ' custom field is selected.
        If MsgBox(String.Format("Remove the field '{0}' and all of its data?", SelectedField.FieldLabel), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes by ColumnName, the same key RenameCustomField takes, not by the label the
            ' user sees.
            _viewData.DeleteCustomColumn(SelectedField.ColumnName)
            _changed = True
            LoadFieldsListBox()
        End If
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        ' The index is kept because LoadFieldsListBox clears the list. Restoring it reselects the
        ' renamed field as long as the field order stays the same.
        Dim index As Integer = listBoxFields.SelectedIndex
        _viewData.Customization.RenameCustomField(SelectedField.ColumnName, txtFieldLabel.Text.Trim)
        _changed = True
        LoadFieldsListBox()
        ' Setting SelectedIndex raises SelectedIndexChanged, which refills the label box and
        ' resets the buttons.
        listBoxFields.SelectedIndex = index
    End Sub

    Private Sub frmCustomization_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This only ever sets OK. With no change, the result is left as closing set it.
        If _changed Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmCustomization_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Label and button texts come from the language table by message ID.
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000293")
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000321")
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")
    End Sub

End Class
