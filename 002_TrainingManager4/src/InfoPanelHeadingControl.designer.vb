<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoPanelHeadingControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblHeading = New System.Windows.Forms.Label
        Me.panelUpperLine = New System.Windows.Forms.Panel
        Me.btnHelpSpecific = New System.Windows.Forms.Button
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblHeading
        '
        Me.lblHeading.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.lblHeading.Location = New System.Drawing.Point(0, 0)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(589, 28)
        Me.lblHeading.TabIndex = 14
        Me.lblHeading.Text = "Info Panel Heading Goes Here"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelUpperLine
        '
        Me.panelUpperLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.panelUpperLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelUpperLine.Location = New System.Drawing.Point(0, 28)
        Me.panelUpperLine.Margin = New System.Windows.Forms.Padding(30, 1, 3, 2)
        Me.panelUpperLine.Name = "panelUpperLine"
        Me.panelUpperLine.Size = New System.Drawing.Size(589, 2)
        Me.panelUpperLine.TabIndex = 16
        '
        'btnHelpSpecific
        '
        Me.btnHelpSpecific.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelpSpecific.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnHelpSpecific.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnHelpSpecific.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnHelpSpecific.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelpSpecific.Image = My.Resources.Resources.Help
        Me.btnHelpSpecific.Location = New System.Drawing.Point(557, 0)
        Me.btnHelpSpecific.Name = "btnHelpSpecific"
        Me.btnHelpSpecific.Size = New System.Drawing.Size(27, 27)
        Me.btnHelpSpecific.TabIndex = 17
        Me.tTip.SetToolTip(Me.btnHelpSpecific, "None")
        Me.btnHelpSpecific.UseVisualStyleBackColor = True
        '
        'tTip
        '
        Me.tTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tTip.ToolTipTitle = "Contextual Help"
        '
        'InfoPanelHeadingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnHelpSpecific)
        Me.Controls.Add(Me.panelUpperLine)
        Me.Controls.Add(Me.lblHeading)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "InfoPanelHeadingControl"
        Me.Size = New System.Drawing.Size(589, 33)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Private WithEvents panelUpperLine As System.Windows.Forms.Panel
    Friend WithEvents btnHelpSpecific As System.Windows.Forms.Button
    Friend WithEvents tTip As System.Windows.Forms.ToolTip

End Class
