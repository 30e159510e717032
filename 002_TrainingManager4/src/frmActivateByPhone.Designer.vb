<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivateByPhone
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivateByPhone))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtProductKey = New System.Windows.Forms.TextBox()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.lblProductKey = New System.Windows.Forms.Label()
        Me.lblInfoMessage = New System.Windows.Forms.Label()
        Me.txtActivationCode = New System.Windows.Forms.TextBox()
        Me.lblActivationCode = New System.Windows.Forms.Label()
        Me.lblMachineName = New System.Windows.Forms.Label()
        Me.linkMachineName = New System.Windows.Forms.Label()
        Me.DialogBoxHeadingControl1 = New DialogBoxHeadingControl()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.TrainingManagerIconSmall
        Me.PictureBox1.Location = New System.Drawing.Point(13, 46)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 54)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(10, 229)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(395, 28)
        Me.lblMessage.TabIndex = 17
        Me.lblMessage.Text = "Please wait... validating your key"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(524, 231)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActivate.Location = New System.Drawing.Point(413, 231)
        Me.btnActivate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(100, 28)
        Me.btnActivate.TabIndex = 15
        Me.btnActivate.Text = "Activate"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(162, 142)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(364, 20)
        Me.txtEmail.TabIndex = 12
        '
        'txtProductKey
        '
        Me.txtProductKey.Location = New System.Drawing.Point(162, 114)
        Me.txtProductKey.Margin = New System.Windows.Forms.Padding(4)
        Me.txtProductKey.Name = "txtProductKey"
        Me.txtProductKey.Size = New System.Drawing.Size(364, 20)
        Me.txtProductKey.TabIndex = 10
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmailAddress.Location = New System.Drawing.Point(13, 145)
        Me.lblEmailAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(141, 17)
        Me.lblEmailAddress.TabIndex = 14
        Me.lblEmailAddress.Text = "Email Address:"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProductKey
        '
        Me.lblProductKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductKey.Location = New System.Drawing.Point(13, 115)
        Me.lblProductKey.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProductKey.Name = "lblProductKey"
        Me.lblProductKey.Size = New System.Drawing.Size(141, 17)
        Me.lblProductKey.TabIndex = 13
        Me.lblProductKey.Text = "Product Key:"
        Me.lblProductKey.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInfoMessage
        '
        Me.lblInfoMessage.Location = New System.Drawing.Point(74, 46)
        Me.lblInfoMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInfoMessage.Name = "lblInfoMessage"
        Me.lblInfoMessage.Size = New System.Drawing.Size(559, 54)
        Me.lblInfoMessage.TabIndex = 11
        Me.lblInfoMessage.Text = "Please contact the Talsalix Group technical support department at (555) 010-019" &
    "9 to activate Training Manager."
        Me.lblInfoMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtActivationCode
        '
        Me.txtActivationCode.Location = New System.Drawing.Point(162, 198)
        Me.txtActivationCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtActivationCode.Name = "txtActivationCode"
        Me.txtActivationCode.Size = New System.Drawing.Size(364, 20)
        Me.txtActivationCode.TabIndex = 21
        '
        'lblActivationCode
        '
        Me.lblActivationCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActivationCode.Location = New System.Drawing.Point(13, 201)
        Me.lblActivationCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblActivationCode.Name = "lblActivationCode"
        Me.lblActivationCode.Size = New System.Drawing.Size(141, 17)
        Me.lblActivationCode.TabIndex = 22
        Me.lblActivationCode.Text = "Activation Code:"
        Me.lblActivationCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMachineName
        '
        Me.lblMachineName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMachineName.Location = New System.Drawing.Point(13, 173)
        Me.lblMachineName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMachineName.Name = "lblMachineName"
        Me.lblMachineName.Size = New System.Drawing.Size(141, 13)
        Me.lblMachineName.TabIndex = 23
        Me.lblMachineName.Text = "Machine Name:"
        Me.lblMachineName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'linkMachineName
        '
        Me.linkMachineName.AutoSize = True
        Me.linkMachineName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkMachineName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.linkMachineName.Location = New System.Drawing.Point(159, 173)
        Me.linkMachineName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.linkMachineName.Name = "linkMachineName"
        Me.linkMachineName.Size = New System.Drawing.Size(122, 13)
        Me.linkMachineName.TabIndex = 24
        Me.linkMachineName.Text = "Machine Name Here"
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Activate by Phone"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Margin = New System.Windows.Forms.Padding(5)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(637, 41)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Call us by phone to receive the activation code for your copy of the software."
        Me.DialogBoxHeadingControl1.TabIndex = 20
        '
        'frmActivateByPhone
        '
        Me.AcceptButton = Me.btnActivate
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(637, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.linkMachineName)
        Me.Controls.Add(Me.lblMachineName)
        Me.Controls.Add(Me.txtActivationCode)
        Me.Controls.Add(Me.lblActivationCode)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtProductKey)
        Me.Controls.Add(Me.lblEmailAddress)
        Me.Controls.Add(Me.lblProductKey)
        Me.Controls.Add(Me.lblInfoMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmActivateByPhone"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtProductKey As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblProductKey As System.Windows.Forms.Label
    Friend WithEvents lblInfoMessage As System.Windows.Forms.Label
    Friend WithEvents DialogBoxHeadingControl1 As DialogBoxHeadingControl
    Friend WithEvents txtActivationCode As System.Windows.Forms.TextBox
    Friend WithEvents lblActivationCode As System.Windows.Forms.Label
    Friend WithEvents lblMachineName As System.Windows.Forms.Label
    Friend WithEvents linkMachineName As System.Windows.Forms.Label
End Class
