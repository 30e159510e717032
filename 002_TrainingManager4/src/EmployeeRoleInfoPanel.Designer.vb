<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeRoleInfoPanel
    Inherits Training_Manager_4.ListInfoPanelBase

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip()
        Me.btnNewRole = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.gridViewEmployeeRoles = New System.Windows.Forms.DataGridView()
        Me.bsEmployeeRoles = New System.Windows.Forms.BindingSource(Me.components)
        Me.InfoPanelHeadingControl1 = New Training_Manager_4.InfoPanelHeadingControl()
        Me.PlainToolStrip1.SuspendLayout()
        CType(Me.gridViewEmployeeRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsEmployeeRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Delete Role"
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewRole, Me.btnRefresh, Me.btnDelete})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(3, 35)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(653, 25)
        Me.PlainToolStrip1.TabIndex = 8
        Me.PlainToolStrip1.Text = "Employee Roles"
        '
        'btnNewRole
        '
        Me.btnNewRole.Image = My.Resources.Resources.Roles
        Me.btnNewRole.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewRole.Name = "btnNewRole"
        Me.btnNewRole.Size = New System.Drawing.Size(110, 22)
        Me.btnNewRole.Text = "Place into Roles"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(125, 22)
        Me.btnDelete.Text = "Remove from Role"
        '
        'gridViewEmployeeRoles
        '
        Me.gridViewEmployeeRoles.AllowUserToAddRows = False
        Me.gridViewEmployeeRoles.AllowUserToDeleteRows = False
        Me.gridViewEmployeeRoles.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewEmployeeRoles.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewEmployeeRoles.AutoGenerateColumns = False
        Me.gridViewEmployeeRoles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewEmployeeRoles.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeRoles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewEmployeeRoles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewEmployeeRoles.DataSource = Me.bsEmployeeRoles
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeRoles.DefaultCellStyle = DataGridViewCellStyle6
        Me.gridViewEmployeeRoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewEmployeeRoles.Location = New System.Drawing.Point(3, 60)
        Me.gridViewEmployeeRoles.MultiSelect = False
        Me.gridViewEmployeeRoles.Name = "gridViewEmployeeRoles"
        Me.gridViewEmployeeRoles.ReadOnly = True
        Me.gridViewEmployeeRoles.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeRoles.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewEmployeeRoles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewEmployeeRoles.Size = New System.Drawing.Size(653, 384)
        Me.gridViewEmployeeRoles.TabIndex = 9
        '
        'bsEmployeeRoles
        '
        Me.bsEmployeeRoles.DataMember = "Table"
        '
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Roles for Jane Doe"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(653, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 45
        '
        'EmployeeRoleInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewEmployeeRoles)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "EmployeeRoleInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(659, 447)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        CType(Me.gridViewEmployeeRoles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsEmployeeRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents btnNewRole As System.Windows.Forms.ToolStripButton
    Friend WithEvents bsEmployeeRoles As System.Windows.Forms.BindingSource
    Friend WithEvents gridViewEmployeeRoles As System.Windows.Forms.DataGridView
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton

End Class
