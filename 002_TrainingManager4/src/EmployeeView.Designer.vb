<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeView
    Inherits Training_Manager_4.ViewBase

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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeView))
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteEmployee = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuFieldChooser = New System.Windows.Forms.MenuItem
        Me.panelDetails = New Training_Manager_4.InfoPanelContainer
        Me.EmployeeHistoryInfoPanel1 = New Training_Manager_4.EmployeeHistoryInfoPanel
        Me.InfoPanelSelector1 = New Training_Manager_4.InfoPanelSelector
        Me.navBtnDetails = New System.Windows.Forms.ToolStripButton
        Me.navBtnTraining = New System.Windows.Forms.ToolStripButton
        Me.navBtnRoles = New System.Windows.Forms.ToolStripButton
        Me.navBtnHistory = New System.Windows.Forms.ToolStripButton
        Me.navBtnAttachments = New System.Windows.Forms.ToolStripButton
        Me.EmployeeDetailsInfoPanel1 = New Training_Manager_4.EmployeeDetailsInfoPanel
        Me.EmployeeTrainingInfoPanel1 = New Training_Manager_4.EmployeeTrainingInfoPanel
        Me.EmployeeRoleInfoPanel1 = New Training_Manager_4.EmployeeRoleInfoPanel
        Me.AttachmentsInfoPanel1 = New Training_Manager_4.AttachmentsInfoPanel
        Me.gridViewEmployees = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHideCol = New System.Windows.Forms.ToolStripMenuItem
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnPreviewList = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintEmployeeDetailsAll = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintEmployeeDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnResetColWidth = New System.Windows.Forms.ToolStripButton
        Me.btnResetColOrder = New System.Windows.Forms.ToolStripButton
        Me.btnExportList = New System.Windows.Forms.ToolStripButton
        Me.HeaderToolStrip1 = New Training_Manager_4.HeaderToolStrip
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.panelDetails.SuspendLayout()
        Me.InfoPanelSelector1.SuspendLayout()
        CType(Me.gridViewEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PlainToolStrip1.SuspendLayout()
        Me.HeaderToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Splitter1.Location = New System.Drawing.Point(0, 211)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(708, 5)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFieldChooser, Me.MenuItem1, Me.mnuDeleteEmployee})
        '
        'mnuFieldChooser
        '
        Me.mnuFieldChooser.Index = 0
        Me.mnuFieldChooser.Text = "Field Chooser..."
        '
        'panelDetails
        '
        Me.panelDetails.Controls.Add(Me.EmployeeHistoryInfoPanel1)
        Me.panelDetails.Controls.Add(Me.InfoPanelSelector1)
        Me.panelDetails.Controls.Add(Me.EmployeeDetailsInfoPanel1)
        Me.panelDetails.Controls.Add(Me.EmployeeTrainingInfoPanel1)
        Me.panelDetails.Controls.Add(Me.EmployeeRoleInfoPanel1)
        Me.panelDetails.Controls.Add(Me.AttachmentsInfoPanel1)
        Me.panelDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelDetails.Location = New System.Drawing.Point(0, 216)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(708, 250)
        Me.panelDetails.TabIndex = 40
        '
        'EmployeeHistoryInfoPanel1
        '
        Me.EmployeeHistoryInfoPanel1.BackupInfoPanel = Nothing
        Me.EmployeeHistoryInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.EmployeeHistoryInfoPanel1.Location = New System.Drawing.Point(10, 178)
        Me.EmployeeHistoryInfoPanel1.Name = "EmployeeHistoryInfoPanel1"
        Me.EmployeeHistoryInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.EmployeeHistoryInfoPanel1.ParentBindingSourcePosition = 0
        Me.EmployeeHistoryInfoPanel1.ParentDisplayFieldName = Nothing
        Me.EmployeeHistoryInfoPanel1.ParentKeyFieldName = Nothing
        Me.EmployeeHistoryInfoPanel1.Size = New System.Drawing.Size(276, 52)
        Me.EmployeeHistoryInfoPanel1.TabIndex = 47
        '
        'InfoPanelSelector1
        '
        Me.InfoPanelSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.InfoPanelSelector1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.InfoPanelSelector1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.navBtnDetails, Me.navBtnTraining, Me.navBtnRoles, Me.navBtnHistory, Me.navBtnAttachments})
        Me.InfoPanelSelector1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanelSelector1.Name = "InfoPanelSelector1"
        Me.InfoPanelSelector1.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.InfoPanelSelector1.Size = New System.Drawing.Size(708, 25)
        Me.InfoPanelSelector1.TabIndex = 46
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
        'navBtnTraining
        '
        Me.navBtnTraining.Image = My.Resources.Resources.Training
        Me.navBtnTraining.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnTraining.Name = "navBtnTraining"
        Me.navBtnTraining.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnTraining.Size = New System.Drawing.Size(91, 22)
        Me.navBtnTraining.Text = "Training"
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
        'navBtnHistory
        '
        Me.navBtnHistory.Image = My.Resources.Resources.TrainingHistory
        Me.navBtnHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnHistory.Name = "navBtnHistory"
        Me.navBtnHistory.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnHistory.Size = New System.Drawing.Size(132, 22)
        Me.navBtnHistory.Text = "Training History"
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
        'EmployeeDetailsInfoPanel1
        '
        Me.EmployeeDetailsInfoPanel1.BackupInfoPanel = Nothing
        Me.EmployeeDetailsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.EmployeeDetailsInfoPanel1.Location = New System.Drawing.Point(346, 147)
        Me.EmployeeDetailsInfoPanel1.Name = "EmployeeDetailsInfoPanel1"
        Me.EmployeeDetailsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.EmployeeDetailsInfoPanel1.ParentBindingSourcePosition = 0
        Me.EmployeeDetailsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.EmployeeDetailsInfoPanel1.ParentKeyFieldName = Nothing
        Me.EmployeeDetailsInfoPanel1.Size = New System.Drawing.Size(206, 62)
        Me.EmployeeDetailsInfoPanel1.TabIndex = 44
        '
        'EmployeeTrainingInfoPanel1
        '
        Me.EmployeeTrainingInfoPanel1.BackupInfoPanel = Nothing
        Me.EmployeeTrainingInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.EmployeeTrainingInfoPanel1.Location = New System.Drawing.Point(328, 51)
        Me.EmployeeTrainingInfoPanel1.Name = "EmployeeTrainingInfoPanel1"
        Me.EmployeeTrainingInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.EmployeeTrainingInfoPanel1.ParentBindingSourcePosition = 0
        Me.EmployeeTrainingInfoPanel1.ParentDisplayFieldName = Nothing
        Me.EmployeeTrainingInfoPanel1.ParentKeyFieldName = Nothing
        Me.EmployeeTrainingInfoPanel1.Size = New System.Drawing.Size(252, 81)
        Me.EmployeeTrainingInfoPanel1.TabIndex = 43
        '
        'EmployeeRoleInfoPanel1
        '
        Me.EmployeeRoleInfoPanel1.BackupInfoPanel = Nothing
        Me.EmployeeRoleInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.EmployeeRoleInfoPanel1.Location = New System.Drawing.Point(10, 118)
        Me.EmployeeRoleInfoPanel1.Name = "EmployeeRoleInfoPanel1"
        Me.EmployeeRoleInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.EmployeeRoleInfoPanel1.ParentBindingSourcePosition = 0
        Me.EmployeeRoleInfoPanel1.ParentDisplayFieldName = Nothing
        Me.EmployeeRoleInfoPanel1.ParentKeyFieldName = Nothing
        Me.EmployeeRoleInfoPanel1.Size = New System.Drawing.Size(179, 54)
        Me.EmployeeRoleInfoPanel1.TabIndex = 41
        '
        'AttachmentsInfoPanel1
        '
        Me.AttachmentsInfoPanel1.BackupInfoPanel = Nothing
        Me.AttachmentsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.AttachmentsInfoPanel1.Location = New System.Drawing.Point(29, 34)
        Me.AttachmentsInfoPanel1.Name = "AttachmentsInfoPanel1"
        Me.AttachmentsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.AttachmentsInfoPanel1.ParentBindingSourcePosition = 0
        Me.AttachmentsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.AttachmentsInfoPanel1.ParentKeyFieldName = Nothing
        Me.AttachmentsInfoPanel1.Size = New System.Drawing.Size(223, 78)
        Me.AttachmentsInfoPanel1.TabIndex = 40
        '
        'gridViewEmployees
        '
        Me.gridViewEmployees.AllowUserToAddRows = False
        Me.gridViewEmployees.AllowUserToDeleteRows = False
        Me.gridViewEmployees.AllowUserToOrderColumns = True
        Me.gridViewEmployees.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewEmployees.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewEmployees.BackgroundColor = System.Drawing.Color.White
        Me.gridViewEmployees.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployees.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewEmployees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployees.DefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewEmployees.Location = New System.Drawing.Point(0, 58)
        Me.gridViewEmployees.MultiSelect = False
        Me.gridViewEmployees.Name = "gridViewEmployees"
        Me.gridViewEmployees.ReadOnly = True
        Me.gridViewEmployees.RowHeadersVisible = False
        Me.gridViewEmployees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewEmployees.Size = New System.Drawing.Size(708, 153)
        Me.gridViewEmployees.TabIndex = 41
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
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnDelete, Me.PrintToolStripButton, Me.btnRefresh, Me.btnResetColWidth, Me.btnResetColOrder, Me.btnExportList})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Padding = New System.Windows.Forms.Padding(5, 5, 1, 5)
        Me.PlainToolStrip1.Size = New System.Drawing.Size(708, 33)
        Me.PlainToolStrip1.TabIndex = 43
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(156, 20)
        Me.btnNew.Text = "Create Employee Record"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeftAutoMirrorImage = True
        Me.btnDelete.Size = New System.Drawing.Size(155, 20)
        Me.btnDelete.Text = "Delete Employee Record"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPreviewList, Me.btnPrintEmployeeDetailsAll, Me.btnPrintEmployeeDetails})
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
        'btnPrintEmployeeDetailsAll
        '
        Me.btnPrintEmployeeDetailsAll.Name = "btnPrintEmployeeDetailsAll"
        Me.btnPrintEmployeeDetailsAll.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintEmployeeDetailsAll.Text = "Details Report - All"
        '
        'btnPrintEmployeeDetails
        '
        Me.btnPrintEmployeeDetails.Name = "btnPrintEmployeeDetails"
        Me.btnPrintEmployeeDetails.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintEmployeeDetails.Text = "Details Report - Current Record"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 20)
        Me.btnRefresh.Text = "Refresh List"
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
        Me.btnExportList.Name = "btnExportList"
        Me.btnExportList.Size = New System.Drawing.Size(81, 20)
        Me.btnExportList.Text = "Export List"
        Me.btnExportList.ToolTipText = "Export the current layout"
        '
        'HeaderToolStrip1
        '
        Me.HeaderToolStrip1.BackgroundImage = CType(resources.GetObject("HeaderToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.HeaderToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderToolStrip1.HeadingText = "Employees"
        Me.HeaderToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp})
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(708, 25)
        Me.HeaderToolStrip1.TabIndex = 44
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
        'EmployeeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridViewEmployees)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.panelDetails)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "EmployeeView"
        Me.Size = New System.Drawing.Size(708, 466)
        Me.ViewDisplayFieldName = "EmployeeNameText"
        Me.ViewKeyFieldName = "EmployeeID"
        Me.panelDetails.ResumeLayout(False)
        Me.panelDetails.PerformLayout()
        Me.InfoPanelSelector1.ResumeLayout(False)
        Me.InfoPanelSelector1.PerformLayout()
        CType(Me.gridViewEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        Me.HeaderToolStrip1.ResumeLayout(False)
        Me.HeaderToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuFieldChooser As System.Windows.Forms.MenuItem
    Friend WithEvents panelDetails As Training_Manager_4.InfoPanelContainer
    Friend WithEvents EmployeeRoleInfoPanel1 As Training_Manager_4.EmployeeRoleInfoPanel
    Friend WithEvents AttachmentsInfoPanel1 As Training_Manager_4.AttachmentsInfoPanel
    Friend WithEvents EmployeeTrainingInfoPanel1 As Training_Manager_4.EmployeeTrainingInfoPanel
    Friend WithEvents EmployeeDetailsInfoPanel1 As Training_Manager_4.EmployeeDetailsInfoPanel
    Friend WithEvents gridViewEmployees As System.Windows.Forms.DataGridView
    Friend WithEvents InfoPanelSelector1 As Training_Manager_4.InfoPanelSelector
    Friend WithEvents navBtnDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnTraining As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnRoles As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnAttachments As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents EmployeeHistoryInfoPanel1 As Training_Manager_4.EmployeeHistoryInfoPanel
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
    Friend WithEvents btnPrintEmployeeDetailsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintEmployeeDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportList As System.Windows.Forms.ToolStripButton
End Class
