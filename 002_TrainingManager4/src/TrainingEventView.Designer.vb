<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainingEventView
    Inherits Training_Manager_4.ViewBase

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrainingEventView))
        Me.gridViewTrainingEvent = New System.Windows.Forms.DataGridView()
        Me.panelDetails = New Training_Manager_4.InfoPanelContainer()
        Me.AttachmentsInfoPanel1 = New Training_Manager_4.AttachmentsInfoPanel()
        Me.TrainingEventEmployeeInfoPanel1 = New Training_Manager_4.TrainingEventEmployeeInfoPanel()
        Me.TrainingEventDetailsInfoPanel1 = New Training_Manager_4.TrainingEventDetailsInfoPanel()
        Me.InfoPanelSelector1 = New Training_Manager_4.InfoPanelSelector()
        Me.navBtnDetails = New System.Windows.Forms.ToolStripButton()
        Me.navBtnEmployees = New System.Windows.Forms.ToolStripButton()
        Me.navBtnAttachments = New System.Windows.Forms.ToolStripButton()
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip()
        Me.btnNew = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnPreviewList = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintTrainingEventDetailsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintTrainingEventDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnResetColWidth = New System.Windows.Forms.ToolStripButton()
        Me.btnResetColOrder = New System.Windows.Forms.ToolStripButton()
        Me.btnExportList = New System.Windows.Forms.ToolStripButton()
        Me.HeaderToolStrip1 = New Training_Manager_4.HeaderToolStrip()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHideCol = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.gridViewTrainingEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDetails.SuspendLayout()
        Me.InfoPanelSelector1.SuspendLayout()
        Me.PlainToolStrip1.SuspendLayout()
        Me.HeaderToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridViewTrainingEvent
        '
        Me.gridViewTrainingEvent.AllowUserToAddRows = False
        Me.gridViewTrainingEvent.AllowUserToDeleteRows = False
        Me.gridViewTrainingEvent.AllowUserToOrderColumns = True
        Me.gridViewTrainingEvent.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewTrainingEvent.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.gridViewTrainingEvent.BackgroundColor = System.Drawing.Color.White
        Me.gridViewTrainingEvent.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEvent.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.gridViewTrainingEvent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEvent.DefaultCellStyle = DataGridViewCellStyle16
        Me.gridViewTrainingEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewTrainingEvent.Location = New System.Drawing.Point(0, 58)
        Me.gridViewTrainingEvent.MultiSelect = False
        Me.gridViewTrainingEvent.Name = "gridViewTrainingEvent"
        Me.gridViewTrainingEvent.ReadOnly = True
        Me.gridViewTrainingEvent.RowHeadersVisible = False
        Me.gridViewTrainingEvent.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewTrainingEvent.Size = New System.Drawing.Size(777, 307)
        Me.gridViewTrainingEvent.TabIndex = 55
        '
        'panelDetails
        '
        Me.panelDetails.Controls.Add(Me.AttachmentsInfoPanel1)
        Me.panelDetails.Controls.Add(Me.TrainingEventEmployeeInfoPanel1)
        Me.panelDetails.Controls.Add(Me.TrainingEventDetailsInfoPanel1)
        Me.panelDetails.Controls.Add(Me.InfoPanelSelector1)
        Me.panelDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelDetails.Location = New System.Drawing.Point(0, 370)
        Me.panelDetails.Name = "panelDetails"
        Me.panelDetails.Size = New System.Drawing.Size(777, 250)
        Me.panelDetails.TabIndex = 54
        '
        'AttachmentsInfoPanel1
        '
        Me.AttachmentsInfoPanel1.BackupInfoPanel = Nothing
        Me.AttachmentsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.AttachmentsInfoPanel1.Location = New System.Drawing.Point(3, 184)
        Me.AttachmentsInfoPanel1.Name = "AttachmentsInfoPanel1"
        Me.AttachmentsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.AttachmentsInfoPanel1.ParentBindingSourcePosition = 0
        Me.AttachmentsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.AttachmentsInfoPanel1.ParentKeyFieldName = Nothing
        Me.AttachmentsInfoPanel1.Size = New System.Drawing.Size(369, 63)
        Me.AttachmentsInfoPanel1.TabIndex = 50
        '
        'TrainingEventEmployeeInfoPanel1
        '
        Me.TrainingEventEmployeeInfoPanel1.BackupInfoPanel = Nothing
        Me.TrainingEventEmployeeInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.TrainingEventEmployeeInfoPanel1.Location = New System.Drawing.Point(3, 96)
        Me.TrainingEventEmployeeInfoPanel1.Name = "TrainingEventEmployeeInfoPanel1"
        Me.TrainingEventEmployeeInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainingEventEmployeeInfoPanel1.ParentBindingSourcePosition = 0
        Me.TrainingEventEmployeeInfoPanel1.ParentDisplayFieldName = Nothing
        Me.TrainingEventEmployeeInfoPanel1.ParentKeyFieldName = Nothing
        Me.TrainingEventEmployeeInfoPanel1.Size = New System.Drawing.Size(409, 59)
        Me.TrainingEventEmployeeInfoPanel1.TabIndex = 49
        '
        'TrainingEventDetailsInfoPanel1
        '
        Me.TrainingEventDetailsInfoPanel1.BackupInfoPanel = Nothing
        Me.TrainingEventDetailsInfoPanel1.Category = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.TrainingEventDetailsInfoPanel1.Location = New System.Drawing.Point(3, 28)
        Me.TrainingEventDetailsInfoPanel1.Name = "TrainingEventDetailsInfoPanel1"
        Me.TrainingEventDetailsInfoPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainingEventDetailsInfoPanel1.ParentBindingSourcePosition = 0
        Me.TrainingEventDetailsInfoPanel1.ParentDisplayFieldName = Nothing
        Me.TrainingEventDetailsInfoPanel1.ParentKeyFieldName = Nothing
        Me.TrainingEventDetailsInfoPanel1.Size = New System.Drawing.Size(476, 62)
        Me.TrainingEventDetailsInfoPanel1.TabIndex = 48
        '
        'InfoPanelSelector1
        '
        Me.InfoPanelSelector1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.InfoPanelSelector1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.InfoPanelSelector1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.navBtnDetails, Me.navBtnEmployees, Me.navBtnAttachments})
        Me.InfoPanelSelector1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanelSelector1.Name = "InfoPanelSelector1"
        Me.InfoPanelSelector1.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.InfoPanelSelector1.Size = New System.Drawing.Size(777, 25)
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
        Me.navBtnEmployees.Size = New System.Drawing.Size(84, 22)
        Me.navBtnEmployees.Text = "Employees"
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
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnDelete, Me.PrintToolStripButton, Me.btnRefresh, Me.btnResetColWidth, Me.btnResetColOrder, Me.btnExportList})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Padding = New System.Windows.Forms.Padding(5, 5, 1, 5)
        Me.PlainToolStrip1.Size = New System.Drawing.Size(777, 33)
        Me.PlainToolStrip1.TabIndex = 56
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(140, 20)
        Me.btnNew.Text = "Create Training Event"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeftAutoMirrorImage = True
        Me.btnDelete.Size = New System.Drawing.Size(139, 20)
        Me.btnDelete.Text = "Delete Training Event"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPreviewList, Me.btnPrintTrainingEventDetailsAll, Me.btnPrintTrainingEventDetails})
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
        'btnPrintTrainingEventDetailsAll
        '
        Me.btnPrintTrainingEventDetailsAll.Name = "btnPrintTrainingEventDetailsAll"
        Me.btnPrintTrainingEventDetailsAll.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintTrainingEventDetailsAll.Text = "Details Report - All"
        '
        'btnPrintTrainingEventDetails
        '
        Me.btnPrintTrainingEventDetails.Name = "btnPrintTrainingEventDetails"
        Me.btnPrintTrainingEventDetails.Size = New System.Drawing.Size(238, 22)
        Me.btnPrintTrainingEventDetails.Text = "Details Report - Current Record"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 20)
        Me.btnRefresh.Text = "Refresh/Reset Layout"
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
        Me.btnExportList.ToolTipText = "Export the current layout"
        '
        'HeaderToolStrip1
        '
        Me.HeaderToolStrip1.BackgroundImage = CType(resources.GetObject("HeaderToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.HeaderToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderToolStrip1.HeadingText = "Training Events"
        Me.HeaderToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp})
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(777, 25)
        Me.HeaderToolStrip1.TabIndex = 57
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
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Gray
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 365)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(777, 5)
        Me.Splitter1.TabIndex = 58
        Me.Splitter1.TabStop = False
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
        'TrainingEventView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewTrainingEvent)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.panelDetails)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "TrainingEventView"
        Me.Size = New System.Drawing.Size(777, 620)
        Me.ViewDisplayFieldName = "TrainingEventName"
        Me.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.TrainingEvent
        Me.ViewKeyFieldName = "TrainingEventID"
        CType(Me.gridViewTrainingEvent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDetails.ResumeLayout(False)
        Me.panelDetails.PerformLayout()
        Me.InfoPanelSelector1.ResumeLayout(False)
        Me.InfoPanelSelector1.PerformLayout()
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        Me.HeaderToolStrip1.ResumeLayout(False)
        Me.HeaderToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridViewTrainingEvent As System.Windows.Forms.DataGridView
    Friend WithEvents panelDetails As Training_Manager_4.InfoPanelContainer
    Friend WithEvents InfoPanelSelector1 As Training_Manager_4.InfoPanelSelector
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeaderToolStrip1 As Training_Manager_4.HeaderToolStrip
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnEmployees As System.Windows.Forms.ToolStripButton
    Friend WithEvents navBtnAttachments As System.Windows.Forms.ToolStripButton
    Friend WithEvents AttachmentsInfoPanel1 As Training_Manager_4.AttachmentsInfoPanel
    Friend WithEvents TrainingEventEmployeeInfoPanel1 As Training_Manager_4.TrainingEventEmployeeInfoPanel
    Friend WithEvents TrainingEventDetailsInfoPanel1 As Training_Manager_4.TrainingEventDetailsInfoPanel
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnPreviewList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents btnResetColWidth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetColOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiHideCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintTrainingEventDetailsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrintTrainingEventDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportList As System.Windows.Forms.ToolStripButton
End Class
