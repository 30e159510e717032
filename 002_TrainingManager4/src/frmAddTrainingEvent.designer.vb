<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTrainingEvent
    Inherits Training_Manager_4.AddDialog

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
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.comboTrainings = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelOkCancel = New System.Windows.Forms.Panel()
        Me.lblNameWarning = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTrainingEventName = New System.Windows.Forms.TextBox()
        Me.DateTimePickerTrainingEventDate = New System.Windows.Forms.DateTimePicker()
        Me.txtTrainingEventNotes = New System.Windows.Forms.TextBox()
        Me.panelOkCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Create New Training Event"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(411, 46)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Please specify options to describe the training event"
        Me.DialogBoxHeadingControl1.TabIndex = 1
        '
        'comboTrainings
        '
        Me.comboTrainings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTrainings.FormattingEnabled = True
        Me.comboTrainings.Location = New System.Drawing.Point(108, 58)
        Me.comboTrainings.Name = "comboTrainings"
        Me.comboTrainings.Size = New System.Drawing.Size(268, 21)
        Me.comboTrainings.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Training Name"
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.lblNameWarning)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(0, 245)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(411, 31)
        Me.panelOkCancel.TabIndex = 11
        '
        'lblNameWarning
        '
        Me.lblNameWarning.AutoSize = True
        Me.lblNameWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameWarning.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNameWarning.Location = New System.Drawing.Point(106, 9)
        Me.lblNameWarning.Name = "lblNameWarning"
        Me.lblNameWarning.Size = New System.Drawing.Size(104, 12)
        Me.lblNameWarning.TabIndex = 6
        Me.lblNameWarning.Text = "Event Name is required."
        Me.lblNameWarning.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(333, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(252, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Event Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Scheduled Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Notes"
        '
        'txtTrainingEventName
        '
        Me.txtTrainingEventName.Location = New System.Drawing.Point(108, 112)
        Me.txtTrainingEventName.MaxLength = 50
        Me.txtTrainingEventName.Name = "txtTrainingEventName"
        Me.txtTrainingEventName.Size = New System.Drawing.Size(268, 20)
        Me.txtTrainingEventName.TabIndex = 2
        '
        'DateTimePickerTrainingEventDate
        '
        Me.DateTimePickerTrainingEventDate.Location = New System.Drawing.Point(108, 85)
        Me.DateTimePickerTrainingEventDate.Name = "DateTimePickerTrainingEventDate"
        Me.DateTimePickerTrainingEventDate.Size = New System.Drawing.Size(268, 20)
        Me.DateTimePickerTrainingEventDate.TabIndex = 1
        '
        'txtTrainingEventNotes
        '
        Me.txtTrainingEventNotes.Location = New System.Drawing.Point(108, 142)
        Me.txtTrainingEventNotes.Multiline = True
        Me.txtTrainingEventNotes.Name = "txtTrainingEventNotes"
        Me.txtTrainingEventNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTrainingEventNotes.Size = New System.Drawing.Size(268, 82)
        Me.txtTrainingEventNotes.TabIndex = 3
        '
        'frmAddTrainingEvent
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(411, 276)
        Me.Controls.Add(Me.txtTrainingEventNotes)
        Me.Controls.Add(Me.DateTimePickerTrainingEventDate)
        Me.Controls.Add(Me.txtTrainingEventName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboTrainings)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Name = "frmAddTrainingEvent"
        Me.panelOkCancel.ResumeLayout(False)
        Me.panelOkCancel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents comboTrainings As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTrainingEventName As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePickerTrainingEventDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTrainingEventNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblNameWarning As System.Windows.Forms.Label
End Class
