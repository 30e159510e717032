<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainingView
    Inherits Training_Manager_4.ViewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrainingView))
        Me.mnuFieldChooser = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteEmployee = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.panelDetails = New Training_Manager_4.InfoPanelContainer
        Me.InfoPanelSelector1 = New Training_Manager_4.InfoPanelSelector
        Me.navBtnDetails = New System.Windows.Forms.ToolStripButton
        Me.navBtnEmployees = New System.Windows.Forms.ToolStripButton
        Me.navBtnRoles = New System.Windows.Forms.ToolStripButton
        Me.navBtnAttachments = New System.Windows.Forms.ToolStripButton
        Me.AttachmentsInfoPanel1 = New Training_Manager_4.AttachmentsInfoPanel
        Me.TrainingRolesInfoPanel1 = New Training_Manager_4.TrainingRolesInfoPanel
        Me.TrainingEmployeesInfoPanel1 = New Training_Manager_4.TrainingEmployeesInfoPanel
        Me.TrainingDetailsInfoPanel1 = New Training_Manager_4.TrainingDetailsInfoPanel
        Me.gridViewTraining = New System.Windows.Forms.DataGridView
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnPreviewList = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintTrainingDetailsAll = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintTrainingDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnResetColWidth = New System.Windows.Forms.ToolStripButton
        Me.btnResetColOrder = New System.Windows.Forms.ToolStripButton
        Me.btnExportList = New System.Windows.Forms.ToolStripButton
        Me.HeaderToolStrip1 = New Training_Manager_4.HeaderToolStrip
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHideCol = New System.Windows.Forms.ToolStripMenuItem
        Me.panelDetails.SuspendLayout()
        Me.InfoPanelSelector1.SuspendLayout()
        CType(Me.gridViewTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PlainToolStrip1.SuspendLayout()
        Me.HeaderToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuFieldChooser
        '
        Me.mnuFieldChooser.Index = 0
        Me.mnuFieldChooser.Text = "Field Chooser..."
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFieldChooser, Me.MenuItem1, Me.mnuDeleteEmployee})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'mnuDeleteEmployee
        '
        Me.mnuDeleteEmployee.Index = 2
        Me.mnuDeleteEmployee.Text = "Delete Employee"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Gray
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 278)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(535, 5)
        Me.Splitter1.TabIndex = 41
        Me.Splitter1.TabStop = False
        '
        'panelDetails
        '
        Me.panelDetails.Controls.Add(Me.InfoPanelSelector1)
        Me.panelDetails.Controls.Add(Me.AttachmentsInfoPanel1)
        Me.panelDetails.Controls.Add(Me.TrainingRolesInfoPanel1)
        Me.panelDetails.Controls.Add(Me.TrainingEmployeesInfoPanel1)
        Me.panelDetails.Controls.Add(Me.TrainingDetailsInfoPanel1)
        Me.panelDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelDetails.Location = New System.Drawing.Point(0, 283)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(535, 250)
        Me.panelDetails.TabIndex = 44
        '
        'InfoPanelSelector1
        '
        Me.InfoPanelSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.InfoPanelSelector1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.InfoPanelSelector1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.navBtnDetails, Me.navBtnEmployees, Me.navBtnRoles, Me.navBtnAttachments})
        Me.InfoPanelSelector1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanelSelector1.Name = "InfoPanelSelector1"
        Me.InfoPanelSelector1.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.InfoPanelSelector1.Size = New System.Drawing.Size(535, 25)
        Me.InfoPanelSelector1.TabIndex = 47
        Me.InfoPanelSelector1.Text = "InfoPanelSelector1"
        '
        'navBtnDetails
        '
        Me.navBtnDetails.Image = My.Resources.Resources.Details
        Me.navBtnDetails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnDetails.Name = "navBtnDetails"
        Me.navBtnDetails.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnDetails.Size = New System.Drawing.Size(82, 22)
        Me.navBtnDetails.Text = "Details"
        '
        'navBtnEmployees
        '
        Me.navBtnEmployees.Image = My.Resources.Resources.Employees
        Me.navBtnEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnEmployees.Name = "navBtnEmployees"
        Me.navBtnEmployees.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnEmployees.Size = New System.Drawing.Size(104, 22)
        Me.navBtnEmployees.Text = "Employees"
        '
        'navBtnRoles
        '
        Me.navBtnRoles.Image = My.Resources.Resources.Roles
        Me.navBtnRoles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnRoles.Name = "navBtnRoles"
        Me.navBtnRoles.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnRoles.Size = New System.Drawing.Size(75, 22)
        Me.navBtnRoles.Text = "Roles"
        '
        'navBtnAttachments
        '
        Me.navBtnAttachments.Checked = True
        Me.navBtnAttachments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.navBtnAttachments.Image = My.Resources.Resources.Attachment
        Me.navBtnAttachments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnAttachments.Name = "navBtnAttachments"
        Me.navBtnAttachments.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnAttachments.Size = New System.Drawing.Size(115, 22)
        Me.navBtnAttachments.Text = "Attachments"
        '
        'AttachmentsInfoPanel1
        '
        Me.AttachmentsInfoPanel1.BackupInfoPanel = Nothing
        Me.AttachmentsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.AttachmentsInfoPanel1.Location = New System.Drawing.Point(12, 140)
        Me.AttachmentsInfoPanel1.Name = "AttachmentsInfoPanel1"
        Me.AttachmentsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.AttachmentsInfoPanel1.ParentBindingSourcePosition = 0
        Me.AttachmentsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.AttachmentsInfoPanel1.ParentKeyFieldName = Nothing
        Me.AttachmentsInfoPanel1.Size = New System.Drawing.Size(359, 28)
        Me.AttachmentsInfoPanel1.TabIndex = 3
        '
        'TrainingRolesInfoPanel1
        '
        Me.TrainingRolesInfoPanel1.BackupInfoPanel = Nothing
        Me.TrainingRolesInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.TrainingRolesInfoPanel1.Location = New System.Drawing.Point(12, 108)
        Me.TrainingRolesInfoPanel1.Name = "TrainingRolesInfoPanel1"
        Me.TrainingRolesInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainingRolesInfoPanel1.ParentBindingSourcePosition = 0
        Me.TrainingRolesInfoPanel1.ParentDisplayFieldName = Nothing
        Me.TrainingRolesInfoPanel1.ParentKeyFieldName = Nothing
        Me.TrainingRolesInfoPanel1.Size = New System.Drawing.Size(359, 26)
        Me.TrainingRolesInfoPanel1.TabIndex = 2
        '
        'TrainingEmployeesInfoPanel1
        '
        Me.TrainingEmployeesInfoPanel1.BackupInfoPanel = Nothing
        Me.TrainingEmployeesInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.TrainingEmployeesInfoPanel1.Location = New System.Drawing.Point(12, 76)
        Me.TrainingEmployeesInfoPanel1.Name = "TrainingEmployeesInfoPanel1"
        Me.TrainingEmployeesInfoPanel1.ParentBindingSourcePosition = 0
        Me.TrainingEmployeesInfoPanel1.ParentDisplayFieldName = Nothing
        Me.TrainingEmployeesInfoPanel1.ParentKeyFieldName = Nothing
        Me.TrainingEmployeesInfoPanel1.Size = New System.Drawing.Size(359, 26)
        Me.TrainingEmployeesInfoPanel1.TabIndex = 1
        '
        'TrainingDetailsInfoPanel1
        '
        Me.TrainingDetailsInfoPanel1.BackupInfoPanel = Nothing
        Me.TrainingDetailsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.TrainingDetailsInfoPanel1.Location = New System.Drawing.Point(12, 44)
        Me.TrainingDetailsInfoPanel1.Name = "TrainingDetailsInfoPanel1"
        Me.TrainingDetailsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainingDetailsInfoPanel1.ParentBindingSourcePosition = 0
        Me.TrainingDetailsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.TrainingDetailsInfoPanel1.ParentKeyFieldName = Nothing
        Me.TrainingDetailsInfoPanel1.Size = New System.Drawing.Size(359, 26)
        Me.TrainingDetailsInfoPanel1.TabIndex = 0
        '
        'gridViewTraining
        '
        Me.gridViewTraining.AllowUserToAddRows = False
        Me.gridViewTraining.AllowUserToDeleteRows = False
        Me.gridViewTraining.AllowUserToOrderColumns = True
        Me.gridViewTraining.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewTraining.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewTraining.BackgroundColor = System.Drawing.Color.White
        Me.gridViewTraining.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTraining.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewTraining.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTraining.DefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewTraining.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewTraining.Location = New System.Drawing.Point(0, 58)
        Me.gridViewTraining.MultiSelect = False
        Me.gridViewTraining.Name = "gridViewTraining"
        Me.gridViewTraining.ReadOnly = True
        Me.gridViewTraining.RowHeadersVisible = False
        Me.gridViewTraining.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewTraining.Size = New System.Drawing.Size(535, 220)
        Me.gridViewTraining.TabIndex = 45
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnDelete, Me.PrintToolStripButton, Me.btnRefresh, Me.btnResetColWidth, Me.btnResetColOrder, Me.btnExportList})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Padding = New System.Windows.Forms.Padding(5, 5, 1, 5)
        Me.PlainToolStrip1.Size = New System.Drawing.Size(535, 33)
        Me.PlainToolStrip1.TabIndex = 47
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(108, 20)
        Me.btnNew.Text = "Create Training"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeftAutoMirrorImage = True
        Me.btnDelete.Size = New System.Drawing.Size(107, 20)
        Me.btnDelete.Text = "Delete Training"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPreviewList, Me.btnPrintTrainingDetailsAll, Me.btnPrintTrainingDetails})
        Me.PrintToolStripButton.Image = My.Resources.Resources.Print
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(61, 20)
        Me.PrintToolStripButton.Text = "Print"
        '
        'btnPreviewList
        '
        Me.btnPreviewList.Name = "btnPreviewList"
        Me.btnPreviewList.Size = New System.Drawing.Size(238, 22)
        Me.btnPreviewList.Text = "List Report"
        '
        'btnPrintTrainingDetailsAll
        '
        Me.btnPrintTrainingDetailsAll.Name = "btnPrintTrainingDetailsAll"
        Me.btnPrintTrainingDetailsAll.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintTrainingDetailsAll.Text = "Details Report - All"
        '
        'btnPrintTrainingDetails
        '
        Me.btnPrintTrainingDetails.Name = "btnPrintTrainingDetails"
        Me.btnPrintTrainingDetails.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintTrainingDetails.Text = "Details Report - Current Record"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 20)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnResetColWidth
        '
        Me.btnResetColWidth.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnResetColWidth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetColWidth.Image = My.Resources.Resources.ResetColWidth
        Me.btnResetColWidth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetColWidth.Name = "btnResetColWidth"
        Me.btnResetColWidth.Size = New System.Drawing.Size(23, 20)
        Me.btnResetColWidth.Text = "Reset All Column Widths"
        '
        'btnResetColOrder
        '
        Me.btnResetColOrder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnResetColOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetColOrder.Image = My.Resources.Resources.ResetColOrder
        Me.btnResetColOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetColOrder.Name = "btnResetColOrder"
        Me.btnResetColOrder.Size = New System.Drawing.Size(23, 20)
        Me.btnResetColOrder.Text = "Reset Column Order"
        '
        'btnExportList
        '
        Me.btnExportList.Image = My.Resources.Resources.ExportList
        Me.btnExportList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportList.Name = "btnExportList"
        Me.btnExportList.Size = New System.Drawing.Size(81, 20)
        Me.btnExportList.Text = "Export List"
        Me.btnExportList.ToolTipText = "Expot the current layout"
        '
        'HeaderToolStrip1
        '
        Me.HeaderToolStrip1.BackgroundImage = CType(resources.GetObject("HeaderToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.HeaderToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderToolStrip1.HeadingText = "Training"
        Me.HeaderToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp})
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(535, 25)
        Me.HeaderToolStrip1.TabIndex = 48
        Me.HeaderToolStrip1.Text = "HeaderToolStrip1"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(23, 22)
        Me.btnHelp.Text = "He&lp"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHideCol})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.ShowItemToolTips = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(68, 26)
        '
        'tsmiHideCol
        '
        Me.tsmiHideCol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiHideCol.Name = "tsmiHideCol"
        Me.tsmiHideCol.ShortcutKeyDisplayString = "test"
        Me.tsmiHideCol.ShowShortcutKeys = False
        Me.tsmiHideCol.Size = New System.Drawing.Size(67, 22)
        Me.tsmiHideCol.Text = "Hide"
        Me.tsmiHideCol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrainingView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewTraining)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.panelDetails)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "TrainingView"
        Me.Size = New System.Drawing.Size(535, 533)
        Me.ViewDisplayFieldName = "TrainingName"
        Me.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Training
        Me.ViewKeyFieldName = "TrainingID"
        Me.panelDetails.ResumeLayout(False)
        Me.panelDetails.PerformLayout()
        Me.InfoPanelSelector1.ResumeLayout(False)
        Me.InfoPanelSelector1.PerformLayout()
        CType(Me.gridViewTraining, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        Me.HeaderToolStrip1.ResumeLayout(False)
        Me.HeaderToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuFieldChooser As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents panelDetails As Training_Manager_4.InfoPanelContainer
    Friend WithEvents AttachmentsInfoPanel1 As Training_Manager_4.AttachmentsInfoPanel
    Friend WithEvents TrainingRolesInfoPanel1 As Training_Manager_4.TrainingRolesInfoPanel
    Friend WithEvents TrainingEmployeesInfoPanel1 As Training_Manager_4.TrainingEmployeesInfoPanel
    Friend WithEvents TrainingDetailsInfoPanel1 As Training_Manager_4.TrainingDetailsInfoPanel
    Friend WithEvents gridViewTraining As System.Windows.Forms.DataGridView
    Friend WithEvents InfoPanelSelector1 As Training_Manager_4.InfoPanelSelector
    Friend WithEvents navBtnDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnEmployees As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnRoles As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnAttachments As System.Windows.Forms.ToolStripButton
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnPreviewList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderToolStrip1 As Training_Manager_4.HeaderToolStrip
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetColWidth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetColOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiHideCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintTrainingDetailsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintTrainingDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportList As System.Windows.Forms.ToolStripButton

End Class
