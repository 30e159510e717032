''' <summary>
''' Lets the user add, rename and delete the keyword options of one field, through a list box bound
''' to a copy of an hgComboBox's keyword table. InitializeDialog must run before any button is used,
''' because it sets the field, the combo and the list's data source that the handlers rely on. Each
''' add, delete or rename edits the bound table in place and then calls CompleteSave. CompleteSave
''' stores the table through the employee keyword store and hands it back to the combo.
''' EnableControls keeps the rename/delete text box in step with the list selection.
''' </summary>
Public Class frmKeywordMaintenance
    Private _fieldInfo As FieldInfo
    Private _hgComboBox As hgComboBox
    ''' <summary>
    ''' Holds the last keyword read from the list selection, and keeps that value when the selection
    ''' becomes empty.
    ''' </summary>
    Private _selectedKeyword As String
    Private _modifiedKeyword As String
    Private _dataHelper As DataHelper

    Public Sub InitializeDialog(ByVal fi As FieldInfo, ByVal hgCombo As hgComboBox)
        _fieldInfo = fi
        _hgComboBox = hgCombo
        Dim selectedText As String
        Dim heading As String = Language.GetSingleTonInstance.GetDisplayText("000445")
        Dim subHeadingText As String = Language.GetSingleTonInstance.GetDisplayText("000446")
        btnAdd.Text = Language.GetSingleTonInstance.GetDisplayText("000514")
        btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000515")
        btnModify.Text = Language.GetSingleTonInstance.GetDisplayText("000516")
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000517")
        lblKeyword.Text = Language.GetSingleTonInstance.GetDisplayText("000523")
        lblNewKeyword.Text = Language.GetSingleTonInstance.GetDisplayText("000524")
        DialogBoxHeadingControl1.HeadingText = String.Format(heading, fi.FieldLabel.Trim)
        DialogBoxHeadingControl1.SubHeadingText = String.Format(subHeadingText, fi.FieldLabel.Trim)
        ' Because the list is bound to a copy, edits reach the combo only when CompleteSave
        ' assigns the table back.
        ListBoxKeywords.DataSource = _hgComboBox.KeywordsTable.Copy
        ListBoxKeywords.DisplayMember = "OptionValue"
        selectedText = _hgComboBox.ComboBox1.Text
        ' FindStringExact ignores case, so combo text "Red" is not offered as a new keyword when
        ' "red" is already listed.
        If Not String.IsNullOrEmpty(selectedText) AndAlso _
         ListBoxKeywords.FindStringExact(selectedText) = -1 Then
            txtNewKeyword.Text = selectedText
        End If

    End Sub
    Public Property SelectedKeyword As String
        Get
            Return _selectedKeyword
        End Get
        Set(value As String)
            _selectedKeyword = value
        End Set
    End Property
    Public Property ModifiedKeyword As String
        Get
            Return _modifiedKeyword
        End Get
        Set(value As String)
            _modifiedKeyword = value
        End Set
    End Property
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the selected row's OptionValue into the rename/delete box. With no selection the
    ''' previous keyword stays, so the box can show a keyword that is no longer in the list.
    ''' </summary>
    Private Sub EnableControls()
        Dim rowView As DataRowView

        rowView = CType(ListBoxKeywords.SelectedItem, DataRowView)
        If Not IsNothing(rowView) Then
            _selectedKeyword = rowView.Row("OptionValue").ToString
        End If
        txtModifyDelete.Text = _selectedKeyword


    End Sub

    Private Sub ListBoxKeywords_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBoxKeywords.KeyUp
        If e.KeyCode = Keys.Delete Then
            DeleteSelectedItem()
        End If
    End Sub

    Private Sub ListBoxKeywords_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxKeywords.SelectedIndexChanged
        EnableControls()
    End Sub


    Private Sub frmKeywordMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnableControls()
        txtNewKeyword.Focus()
    End Sub

    ''' <summary>
    ''' A No answer changes nothing and saves nothing.
    ''' </summary>
    Private Sub DeleteSelectedItem()
        Dim rowView As DataRowView
        If MsgBox(Language.GetSingleTonInstance.GetDisplayText("000513"), _
                           MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            rowView = CType(ListBoxKeywords.SelectedItem, DataRowView)
            If Not IsNothing(rowView) Then
                rowView.Delete()
            End If
            ' Saves even when no row was selected, which writes the table unchanged.
            CompleteSave()
            EnableControls()
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim dr As DataRow
        Dim dt As DataTable
        Dim text As String

        text = txtNewKeyword.Text.Trim
        If String.IsNullOrEmpty(text) Then
            Return
        End If
        ' The duplicate check ignores case: adding "Blue" when "blue" exists shows the duplicate
        ' message instead.
        If ListBoxKeywords.FindStringExact(text) = -1 Then
            dt = CType(ListBoxKeywords.DataSource, DataTable)
            dr = dt.NewRow
            dr("FieldID") = _fieldInfo.FieldID
            dr("OptionValue") = text
            dt.Rows.Add(dr)
            EnableControls()
            txtNewKeyword.Text = String.Empty
            txtNewKeyword.Focus()
        Else
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000462"))
        End If
        ' Runs on both branches, so a rejected duplicate still saves the current table.
        CompleteSave()
    End Sub

    ''' <summary>
    ''' Any exception is shown in a message box and goes no further. When the save throws, the
    ''' assignment is skipped and the combo keeps its previous table.
    ''' </summary>
    Private Sub CompleteSave()
        Dim dt As DataTable
        Try
            dt = CType(ListBoxKeywords.DataSource, DataTable)
            MyGlobals.Employee.Keywords.SaveChanges(dt)
            _hgComboBox.KeywordsTable = dt
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSelectedItem()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ModifySelectedItem()
    End Sub

    ''' <summary>
    ''' Renames by deleting the selected row and adding a new row with the trimmed text, then saving
    ''' once.
    ''' </summary>
    Private Sub ModifySelectedItem()
        Dim dr As DataRow
        Dim dt As DataTable
        Dim rowView As DataRowView
        Dim text As String

        _modifiedKeyword = txtModifyDelete.Text.Trim
        If String.IsNullOrEmpty(_modifiedKeyword) Then
            EnableControls()
            Return
        End If
        Dim found As Integer = ListBoxKeywords.FindStringExact(_modifiedKeyword)
        ' A match at the selected index is the keyword being renamed, so changing only its case,
        ' such as "blue" to "Blue", is allowed.
        If found <> -1 AndAlso found <> ListBoxKeywords.SelectedIndex Then
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000462"))
            Return
        End If
        rowView = CType(ListBoxKeywords.SelectedItem, DataRowView)
        If Not IsNothing(rowView) Then
            ' Deleting a row added since the last accept removes it outright, while a loaded row
            ' is only marked Deleted.
            rowView.Delete()
        End If
        text = ModifiedKeyword
        If String.IsNullOrEmpty(text) Then
            Return
        End If
        ' The deleted row drops out of the bound view, so this check normally passes.
        ' ModifiedKeyword returns the same trimmed text checked above.
        If ListBoxKeywords.FindStringExact(text) = -1 Then
            dt = CType(ListBoxKeywords.DataSource, DataTable)
            dr = dt.NewRow
            dr("FieldID") = _fieldInfo.FieldID
            dr("OptionValue") = text
            dt.Rows.Add(dr)
            txtNewKeyword.Text = String.Empty
            txtNewKeyword.Focus()
        End If
        EnableControls()
        CompleteSave()
    End Sub

  
End Class
