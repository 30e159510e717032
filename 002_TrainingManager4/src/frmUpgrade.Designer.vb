<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpgrade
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpgrade))
        Me.btnBrowseNewDatabase = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNewDatabase = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOriginalDatabase = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnBrowseOldDatabase = New System.Windows.Forms.Button
        Me.lblSelectDB1 = New System.Windows.Forms.Label
        Me.lblSelectDB2 = New System.Windows.Forms.Label
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowseNewDatabase
        '
        Me.btnBrowseNewDatabase.FlatAppearance.BorderSize = 0
        Me.btnBrowseNewDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseNewDatabase.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseNewDatabase.Location = New System.Drawing.Point(435, 165)
        Me.btnBrowseNewDatabase.Name = "btnBrowseNewDatabase"
        Me.btnBrowseNewDatabase.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseNewDatabase.TabIndex = 69
        Me.btnBrowseNewDatabase.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 23)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "New Database:"
        '
        'txtNewDatabase
        '
        Me.txtNewDatabase.Location = New System.Drawing.Point(9, 168)
        Me.txtNewDatabase.Name = "txtNewDatabase"
        Me.txtNewDatabase.ReadOnly = True
        Me.txtNewDatabase.Size = New System.Drawing.Size(413, 20)
        Me.txtNewDatabase.TabIndex = 68
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 227)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(469, 37)
        Me.Panel1.TabIndex = 63
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(389, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 63
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 6)
        Me.ProgressBar1.Maximum = 0
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(272, 23)
        Me.ProgressBar1.Step = 0
        Me.ProgressBar1.TabIndex = 70
        Me.ProgressBar1.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(309, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 23)
        Me.btnOK.TabIndex = 62
        Me.btnOK.Text = "Upgrade"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 23)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Original Database:"
        '
        'txtOriginalDatabase
        '
        Me.txtOriginalDatabase.Location = New System.Drawing.Point(9, 98)
        Me.txtOriginalDatabase.Name = "txtOriginalDatabase"
        Me.txtOriginalDatabase.ReadOnly = True
        Me.txtOriginalDatabase.Size = New System.Drawing.Size(413, 20)
        Me.txtOriginalDatabase.TabIndex = 65
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.CausesValidation = False
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(0, 211)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(469, 16)
        Me.lblMessage.TabIndex = 71
        Me.lblMessage.Text = "Configuring New Database... Please Wait...."
        Me.lblMessage.Visible = False
        '
        'btnBrowseOldDatabase
        '
        Me.btnBrowseOldDatabase.FlatAppearance.BorderSize = 0
        Me.btnBrowseOldDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseOldDatabase.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseOldDatabase.Location = New System.Drawing.Point(435, 95)
        Me.btnBrowseOldDatabase.Name = "btnBrowseOldDatabase"
        Me.btnBrowseOldDatabase.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseOldDatabase.TabIndex = 72
        Me.btnBrowseOldDatabase.UseVisualStyleBackColor = True
        '
        'lblSelectDB1
        '
        Me.lblSelectDB1.AutoSize = True
        Me.lblSelectDB1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblSelectDB1.Location = New System.Drawing.Point(12, 101)
        Me.lblSelectDB1.Name = "lblSelectDB1"
        Me.lblSelectDB1.Size = New System.Drawing.Size(135, 13)
        Me.lblSelectDB1.TabIndex = 74
        Me.lblSelectDB1.Text = "Please select database --->"
        '
        'lblSelectDB2
        '
        Me.lblSelectDB2.AutoSize = True
        Me.lblSelectDB2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblSelectDB2.Location = New System.Drawing.Point(12, 171)
        Me.lblSelectDB2.Name = "lblSelectDB2"
        Me.lblSelectDB2.Size = New System.Drawing.Size(135, 13)
        Me.lblSelectDB2.TabIndex = 75
        Me.lblSelectDB2.Text = "Please select database --->"
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Upgrade Database"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(469, 46)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Upgrade a Training Manager 2 or 3 database to the new required format."
        Me.DialogBoxHeadingControl1.TabIndex = 73
        '
        'frmUpgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(469, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSelectDB2)
        Me.Controls.Add(Me.lblSelectDB1)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Controls.Add(Me.btnBrowseOldDatabase)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnBrowseNewDatabase)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNewDatabase)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOriginalDatabase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpgrade"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBrowseNewDatabase As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNewDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOriginalDatabase As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnBrowseOldDatabase As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As DialogBoxHeadingControl
    Friend WithEvents lblSelectDB1 As System.Windows.Forms.Label
    Friend WithEvents lblSelectDB2 As System.Windows.Forms.Label
End Class
