<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.niNotification = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsMenus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LaunchTrainingManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrNotification = New System.Windows.Forms.Timer(Me.components)
        Me.cmsMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'niNotification
        '
        Me.niNotification.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.niNotification.BalloonTipText = "Training Manager"
        Me.niNotification.BalloonTipTitle = "Training Manager 4"
        Me.niNotification.ContextMenuStrip = Me.cmsMenus
        Me.niNotification.Icon = CType(resources.GetObject("niNotification.Icon"), System.Drawing.Icon)
        Me.niNotification.Text = "Left click to show Notifications, Right click to show Options"
        Me.niNotification.Visible = True
        '
        'cmsMenus
        '
        Me.cmsMenus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LaunchTrainingManagerToolStripMenuItem, Me.CheckNowToolStripMenuItem, Me.EnableToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.cmsMenus.Name = "cmsMenus"
        Me.cmsMenus.Size = New System.Drawing.Size(211, 114)
        '
        'LaunchTrainingManagerToolStripMenuItem
        '
        Me.LaunchTrainingManagerToolStripMenuItem.Name = "LaunchTrainingManagerToolStripMenuItem"
        Me.LaunchTrainingManagerToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.LaunchTrainingManagerToolStripMenuItem.Text = "Launch Training Manager"
        '
        'CheckNowToolStripMenuItem
        '
        Me.CheckNowToolStripMenuItem.Name = "CheckNowToolStripMenuItem"
        Me.CheckNowToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CheckNowToolStripMenuItem.Text = "Check Now"
        '
        'EnableToolStripMenuItem
        '
        Me.EnableToolStripMenuItem.Name = "EnableToolStripMenuItem"
        Me.EnableToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.EnableToolStripMenuItem.Text = "Disable"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'tmrNotification
        '
        Me.tmrNotification.Enabled = True
        Me.tmrNotification.Interval = 600000
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 273)
        Me.Name = "MainForm"
        Me.Opacity = 0.0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Training Manager 4"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.cmsMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents niNotification As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmsMenus As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchTrainingManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tmrNotification As System.Windows.Forms.Timer
    Friend WithEvents CheckNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
