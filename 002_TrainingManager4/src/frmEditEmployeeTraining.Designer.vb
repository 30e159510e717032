<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditEmployeeTraining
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditEmployeeTraining))
        Me.panelOkCancel = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl
        Me.panelMain = New System.Windows.Forms.Panel
        Me.lblDateQualifiedWarning = New System.Windows.Forms.Label
        Me.lblExpirationDateNotice = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEmployeeTrainingNotes = New System.Windows.Forms.TextBox
        Me.DbDateTimePickerExpirationDate = New Training_Manager_4.DBDateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.DbDateTimePickerDateQualified = New Training_Manager_4.DBDateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.bsEmployeeTraining = New System.Windows.Forms.BindingSource(Me.components)
        Me.panelOkCancel.SuspendLayout()
        Me.panelMain.SuspendLayout()
        CType(Me.bsEmployeeTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(0, 323)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(450, 34)
        Me.panelOkCancel.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(372, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(291, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Edit Training for Employee"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(450, 67)
        Me.DialogBoxHeadingControl1.SubHeadingText = resources.GetString("DialogBoxHeadingControl1.SubHeadingText")
        Me.DialogBoxHeadingControl1.TabIndex = 0
        '
        'panelMain
        '
        Me.panelMain.AutoSize = True
        Me.panelMain.Controls.Add(Me.lblDateQualifiedWarning)
        Me.panelMain.Controls.Add(Me.lblExpirationDateNotice)
        Me.panelMain.Controls.Add(Me.Label3)
        Me.panelMain.Controls.Add(Me.txtEmployeeTrainingNotes)
        Me.panelMain.Controls.Add(Me.DbDateTimePickerExpirationDate)
        Me.panelMain.Controls.Add(Me.Label2)
        Me.panelMain.Controls.Add(Me.DbDateTimePickerDateQualified)
        Me.panelMain.Controls.Add(Me.Label1)
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Location = New System.Drawing.Point(0, 67)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(450, 256)
        Me.panelMain.TabIndex = 16
        '
        'lblDateQualifiedWarning
        '
        Me.lblDateQualifiedWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateQualifiedWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDateQualifiedWarning.Location = New System.Drawing.Point(285, 8)
        Me.lblDateQualifiedWarning.Name = "lblDateQualifiedWarning"
        Me.lblDateQualifiedWarning.Size = New System.Drawing.Size(153, 33)
        Me.lblDateQualifiedWarning.TabIndex = 7
        Me.lblDateQualifiedWarning.Text = "Date Qualified has been set after the Expiration Date"
        Me.lblDateQualifiedWarning.Visible = False
        '
        'lblExpirationDateNotice
        '
        Me.lblExpirationDateNotice.AutoSize = True
        Me.lblExpirationDateNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpirationDateNotice.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblExpirationDateNotice.Location = New System.Drawing.Point(285, 48)
        Me.lblExpirationDateNotice.Name = "lblExpirationDateNotice"
        Me.lblExpirationDateNotice.Size = New System.Drawing.Size(133, 12)
        Me.lblExpirationDateNotice.TabIndex = 6
        Me.lblExpirationDateNotice.Text = "Date Qualified requires a value."
        Me.lblExpirationDateNotice.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Training Notes"
        '
        'txtEmployeeTrainingNotes
        '
        Me.txtEmployeeTrainingNotes.Location = New System.Drawing.Point(139, 75)
        Me.txtEmployeeTrainingNotes.Multiline = True
        Me.txtEmployeeTrainingNotes.Name = "txtEmployeeTrainingNotes"
        Me.txtEmployeeTrainingNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmployeeTrainingNotes.Size = New System.Drawing.Size(221, 167)
        Me.txtEmployeeTrainingNotes.TabIndex = 4
        '
        'DbDateTimePickerExpirationDate
        '
        Me.DbDateTimePickerExpirationDate.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerExpirationDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerExpirationDate.Location = New System.Drawing.Point(139, 42)
        Me.DbDateTimePickerExpirationDate.Name = "DbDateTimePickerExpirationDate"
        Me.DbDateTimePickerExpirationDate.Size = New System.Drawing.Size(140, 20)
        Me.DbDateTimePickerExpirationDate.TabIndex = 3
        Me.DbDateTimePickerExpirationDate.Value = New Date(2007, 5, 16, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Expiration Date"
        '
        'DbDateTimePickerDateQualified
        '
        Me.DbDateTimePickerDateQualified.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerDateQualified.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerDateQualified.Location = New System.Drawing.Point(139, 8)
        Me.DbDateTimePickerDateQualified.Name = "DbDateTimePickerDateQualified"
        Me.DbDateTimePickerDateQualified.Size = New System.Drawing.Size(140, 20)
        Me.DbDateTimePickerDateQualified.TabIndex = 1
        Me.DbDateTimePickerDateQualified.Value = New Date(2007, 5, 16, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date Qualified"
        '
        'frmEditEmployeeTraining
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(450, 357)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Name = "frmEditEmployeeTraining"
        Me.panelOkCancel.ResumeLayout(False)
        Me.panelMain.ResumeLayout(False)
        Me.panelMain.PerformLayout()
        CType(Me.bsEmployeeTraining, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeTrainingNotes As System.Windows.Forms.TextBox
    Friend WithEvents DbDateTimePickerExpirationDate As Training_Manager_4.DBDateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DbDateTimePickerDateQualified As Training_Manager_4.DBDateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bsEmployeeTraining As System.Windows.Forms.BindingSource
    Friend WithEvents lblExpirationDateNotice As System.Windows.Forms.Label
    Friend WithEvents lblDateQualifiedWarning As System.Windows.Forms.Label
End Class
