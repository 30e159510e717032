<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoleTrainingInfoPanel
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip()
        Me.btnAddTraining = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.gridViewRoleTraining = New System.Windows.Forms.DataGridView()
        Me.bsRoleTraining = New System.Windows.Forms.BindingSource(Me.components)
        Me.InfoPanelHeadingControl1 = New Training_Manager_4.InfoPanelHeadingControl()
        Me.PlainToolStrip1.SuspendLayout()
        CType(Me.gridViewRoleTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsRoleTraining, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddTraining, Me.btnRefresh, Me.btnDelete})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(3, 35)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(586, 25)
        Me.PlainToolStrip1.TabIndex = 14
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnAddTraining
        '
        Me.btnAddTraining.Image = Global.Training_Manager_4.My.Resources.Resources.Training
        Me.btnAddTraining.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddTraining.Name = "btnAddTraining"
        Me.btnAddTraining.Size = New System.Drawing.Size(149, 22)
        Me.btnAddTraining.Text = "Add Training"
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = Global.Training_Manager_4.My.Resources.Resources.Refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Training_Manager_4.My.Resources.Resources.Delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(180, 22)
        Me.btnDelete.Text = "Delete Training"
        '
        'gridViewRoleTraining
        '
        Me.gridViewRoleTraining.AllowUserToAddRows = False
        Me.gridViewRoleTraining.AllowUserToDeleteRows = False
        Me.gridViewRoleTraining.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewRoleTraining.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.gridViewRoleTraining.AutoGenerateColumns = False
        Me.gridViewRoleTraining.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewRoleTraining.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewRoleTraining.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.gridViewRoleTraining.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewRoleTraining.DataSource = Me.bsRoleTraining
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewRoleTraining.DefaultCellStyle = DataGridViewCellStyle11
        Me.gridViewRoleTraining.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewRoleTraining.Location = New System.Drawing.Point(3, 60)
        Me.gridViewRoleTraining.MultiSelect = False
        Me.gridViewRoleTraining.Name = "gridViewRoleTraining"
        Me.gridViewRoleTraining.ReadOnly = True
        Me.gridViewRoleTraining.RowHeadersVisible = False
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewRoleTraining.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.gridViewRoleTraining.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewRoleTraining.Size = New System.Drawing.Size(586, 264)
        Me.gridViewRoleTraining.TabIndex = 16
        '
        'bsRoleTraining
        '
        Me.bsRoleTraining.DataMember = "Table"
        '
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Training for this role"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(586, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 46
        '
        'RoleTrainingInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewRoleTraining)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "RoleTrainingInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(592, 327)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        CType(Me.gridViewRoleTraining, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsRoleTraining, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents gridViewRoleTraining As System.Windows.Forms.DataGridView
    Friend WithEvents bsRoleTraining As System.Windows.Forms.BindingSource
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnAddTraining As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton

End Class
