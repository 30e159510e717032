<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTrainingEvent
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
        Me.listBoxEmployees = New System.Windows.Forms.CheckedListBox()
        Me.groupBoxAll = New System.Windows.Forms.GroupBox()
        Me.panelOkCancel = New System.Windows.Forms.Panel()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.DateTimePickerQualified = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.DbDateTimePickerExpires = New Training_Manager_4.DBDateTimePicker()
        Me.lblTrainingName = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.groupBoxAll.SuspendLayout()
        Me.panelOkCancel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'listBoxEmployees
        '
        Me.listBoxEmployees.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listBoxEmployees.CheckOnClick = True
        Me.listBoxEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listBoxEmployees.FormattingEnabled = True
        Me.listBoxEmployees.Location = New System.Drawing.Point(3, 16)
        Me.listBoxEmployees.Name = "listBoxEmployees"
        Me.listBoxEmployees.Size = New System.Drawing.Size(166, 177)
        Me.listBoxEmployees.Sorted = True
        Me.listBoxEmployees.TabIndex = 1
        '
        'groupBoxAll
        '
        Me.groupBoxAll.Controls.Add(Me.listBoxEmployees)
        Me.groupBoxAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.groupBoxAll.Location = New System.Drawing.Point(12, 27)
        Me.groupBoxAll.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.groupBoxAll.Name = "groupBoxAll"
        Me.groupBoxAll.Size = New System.Drawing.Size(172, 196)
        Me.groupBoxAll.TabIndex = 2
        Me.groupBoxAll.TabStop = False
        Me.groupBoxAll.Text = "Employees"
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.btnSelectAll)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOkCancel.Location = New System.Drawing.Point(0, 308)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(441, 34)
        Me.panelOkCancel.TabIndex = 11
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Location = New System.Drawing.Point(15, 3)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 9
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(363, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(282, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "Apply"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(249, 83)
        Me.txtComments.Margin = New System.Windows.Forms.Padding(3, 3, 20, 8)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(154, 140)
        Me.txtComments.TabIndex = 21
        '
        'DateTimePickerQualified
        '
        Me.DateTimePickerQualified.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerQualified.Location = New System.Drawing.Point(249, 27)
        Me.DateTimePickerQualified.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.DateTimePickerQualified.Name = "DateTimePickerQualified"
        Me.DateTimePickerQualified.Size = New System.Drawing.Size(154, 20)
        Me.DateTimePickerQualified.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 86)
        Me.Label4.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Notes"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(186, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Certified"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(186, 63)
        Me.Label1.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Expires"
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Update Training Event"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(441, 59)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Please select the employees that have been trained and then click Apply. This wil" & _
            "l update each employee's training status and will also add a training history rec" & _
            "ord for each."
        Me.DialogBoxHeadingControl1.TabIndex = 25
        '
        'DbDateTimePickerExpires
        '
        Me.DbDateTimePickerExpires.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerExpires.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerExpires.Location = New System.Drawing.Point(249, 57)
        Me.DbDateTimePickerExpires.Name = "DbDateTimePickerExpires"
        Me.DbDateTimePickerExpires.Size = New System.Drawing.Size(154, 20)
        Me.DbDateTimePickerExpires.TabIndex = 26
        Me.DbDateTimePickerExpires.Value = New Date(2007, 6, 15, 0, 0, 0, 0)
        '
        'lblTrainingName
        '
        Me.lblTrainingName.AutoSize = True
        Me.lblTrainingName.Location = New System.Drawing.Point(12, 3)
        Me.lblTrainingName.Name = "lblTrainingName"
        Me.lblTrainingName.Size = New System.Drawing.Size(48, 13)
        Me.lblTrainingName.TabIndex = 27
        Me.lblTrainingName.Text = "Training:"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.groupBoxAll)
        Me.Panel1.Controls.Add(Me.lblTrainingName)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.DbDateTimePickerExpires)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.DateTimePickerQualified)
        Me.Panel1.Controls.Add(Me.txtComments)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 249)
        Me.Panel1.TabIndex = 28
        '
        'frmEditTrainingEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(441, 342)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Controls.Add(Me.panelOkCancel)
        Me.Name = "frmEditTrainingEvent"
        Me.groupBoxAll.ResumeLayout(False)
        Me.panelOkCancel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listBoxEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents groupBoxAll As System.Windows.Forms.GroupBox
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePickerQualified As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents DbDateTimePickerExpires As Training_Manager_4.DBDateTimePicker
    Friend WithEvents lblTrainingName As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
