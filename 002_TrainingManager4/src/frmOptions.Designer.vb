<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnBrowseAttachments = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAttachmentsPath = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbToolTips = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnBrowseReports = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReportsPath = New System.Windows.Forms.TextBox()
        Me.btnClearAttachmentsPath = New System.Windows.Forms.Button()
        Me.btnClearReportsPath = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClearLogoPath = New System.Windows.Forms.Button()
        Me.btnBrowseLogoPath = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSMTPServer = New System.Windows.Forms.TextBox()
        Me.txtEmailFromAddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLogoPath = New System.Windows.Forms.Label()
        Me.txtLogoPath = New System.Windows.Forms.TextBox()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.lblReportLogoWarningMessage = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowseAttachments
        '
        Me.btnBrowseAttachments.FlatAppearance.BorderSize = 0
        Me.btnBrowseAttachments.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseAttachments.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseAttachments.Location = New System.Drawing.Point(366, 112)
        Me.btnBrowseAttachments.Name = "btnBrowseAttachments"
        Me.btnBrowseAttachments.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseAttachments.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.btnBrowseAttachments, "Specify custom attachments path")
        Me.btnBrowseAttachments.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Attachments path:"
        '
        'txtAttachmentsPath
        '
        Me.txtAttachmentsPath.Location = New System.Drawing.Point(10, 113)
        Me.txtAttachmentsPath.Name = "txtAttachmentsPath"
        Me.txtAttachmentsPath.ReadOnly = True
        Me.txtAttachmentsPath.Size = New System.Drawing.Size(350, 20)
        Me.txtAttachmentsPath.TabIndex = 56
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbToolTips)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 353)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 37)
        Me.Panel1.TabIndex = 51
        '
        'cbToolTips
        '
        Me.cbToolTips.Location = New System.Drawing.Point(6, -5)
        Me.cbToolTips.Name = "cbToolTips"
        Me.cbToolTips.Size = New System.Drawing.Size(179, 47)
        Me.cbToolTips.TabIndex = 66
        Me.cbToolTips.Text = "Enable tooltips on filters (requires program restart)"
        Me.cbToolTips.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(370, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 63
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(288, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 23)
        Me.btnOK.TabIndex = 62
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnBrowseReports
        '
        Me.btnBrowseReports.FlatAppearance.BorderSize = 0
        Me.btnBrowseReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseReports.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseReports.Location = New System.Drawing.Point(366, 161)
        Me.btnBrowseReports.Name = "btnBrowseReports"
        Me.btnBrowseReports.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseReports.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.btnBrowseReports, "Specify path for custom reports")
        Me.btnBrowseReports.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(10, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Reports path:"
        '
        'txtReportsPath
        '
        Me.txtReportsPath.Location = New System.Drawing.Point(10, 160)
        Me.txtReportsPath.Name = "txtReportsPath"
        Me.txtReportsPath.ReadOnly = True
        Me.txtReportsPath.Size = New System.Drawing.Size(350, 20)
        Me.txtReportsPath.TabIndex = 61
        '
        'btnClearAttachmentsPath
        '
        Me.btnClearAttachmentsPath.FlatAppearance.BorderSize = 0
        Me.btnClearAttachmentsPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearAttachmentsPath.Image = My.Resources.Resources.Delete
        Me.btnClearAttachmentsPath.Location = New System.Drawing.Point(388, 112)
        Me.btnClearAttachmentsPath.Name = "btnClearAttachmentsPath"
        Me.btnClearAttachmentsPath.Size = New System.Drawing.Size(22, 24)
        Me.btnClearAttachmentsPath.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.btnClearAttachmentsPath, "Reset to default")
        Me.btnClearAttachmentsPath.UseVisualStyleBackColor = True
        '
        'btnClearReportsPath
        '
        Me.btnClearReportsPath.FlatAppearance.BorderSize = 0
        Me.btnClearReportsPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearReportsPath.Image = My.Resources.Resources.Delete
        Me.btnClearReportsPath.Location = New System.Drawing.Point(388, 161)
        Me.btnClearReportsPath.Name = "btnClearReportsPath"
        Me.btnClearReportsPath.Size = New System.Drawing.Size(22, 24)
        Me.btnClearReportsPath.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.btnClearReportsPath, "Clear")
        Me.btnClearReportsPath.UseVisualStyleBackColor = True
        '
        'btnClearLogoPath
        '
        Me.btnClearLogoPath.FlatAppearance.BorderSize = 0
        Me.btnClearLogoPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearLogoPath.Image = My.Resources.Resources.Delete
        Me.btnClearLogoPath.Location = New System.Drawing.Point(388, 321)
        Me.btnClearLogoPath.Name = "btnClearLogoPath"
        Me.btnClearLogoPath.Size = New System.Drawing.Size(22, 24)
        Me.btnClearLogoPath.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.btnClearLogoPath, "Clear")
        Me.btnClearLogoPath.UseVisualStyleBackColor = True
        '
        'btnBrowseLogoPath
        '
        Me.btnBrowseLogoPath.FlatAppearance.BorderSize = 0
        Me.btnBrowseLogoPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseLogoPath.Image = My.Resources.Resources.DatabaseOpen
        Me.btnBrowseLogoPath.Location = New System.Drawing.Point(366, 321)
        Me.btnBrowseLogoPath.Name = "btnBrowseLogoPath"
        Me.btnBrowseLogoPath.Size = New System.Drawing.Size(22, 24)
        Me.btnBrowseLogoPath.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.btnBrowseLogoPath, "Specify custom attachments path")
        Me.btnBrowseLogoPath.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(10, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "SMTP Server:"
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.Location = New System.Drawing.Point(10, 207)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(350, 20)
        Me.txtSMTPServer.TabIndex = 67
        '
        'txtEmailFromAddress
        '
        Me.txtEmailFromAddress.Location = New System.Drawing.Point(10, 254)
        Me.txtEmailFromAddress.Name = "txtEmailFromAddress"
        Me.txtEmailFromAddress.Size = New System.Drawing.Size(350, 20)
        Me.txtEmailFromAddress.TabIndex = 69
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(10, 234)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Email From Address:"
        '
        'lblLogoPath
        '
        Me.lblLogoPath.AutoSize = True
        Me.lblLogoPath.BackColor = System.Drawing.Color.Transparent
        Me.lblLogoPath.Location = New System.Drawing.Point(10, 288)
        Me.lblLogoPath.Name = "lblLogoPath"
        Me.lblLogoPath.Size = New System.Drawing.Size(94, 13)
        Me.lblLogoPath.TabIndex = 70
        Me.lblLogoPath.Text = "Reports logo path:"
        '
        'txtLogoPath
        '
        Me.txtLogoPath.Location = New System.Drawing.Point(10, 322)
        Me.txtLogoPath.Name = "txtLogoPath"
        Me.txtLogoPath.ReadOnly = True
        Me.txtLogoPath.Size = New System.Drawing.Size(350, 20)
        Me.txtLogoPath.TabIndex = 71
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Options"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(4, 4)
        Me.DialogBoxHeadingControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(450, 69)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Attachments are stored in your Documents folder but can be placed on a shared netw" & _
    "ork drive. Custom reports can be placed into a folder to replace the ones which " & _
    "are built in."
        Me.DialogBoxHeadingControl1.TabIndex = 65
        '
        'lblReportLogoWarningMessage
        '
        Me.lblReportLogoWarningMessage.AutoSize = True
        Me.lblReportLogoWarningMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblReportLogoWarningMessage.ForeColor = System.Drawing.Color.DimGray
        Me.lblReportLogoWarningMessage.Location = New System.Drawing.Point(11, 306)
        Me.lblReportLogoWarningMessage.Name = "lblReportLogoWarningMessage"
        Me.lblReportLogoWarningMessage.Size = New System.Drawing.Size(302, 13)
        Me.lblReportLogoWarningMessage.TabIndex = 74
        Me.lblReportLogoWarningMessage.Text = "Your logo will be re-sized to the following dimensions: 200 x 80."
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(458, 394)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblReportLogoWarningMessage)
        Me.Controls.Add(Me.btnClearLogoPath)
        Me.Controls.Add(Me.btnBrowseLogoPath)
        Me.Controls.Add(Me.lblLogoPath)
        Me.Controls.Add(Me.txtLogoPath)
        Me.Controls.Add(Me.txtEmailFromAddress)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSMTPServer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Controls.Add(Me.btnClearReportsPath)
        Me.Controls.Add(Me.btnClearAttachmentsPath)
        Me.Controls.Add(Me.btnBrowseReports)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtReportsPath)
        Me.Controls.Add(Me.btnBrowseAttachments)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAttachmentsPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBrowseAttachments As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAttachmentsPath As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnBrowseReports As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReportsPath As System.Windows.Forms.TextBox
    Friend WithEvents btnClearAttachmentsPath As System.Windows.Forms.Button
    Friend WithEvents btnClearReportsPath As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cbToolTips As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClearLogoPath As System.Windows.Forms.Button
    Friend WithEvents btnBrowseLogoPath As System.Windows.Forms.Button
    Friend WithEvents lblLogoPath As System.Windows.Forms.Label
    Friend WithEvents txtLogoPath As System.Windows.Forms.TextBox
    Friend WithEvents lblReportLogoWarningMessage As System.Windows.Forms.Label

End Class
