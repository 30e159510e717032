<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainingEmployeesInfoPanel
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.PlainToolStrip1 = New PlainToolStrip
        Me.btnAddEmployee = New System.Windows.Forms.ToolStripButton
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveEmployee = New System.Windows.Forms.ToolStripButton
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.gridViewTrainingEmployees = New System.Windows.Forms.DataGridView
        Me.bsTrainingEmployees = New System.Windows.Forms.BindingSource(Me.components)
        Me.InfoPanelHeadingControl1 = New InfoPanelHeadingControl
        Me.PlainToolStrip1.SuspendLayout()
        CType(Me.gridViewTrainingEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTrainingEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Delete Employee"
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddEmployee, Me.btnEdit, Me.btnRemoveEmployee, Me.btnRefresh})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(0, 32)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(567, 25)
        Me.PlainToolStrip1.TabIndex = 12
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnAddEmployee
        '
        Me.btnAddEmployee.Image = My.Resources.Resources.Employees
        Me.btnAddEmployee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddEmployee.Name = "btnAddEmployee"
        Me.btnAddEmployee.Size = New System.Drawing.Size(141, 22)
        Me.btnAddEmployee.Text = "Add Employee record"
        '
        'btnEdit
        '
        Me.btnEdit.Image = My.Resources.Resources.Training
        Me.btnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(139, 22)
        Me.btnEdit.Text = "Edit Employee record"
        '
        'btnRemoveEmployee
        '
        Me.btnRemoveEmployee.Image = My.Resources.Resources.Delete
        Me.btnRemoveEmployee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveEmployee.Name = "btnRemoveEmployee"
        Me.btnRemoveEmployee.Size = New System.Drawing.Size(162, 22)
        Me.btnRemoveEmployee.Text = "Remove Employee record"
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
        'gridViewTrainingEmployees
        '
        Me.gridViewTrainingEmployees.AllowUserToAddRows = False
        Me.gridViewTrainingEmployees.AllowUserToDeleteRows = False
        Me.gridViewTrainingEmployees.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewTrainingEmployees.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.gridViewTrainingEmployees.AutoGenerateColumns = False
        Me.gridViewTrainingEmployees.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewTrainingEmployees.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEmployees.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.gridViewTrainingEmployees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewTrainingEmployees.DataSource = Me.bsTrainingEmployees
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEmployees.DefaultCellStyle = DataGridViewCellStyle7
        Me.gridViewTrainingEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewTrainingEmployees.Location = New System.Drawing.Point(0, 57)
        Me.gridViewTrainingEmployees.MultiSelect = False
        Me.gridViewTrainingEmployees.Name = "gridViewTrainingEmployees"
        Me.gridViewTrainingEmployees.ReadOnly = True
        Me.gridViewTrainingEmployees.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEmployees.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.gridViewTrainingEmployees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewTrainingEmployees.Size = New System.Drawing.Size(567, 284)
        Me.gridViewTrainingEmployees.TabIndex = 13
        '
        'bsTrainingEmployees
        '
        Me.bsTrainingEmployees.DataMember = "Table"
        '
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Employees with this training"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(567, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 46
        '
        'TrainingEmployeesInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewTrainingEmployees)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "TrainingEmployeesInfoPanel"
        Me.Size = New System.Drawing.Size(567, 341)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        CType(Me.gridViewTrainingEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTrainingEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents gridViewTrainingEmployees As System.Windows.Forms.DataGridView
    Friend WithEvents bsTrainingEmployees As System.Windows.Forms.BindingSource
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnAddEmployee As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemoveEmployee As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
End Class
