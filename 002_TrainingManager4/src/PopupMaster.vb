''' <summary>
''' Base form of the small popups: a heading band at the top, a body panel for the content and a
''' footer holding OK and Cancel.
''' </summary>
Public Class PopupMaster
    Inherits System.Windows.Forms.Form

    Friend WithEvents dbhcHeader As New DialogBoxHeadingControl With {.Dock = DockStyle.Top, .Size = New Size(318, 46)}
    Friend WithEvents pnlBody As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White}
    Friend WithEvents pnlFooter As New Panel With {.Dock = DockStyle.Bottom, .Size = New Size(318, 34)}
    Friend WithEvents btnOk As New Button With {.Text = "OK", .Location = New Point(236, 3), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(155, 3), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        pnlFooter.Controls.Add(btnCancel)
        pnlFooter.Controls.Add(btnOk)
        Me.Controls.Add(pnlBody)
        Me.Controls.Add(pnlFooter)
        Me.Controls.Add(dbhcHeader)
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(318, 125)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

End Class
