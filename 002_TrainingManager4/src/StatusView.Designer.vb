<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusView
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatusView))
        Me.mnuDeleteEmployee = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuFieldChooser = New System.Windows.Forms.MenuItem
        Me.gridViewStatus = New System.Windows.Forms.DataGridView
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnResetColWidth = New System.Windows.Forms.ToolStripButton
        Me.btnResetColOrder = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnPreviewList = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPreviewTrainingExpiration = New System.Windows.Forms.ToolStripMenuItem
        Me.btnPreviewTrainingExpirationAll = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExportList = New System.Windows.Forms.ToolStripButton
        Me.HeaderToolStrip1 = New Training_Manager_4.HeaderToolStrip
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHideCol = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.gridViewStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PlainToolStrip1.SuspendLayout()
        Me.HeaderToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuDeleteEmployee
        '
        Me.mnuDeleteEmployee.Index = 2
        Me.mnuDeleteEmployee.Text = "Delete Employee"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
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
        'gridViewStatus
        '
        Me.gridViewStatus.AllowUserToAddRows = False
        Me.gridViewStatus.AllowUserToDeleteRows = False
        Me.gridViewStatus.AllowUserToOrderColumns = True
        Me.gridViewStatus.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewStatus.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.gridViewStatus.BackgroundColor = System.Drawing.Color.White
        Me.gridViewStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewStatus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.gridViewStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewStatus.DefaultCellStyle = DataGridViewCellStyle8
        Me.gridViewStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewStatus.Location = New System.Drawing.Point(0, 58)
        Me.gridViewStatus.MultiSelect = False
        Me.gridViewStatus.Name = "gridViewStatus"
        Me.gridViewStatus.ReadOnly = True
        Me.gridViewStatus.RowHeadersVisible = False
        Me.gridViewStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewStatus.Size = New System.Drawing.Size(444, 142)
        Me.gridViewStatus.TabIndex = 53
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnResetColWidth, Me.btnResetColOrder, Me.PrintToolStripButton, Me.btnExportList})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Padding = New System.Windows.Forms.Padding(5, 5, 1, 5)
        Me.PlainToolStrip1.Size = New System.Drawing.Size(444, 33)
        Me.PlainToolStrip1.TabIndex = 55
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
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
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPreviewList, Me.btnPreviewTrainingExpiration, Me.btnPreviewTrainingExpirationAll})
        Me.PrintToolStripButton.Image = My.Resources.Resources.Print
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(61, 20)
        Me.PrintToolStripButton.Text = "Print"
        '
        'btnPreviewList
        '
        Me.btnPreviewList.Name = "btnPreviewList"
        Me.btnPreviewList.Size = New System.Drawing.Size(329, 22)
        Me.btnPreviewList.Text = "Preview List"
        '
        'btnPreviewTrainingExpiration
        '
        Me.btnPreviewTrainingExpiration.Name = "btnPreviewTrainingExpiration"
        Me.btnPreviewTrainingExpiration.Size = New System.Drawing.Size(329, 22)
        Me.btnPreviewTrainingExpiration.Text = "Preview details - Training Expiration - current list"
        '
        'btnPreviewTrainingExpirationAll
        '
        Me.btnPreviewTrainingExpirationAll.Name = "btnPreviewTrainingExpirationAll"
        Me.btnPreviewTrainingExpirationAll.Size = New System.Drawing.Size(329, 22)
        Me.btnPreviewTrainingExpirationAll.Text = "Preview details - Training Expiration - all records"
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
        Me.HeaderToolStrip1.HeadingText = "Status"
        Me.HeaderToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHelp})
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(444, 25)
        Me.HeaderToolStrip1.TabIndex = 56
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
        'StatusView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewStatus)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "StatusView"
        Me.Size = New System.Drawing.Size(444, 200)
        Me.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.TrainingStatus
        Me.ViewKeyFieldName = "StatusID"
        CType(Me.gridViewStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        Me.HeaderToolStrip1.ResumeLayout(False)
        Me.HeaderToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuDeleteEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuFieldChooser As System.Windows.Forms.MenuItem
    Friend WithEvents gridViewStatus As System.Windows.Forms.DataGridView
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents HeaderToolStrip1 As Training_Manager_4.HeaderToolStrip
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetColWidth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetColOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiHideCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnPreviewList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPreviewTrainingExpiration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreviewTrainingExpirationAll As System.Windows.Forms.ToolStripMenuItem

End Class
