<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRetrieveNotificationsTime = New System.Windows.Forms.TextBox()
        Me.lblBrowseDB = New System.Windows.Forms.Label()
        Me.btnBrowseDB = New System.Windows.Forms.Button()
        Me.txtBrowseDB = New System.Windows.Forms.TextBox()
        Me.txtTrainingEventScheduledForYDays = New System.Windows.Forms.TextBox()
        Me.lblTrainingEventScheduledForYDays = New System.Windows.Forms.Label()
        Me.txtEmployeeTrainingExpiresInXDays = New System.Windows.Forms.TextBox()
        Me.lblEmployeeTrainingExpiresInXDays = New System.Windows.Forms.Label()
        Me.chkbRunAtStartUp = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEnabled = New System.Windows.Forms.Label()
        Me.btnClearDataBasePath = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DialogBoxHeadingControl1 = New NotifyTrainingManager.DialogBoxHeadingControl()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(153, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 70
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(255, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "day(s)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(255, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "day(s)"
        '
        'txtRetrieveNotificationsTime
        '
        Me.txtRetrieveNotificationsTime.Location = New System.Drawing.Point(209, 24)
        Me.txtRetrieveNotificationsTime.Name = "txtRetrieveNotificationsTime"
        Me.txtRetrieveNotificationsTime.Size = New System.Drawing.Size(30, 20)
        Me.txtRetrieveNotificationsTime.TabIndex = 78
        Me.txtRetrieveNotificationsTime.Text = "15"
        Me.txtRetrieveNotificationsTime.Visible = False
        '
        'lblBrowseDB
        '
        Me.lblBrowseDB.AutoSize = True
        Me.lblBrowseDB.BackColor = System.Drawing.Color.Transparent
        Me.lblBrowseDB.Location = New System.Drawing.Point(5, 114)
        Me.lblBrowseDB.Name = "lblBrowseDB"
        Me.lblBrowseDB.Size = New System.Drawing.Size(119, 13)
        Me.lblBrowseDB.TabIndex = 76
        Me.lblBrowseDB.Text = "Browse Database Path:"
        '
        'btnBrowseDB
        '
        Me.btnBrowseDB.FlatAppearance.BorderSize = 0
        Me.btnBrowseDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseDB.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseDB.Location = New System.Drawing.Point(260, 127)
        Me.btnBrowseDB.Name = "btnBrowseDB"
        Me.btnBrowseDB.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseDB.TabIndex = 75
        Me.btnBrowseDB.UseVisualStyleBackColor = True
        '
        'txtBrowseDB
        '
        Me.txtBrowseDB.Location = New System.Drawing.Point(8, 130)
        Me.txtBrowseDB.Name = "txtBrowseDB"
        Me.txtBrowseDB.ReadOnly = True
        Me.txtBrowseDB.Size = New System.Drawing.Size(246, 20)
        Me.txtBrowseDB.TabIndex = 74
        '
        'txtTrainingEventScheduledForYDays
        '
        Me.txtTrainingEventScheduledForYDays.Location = New System.Drawing.Point(209, 82)
        Me.txtTrainingEventScheduledForYDays.Name = "txtTrainingEventScheduledForYDays"
        Me.txtTrainingEventScheduledForYDays.Size = New System.Drawing.Size(43, 20)
        Me.txtTrainingEventScheduledForYDays.TabIndex = 73
        '
        'lblTrainingEventScheduledForYDays
        '
        Me.lblTrainingEventScheduledForYDays.AutoSize = True
        Me.lblTrainingEventScheduledForYDays.Location = New System.Drawing.Point(5, 85)
        Me.lblTrainingEventScheduledForYDays.Name = "lblTrainingEventScheduledForYDays"
        Me.lblTrainingEventScheduledForYDays.Size = New System.Drawing.Size(142, 13)
        Me.lblTrainingEventScheduledForYDays.TabIndex = 72
        Me.lblTrainingEventScheduledForYDays.Text = "Training event scheduled for"
        '
        'txtEmployeeTrainingExpiresInXDays
        '
        Me.txtEmployeeTrainingExpiresInXDays.Location = New System.Drawing.Point(209, 53)
        Me.txtEmployeeTrainingExpiresInXDays.Name = "txtEmployeeTrainingExpiresInXDays"
        Me.txtEmployeeTrainingExpiresInXDays.Size = New System.Drawing.Size(43, 20)
        Me.txtEmployeeTrainingExpiresInXDays.TabIndex = 71
        '
        'lblEmployeeTrainingExpiresInXDays
        '
        Me.lblEmployeeTrainingExpiresInXDays.AutoSize = True
        Me.lblEmployeeTrainingExpiresInXDays.Location = New System.Drawing.Point(5, 56)
        Me.lblEmployeeTrainingExpiresInXDays.Name = "lblEmployeeTrainingExpiresInXDays"
        Me.lblEmployeeTrainingExpiresInXDays.Size = New System.Drawing.Size(137, 13)
        Me.lblEmployeeTrainingExpiresInXDays.TabIndex = 69
        Me.lblEmployeeTrainingExpiresInXDays.Text = "Employee training expires in"
        '
        'chkbRunAtStartUp
        '
        Me.chkbRunAtStartUp.AutoSize = True
        Me.chkbRunAtStartUp.Location = New System.Drawing.Point(8, 26)
        Me.chkbRunAtStartUp.Name = "chkbRunAtStartUp"
        Me.chkbRunAtStartUp.Size = New System.Drawing.Size(145, 17)
        Me.chkbRunAtStartUp.TabIndex = 68
        Me.chkbRunAtStartUp.Text = "Run on Windows Startup"
        Me.chkbRunAtStartUp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(234, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 82
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblEnabled)
        Me.Panel1.Controls.Add(Me.btnClearDataBasePath)
        Me.Panel1.Controls.Add(Me.chkbRunAtStartUp)
        Me.Panel1.Controls.Add(Me.lblEmployeeTrainingExpiresInXDays)
        Me.Panel1.Controls.Add(Me.txtEmployeeTrainingExpiresInXDays)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblTrainingEventScheduledForYDays)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtTrainingEventScheduledForYDays)
        Me.Panel1.Controls.Add(Me.txtBrowseDB)
        Me.Panel1.Controls.Add(Me.txtRetrieveNotificationsTime)
        Me.Panel1.Controls.Add(Me.btnBrowseDB)
        Me.Panel1.Controls.Add(Me.lblBrowseDB)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(335, 212)
        Me.Panel1.TabIndex = 84
        '
        'lblEnabled
        '
        Me.lblEnabled.AutoSize = True
        Me.lblEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnabled.ForeColor = System.Drawing.Color.Blue
        Me.lblEnabled.Location = New System.Drawing.Point(5, 3)
        Me.lblEnabled.Name = "lblEnabled"
        Me.lblEnabled.Size = New System.Drawing.Size(156, 16)
        Me.lblEnabled.TabIndex = 83
        Me.lblEnabled.Text = "Notifications Enabled"
        '
        'btnClearDataBasePath
        '
        Me.btnClearDataBasePath.FlatAppearance.BorderSize = 0
        Me.btnClearDataBasePath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearDataBasePath.Image = My.Resources.Resources.Delete
        Me.btnClearDataBasePath.Location = New System.Drawing.Point(288, 127)
        Me.btnClearDataBasePath.Name = "btnClearDataBasePath"
        Me.btnClearDataBasePath.Size = New System.Drawing.Size(22, 24)
        Me.btnClearDataBasePath.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.btnClearDataBasePath, "Clear")
        Me.btnClearDataBasePath.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 200)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 40)
        Me.Panel2.TabIndex = 85
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Training Manager Notifications"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(335, 28)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Subheading"
        Me.DialogBoxHeadingControl1.TabIndex = 83
        '
        'Options
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(335, 240)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRetrieveNotificationsTime As System.Windows.Forms.TextBox
    Friend WithEvents lblBrowseDB As System.Windows.Forms.Label
    Friend WithEvents btnBrowseDB As System.Windows.Forms.Button
    Friend WithEvents txtBrowseDB As System.Windows.Forms.TextBox
    Friend WithEvents txtTrainingEventScheduledForYDays As System.Windows.Forms.TextBox
    Friend WithEvents lblTrainingEventScheduledForYDays As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeTrainingExpiresInXDays As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployeeTrainingExpiresInXDays As System.Windows.Forms.Label
    Friend WithEvents chkbRunAtStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As DialogBoxHeadingControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClearDataBasePath As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblEnabled As System.Windows.Forms.Label
End Class
