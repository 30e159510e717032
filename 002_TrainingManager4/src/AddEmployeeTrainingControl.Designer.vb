<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEmployeeTrainingControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.PanelDetails = New System.Windows.Forms.Panel()
        Me.lblDateQualifiedWarning = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSelectedTraining = New System.Windows.Forms.Label()
        Me.lblQualified = New System.Windows.Forms.Label()
        Me.lblExpires = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.groupBoxAll = New System.Windows.Forms.GroupBox()
        Me.CheckedListBoxTraining = New System.Windows.Forms.CheckedListBox()
        Me.bsTraining = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbToggleAll = New System.Windows.Forms.CheckBox()
        Me.cbApplyDateToAll = New System.Windows.Forms.CheckBox()
        Me.DbDateTimePickerExpirationDate = New Training_Manager_4.DBDateTimePicker()
        Me.DbDateTimePickerDateQualified = New Training_Manager_4.DBDateTimePicker()
        Me.PanelDetails.SuspendLayout()
        Me.groupBoxAll.SuspendLayout()
        CType(Me.bsTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDetails
        '
        Me.PanelDetails.BackColor = System.Drawing.Color.Transparent
        Me.PanelDetails.Controls.Add(Me.lblDateQualifiedWarning)
        Me.PanelDetails.Controls.Add(Me.Label4)
        Me.PanelDetails.Controls.Add(Me.DbDateTimePickerExpirationDate)
        Me.PanelDetails.Controls.Add(Me.DbDateTimePickerDateQualified)
        Me.PanelDetails.Controls.Add(Me.lblSelectedTraining)
        Me.PanelDetails.Controls.Add(Me.lblQualified)
        Me.PanelDetails.Controls.Add(Me.lblExpires)
        Me.PanelDetails.Controls.Add(Me.Label3)
        Me.PanelDetails.Controls.Add(Me.txtComments)
        Me.PanelDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetails.Location = New System.Drawing.Point(207, 0)
        Me.PanelDetails.Name = "PanelDetails"
        Me.PanelDetails.Size = New System.Drawing.Size(293, 234)
        Me.PanelDetails.TabIndex = 21
        '
        'lblDateQualifiedWarning
        '
        Me.lblDateQualifiedWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateQualifiedWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDateQualifiedWarning.Location = New System.Drawing.Point(3, 200)
        Me.lblDateQualifiedWarning.Name = "lblDateQualifiedWarning"
        Me.lblDateQualifiedWarning.Size = New System.Drawing.Size(269, 31)
        Me.lblDateQualifiedWarning.TabIndex = 23
        Me.lblDateQualifiedWarning.Text = "Date Qualified has been set after the Expiration Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Details for:"
        '
        'lblSelectedTraining
        '
        Me.lblSelectedTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedTraining.Location = New System.Drawing.Point(71, 11)
        Me.lblSelectedTraining.Name = "lblSelectedTraining"
        Me.lblSelectedTraining.Size = New System.Drawing.Size(185, 32)
        Me.lblSelectedTraining.TabIndex = 19
        Me.lblSelectedTraining.Text = "Training 1-abc to do this and this and this nameaa"
        '
        'lblQualified
        '
        Me.lblQualified.AutoSize = True
        Me.lblQualified.Location = New System.Drawing.Point(12, 54)
        Me.lblQualified.Name = "lblQualified"
        Me.lblQualified.Size = New System.Drawing.Size(48, 13)
        Me.lblQualified.TabIndex = 11
        Me.lblQualified.Text = "Qualified"
        '
        'lblExpires
        '
        Me.lblExpires.AutoSize = True
        Me.lblExpires.Location = New System.Drawing.Point(12, 86)
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.Size = New System.Drawing.Size(41, 13)
        Me.lblExpires.TabIndex = 13
        Me.lblExpires.Text = "Expires"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Comments"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(74, 117)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(182, 80)
        Me.txtComments.TabIndex = 16
        '
        'groupBoxAll
        '
        Me.groupBoxAll.Controls.Add(Me.CheckedListBoxTraining)
        Me.groupBoxAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.groupBoxAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.groupBoxAll.Location = New System.Drawing.Point(0, 0)
        Me.groupBoxAll.Margin = New System.Windows.Forms.Padding(22)
        Me.groupBoxAll.Name = "groupBoxAll"
        Me.groupBoxAll.Size = New System.Drawing.Size(207, 234)
        Me.groupBoxAll.TabIndex = 20
        Me.groupBoxAll.TabStop = False
        Me.groupBoxAll.Text = "Training"
        '
        'CheckedListBoxTraining
        '
        Me.CheckedListBoxTraining.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CheckedListBoxTraining.CheckOnClick = True
        Me.CheckedListBoxTraining.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBoxTraining.FormattingEnabled = True
        Me.CheckedListBoxTraining.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBoxTraining.Name = "CheckedListBoxTraining"
        Me.CheckedListBoxTraining.Size = New System.Drawing.Size(201, 215)
        Me.CheckedListBoxTraining.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.cbToggleAll)
        Me.Panel1.Controls.Add(Me.cbApplyDateToAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 234)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 52)
        Me.Panel1.TabIndex = 1
        '
        'cbToggleAll
        '
        Me.cbToggleAll.AutoSize = True
        Me.cbToggleAll.Location = New System.Drawing.Point(4, 6)
        Me.cbToggleAll.Name = "cbToggleAll"
        Me.cbToggleAll.Size = New System.Drawing.Size(133, 17)
        Me.cbToggleAll.TabIndex = 12
        Me.cbToggleAll.Text = "Toggle all checkboxes"
        Me.cbToggleAll.UseVisualStyleBackColor = True
        '
        'cbApplyDateToAll
        '
        Me.cbApplyDateToAll.Location = New System.Drawing.Point(4, 29)
        Me.cbApplyDateToAll.Name = "cbApplyDateToAll"
        Me.cbApplyDateToAll.Size = New System.Drawing.Size(281, 17)
        Me.cbApplyDateToAll.TabIndex = 11
        Me.cbApplyDateToAll.Text = "Apply current date(s) shown for all selected employees"
        Me.cbApplyDateToAll.UseVisualStyleBackColor = True
        '
        'DbDateTimePickerExpirationDate
        '
        Me.DbDateTimePickerExpirationDate.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerExpirationDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerExpirationDate.Location = New System.Drawing.Point(74, 80)
        Me.DbDateTimePickerExpirationDate.Name = "DbDateTimePickerExpirationDate"
        Me.DbDateTimePickerExpirationDate.Size = New System.Drawing.Size(111, 20)
        Me.DbDateTimePickerExpirationDate.TabIndex = 21
        Me.DbDateTimePickerExpirationDate.Value = New Date(2007, 5, 14, 0, 0, 0, 0)
        '
        'DbDateTimePickerDateQualified
        '
        Me.DbDateTimePickerDateQualified.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerDateQualified.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerDateQualified.Location = New System.Drawing.Point(74, 48)
        Me.DbDateTimePickerDateQualified.Name = "DbDateTimePickerDateQualified"
        Me.DbDateTimePickerDateQualified.Size = New System.Drawing.Size(111, 20)
        Me.DbDateTimePickerDateQualified.TabIndex = 20
        Me.DbDateTimePickerDateQualified.Value = New Date(2007, 5, 14, 0, 0, 0, 0)
        '
        'AddEmployeeTrainingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelDetails)
        Me.Controls.Add(Me.groupBoxAll)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "AddEmployeeTrainingControl"
        Me.Size = New System.Drawing.Size(500, 286)
        Me.PanelDetails.ResumeLayout(False)
        Me.PanelDetails.PerformLayout()
        Me.groupBoxAll.ResumeLayout(False)
        CType(Me.bsTraining, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelDetails As System.Windows.Forms.Panel
    Friend WithEvents lblQualified As System.Windows.Forms.Label
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents groupBoxAll As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBoxTraining As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblSelectedTraining As System.Windows.Forms.Label
    Friend WithEvents bsTraining As System.Windows.Forms.BindingSource
    Friend WithEvents DbDateTimePickerExpirationDate As DBDateTimePicker
    Friend WithEvents DbDateTimePickerDateQualified As DBDateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbToggleAll As System.Windows.Forms.CheckBox
    Friend WithEvents cbApplyDateToAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblDateQualifiedWarning As System.Windows.Forms.Label
End Class
