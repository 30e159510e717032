<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TMMessageBox
    Inherits Training_Manager_4.PopupMaster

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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.pnlFooter.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'dbhcHeader
        '
        Me.dbhcHeader.Size = New System.Drawing.Size(318, 46)
        '
        'pnlFooter
        '
        Me.pnlFooter.Location = New System.Drawing.Point(0, 91)
        Me.pnlFooter.Size = New System.Drawing.Size(318, 34)
        '
        'pnlBody
        '
        Me.pnlBody.Controls.Add(Me.lblErrorMessage)
        Me.pnlBody.Size = New System.Drawing.Size(318, 45)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(11, 3)
        Me.btnCancel.Visible = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(42, 3)
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Location = New System.Drawing.Point(11, 12)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(306, 54)
        Me.lblErrorMessage.TabIndex = 0
        Me.lblErrorMessage.Text = "Label1"
        '
        'TMMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 125)
        Me.Name = "TMMessageBox"
        Me.TopMost = True
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlBody.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
End Class
