<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailAttendees
    Inherits AddDialog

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
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl
        Me.lblTrainingName = New System.Windows.Forms.Label
        Me.panelOkCancel = New System.Windows.Forms.Panel
        Me.btnAlternateEmail = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblTrainingEventName = New System.Windows.Forms.Label
        Me.lblTrainingEventDate = New System.Windows.Forms.Label
        Me.lblTrainingEventNotes = New System.Windows.Forms.Label
        Me.txtTrainingEventName = New System.Windows.Forms.TextBox
        Me.txtTrainingEventNotes = New System.Windows.Forms.TextBox
        Me.txtTrainingName = New System.Windows.Forms.TextBox
        Me.txtTrainingEventDate = New System.Windows.Forms.TextBox
        Me.txtTrainingEventLocation = New System.Windows.Forms.TextBox
        Me.lblTrainingEventLocation = New System.Windows.Forms.Label
        Me.lblValidRecipients = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.panelOkCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Email Attendees"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(483, 46)
        Me.DialogBoxHeadingControl1.SubHeadingText = "You can modify any of the information before sending the email."
        Me.DialogBoxHeadingControl1.TabIndex = 1
        '
        'lblTrainingName
        '
        Me.lblTrainingName.AutoSize = True
        Me.lblTrainingName.Location = New System.Drawing.Point(12, 61)
        Me.lblTrainingName.Name = "lblTrainingName"
        Me.lblTrainingName.Size = New System.Drawing.Size(70, 13)
        Me.lblTrainingName.TabIndex = 3
        Me.lblTrainingName.Text = "Training Nam"
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.btnAlternateEmail)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(0, 287)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(483, 31)
        Me.panelOkCancel.TabIndex = 11
        '
        'btnAlternateEmail
        '
        Me.btnAlternateEmail.Location = New System.Drawing.Point(12, 3)
        Me.btnAlternateEmail.Name = "btnAlternateEmail"
        Me.btnAlternateEmail.Size = New System.Drawing.Size(142, 23)
        Me.btnAlternateEmail.TabIndex = 7
        Me.btnAlternateEmail.Text = "Use default email program"
        Me.btnAlternateEmail.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(405, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(324, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblTrainingEventName
        '
        Me.lblTrainingEventName.AutoSize = True
        Me.lblTrainingEventName.Location = New System.Drawing.Point(12, 87)
        Me.lblTrainingEventName.Name = "lblTrainingEventName"
        Me.lblTrainingEventName.Size = New System.Drawing.Size(35, 13)
        Me.lblTrainingEventName.TabIndex = 12
        Me.lblTrainingEventName.Text = "Name"
        '
        'lblTrainingEventDate
        '
        Me.lblTrainingEventDate.AutoSize = True
        Me.lblTrainingEventDate.Location = New System.Drawing.Point(12, 139)
        Me.lblTrainingEventDate.Name = "lblTrainingEventDate"
        Me.lblTrainingEventDate.Size = New System.Drawing.Size(102, 13)
        Me.lblTrainingEventDate.TabIndex = 13
        Me.lblTrainingEventDate.Text = "Training Event Date"
        '
        'lblTrainingEventNotes
        '
        Me.lblTrainingEventNotes.AutoSize = True
        Me.lblTrainingEventNotes.Location = New System.Drawing.Point(12, 165)
        Me.lblTrainingEventNotes.Name = "lblTrainingEventNotes"
        Me.lblTrainingEventNotes.Size = New System.Drawing.Size(35, 13)
        Me.lblTrainingEventNotes.TabIndex = 14
        Me.lblTrainingEventNotes.Text = "Notes"
        '
        'txtTrainingEventName
        '
        Me.txtTrainingEventName.Location = New System.Drawing.Point(191, 84)
        Me.txtTrainingEventName.MaxLength = 50
        Me.txtTrainingEventName.Name = "txtTrainingEventName"
        Me.txtTrainingEventName.Size = New System.Drawing.Size(268, 20)
        Me.txtTrainingEventName.TabIndex = 1
        '
        'txtTrainingEventNotes
        '
        Me.txtTrainingEventNotes.AcceptsReturn = True
        Me.txtTrainingEventNotes.Location = New System.Drawing.Point(191, 162)
        Me.txtTrainingEventNotes.Multiline = True
        Me.txtTrainingEventNotes.Name = "txtTrainingEventNotes"
        Me.txtTrainingEventNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTrainingEventNotes.Size = New System.Drawing.Size(268, 82)
        Me.txtTrainingEventNotes.TabIndex = 4
        '
        'txtTrainingName
        '
        Me.txtTrainingName.Location = New System.Drawing.Point(191, 58)
        Me.txtTrainingName.MaxLength = 50
        Me.txtTrainingName.Name = "txtTrainingName"
        Me.txtTrainingName.Size = New System.Drawing.Size(268, 20)
        Me.txtTrainingName.TabIndex = 0
        '
        'txtTrainingEventDate
        '
        Me.txtTrainingEventDate.Location = New System.Drawing.Point(191, 136)
        Me.txtTrainingEventDate.MaxLength = 50
        Me.txtTrainingEventDate.Name = "txtTrainingEventDate"
        Me.txtTrainingEventDate.Size = New System.Drawing.Size(268, 20)
        Me.txtTrainingEventDate.TabIndex = 3
        '
        'txtTrainingEventLocation
        '
        Me.txtTrainingEventLocation.Location = New System.Drawing.Point(191, 110)
        Me.txtTrainingEventLocation.MaxLength = 50
        Me.txtTrainingEventLocation.Name = "txtTrainingEventLocation"
        Me.txtTrainingEventLocation.Size = New System.Drawing.Size(268, 20)
        Me.txtTrainingEventLocation.TabIndex = 2
        '
        'lblTrainingEventLocation
        '
        Me.lblTrainingEventLocation.AutoSize = True
        Me.lblTrainingEventLocation.Location = New System.Drawing.Point(12, 113)
        Me.lblTrainingEventLocation.Name = "lblTrainingEventLocation"
        Me.lblTrainingEventLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblTrainingEventLocation.TabIndex = 18
        Me.lblTrainingEventLocation.Text = "Location"
        '
        'lblValidRecipients
        '
        Me.lblValidRecipients.AutoSize = True
        Me.lblValidRecipients.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblValidRecipients.Location = New System.Drawing.Point(34, 265)
        Me.lblValidRecipients.Name = "lblValidRecipients"
        Me.lblValidRecipients.Size = New System.Drawing.Size(92, 13)
        Me.lblValidRecipients.TabIndex = 19
        Me.lblValidRecipients.Text = "0 valid recipient(s)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 249)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "This message includes:"
        '
        'frmEmailAttendees
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(483, 318)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblValidRecipients)
        Me.Controls.Add(Me.txtTrainingEventLocation)
        Me.Controls.Add(Me.lblTrainingEventLocation)
        Me.Controls.Add(Me.txtTrainingEventDate)
        Me.Controls.Add(Me.txtTrainingName)
        Me.Controls.Add(Me.txtTrainingEventNotes)
        Me.Controls.Add(Me.txtTrainingEventName)
        Me.Controls.Add(Me.lblTrainingEventNotes)
        Me.Controls.Add(Me.lblTrainingEventDate)
        Me.Controls.Add(Me.lblTrainingEventName)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Controls.Add(Me.lblTrainingName)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Name = "frmEmailAttendees"
        Me.panelOkCancel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents lblTrainingName As System.Windows.Forms.Label
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblTrainingEventName As System.Windows.Forms.Label
    Friend WithEvents lblTrainingEventDate As System.Windows.Forms.Label
    Friend WithEvents lblTrainingEventNotes As System.Windows.Forms.Label
    Friend WithEvents txtTrainingEventName As System.Windows.Forms.TextBox
    Friend WithEvents txtTrainingEventNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtTrainingName As System.Windows.Forms.TextBox
    Friend WithEvents txtTrainingEventDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTrainingEventLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblTrainingEventLocation As System.Windows.Forms.Label
    Friend WithEvents lblValidRecipients As System.Windows.Forms.Label
    Friend WithEvents btnAlternateEmail As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
