<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivationRequired
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivationRequired))
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblDaysRemaining = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.btnActivate = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
		Me.Label1.Location = New System.Drawing.Point(158, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(285, 37)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Training Manager"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(151, 130)
		Me.PictureBox1.TabIndex = 0
		Me.PictureBox1.TabStop = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(230, 49)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(240, 29)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Activation Required"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(169, 116)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(332, 40)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "This copy of Training Manager is fully functional but requires activation for con" & _
			"tinued use."
		'
		'lblDaysRemaining
		'
		Me.lblDaysRemaining.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblDaysRemaining.AutoSize = True
		Me.lblDaysRemaining.ForeColor = System.Drawing.Color.Red
		Me.lblDaysRemaining.Location = New System.Drawing.Point(9, 169)
		Me.lblDaysRemaining.Name = "lblDaysRemaining"
		Me.lblDaysRemaining.Size = New System.Drawing.Size(94, 13)
		Me.lblDaysRemaining.TabIndex = 4
		Me.lblDaysRemaining.Text = "{0} days remaining"
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.BackColor = System.Drawing.Color.Silver
		Me.Label5.Location = New System.Drawing.Point(4, 154)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(558, 2)
		Me.Label5.TabIndex = 5
		'
		'btnActivate
		'
		Me.btnActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnActivate.Location = New System.Drawing.Point(249, 161)
		Me.btnActivate.Name = "btnActivate"
		Me.btnActivate.Size = New System.Drawing.Size(147, 28)
		Me.btnActivate.TabIndex = 6
		Me.btnActivate.Text = "Activate now"
		Me.btnActivate.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(402, 161)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(147, 28)
		Me.btnCancel.TabIndex = 7
		Me.btnCancel.Text = "Continue without activating"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'frmActivationRequired
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(552, 193)
		Me.ControlBox = False
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnActivate)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.lblDaysRemaining)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmActivationRequired"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lblDaysRemaining As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents btnActivate As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
