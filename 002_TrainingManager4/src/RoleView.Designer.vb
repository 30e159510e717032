<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoleView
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

    ' <remarks>
    ' Required method for Designer support - do not modify
    ' the contents of this method with the code editor.
    ' </remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RoleView))
        Me.mnuFieldChooser = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteEmployee = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.panelDetails = New Training_Manager_4.InfoPanelContainer
        Me.InfoPanelSelector1 = New Training_Manager_4.InfoPanelSelector
        Me.navBtnDetails = New System.Windows.Forms.ToolStripButton
        Me.navBtnEmployees = New System.Windows.Forms.ToolStripButton
        Me.navBtnTraining = New System.Windows.Forms.ToolStripButton
        Me.navBtnAttachments = New System.Windows.Forms.ToolStripButton
        Me.AttachmentsInfoPanel1 = New Training_Manager_4.AttachmentsInfoPanel
        Me.RoleTrainingInfoPanel1 = New Training_Manager_4.RoleTrainingInfoPanel
        Me.RoleEmployeesInfoPanel1 = New Training_Manager_4.RoleEmployeesInfoPanel
        Me.RoleDetailsInfoPanel1 = New Training_Manager_4.RoleDetailsInfoPanel
        Me.gridViewRoles = New System.Windows.Forms.DataGridView
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnPreviewList = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintRoleDetailsAll = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPrintRoleDetails = New System.Windows.Forms.ToolStripMenuItem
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
        CType(Me.gridViewRoles, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Splitter1.Location = New System.Drawing.Point(0, 330)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(589, 5)
        Me.Splitter1.TabIndex = 46
        Me.Splitter1.TabStop = False
        '
        'panelDetails
        '
        Me.panelDetails.Controls.Add(Me.InfoPanelSelector1)
        Me.panelDetails.Controls.Add(Me.AttachmentsInfoPanel1)
        Me.panelDetails.Controls.Add(Me.RoleTrainingInfoPanel1)
        Me.panelDetails.Controls.Add(Me.RoleEmployeesInfoPanel1)
        Me.panelDetails.Controls.Add(Me.RoleDetailsInfoPanel1)
        Me.panelDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelDetails.Location = New System.Drawing.Point(0, 335)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(589, 250)
        Me.panelDetails.TabIndex = 49
        '
        'InfoPanelSelector1
        '
        Me.InfoPanelSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.InfoPanelSelector1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.InfoPanelSelector1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.navBtnDetails, Me.navBtnEmployees, Me.navBtnTraining, Me.navBtnAttachments})
        Me.InfoPanelSelector1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanelSelector1.Name = "InfoPanelSelector1"
        Me.InfoPanelSelector1.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.InfoPanelSelector1.Size = New System.Drawing.Size(589, 25)
        Me.InfoPanelSelector1.TabIndex = 47
        Me.InfoPanelSelector1.Text = "InfoPanelSelector1"
        '
        'navBtnDetails
        '
        Me.navBtnDetails.Image = Global.Training_Manager_4.My.Resources.Resources.Details
        Me.navBtnDetails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnDetails.Name = "navBtnDetails"
        Me.navBtnDetails.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnDetails.Size = New System.Drawing.Size(82, 22)
        Me.navBtnDetails.Text = "Details"
        '
        'navBtnEmployees
        '
        Me.navBtnEmployees.Image = Global.Training_Manager_4.My.Resources.Resources.Employees
        Me.navBtnEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnEmployees.Name = "navBtnEmployees"
        Me.navBtnEmployees.Size = New System.Drawing.Size(84, 22)
        Me.navBtnEmployees.Text = "Employees"
        '
        'navBtnTraining
        '
        Me.navBtnTraining.Image = Global.Training_Manager_4.My.Resources.Resources.Training
        Me.navBtnTraining.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.navBtnTraining.Name = "navBtnTraining"
        Me.navBtnTraining.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.navBtnTraining.Size = New System.Drawing.Size(91, 22)
        Me.navBtnTraining.Text = "Training"
        '
        'navBtnAttachments
        '
        Me.navBtnAttachments.Checked = True
        Me.navBtnAttachments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.navBtnAttachments.Image = Global.Training_Manager_4.My.Resources.Resources.Attachment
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
        Me.AttachmentsInfoPanel1.Location = New System.Drawing.Point(22, 151)
        Me.AttachmentsInfoPanel1.Name = "AttachmentsInfoPanel1"
        Me.AttachmentsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.AttachmentsInfoPanel1.ParentBindingSourcePosition = 0
        Me.AttachmentsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.AttachmentsInfoPanel1.ParentKeyFieldName = Nothing
        Me.AttachmentsInfoPanel1.Size = New System.Drawing.Size(322, 30)
        Me.AttachmentsInfoPanel1.TabIndex = 3
        '
        'RoleTrainingInfoPanel1
        '
        Me.RoleTrainingInfoPanel1.BackupInfoPanel = Nothing
        Me.RoleTrainingInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.RoleTrainingInfoPanel1.Location = New System.Drawing.Point(22, 116)
        Me.RoleTrainingInfoPanel1.Name = "RoleTrainingInfoPanel1"
        Me.RoleTrainingInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.RoleTrainingInfoPanel1.ParentBindingSourcePosition = 0
        Me.RoleTrainingInfoPanel1.ParentDisplayFieldName = Nothing
        Me.RoleTrainingInfoPanel1.ParentKeyFieldName = Nothing
        Me.RoleTrainingInfoPanel1.Size = New System.Drawing.Size(322, 29)
        Me.RoleTrainingInfoPanel1.TabIndex = 2
        '
        'RoleEmployeesInfoPanel1
        '
        Me.RoleEmployeesInfoPanel1.BackupInfoPanel = Nothing
        Me.RoleEmployeesInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.RoleEmployeesInfoPanel1.Location = New System.Drawing.Point(22, 81)
        Me.RoleEmployeesInfoPanel1.Name = "RoleEmployeesInfoPanel1"
        Me.RoleEmployeesInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.RoleEmployeesInfoPanel1.ParentBindingSourcePosition = 0
        Me.RoleEmployeesInfoPanel1.ParentDisplayFieldName = Nothing
        Me.RoleEmployeesInfoPanel1.ParentKeyFieldName = Nothing
        Me.RoleEmployeesInfoPanel1.Size = New System.Drawing.Size(322, 29)
        Me.RoleEmployeesInfoPanel1.TabIndex = 1
        '
        'RoleDetailsInfoPanel1
        '
        Me.RoleDetailsInfoPanel1.BackupInfoPanel = Nothing
        Me.RoleDetailsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.RoleDetailsInfoPanel1.Location = New System.Drawing.Point(22, 47)
        Me.RoleDetailsInfoPanel1.Name = "RoleDetailsInfoPanel1"
        Me.RoleDetailsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.RoleDetailsInfoPanel1.ParentBindingSourcePosition = 0
        Me.RoleDetailsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.RoleDetailsInfoPanel1.ParentKeyFieldName = Nothing
        Me.RoleDetailsInfoPanel1.Size = New System.Drawing.Size(322, 28)
        Me.RoleDetailsInfoPanel1.TabIndex = 0
        '
        'gridViewRoles
        '
        Me.gridViewRoles.AllowUserToAddRows = False
        Me.gridViewRoles.AllowUserToDeleteRows = False
        Me.gridViewRoles.AllowUserToOrderColumns = True
        Me.gridViewRoles.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewRoles.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewRoles.BackgroundColor = System.Drawing.Color.White
        Me.gridViewRoles.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewRoles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewRoles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewRoles.DefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewRoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewRoles.Location = New System.Drawing.Point(0, 58)
        Me.gridViewRoles.MultiSelect = False
        Me.gridViewRoles.Name = "gridViewRoles"
        Me.gridViewRoles.ReadOnly = True
        Me.gridViewRoles.RowHeadersVisible = False
        Me.gridViewRoles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewRoles.Size = New System.Drawing.Size(589, 272)
        Me.gridViewRoles.TabIndex = 51
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnDelete, Me.PrintToolStripButton, Me.btnRefresh, Me.btnResetColWidth, Me.btnResetColOrder, Me.btnExportList})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Padding = New System.Windows.Forms.Padding(5, 5, 1, 5)
        Me.PlainToolStrip1.Size = New System.Drawing.Size(589, 33)
        Me.PlainToolStrip1.TabIndex = 52
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.Image = Global.Training_Manager_4.My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(87, 20)
        Me.btnNew.Text = "Create Role"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Training_Manager_4.My.Resources.Resources.Delete
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeftAutoMirrorImage = True
        Me.btnDelete.Size = New System.Drawing.Size(86, 20)
        Me.btnDelete.Text = "Delete Role"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPreviewList, Me.btnPrintRoleDetailsAll, Me.btnPrintRoleDetails})
        Me.PrintToolStripButton.Image = Global.Training_Manager_4.My.Resources.Resources.Print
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
        'btnPrintRoleDetailsAll
        '
        Me.btnPrintRoleDetailsAll.Name = "btnPrintRoleDetailsAll"
        Me.btnPrintRoleDetailsAll.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintRoleDetailsAll.Text = "Details Report - All"
        '
        'btnPrintRoleDetails
        '
        Me.btnPrintRoleDetails.Name = "btnPrintRoleDetails"
        Me.btnPrintRoleDetails.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintRoleDetails.Text = "Details Report - Current Record"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = Global.Training_Manager_4.My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 20)
        Me.btnRefresh.Text = "Refresh/Reset Layout"
        '
        'btnResetColWidth
        '
        Me.btnResetColWidth.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnResetColWidth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetColWidth.Image = Global.Training_Manager_4.My.Resources.Resources.ResetColWidth
        Me.btnResetColWidth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetColWidth.Name = "btnResetColWidth"
        Me.btnResetColWidth.Size = New System.Drawing.Size(23, 20)
        Me.btnResetColWidth.Text = "Reset All Column Widths"
        '
        'btnResetColOrder
        '
        Me.btnResetColOrder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnResetColOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetColOrder.Image = Global.Training_Manager_4.My.Resources.Resources.ResetColOrder
        Me.btnResetColOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetColOrder.Name = "btnResetColOrder"
        Me.btnResetColOrder.Size = New System.Drawing.Size(23, 20)
        Me.btnResetColOrder.Text = "Reset Column Order"
        '
        'btnExportList
        '
        Me.btnExportList.Image = Global.Training_Manager_4.My.Resources.Resources.ExportList
        Me.btnExportList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportList.Name = "btnExportList"
        Me.btnExportList.Size = New System.Drawing.Size(81, 20)
        Me.btnExportList.Text = "Export List"
        Me.btnExportList.ToolTipText = "Export the current layout"
        '
        'HeaderToolStrip1
        '
        Me.HeaderToolStrip1.BackgroundImage = CType(resources.GetObject("HeaderToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.HeaderToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderToolStrip1.HeadingText = "Roles"
        Me.HeaderToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp})
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(589, 25)
        Me.HeaderToolStrip1.TabIndex = 53
        Me.HeaderToolStrip1.Text = "HeaderToolStrip1"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = Global.Training_Manager_4.My.Resources.Resources.Help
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
        'RoleView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewRoles)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.panelDetails)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "RoleView"
        Me.Size = New System.Drawing.Size(589, 585)
        Me.ViewDisplayFieldName = "RoleName"
        Me.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Role
        Me.ViewKeyFieldName = "RoleID"
        Me.panelDetails.ResumeLayout(False)
        Me.panelDetails.PerformLayout()
        Me.InfoPanelSelector1.ResumeLayout(False)
        Me.InfoPanelSelector1.PerformLayout()
        CType(Me.gridViewRoles, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents RoleTrainingInfoPanel1 As Training_Manager_4.RoleTrainingInfoPanel
    Friend WithEvents RoleEmployeesInfoPanel1 As Training_Manager_4.RoleEmployeesInfoPanel
    Friend WithEvents RoleDetailsInfoPanel1 As Training_Manager_4.RoleDetailsInfoPanel
    Friend WithEvents gridViewRoles As System.Windows.Forms.DataGridView
    Friend WithEvents InfoPanelSelector1 As Training_Manager_4.InfoPanelSelector
    Friend WithEvents navBtnDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnTraining As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnAttachments As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnEmployees As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents btnPrintRoleDetailsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintRoleDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportList As System.Windows.Forms.ToolStripButton

End Class
