''' <summary>
''' Base form of the add and edit dialogs: white, fixed size, centred on its owner, with no
''' minimize or maximize box and no taskbar button. Each dialog declares its own heading and
''' buttons.
''' </summary>
Public Class AddDialog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.BackColor = Color.White
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyGlobals.SetAlternateFont(Me)
        MyBase.OnLoad(e)
    End Sub

End Class
