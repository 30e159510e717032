' Dialog for reordering, resizing and showing or hiding the grid columns of one view, with each
' change written back at once through the ViewDataBase it is given. Setting ViewData does the
' loading: it titles the form, reads the column config DataSet and fills the list box, so list
' index i always matches config row i. ControlWidth must be set before Reset All is used, because
' that handler divides it evenly across the columns. Handlers reload the DataSet through
' RefreshLocalData after a store or a selection change, so the width box, the visible checkbox and
' the owner-drawn item colours read from the stored config.
Imports System.Text.RegularExpressions

Public Class frmConfigureColumns

    Private _viewData As ViewDataBase
    Private _controlWidth As Integer
    Private _colDS As DataSet
    ''' <summary>
    ''' Width last loaded or stored for the selected column. LostFocus compares against it to skip
    ''' unchanged text, and restores it when the box is emptied.
    ''' </summary>
    Private _currentWidth As String = String.Empty
    ''' <summary>
    ''' Visible flag last loaded or stored for the selected column. cbVisible_Click stores only when
    ''' the checkbox differs from it.
    ''' </summary>
    Private _currentVisible As Boolean = False


    ''' <summary>
    ''' Must be set before the form is used, since every handler dereferences _viewData and _colDS,
    ''' which are filled here.
    ''' </summary>
    Public WriteOnly Property ViewData() As ViewDataBase
        Set(ByVal value As ViewDataBase)
            _viewData = value

            Dim formText As String = Language.GetSingleTonInstance().GetDisplayText("000330")
            Me.Text = String.Format(formText, _viewData.ViewName)
            LoadFieldsListBox()
        End Set
    End Property

    Public WriteOnly Property ControlWidth() As Integer
        Set(ByVal value As Integer)
            _controlWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads the config, then adds one label per row by looking up that row's ColumnName in
    ''' GetAllFields, so the list order is the config row order. Setting SelectedIndex to 0 raises
    ''' SelectedIndexChanged, which fills the width and visible controls; this assumes at least one
    ''' row.
    ''' </summary>
    Private Sub LoadFieldsListBox()
        Dim columnDatarow As DataRow

        listBoxFields.Items.Clear()
        RefreshLocalData()

        For Each columnDatarow In _colDS.Tables(0).Rows
            listBoxFields.Items.Add(_viewData.GetAllFields()(CStr(columnDatarow(columnDatarow.Table.Columns("ColumnName").Ordinal))).FieldLabel)
        Next

        listBoxFields.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnMoveFieldUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFieldUp.Click
        Me.Cursor = Cursors.WaitCursor
        MoveColumnIndex(listBoxFields.SelectedIndex, -1)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnMoveFieldDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFieldDown.Click
        Me.Cursor = Cursors.WaitCursor
        MoveColumnIndex(listBoxFields.SelectedIndex, 1)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click
        Dim messageResult As MsgBoxResult
        Dim ConfirmationresetAll As String = Language.GetSingleTonInstance().GetDisplayText("000331")
        messageResult = MsgBox(ConfirmationresetAll, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Reset Grid Layout")
        If messageResult = MsgBoxResult.Yes Then
            ' Shares the control width equally, e.g. 900 with 6 columns gives 150; `/` divides as
            ' floating point and CInt rounds the result.
            _viewData.ResetAllColumnWidth(_viewData.ViewType, CInt(_controlWidth / listBoxFields.Items.Count))
            _viewData.ResetAllColumnOrder(_viewData.ViewType)
            _viewData.ResetAllColumnVisibility(_viewData.ViewType)

            ' Rebuilds the list so order, widths and visibility show the reset values.
            LoadFieldsListBox()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected column with its neighbour in both the stored order and the list;
    ''' Direction is -1 for up and +1 for down, and a move past either end returns with no change.
    ''' Up from index 3 stores 2 for row 3 and 3 for row 2.
    ''' </summary>
    Private Sub MoveColumnIndex(ByVal OriginalIndex As Integer, ByVal Direction As Integer)
        If Direction > 0 Then
            If OriginalIndex = listBoxFields.Items.Count - 1 Then Return
            'If listbox index is 3, first update this field's index, then update the field below it. We want to give it the higher value first
            _viewData.StoreColumnOrder(_viewData.ViewType, _colDS.Tables(0).Rows(OriginalIndex)(_colDS.Tables(0).Columns("ColumnName")), OriginalIndex + Direction)
            _viewData.StoreColumnOrder(_viewData.ViewType, _colDS.Tables(0).Rows(OriginalIndex + 1)(_colDS.Tables(0).Columns("ColumnName")), (OriginalIndex + 1) - Direction)
        Else
            If OriginalIndex = 0 Then Return
            _viewData.StoreColumnOrder(_viewData.ViewType, _colDS.Tables(0).Rows(OriginalIndex)(_colDS.Tables(0).Columns("ColumnName")), OriginalIndex + Direction)
            _viewData.StoreColumnOrder(_viewData.ViewType, _colDS.Tables(0).Rows(OriginalIndex - 1)(_colDS.Tables(0).Columns("ColumnName")), OriginalIndex - 1 - Direction)
        End If

        ' Only the list items are swapped here. The new SelectedIndex below raises
        ' SelectedIndexChanged, which reloads _colDS so its rows line up with the list again.
        Dim tempStorage As Object
        tempStorage = listBoxFields.Items(OriginalIndex)
        listBoxFields.Items.RemoveAt(OriginalIndex)
        listBoxFields.Items.Insert(OriginalIndex + Direction, tempStorage)

        listBoxFields.SelectedIndex = OriginalIndex + Direction
        listBoxFields.Focus()
    End Sub

    ''' <summary>
    ''' Loads the selected row's width and visibility into the controls and records them as the
    ''' baseline that later edits are compared with.
    ''' </summary>
    Private Sub listBoxFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBoxFields.SelectedIndexChanged
        If listBoxFields.SelectedIndex > -1 Then
            RefreshLocalData()
            txtWidth.Text = _colDS.Tables(0).Rows(listBoxFields.SelectedIndex)("Width")
            _currentWidth = txtWidth.Text
            cbVisible.Checked = _colDS.Tables(0).Rows(listBoxFields.SelectedIndex)("Visible")
            _currentVisible = cbVisible.Checked
        End If

        ' Reapplies the recorded flag, so with no selection the checkbox keeps its last value.
        cbVisible.Checked = _currentVisible
    End Sub

    Private Sub txtWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.LostFocus
        ' Nothing is stored if the width box was never filled or still holds the loaded or last stored value.
        If String.IsNullOrEmpty(_currentWidth) OrElse (_currentWidth = txtWidth.Text) Then Return
        ' An emptied box gets the previous width back instead of storing anything.
        If String.IsNullOrEmpty(txtWidth.Text) Then
            txtWidth.Text = _currentWidth
            Return
        End If
        ' Stores the typed width for the selected row's column and makes it the new baseline;
        ' _colDS is reloaded on the next selection change.
        _viewData.StoreColumnWidth(_viewData.ViewType, _colDS.Tables(0).Rows(listBoxFields.SelectedIndex)(_colDS.Tables(0).Columns("ColumnName")), CInt(txtWidth.Text))
        _currentWidth = txtWidth.Text
    End Sub

    Private Sub RefreshLocalData()
        _colDS = _viewData.GetColumnConfig(_viewData.ViewType)
    End Sub

    ''' <summary>
    ''' Counts visible rows in the config as it stood before this click, stopping once more than one
    ''' is found, since only the case of exactly one matters.
    ''' </summary>
    Private Sub cbVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbVisible.Click
        Dim VisibleCount As Integer = 0

        For index As Integer = 0 To _colDS.Tables(0).Rows.Count - 1
            If VisibleCount > 1 Then Exit For
            If CBool(_colDS.Tables(0).Rows(index)("Visible")) Then VisibleCount += 1
        Next

        ' Unchecking the last visible column shows a message and re-checks the box, so at least
        ' one column stays visible.
        If Not cbVisible.Checked AndAlso VisibleCount = 1 Then
            Dim message As String = Language.GetSingleTonInstance().GetDisplayText("000332")
            MsgBox(message, vbInformation)
            cbVisible.Checked = Not cbVisible.Checked
        ElseIf _currentVisible <> cbVisible.Checked Then
            ' Passes the negated checked state for the selected column, records the new baseline
            ' and reloads the config.
            _viewData.ShowHideColumn(_viewData.ViewType, _colDS.Tables(0).Rows(listBoxFields.SelectedIndex)(_colDS.Tables(0).Columns("ColumnName")), Not cbVisible.Checked)
            _currentVisible = cbVisible.Checked
            RefreshLocalData()
        End If

        ' Repaints the list so DrawItem picks up the changed visibility colour.
        Me.listBoxFields.Refresh()
    End Sub

    ''' <summary>
    ''' Puts localised captions on the labels and buttons.
    ''' </summary>
    Private Sub frmConfigureColumns_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000293")
        Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000302")
        cbVisible.Text = Language.GetSingleTonInstance().GetDisplayText("000303")
        btnResetAll.Text = Language.GetSingleTonInstance().GetDisplayText("000304")
        btnMoveFieldUp.Text = Language.GetSingleTonInstance().GetDisplayText("000297")
        btnMoveFieldDown.Text = Language.GetSingleTonInstance().GetDisplayText("000298")
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000299")
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")
    End Sub

    Private Sub txtWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWidth.KeyPress
        Dim textToValidate As TextBox = DirectCast(sender, TextBox)
        ' Setting Handled to True rejects the key.
        e.Handled = CommonBehaviour(sender, e, textToValidate)
    End Sub

    ''' <summary>
    ''' Builds the text the box would hold after this key: the selected text is removed, the key is
    ''' rejected unless it is a digit or backspace, and the character is inserted at the caret. For
    ''' example, "12" with the caret at the end and "3" typed gives "123".
    ''' </summary>
    Public Function CommonBehaviour(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                    ByVal textToValidate As TextBox) As Boolean

        Dim rgx As Regex = Nothing
        Dim textAfterUpdate As String = String.Empty

        If textToValidate.SelectionLength > 0 Then
            textAfterUpdate = textToValidate.Text.Remove(textToValidate.SelectionStart, textToValidate.SelectionLength)
        Else
            textAfterUpdate = textToValidate.Text
        End If

        rgx = New Regex("^[0-9" & ControlChars.Back & "]$")

        If Not rgx.IsMatch(e.KeyChar.ToString()) Then
            Return True
        End If

        textAfterUpdate = textAfterUpdate.Insert(textToValidate.SelectionStart, e.KeyChar.ToString())

        Return NumereicBehaviour(textAfterUpdate, e.KeyChar, textToValidate.MaxLength)
    End Function

    ''' <summary>
    ''' Returns True, meaning reject, when the resulting number is larger than maxDigits. The caller
    ''' passes the box's MaxLength as a numeric limit: with 500, typing "1" after "50" gives 501 and
    ''' is rejected.
    ''' </summary>
    Public Function NumereicBehaviour(ByVal textToValidate As String, _
                                      ByVal typedCharecter As Char, _
                                      ByVal maxDigits As Double) As Boolean
        ' Typed valued is greater than maxDigits
        If Not String.IsNullOrEmpty(textToValidate) AndAlso _
            Not typedCharecter.ToString().Equals(ControlChars.Back) AndAlso Convert.ToDouble(textToValidate) > maxDigits Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Owner-drawn items: hidden columns use red text, visible ones black on white or white on the
    ''' blue highlight when selected. Visibility is read from _colDS by e.Index, which relies on the
    ''' list and the rows being aligned.
    ''' </summary>
    Private Sub listBoxFields_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles listBoxFields.DrawItem

        Dim highlightColor As Color = System.Drawing.Color.FromArgb(51, 153, 255)
        Dim highlightBrush As Brush = New SolidBrush(highlightColor)

        If (e.State And DrawItemState.Selected) <> DrawItemState.Selected Then
            If Not CBool(_colDS.Tables(0).Rows(e.Index)("Visible")) Then
                e.Graphics.FillRectangle(Brushes.White, e.Bounds)
                e.Graphics.DrawString(listBoxFields.GetItemText(listBoxFields.Items(e.Index)), e.Font, _
                                      Brushes.Red, e.Bounds)
            Else
                e.Graphics.FillRectangle(Brushes.White, e.Bounds)
                e.Graphics.DrawString(listBoxFields.GetItemText(listBoxFields.Items(e.Index)), e.Font, _
                                     Brushes.Black, e.Bounds)
            End If
        Else
            If Not CBool(_colDS.Tables(0).Rows(e.Index)("Visible")) Then
                e.Graphics.FillRectangle(highlightBrush, e.Bounds)
                e.Graphics.DrawString(listBoxFields.GetItemText(listBoxFields.Items(e.Index)), e.Font, _
                                      Brushes.Red, e.Bounds)
            Else
                e.Graphics.FillRectangle(highlightBrush, e.Bounds)
                e.Graphics.DrawString(listBoxFields.GetItemText(listBoxFields.Items(e.Index)), e.Font, _
                                      Brushes.White, e.Bounds)
            End If
        End If
        ' Draws the focus rectangle over the custom paint when the item has focus.
        e.DrawFocusRectangle()

    End Sub
End Class
