<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeHistoryInfoPanel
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
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.gridViewEmployeeHistory = New System.Windows.Forms.DataGridView()
        Me.bsEmployeeHistory = New System.Windows.Forms.BindingSource(Me.components)
        Me.InfoPanelHeadingControl1 = New Training_Manager_4.InfoPanelHeadingControl()
        Me.PlainToolStrip1.SuspendLayout()
        CType(Me.gridViewEmployeeHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsEmployeeHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnDelete})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(3, 35)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(586, 25)
        Me.PlainToolStrip1.TabIndex = 14
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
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
        'gridViewEmployeeHistory
        '
        Me.gridViewEmployeeHistory.AllowUserToAddRows = False
        Me.gridViewEmployeeHistory.AllowUserToDeleteRows = False
        Me.gridViewEmployeeHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gridViewEmployeeHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.gridViewEmployeeHistory.AutoGenerateColumns = False
        Me.gridViewEmployeeHistory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewEmployeeHistory.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.gridViewEmployeeHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewEmployeeHistory.DataSource = Me.bsEmployeeHistory
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeHistory.DefaultCellStyle = DataGridViewCellStyle11
        Me.gridViewEmployeeHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewEmployeeHistory.Location = New System.Drawing.Point(3, 60)
        Me.gridViewEmployeeHistory.MultiSelect = False
        Me.gridViewEmployeeHistory.Name = "gridViewEmployeeHistory"
        Me.gridViewEmployeeHistory.ReadOnly = True
        Me.gridViewEmployeeHistory.RowHeadersVisible = False
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewEmployeeHistory.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.gridViewEmployeeHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewEmployeeHistory.Size = New System.Drawing.Size(586, 264)
        Me.gridViewEmployeeHistory.TabIndex = 16
        '
        'bsEmployeeHistory
        '
        Me.bsEmployeeHistory.DataMember = "Table"
        '
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Training history"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(586, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 46
        '
        'EmployeeHistoryInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewEmployeeHistory)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "EmployeeHistoryInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(592, 327)
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        CType(Me.gridViewEmployeeHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsEmployeeHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents gridViewEmployeeHistory As System.Windows.Forms.DataGridView
    Friend WithEvents bsEmployeeHistory As System.Windows.Forms.BindingSource
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton

End Class
