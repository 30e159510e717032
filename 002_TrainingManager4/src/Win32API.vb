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

    Public Shared Sub Undo(ByVal hWnd As IntPtr)
        Dim tb As TextBoxBase = TryCast(GetFrameWorkControl(hWnd), TextBoxBase)
        If tb IsNot Nothing Then tb.Undo()
    End Sub

    ''' <summary>A ComboBox keeps no undo buffer that WinForms exposes, so only a text box can undo.</summary>
    Public Shared Function CanUndo(ByVal hWnd As IntPtr) As Boolean
        Dim tb As TextBoxBase = TryCast(GetFrameWorkControl(hWnd), TextBoxBase)
        Return tb IsNot Nothing AndAlso tb.CanUndo
    End Function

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
            CType(ctrl, ComboBox).SelectedText = ""
        End If
    End Sub

    Public Shared Sub Paste(ByVal hWnd As IntPtr)
        Dim ctrl As Control = GetFrameWorkControl(hWnd)
        If TypeOf ctrl Is TextBoxBase Then
            CType(ctrl, TextBoxBase).Paste()
        ElseIf TypeOf ctrl Is ComboBox AndAlso Clipboard.ContainsText() Then
            CType(ctrl, ComboBox).SelectedText = Clipboard.GetText()
        End If
    End Sub

End Class
