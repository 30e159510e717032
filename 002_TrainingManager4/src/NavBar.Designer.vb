<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NavBar
    Inherits System.Windows.Forms.UserControl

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
        Me.stackStrip = New System.Windows.Forms.ToolStrip
        Me.EmployeeStackButton = New System.Windows.Forms.ToolStripButton
        Me.trainingStackButton = New System.Windows.Forms.ToolStripButton
        Me.RoleStackButton = New System.Windows.Forms.ToolStripButton
        Me.TrainingTrainingEventStackButton = New System.Windows.Forms.ToolStripButton
        Me.StatusStackButton = New System.Windows.Forms.ToolStripButton
        Me.MainOptionsPanel = New System.Windows.Forms.Panel
        Me.ViewOptionsTraining1 = New Training_Manager_4.TrainingViewOptions
        Me.ViewOptionsStatus1 = New Training_Manager_4.StatusViewOptions
        Me.ViewOptionsTrainingEvent1 = New Training_Manager_4.TrainingEventViewOptions
        Me.ViewOptionsRole1 = New Training_Manager_4.RoleViewOptions
        Me.ViewOptionsEmployee1 = New Training_Manager_4.EmployeeViewOptions
        Me.HeaderToolStrip1 = New Training_Manager_4.HeaderToolStrip
        Me.stackStrip.SuspendLayout()
        Me.MainOptionsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'stackStrip
        '
        Me.stackStrip.CanOverflow = False
        Me.stackStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.stackStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stackStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.stackStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployeeStackButton, Me.trainingStackButton, Me.RoleStackButton, Me.TrainingTrainingEventStackButton, Me.StatusStackButton})
        Me.stackStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.stackStrip.Location = New System.Drawing.Point(0, 470)
        Me.stackStrip.Name = "stackStrip"
        Me.stackStrip.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.stackStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stackStrip.Size = New System.Drawing.Size(248, 198)
        Me.stackStrip.TabIndex = 1
        Me.stackStrip.Text = "toolStrip1"
        '
        'EmployeeStackButton
        '
        Me.EmployeeStackButton.AutoToolTip = False
        Me.EmployeeStackButton.Image = My.Resources.Resources.Employees24
        Me.EmployeeStackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmployeeStackButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EmployeeStackButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.EmployeeStackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.EmployeeStackButton.Name = "EmployeeStackButton"
        Me.EmployeeStackButton.Padding = New System.Windows.Forms.Padding(3)
        Me.EmployeeStackButton.Size = New System.Drawing.Size(247, 34)
        Me.EmployeeStackButton.Text = "Employees"
        Me.EmployeeStackButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trainingStackButton
        '
        Me.trainingStackButton.AutoToolTip = False
        Me.trainingStackButton.Image = My.Resources.Resources.Training24
        Me.trainingStackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.trainingStackButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.trainingStackButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.trainingStackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.trainingStackButton.Name = "trainingStackButton"
        Me.trainingStackButton.Padding = New System.Windows.Forms.Padding(3)
        Me.trainingStackButton.Size = New System.Drawing.Size(247, 34)
        Me.trainingStackButton.Text = "Training"
        Me.trainingStackButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RoleStackButton
        '
        Me.RoleStackButton.AutoToolTip = False
        Me.RoleStackButton.Image = My.Resources.Resources.Role24
        Me.RoleStackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RoleStackButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RoleStackButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.RoleStackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RoleStackButton.Name = "RoleStackButton"
        Me.RoleStackButton.Padding = New System.Windows.Forms.Padding(3)
        Me.RoleStackButton.Size = New System.Drawing.Size(247, 34)
        Me.RoleStackButton.Text = "Roles"
        Me.RoleStackButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrainingTrainingEventStackButton
        '
        Me.TrainingTrainingEventStackButton.AutoToolTip = False
        Me.TrainingTrainingEventStackButton.Image = My.Resources.Resources.TrainingEvent24
        Me.TrainingTrainingEventStackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TrainingTrainingEventStackButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TrainingTrainingEventStackButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TrainingTrainingEventStackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.TrainingTrainingEventStackButton.Name = "TrainingTrainingEventStackButton"
        Me.TrainingTrainingEventStackButton.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainingTrainingEventStackButton.Size = New System.Drawing.Size(247, 34)
        Me.TrainingTrainingEventStackButton.Text = "Training Events"
        Me.TrainingTrainingEventStackButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStackButton
        '
        Me.StatusStackButton.AutoToolTip = False
        Me.StatusStackButton.Image = My.Resources.Resources.Status24
        Me.StatusStackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStackButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StatusStackButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.StatusStackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusStackButton.Name = "StatusStackButton"
        Me.StatusStackButton.Padding = New System.Windows.Forms.Padding(3)
        Me.StatusStackButton.Size = New System.Drawing.Size(247, 34)
        Me.StatusStackButton.Text = "Training Status"
        Me.StatusStackButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainOptionsPanel
        '
        Me.MainOptionsPanel.Controls.Add(Me.ViewOptionsTraining1)
        Me.MainOptionsPanel.Controls.Add(Me.ViewOptionsStatus1)
        Me.MainOptionsPanel.Controls.Add(Me.ViewOptionsTrainingEvent1)
        Me.MainOptionsPanel.Controls.Add(Me.ViewOptionsRole1)
        Me.MainOptionsPanel.Controls.Add(Me.ViewOptionsEmployee1)
        Me.MainOptionsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainOptionsPanel.Location = New System.Drawing.Point(0, 25)
        Me.MainOptionsPanel.Name = "MainOptionsPanel"
        Me.MainOptionsPanel.Padding = New System.Windows.Forms.Padding(8)
        Me.MainOptionsPanel.Size = New System.Drawing.Size(248, 445)
        Me.MainOptionsPanel.TabIndex = 6
        '
        'ViewOptionsTraining1
        '
        Me.ViewOptionsTraining1.Location = New System.Drawing.Point(12, 266)
        Me.ViewOptionsTraining1.Name = "ViewOptionsTraining1"
        Me.ViewOptionsTraining1.Size = New System.Drawing.Size(150, 50)
        Me.ViewOptionsTraining1.TabIndex = 4
        '
        'ViewOptionsStatus1
        '
        Me.ViewOptionsStatus1.Location = New System.Drawing.Point(12, 210)
        Me.ViewOptionsStatus1.Name = "ViewOptionsStatus1"
        Me.ViewOptionsStatus1.Size = New System.Drawing.Size(150, 36)
        Me.ViewOptionsStatus1.TabIndex = 3
        '
        'ViewOptionsTrainingEvent1
        '
        Me.ViewOptionsTrainingEvent1.Location = New System.Drawing.Point(12, 129)
        Me.ViewOptionsTrainingEvent1.Name = "ViewOptionsTrainingEvent1"
        Me.ViewOptionsTrainingEvent1.Size = New System.Drawing.Size(150, 57)
        Me.ViewOptionsTrainingEvent1.TabIndex = 2
        '
        'ViewOptionsRole1
        '
        Me.ViewOptionsRole1.Location = New System.Drawing.Point(12, 65)
        Me.ViewOptionsRole1.Name = "ViewOptionsRole1"
        Me.ViewOptionsRole1.Size = New System.Drawing.Size(150, 47)
        Me.ViewOptionsRole1.TabIndex = 1
        '
        'ViewOptionsEmployee1
        '
        Me.ViewOptionsEmployee1.Location = New System.Drawing.Point(12, 17)
        Me.ViewOptionsEmployee1.Name = "ViewOptionsEmployee1"
        Me.ViewOptionsEmployee1.Size = New System.Drawing.Size(217, 42)
        Me.ViewOptionsEmployee1.TabIndex = 0
        '
        'HeaderToolStrip1
        '
        Me.HeaderToolStrip1.BackgroundImage = My.Resources.Resources.BlueGradientSwatch
        Me.HeaderToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderToolStrip1.HeadingText = "Employees"
        Me.HeaderToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolStrip1.Name = "HeaderToolStrip1"
        Me.HeaderToolStrip1.Size = New System.Drawing.Size(248, 25)
        Me.HeaderToolStrip1.TabIndex = 45
        Me.HeaderToolStrip1.Text = "HeaderToolStrip1"
        '
        'NavBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.MainOptionsPanel)
        Me.Controls.Add(Me.stackStrip)
        Me.Controls.Add(Me.HeaderToolStrip1)
        Me.Name = "NavBar"
        Me.Size = New System.Drawing.Size(248, 668)
        Me.stackStrip.ResumeLayout(False)
        Me.stackStrip.PerformLayout()
        Me.MainOptionsPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents stackStrip As System.Windows.Forms.ToolStrip
    Private WithEvents EmployeeStackButton As System.Windows.Forms.ToolStripButton
    Private WithEvents trainingStackButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RoleStackButton As System.Windows.Forms.ToolStripButton
    Private WithEvents TrainingTrainingEventStackButton As System.Windows.Forms.ToolStripButton
    Private WithEvents StatusStackButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents ViewOptionsEmployee1 As EmployeeViewOptions
    Friend WithEvents ViewOptionsTraining1 As TrainingViewOptions
    Friend WithEvents ViewOptionsStatus1 As StatusViewOptions
    Friend WithEvents ViewOptionsTrainingEvent1 As TrainingEventViewOptions
    Friend WithEvents ViewOptionsRole1 As RoleViewOptions
    Friend WithEvents HeaderToolStrip1 As HeaderToolStrip
End Class
