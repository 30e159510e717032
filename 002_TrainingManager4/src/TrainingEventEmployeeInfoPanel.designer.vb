<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainingEventEmployeeInfoPanel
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnAddEmployee = New System.Windows.Forms.ToolStripButton
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.gridViewTrainingEventEmployee = New System.Windows.Forms.DataGridView
        Me.bsTrainingEventEmployees = New System.Windows.Forms.BindingSource(Me.components)
        Me.InfoPanelHeadingControl1 = New Training_Manager_4.InfoPanelHeadingControl
        Me.PlainToolStrip1.SuspendLayout()
        CType(Me.gridViewTrainingEventEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTrainingEventEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddEmployee, Me.btnRefresh})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(3, 35)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(545, 25)
        Me.PlainToolStrip1.TabIndex = 19
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnAddEmployee
        '
        Me.btnAddEmployee.Image = My.Resources.Resources.Employees
        Me.btnAddEmployee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddEmployee.Name = "btnAddEmployee"
        Me.btnAddEmployee.Size = New System.Drawing.Size(166, 22)
        Me.btnAddEmployee.Text = "Add or remove Employees"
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
        'gridViewTrainingEventEmployee
        '
        Me.gridViewTrainingEventEmployee.AllowUserToAddRows = False
        Me.gridViewTrainingEventEmployee.AllowUserToDeleteRows = False
        Me.gridViewTrainingEventEmployee.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewTrainingEventEmployee.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewTrainingEventEmployee.AutoGenerateColumns = False
        Me.gridViewTrainingEventEmployee.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewTrainingEventEmployee.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEventEmployee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewTrainingEventEmployee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewTrainingEventEmployee.DataSource = Me.bsTrainingEventEmployees
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEventEmployee.DefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewTrainingEventEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewTrainingEventEmployee.Location = New System.Drawing.Point(3, 60)
        Me.gridViewTrainingEventEmployee.MultiSelect = False
        Me.gridViewTrainingEventEmployee.Name = "gridViewTrainingEventEmployee"
        Me.gridViewTrainingEventEmployee.ReadOnly = True
        Me.gridViewTrainingEventEmployee.RowHeadersVisible = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewTrainingEventEmployee.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.gridViewTrainingEventEmployee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewTrainingEventEmployee.Size = New System.Drawing.Size(545, 342)
        Me.gridViewTrainingEventEmployee.TabIndex = 20
        '
        'bsTrainingEventEmployees
        '
        Me.bsTrainingEventEmployees.DataMember = "Table"
        '
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Employees TrainingEventd for this training event"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(545, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 46
        '
        'TrainingEventEmployeeInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewTrainingEventEmployee)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "TrainingEventEmployeeInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(551, 405)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        CType(Me.gridViewTrainingEventEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTrainingEventEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents gridViewTrainingEventEmployee As System.Windows.Forms.DataGridView
    Friend WithEvents bsTrainingEventEmployees As System.Windows.Forms.BindingSource
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnAddEmployee As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton

End Class
