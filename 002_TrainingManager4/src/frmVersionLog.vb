''' <summary>
''' Shows the version log (My.Resources.VersionLog); opened from the About box.
''' </summary>
Public Class frmVersionLog
    Inherits System.Windows.Forms.Form

    Friend txtVersionLog As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.txtVersionLog = New System.Windows.Forms.TextBox()
        Me.txtVersionLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVersionLog.Multiline = True
        Me.txtVersionLog.ReadOnly = True
        Me.txtVersionLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.Controls.Add(Me.txtVersionLog)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    End Sub

    Private Sub frmVersionLog_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SetAlternateFont(Me)
        Me.Text = Language.GetSingleTonInstance.GetDisplayText("000388")
        txtVersionLog.Text = My.Resources.VersionLog
        ' Puts the caret at the start of the log, with no text selected.
        txtVersionLog.Select(0, 0)
    End Sub

End Class
