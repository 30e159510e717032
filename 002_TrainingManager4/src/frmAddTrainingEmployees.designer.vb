<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTrainingEmployees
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
        Me.components = New System.ComponentModel.Container()
        Me.panelOkCancel = New System.Windows.Forms.Panel()
        Me.cbToggleAll = New System.Windows.Forms.CheckBox()
        Me.cbApplyDateToAll = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.groupBoxAll = New System.Windows.Forms.GroupBox()
        Me.CheckedListBoxEmployees = New System.Windows.Forms.CheckedListBox()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.lblQualified = New System.Windows.Forms.Label()
        Me.lblExpires = New System.Windows.Forms.Label()
        Me.txtEmployeeTrainingNotes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelDetails = New System.Windows.Forms.Panel()
        Me.lblDateQualifiedWarning = New System.Windows.Forms.Label()
        Me.lblSelectedEmployee = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DbDateTimePickerExpirationDate = New Training_Manager_4.DBDateTimePicker()
        Me.DbDateTimePickerDateQualified = New Training_Manager_4.DBDateTimePicker()
        Me.bsEmployeeTraining = New System.Windows.Forms.BindingSource(Me.components)
        Me.panelOkCancel.SuspendLayout()
        Me.groupBoxAll.SuspendLayout()
        Me.PanelDetails.SuspendLayout()
        CType(Me.bsEmployeeTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.cbToggleAll)
        Me.panelOkCancel.Controls.Add(Me.cbApplyDateToAll)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(2, 333)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(490, 49)
        Me.panelOkCancel.TabIndex = 10
        '
        'cbToggleAll
        '
        Me.cbToggleAll.AutoSize = True
        Me.cbToggleAll.Location = New System.Drawing.Point(12, 3)
        Me.cbToggleAll.Name = "cbToggleAll"
        Me.cbToggleAll.Size = New System.Drawing.Size(133, 17)
        Me.cbToggleAll.TabIndex = 10
        Me.cbToggleAll.Text = "Toggle all checkboxes"
        Me.cbToggleAll.UseVisualStyleBackColor = True
        '
        'cbApplyDateToAll
        '
        Me.cbApplyDateToAll.Location = New System.Drawing.Point(12, 25)
        Me.cbApplyDateToAll.Name = "cbApplyDateToAll"
        Me.cbApplyDateToAll.Size = New System.Drawing.Size(281, 17)
        Me.cbApplyDateToAll.TabIndex = 9
        Me.cbApplyDateToAll.Text = "Apply current date(s) shown for all selected employees"
        Me.cbApplyDateToAll.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(412, 21)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(331, 21)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'groupBoxAll
        '
        Me.groupBoxAll.Controls.Add(Me.CheckedListBoxEmployees)
        Me.groupBoxAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.groupBoxAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.groupBoxAll.Location = New System.Drawing.Point(2, 46)
        Me.groupBoxAll.Margin = New System.Windows.Forms.Padding(22)
        Me.groupBoxAll.Name = "groupBoxAll"
        Me.groupBoxAll.Padding = New System.Windows.Forms.Padding(5)
        Me.groupBoxAll.Size = New System.Drawing.Size(222, 287)
        Me.groupBoxAll.TabIndex = 1
        Me.groupBoxAll.TabStop = False
        Me.groupBoxAll.Text = "Employees"
        '
        'CheckedListBoxEmployees
        '
        Me.CheckedListBoxEmployees.CheckOnClick = True
        Me.CheckedListBoxEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBoxEmployees.FormattingEnabled = True
        Me.CheckedListBoxEmployees.Location = New System.Drawing.Point(5, 18)
        Me.CheckedListBoxEmployees.Name = "CheckedListBoxEmployees"
        Me.CheckedListBoxEmployees.Size = New System.Drawing.Size(212, 264)
        Me.CheckedListBoxEmployees.TabIndex = 0
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Add employees for this training"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(2, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(490, 46)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Select an employee and input their details for this training"
        Me.DialogBoxHeadingControl1.TabIndex = 0
        '
        'lblQualified
        '
        Me.lblQualified.AutoSize = True
        Me.lblQualified.Location = New System.Drawing.Point(4, 55)
        Me.lblQualified.Name = "lblQualified"
        Me.lblQualified.Size = New System.Drawing.Size(48, 13)
        Me.lblQualified.TabIndex = 11
        Me.lblQualified.Text = "Qualified"
        '
        'lblExpires
        '
        Me.lblExpires.AutoSize = True
        Me.lblExpires.Location = New System.Drawing.Point(4, 90)
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.Size = New System.Drawing.Size(41, 13)
        Me.lblExpires.TabIndex = 13
        Me.lblExpires.Text = "Expires"
        '
        'txtEmployeeTrainingNotes
        '
        Me.txtEmployeeTrainingNotes.Location = New System.Drawing.Point(71, 120)
        Me.txtEmployeeTrainingNotes.Multiline = True
        Me.txtEmployeeTrainingNotes.Name = "txtEmployeeTrainingNotes"
        Me.txtEmployeeTrainingNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmployeeTrainingNotes.Size = New System.Drawing.Size(182, 80)
        Me.txtEmployeeTrainingNotes.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Comments"
        '
        'PanelDetails
        '
        Me.PanelDetails.Controls.Add(Me.lblDateQualifiedWarning)
        Me.PanelDetails.Controls.Add(Me.lblSelectedEmployee)
        Me.PanelDetails.Controls.Add(Me.Label4)
        Me.PanelDetails.Controls.Add(Me.DbDateTimePickerExpirationDate)
        Me.PanelDetails.Controls.Add(Me.DbDateTimePickerDateQualified)
        Me.PanelDetails.Controls.Add(Me.lblQualified)
        Me.PanelDetails.Controls.Add(Me.lblExpires)
        Me.PanelDetails.Controls.Add(Me.Label3)
        Me.PanelDetails.Controls.Add(Me.txtEmployeeTrainingNotes)
        Me.PanelDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetails.Location = New System.Drawing.Point(224, 46)
        Me.PanelDetails.Name = "PanelDetails"
        Me.PanelDetails.Size = New System.Drawing.Size(268, 287)
        Me.PanelDetails.TabIndex = 19
        '
        'lblDateQualifiedWarning
        '
        Me.lblDateQualifiedWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateQualifiedWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDateQualifiedWarning.Location = New System.Drawing.Point(5, 203)
        Me.lblDateQualifiedWarning.Name = "lblDateQualifiedWarning"
        Me.lblDateQualifiedWarning.Size = New System.Drawing.Size(260, 31)
        Me.lblDateQualifiedWarning.TabIndex = 24
        Me.lblDateQualifiedWarning.Text = "Date Qualified has been set after the Expiration Date"
        '
        'lblSelectedEmployee
        '
        Me.lblSelectedEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedEmployee.Location = New System.Drawing.Point(68, 12)
        Me.lblSelectedEmployee.Name = "lblSelectedEmployee"
        Me.lblSelectedEmployee.Size = New System.Drawing.Size(185, 32)
        Me.lblSelectedEmployee.TabIndex = 23
        Me.lblSelectedEmployee.Text = "Training 1-abc to do this and this and this nameaa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Details for:"
        '
        'DbDateTimePickerExpirationDate
        '
        Me.DbDateTimePickerExpirationDate.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerExpirationDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerExpirationDate.Location = New System.Drawing.Point(71, 84)
        Me.DbDateTimePickerExpirationDate.Name = "DbDateTimePickerExpirationDate"
        Me.DbDateTimePickerExpirationDate.Size = New System.Drawing.Size(111, 20)
        Me.DbDateTimePickerExpirationDate.TabIndex = 21
        Me.DbDateTimePickerExpirationDate.Value = New Date(2007, 5, 14, 0, 0, 0, 0)
        '
        'DbDateTimePickerDateQualified
        '
        Me.DbDateTimePickerDateQualified.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerDateQualified.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerDateQualified.Location = New System.Drawing.Point(71, 49)
        Me.DbDateTimePickerDateQualified.Name = "DbDateTimePickerDateQualified"
        Me.DbDateTimePickerDateQualified.Size = New System.Drawing.Size(111, 20)
        Me.DbDateTimePickerDateQualified.TabIndex = 20
        Me.DbDateTimePickerDateQualified.Value = New Date(2007, 5, 14, 0, 0, 0, 0)
        '
        'bsEmployeeTraining
        '
        '
        'frmAddTrainingEmployees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 382)
        Me.Controls.Add(Me.PanelDetails)
        Me.Controls.Add(Me.groupBoxAll)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Name = "frmAddTrainingEmployees"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.panelOkCancel.ResumeLayout(False)
        Me.panelOkCancel.PerformLayout()
        Me.groupBoxAll.ResumeLayout(False)
        Me.PanelDetails.ResumeLayout(False)
        Me.PanelDetails.PerformLayout()
        CType(Me.bsEmployeeTraining, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents groupBoxAll As System.Windows.Forms.GroupBox
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents lblQualified As System.Windows.Forms.Label
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeTrainingNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelDetails As System.Windows.Forms.Panel
    Friend WithEvents CheckedListBoxEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents bsEmployeeTraining As System.Windows.Forms.BindingSource
    Friend WithEvents DbDateTimePickerDateQualified As Training_Manager_4.DBDateTimePicker
    Friend WithEvents DbDateTimePickerExpirationDate As Training_Manager_4.DBDateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbApplyDateToAll As System.Windows.Forms.CheckBox
    Friend WithEvents cbToggleAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblSelectedEmployee As System.Windows.Forms.Label
    Friend WithEvents lblDateQualifiedWarning As System.Windows.Forms.Label
End Class
