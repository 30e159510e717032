''' <summary>
''' Edit menu helper: finds the focused control and undoes, cuts, copies or pastes in it, through
''' WinForms alone (a window handle stands for its control).
''' </summary>
Public Class Win32API

    Public Shared Function GetFocus() As IntPtr
        Dim ctrl As Control = Form.ActiveForm
        If ctrl Is Nothing Then ctrl = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.ContainsFocus)
        Do While TypeOf ctrl Is ContainerControl AndAlso CType(ctrl, ContainerControl).ActiveControl IsNot Nothing
            ctrl = CType(ctrl, ContainerControl).ActiveControl
        Loop
        If ctrl Is Nothing Then Return IntPtr.Zero
        Return ctrl.Handle
    End Function

    Public Shared Function GetFrameWorkControl(ByVal hWnd As IntPtr) As Control
        Return Control.FromChildHandle(hWnd)
    End Function

    ''' <summary>A ComboBox keeps no undo buffer that WinForms exposes, so its text before and after the last Cut or
    ''' Paste is kept here; Undo restores it while the combo still shows the edited text.</summary>
    Private Shared _undoCombo As ComboBox, _undoText As String, _editedText As String

    Public Shared Sub Undo(ByVal hWnd As IntPtr)
        Dim tb As TextBoxBase = TryCast(GetFrameWorkControl(hWnd), TextBoxBase)
        If tb IsNot Nothing Then tb.Undo()
        If tb Is Nothing AndAlso CanUndo(hWnd) Then _undoCombo.Text = _undoText : _undoCombo = Nothing
    End Sub

    Public Shared Function CanUndo(ByVal hWnd As IntPtr) As Boolean
        Dim tb As TextBoxBase = TryCast(GetFrameWorkControl(hWnd), TextBoxBase)
        If _undoCombo IsNot Nothing AndAlso _undoCombo Is GetFrameWorkControl(hWnd) Then Return _undoCombo.Text = _editedText
        Return tb IsNot Nothing AndAlso tb.CanUndo
    End Function

    Private Shared Sub ReplaceSelection(ByVal cb As ComboBox, ByVal text As String)
        _undoCombo = cb
        _undoText = cb.Text
        cb.SelectedText = text
        _editedText = cb.Text
    End Sub

    Public Shared Sub Copy(ByVal hWnd As IntPtr)
        Dim ctrl As Control = GetFrameWorkControl(hWnd)
        If TypeOf ctrl Is TextBoxBase Then
            CType(ctrl, TextBoxBase).Copy()
        ElseIf TypeOf ctrl Is ComboBox AndAlso CType(ctrl, ComboBox).SelectionLength > 0 Then
            Clipboard.SetText(CType(ctrl, ComboBox).SelectedText)
        End If
    End Sub

    Public Shared Sub Cut(ByVal hWnd As IntPtr)
        Dim ctrl As Control = GetFrameWorkControl(hWnd)
        If TypeOf ctrl Is TextBoxBase Then
            CType(ctrl, TextBoxBase).Cut()
        ElseIf TypeOf ctrl Is ComboBox AndAlso CType(ctrl, ComboBox).SelectionLength > 0 Then
            Copy(hWnd)
            ReplaceSelection(CType(ctrl, ComboBox), "")
        End If
    End Sub

    Public Shared Sub Paste(ByVal hWnd As IntPtr)
        Dim ctrl As Control = GetFrameWorkControl(hWnd)
        If TypeOf ctrl Is TextBoxBase Then
            CType(ctrl, TextBoxBase).Paste()
        ElseIf TypeOf ctrl Is ComboBox AndAlso Clipboard.ContainsText() Then
            ReplaceSelection(CType(ctrl, ComboBox), Clipboard.GetText())
        End If
    End Sub

End Class
