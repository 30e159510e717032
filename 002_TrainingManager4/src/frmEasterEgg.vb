''' <summary>
''' The About box's hidden page. The video it played (My.Resources.eggVideo) needs a Flash player,
''' so it shows the team picture instead.
''' </summary>
Public Class frmEasterEgg
    Inherits System.Windows.Forms.Form

    Friend PictureBox1 As System.Windows.Forms.PictureBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.TM3Team
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.PictureBox1)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Training Manager"
    End Sub

End Class
