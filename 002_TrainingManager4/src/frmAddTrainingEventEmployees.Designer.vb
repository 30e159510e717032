<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTrainingEventEmployees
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelGroupBoxes = New System.Windows.Forms.Panel()
        Me.groupBoxSelected = New System.Windows.Forms.GroupBox()
        Me.ListBoxSelected = New System.Windows.Forms.ListBox()
        Me.PanelAddRemoveButtons = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnAddAll = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.groupBoxAll = New System.Windows.Forms.GroupBox()
        Me.DataGridViewEmployees = New System.Windows.Forms.DataGridView()
        Me.panelOkCancel = New System.Windows.Forms.Panel()
        Me.DateTimeExpiration = New System.Windows.Forms.DateTimePicker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkFilterByDays = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelGroupBoxes.SuspendLayout()
        Me.groupBoxSelected.SuspendLayout()
        Me.PanelAddRemoveButtons.SuspendLayout()
        Me.groupBoxAll.SuspendLayout()
        CType(Me.DataGridViewEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOkCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelGroupBoxes, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelOkCancel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DialogBoxHeadingControl1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(613, 379)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'PanelGroupBoxes
        '
        Me.PanelGroupBoxes.Controls.Add(Me.groupBoxSelected)
        Me.PanelGroupBoxes.Controls.Add(Me.PanelAddRemoveButtons)
        Me.PanelGroupBoxes.Controls.Add(Me.groupBoxAll)
        Me.PanelGroupBoxes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGroupBoxes.Location = New System.Drawing.Point(3, 50)
        Me.PanelGroupBoxes.Name = "PanelGroupBoxes"
        Me.PanelGroupBoxes.Padding = New System.Windows.Forms.Padding(10)
        Me.PanelGroupBoxes.Size = New System.Drawing.Size(607, 289)
        Me.PanelGroupBoxes.TabIndex = 10
        '
        'groupBoxSelected
        '
        Me.groupBoxSelected.Controls.Add(Me.ListBoxSelected)
        Me.groupBoxSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupBoxSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.groupBoxSelected.Location = New System.Drawing.Point(383, 10)
        Me.groupBoxSelected.Name = "groupBoxSelected"
        Me.groupBoxSelected.Size = New System.Drawing.Size(214, 269)
        Me.groupBoxSelected.TabIndex = 2
        Me.groupBoxSelected.TabStop = False
        Me.groupBoxSelected.Text = "Selected Employees"
        '
        'ListBoxSelected
        '
        Me.ListBoxSelected.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxSelected.FormattingEnabled = True
        Me.ListBoxSelected.Location = New System.Drawing.Point(3, 16)
        Me.ListBoxSelected.Name = "ListBoxSelected"
        Me.ListBoxSelected.Size = New System.Drawing.Size(208, 250)
        Me.ListBoxSelected.Sorted = True
        Me.ListBoxSelected.TabIndex = 0
        '
        'PanelAddRemoveButtons
        '
        Me.PanelAddRemoveButtons.Controls.Add(Me.btnAdd)
        Me.PanelAddRemoveButtons.Controls.Add(Me.btnAddAll)
        Me.PanelAddRemoveButtons.Controls.Add(Me.btnRemoveAll)
        Me.PanelAddRemoveButtons.Controls.Add(Me.btnRemove)
        Me.PanelAddRemoveButtons.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelAddRemoveButtons.Location = New System.Drawing.Point(340, 10)
        Me.PanelAddRemoveButtons.Name = "PanelAddRemoveButtons"
        Me.PanelAddRemoveButtons.Size = New System.Drawing.Size(43, 269)
        Me.PanelAddRemoveButtons.TabIndex = 7
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(6, 64)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(34, 23)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = ">"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        Me.btnAddAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAll.Location = New System.Drawing.Point(6, 93)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(34, 23)
        Me.btnAddAll.TabIndex = 5
        Me.btnAddAll.Text = ">>"
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveAll.Location = New System.Drawing.Point(6, 176)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(34, 23)
        Me.btnRemoveAll.TabIndex = 6
        Me.btnRemoveAll.Text = "<<"
        Me.btnRemoveAll.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(6, 147)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(34, 23)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "<"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'groupBoxAll
        '
        Me.groupBoxAll.Controls.Add(Me.DataGridViewEmployees)
        Me.groupBoxAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.groupBoxAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.groupBoxAll.Location = New System.Drawing.Point(10, 10)
        Me.groupBoxAll.Margin = New System.Windows.Forms.Padding(22)
        Me.groupBoxAll.Name = "groupBoxAll"
        Me.groupBoxAll.Size = New System.Drawing.Size(330, 269)
        Me.groupBoxAll.TabIndex = 1
        Me.groupBoxAll.TabStop = False
        Me.groupBoxAll.Text = "Employees"
        '
        'DataGridViewEmployees
        '
        Me.DataGridViewEmployees.AllowUserToAddRows = False
        Me.DataGridViewEmployees.AllowUserToDeleteRows = False
        Me.DataGridViewEmployees.AllowUserToResizeRows = False
        Me.DataGridViewEmployees.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewEmployees.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewEmployees.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridViewEmployees.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewEmployees.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewEmployees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewEmployees.Location = New System.Drawing.Point(3, 16)
        Me.DataGridViewEmployees.Name = "DataGridViewEmployees"
        Me.DataGridViewEmployees.ReadOnly = True
        Me.DataGridViewEmployees.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewEmployees.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewEmployees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewEmployees.Size = New System.Drawing.Size(324, 250)
        Me.DataGridViewEmployees.TabIndex = 0
        '
        'panelOkCancel
        '
        Me.panelOkCancel.Controls.Add(Me.DateTimeExpiration)
        Me.panelOkCancel.Controls.Add(Me.btnCancel)
        Me.panelOkCancel.Controls.Add(Me.chkFilterByDays)
        Me.panelOkCancel.Controls.Add(Me.btnOK)
        Me.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelOkCancel.Location = New System.Drawing.Point(3, 345)
        Me.panelOkCancel.MinimumSize = New System.Drawing.Size(0, 21)
        Me.panelOkCancel.Name = "panelOkCancel"
        Me.panelOkCancel.Size = New System.Drawing.Size(607, 31)
        Me.panelOkCancel.TabIndex = 10
        '
        'DateTimeExpiration
        '
        Me.DateTimeExpiration.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeExpiration.Location = New System.Drawing.Point(280, 4)
        Me.DateTimeExpiration.Name = "DateTimeExpiration"
        Me.DateTimeExpiration.Size = New System.Drawing.Size(121, 20)
        Me.DateTimeExpiration.TabIndex = 13
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(529, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkFilterByDays
        '
        Me.chkFilterByDays.AutoSize = True
        Me.chkFilterByDays.Checked = True
        Me.chkFilterByDays.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterByDays.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkFilterByDays.Location = New System.Drawing.Point(0, 0)
        Me.chkFilterByDays.Name = "chkFilterByDays"
        Me.chkFilterByDays.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.chkFilterByDays.Size = New System.Drawing.Size(274, 31)
        Me.chkFilterByDays.TabIndex = 12
        Me.chkFilterByDays.Text = "Show only Employees with Training expiring before"
        Me.chkFilterByDays.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(448, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DialogBoxHeadingControl1.HeadingText = "Add Employees"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(607, 41)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Select Employees to add into this Training Event"
        Me.DialogBoxHeadingControl1.TabIndex = 0
        '
        'frmAddTrainingEventEmployees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(613, 379)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAddTrainingEventEmployees"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelGroupBoxes.ResumeLayout(False)
        Me.groupBoxSelected.ResumeLayout(False)
        Me.PanelAddRemoveButtons.ResumeLayout(False)
        Me.groupBoxAll.ResumeLayout(False)
        CType(Me.DataGridViewEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOkCancel.ResumeLayout(False)
        Me.panelOkCancel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelOkCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents PanelGroupBoxes As System.Windows.Forms.Panel
    Friend WithEvents PanelAddRemoveButtons As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents groupBoxAll As System.Windows.Forms.GroupBox
    Friend WithEvents groupBoxSelected As System.Windows.Forms.GroupBox
    Friend WithEvents ListBoxSelected As System.Windows.Forms.ListBox
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents chkFilterByDays As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewEmployees As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimeExpiration As System.Windows.Forms.DateTimePicker
End Class
