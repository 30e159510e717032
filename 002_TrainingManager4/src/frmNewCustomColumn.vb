''' <summary>
''' A modal dialog for defining a new custom field: the user types a field label and picks a type
''' option, and the caller reads the result from FieldName and FieldType. Keystrokes are filtered as
''' they are typed. The OK button is enabled only while the box holds text. On OK the label's raw
''' length and the characters of its trimmed form are checked before the dialog closes with OK.
''' </summary>
Public Class frmNewCustomColumn
    Inherits AddDialog

    Private _view As ViewDataBase

    ''' <summary>
    ''' Stores the passed view in _view, then shows the form modally through the inherited
    ''' parameterless ShowDialog and returns its result.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal view As ViewDataBase) As DialogResult
        _view = view
        Return ShowDialog()
    End Function

#Region "enabling"
    ''' <summary>
    ''' Whitespace-only text still enables OK, but btnOK_Click then rejects it because the trimmed
    ''' name is empty.
    ''' </summary>
    Private Sub EnableControls()
        btnOK.Enabled = Not String.IsNullOrEmpty(txtFieldName.Text)
    End Sub
#End Region

    ''' <summary>
    ''' The raw length is checked first and the trimmed characters second. DialogResult is set to OK
    ''' only when both checks pass; otherwise the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckIfValidSize() = False Then
            MsgBox("Field label must not exceed 50 characters.", MsgBoxStyle.Information, "Label too large")
            Exit Sub
        End If
        If Not ValidateColumnName(txtFieldName.Text.Trim()) Then
            MsgBox("Special characters are not allowed as field name.", MsgBoxStyle.Information, "Special Charecters In Field Name")
            txtFieldName.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also bound to Activated, so the OK button state is correct when the dialog first appears,
    ''' before any typing.
    ''' </summary>
    Private Sub txtFieldName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated, txtFieldName.TextChanged
        EnableControls()
    End Sub

    ''' <summary>
    ''' Returns the untrimmed text, so any leading or trailing spaces accepted by validation remain
    ''' in the value.
    ''' </summary>
    Friend ReadOnly Property FieldName() As String
        Get
            Return txtfieldname.Text
        End Get
    End Property

    ''' <summary>
    ''' The options are tested in a fixed order and the first checked one wins. When none of the
    ''' listed options is checked, including when optionText is, the result is Text.
    ''' </summary>
    Friend ReadOnly Property FieldType() As Customization.FieldType
        Get
            If optionComboBox.Checked Then Return Customization.FieldType.ComboBox
            If optionDate.Checked Then Return Customization.FieldType.DateTime
            If optionMemo.Checked Then Return Customization.FieldType.Memo
            If optionNumeric.Checked Then Return Customization.FieldType.Numeric
            If optionYesNo.Checked Then Return Customization.FieldType.YesNo
            Return Customization.FieldType.Text
        End Get
    End Property

    Private Sub frmNewCustomColumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtfieldname.Focus()
        LoadLanguage()
        'An empty context menu hides the clipboard menu of the Field label text box
        Dim cMenu As New ContextMenu
        txtFieldName.ContextMenu = cMenu
    End Sub

    Friend Sub LoadLanguage()
        Me.DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000329")
        Me.DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000300")
        Me.Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000321")
        Me.Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000322")
        Me.optionText.Text = Language.GetSingleTonInstance().GetDisplayText("000323")
        Me.optionComboBox.Text = Language.GetSingleTonInstance().GetDisplayText("000324")
        Me.optionMemo.Text = Language.GetSingleTonInstance().GetDisplayText("000325")
        Me.optionDate.Text = Language.GetSingleTonInstance().GetDisplayText("000326")
        Me.optionNumeric.Text = Language.GetSingleTonInstance().GetDisplayText("000327")
        Me.btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")
        Me.btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")
    End Sub

#Region "CheckIfValidSize()"
    ''' <summary>
    ''' Measures the untrimmed text, so two spaces plus 49 letters (51 characters) fail even though
    ''' the trimmed name is 49 characters.
    ''' </summary>
    Private Function CheckIfValidSize() As Boolean
        If Me.txtFieldName.Text.Length > 50 Then
            Return False
        End If
        Return True
    End Function
#End Region

#Region "TextBox Key Press Event"

    ''' <summary>
    ''' Setting Handled to True discards the keystroke, so blocked characters never reach the box.
    ''' Text that arrives by other means is not filtered here; ValidateColumnName checks it again on
    ''' OK.
    ''' </summary>
    Private Sub txtWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFieldName.KeyPress
        e.Handled = AlphaNumericValidation(e.KeyChar)
    End Sub
#End Region

#Region "Validates Keys Pressed In Any Text Boxes"
    ''' <summary>
    ''' Returns True for the ASCII punctuation and symbols in the listed ranges. Space (32), hyphen
    ''' (45), colon (58), digits, letters and control keys such as backspace (8) fall outside every
    ''' range and are let through; for example '@' (64) is blocked while '-' passes.
    ''' </summary>
    Private Function AlphaNumericValidation(ByVal keyChar As Char) As Boolean
        Dim handled As Boolean = False
        'Blocks punctuation and symbol keys
        If (keyChar >= ChrW(33) AndAlso keyChar <= ChrW(44)) OrElse _
                  (keyChar >= ChrW(46) AndAlso keyChar <= ChrW(47)) OrElse _
                  (keyChar >= ChrW(59) AndAlso keyChar <= ChrW(64)) OrElse _
                  (keyChar >= ChrW(91) AndAlso keyChar <= ChrW(96)) OrElse _
                  (keyChar >= ChrW(123) AndAlso keyChar <= ChrW(126)) Then
            handled = True
        End If
        Return handled
    End Function
#End Region

#Region " Validation For Special Characters In The Field Name "
    ''' <summary>
    ''' Each character must be a letter A to Z in either case, a digit, a space (32), a hyphen (45)
    ''' or a colon (58). The first other character ends the loop with False; for example
    ''' "Start-Date" passes while "Cost $" fails at '$'.
    ''' </summary>
    Private Function ValidateColumnName(ByVal columnName As String)
        Dim validFound As Boolean = False
        Dim count As Integer
        Dim appStr As String

        For count = 0 To columnName.Length - 1
            appStr = columnName.Substring(count, 1)
            If ((Asc(appStr.ToUpper()) >= 65 And Asc(appStr.ToUpper()) <= 90) OrElse "0123456789".IndexOf(appStr) > -1 OrElse Asc(appStr) = 32 OrElse Asc(appStr) = 45 OrElse Asc(appStr) = 58) Then
                validFound = True
            Else
                validFound = False
                Exit For
            End If
        Next
        ' An empty name never enters the loop and stays False. This line also rejects names made
        ' only of colons and hyphens, such as "-:-", which the loop alone would accept.
        validFound = validFound AndAlso Not String.IsNullOrEmpty(columnName.Replace(":", String.Empty).Replace("-", String.Empty))

        Return validFound
    End Function
#End Region

End Class
