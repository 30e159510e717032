<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttachmentsInfoPanel
    Inherits Training_Manager_4.ListInfoPanelBase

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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.bsAttachments = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridViewAttachments = New System.Windows.Forms.DataGridView
        Me.PlainToolStrip1 = New Training_Manager_4.PlainToolStrip
        Me.btnAdd = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnView = New System.Windows.Forms.ToolStripButton
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.InfoPanelHeadingControl1 = New Training_Manager_4.InfoPanelHeadingControl
        CType(Me.bsAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PlainToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bsAttachments
        '
        Me.bsAttachments.DataMember = "Table"
        '
        'gridViewAttachments
        '
        Me.gridViewAttachments.AllowUserToAddRows = False
        Me.gridViewAttachments.AllowUserToDeleteRows = False
        Me.gridViewAttachments.AutoGenerateColumns = False
        Me.gridViewAttachments.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridViewAttachments.BackgroundColor = System.Drawing.Color.White
        Me.gridViewAttachments.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewAttachments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gridViewAttachments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewAttachments.DataSource = Me.bsAttachments
        Me.gridViewAttachments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridViewAttachments.Location = New System.Drawing.Point(3, 60)
        Me.gridViewAttachments.MultiSelect = False
        Me.gridViewAttachments.Name = "gridViewAttachments"
        Me.gridViewAttachments.ReadOnly = True
        Me.gridViewAttachments.RowHeadersVisible = False
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewAttachments.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.gridViewAttachments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridViewAttachments.Size = New System.Drawing.Size(601, 355)
        Me.gridViewAttachments.TabIndex = 7
        '
        'PlainToolStrip1
        '
        Me.PlainToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlainToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.ToolStripSeparator2, Me.btnView, Me.btnRefresh})
        Me.PlainToolStrip1.Location = New System.Drawing.Point(3, 35)
        Me.PlainToolStrip1.Name = "PlainToolStrip1"
        Me.PlainToolStrip1.Size = New System.Drawing.Size(601, 25)
        Me.PlainToolStrip1.TabIndex = 15
        Me.PlainToolStrip1.Text = "PlainToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.Training_Manager_4.My.Resources.Resources.Attachment
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(115, 22)
        Me.btnAdd.Text = "Add Attachment"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Training_Manager_4.My.Resources.Resources.Delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(126, 22)
        Me.btnDelete.Text = "Delete Attachment"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnView
        '
        Me.btnView.Image = Global.Training_Manager_4.My.Resources.Resources.Preview
        Me.btnView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(118, 22)
        Me.btnView.Text = "View Attachment"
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
        'InfoPanelHeadingControl1
        '
        Me.InfoPanelHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoPanelHeadingControl1.HeadingText = "Attachments for Jane Sample"
        Me.InfoPanelHeadingControl1.HelpContext = Nothing
        Me.InfoPanelHeadingControl1.Location = New System.Drawing.Point(3, 3)
        Me.InfoPanelHeadingControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPanelHeadingControl1.Name = "InfoPanelHeadingControl1"
        Me.InfoPanelHeadingControl1.Size = New System.Drawing.Size(601, 32)
        Me.InfoPanelHeadingControl1.TabIndex = 16
        '
        'AttachmentsInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.gridViewAttachments)
        Me.Controls.Add(Me.PlainToolStrip1)
        Me.Controls.Add(Me.InfoPanelHeadingControl1)
        Me.Name = "AttachmentsInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(607, 418)
        CType(Me.bsAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlainToolStrip1.ResumeLayout(False)
        Me.PlainToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bsAttachments As System.Windows.Forms.BindingSource
    Friend WithEvents gridViewAttachments As System.Windows.Forms.DataGridView
    Friend WithEvents PlainToolStrip1 As Training_Manager_4.PlainToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnView As System.Windows.Forms.ToolStripButton
    Friend WithEvents InfoPanelHeadingControl1 As Training_Manager_4.InfoPanelHeadingControl
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton

End Class
