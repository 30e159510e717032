<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddEmployeeTraining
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
        Me.panelOkCancel = New System.Windows.Forms.Panel()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnQuickAdd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panelStart = New System.Windows.Forms.Panel()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.AddEmployeeTrainingControl1 = New Training_Manager_4.AddEmployeeTrainingControl()
        Me.QuickAddEmployeeTrainingControl1 = New Training_Manager_4.QuickAddEmployeeTrainingControl()
        Me.panelOkCancel.SuspendLayout()
        Me.panelStart.SuspendLayout()
        Me.panelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.lblLine)
        Me.panelOkCancel.Controls.Add(Me.btnBack)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(0, 354)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(497, 31)
        Me.panelOkCancel.TabIndex = 10
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(497, 1)
        Me.lblLine.TabIndex = 10
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(15, 5)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 9
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(419, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(338, 5)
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
        Me.DialogBoxHeadingControl1.HeadingText = "Add training for employee"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(497, 48)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Select training to add for current employee"
        Me.DialogBoxHeadingControl1.TabIndex = 0
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(134, 45)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(208, 43)
        Me.btnSelect.TabIndex = 12
        Me.btnSelect.Text = "Select from the training catalog"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnQuickAdd
        '
        Me.btnQuickAdd.Location = New System.Drawing.Point(134, 154)
        Me.btnQuickAdd.Name = "btnQuickAdd"
        Me.btnQuickAdd.Size = New System.Drawing.Size(208, 40)
        Me.btnQuickAdd.TabIndex = 13
        Me.btnQuickAdd.Text = "Quick Add"
        Me.btnQuickAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(131, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 37)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Select from a list of training records which have been previously defined"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(131, 197)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(266, 47)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Create a new training record using minimal information"
        '
        'panelStart
        '
        Me.panelStart.Controls.Add(Me.btnSelect)
        Me.panelStart.Controls.Add(Me.Label2)
        Me.panelStart.Controls.Add(Me.btnQuickAdd)
        Me.panelStart.Controls.Add(Me.Label1)
        Me.panelStart.Location = New System.Drawing.Point(30, 17)
        Me.panelStart.Name = "panelStart"
        Me.panelStart.Size = New System.Drawing.Size(180, 197)
        Me.panelStart.TabIndex = 15
        '
        'panelMain
        '
        Me.panelMain.AutoSize = True
        Me.panelMain.Controls.Add(Me.AddEmployeeTrainingControl1)
        Me.panelMain.Controls.Add(Me.QuickAddEmployeeTrainingControl1)
        Me.panelMain.Controls.Add(Me.panelStart)
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Location = New System.Drawing.Point(0, 48)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(497, 306)
        Me.panelMain.TabIndex = 16
        '
        'AddEmployeeTrainingControl1
        '
        Me.AddEmployeeTrainingControl1.AutoSize = True
        Me.AddEmployeeTrainingControl1.BackColor = System.Drawing.Color.Transparent
        Me.AddEmployeeTrainingControl1.Location = New System.Drawing.Point(239, 118)
        Me.AddEmployeeTrainingControl1.Name = "AddEmployeeTrainingControl1"
        Me.AddEmployeeTrainingControl1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.AddEmployeeTrainingControl1.Size = New System.Drawing.Size(217, 96)
        Me.AddEmployeeTrainingControl1.TabIndex = 20
        '
        'QuickAddEmployeeTrainingControl1
        '
        Me.QuickAddEmployeeTrainingControl1.Location = New System.Drawing.Point(239, 17)
        Me.QuickAddEmployeeTrainingControl1.Name = "QuickAddEmployeeTrainingControl1"
        Me.QuickAddEmployeeTrainingControl1.Padding = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.QuickAddEmployeeTrainingControl1.Size = New System.Drawing.Size(217, 95)
        Me.QuickAddEmployeeTrainingControl1.TabIndex = 21
        '
        'frmAddEmployeeTraining
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(497, 385)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.MinimumSize = New System.Drawing.Size(465, 408)
        Me.Name = "frmAddEmployeeTraining"
        Me.panelOkCancel.ResumeLayout(False)
        Me.panelStart.ResumeLayout(False)
        Me.panelMain.ResumeLayout(False)
        Me.panelMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnQuickAdd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panelStart As System.Windows.Forms.Panel
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents AddEmployeeTrainingControl1 As Training_Manager_4.AddEmployeeTrainingControl
    Friend WithEvents QuickAddEmployeeTrainingControl1 As Training_Manager_4.QuickAddEmployeeTrainingControl
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblLine As System.Windows.Forms.Label
End Class
