<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoleViewOptions
    Inherits Training_Manager_4.ViewOptionsBase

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.optionAll = New System.Windows.Forms.RadioButton()
        Me.optionExpired = New System.Windows.Forms.RadioButton()
        Me.optionExpiring = New System.Windows.Forms.RadioButton()
        Me.numDays = New System.Windows.Forms.NumericUpDown()
        Me.optionWithTraining = New System.Windows.Forms.RadioButton()
        Me.cmbTrainings = New System.Windows.Forms.ComboBox()
        Me.optionCustom = New System.Windows.Forms.CheckBox()
        Me.cmbQueries = New System.Windows.Forms.ComboBox()
        Me.QueryMaintenanceControl1 = New Training_Manager_4.QueryMaintenanceControl()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.optionAll, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.optionExpired, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.optionExpiring, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.numDays, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.optionWithTraining, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTrainings, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.optionCustom, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbQueries, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.QueryMaintenanceControl1, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(230, 360)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'optionAll
        '
        Me.optionAll.Checked = True
        Me.optionAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optionAll.Name = "optionAll"
        Me.optionAll.Size = New System.Drawing.Size(224, 17)
        Me.optionAll.TabIndex = 0
        Me.optionAll.TabStop = True
        Me.optionAll.Text = "All roles"
        '
        'optionExpired
        '
        Me.optionExpired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optionExpired.Name = "optionExpired"
        Me.optionExpired.Size = New System.Drawing.Size(224, 17)
        Me.optionExpired.TabIndex = 1
        Me.optionExpired.Text = "With expired training"
        '
        'optionExpiring
        '
        Me.optionExpiring.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optionExpiring.Name = "optionExpiring"
        Me.optionExpiring.Size = New System.Drawing.Size(224, 17)
        Me.optionExpiring.TabIndex = 2
        Me.optionExpiring.Text = "Training expiring within (days):"
        '
        'numDays
        '
        Me.numDays.Margin = New System.Windows.Forms.Padding(20, 0, 3, 3)
        Me.numDays.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.numDays.Name = "numDays"
        Me.numDays.Size = New System.Drawing.Size(60, 20)
        Me.numDays.TabIndex = 3
        Me.numDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'optionWithTraining
        '
        Me.optionWithTraining.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optionWithTraining.Name = "optionWithTraining"
        Me.optionWithTraining.Size = New System.Drawing.Size(224, 17)
        Me.optionWithTraining.TabIndex = 4
        Me.optionWithTraining.Text = "With training:"
        '
        'cmbTrainings
        '
        Me.cmbTrainings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTrainings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrainings.Margin = New System.Windows.Forms.Padding(20, 0, 3, 3)
        Me.cmbTrainings.Name = "cmbTrainings"
        Me.cmbTrainings.Size = New System.Drawing.Size(204, 21)
        Me.cmbTrainings.TabIndex = 5
        '
        'optionCustom
        '
        Me.optionCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optionCustom.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.optionCustom.Name = "optionCustom"
        Me.optionCustom.Size = New System.Drawing.Size(224, 17)
        Me.optionCustom.TabIndex = 6
        Me.optionCustom.Text = "Custom query:"
        '
        'cmbQueries
        '
        Me.cmbQueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbQueries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQueries.Margin = New System.Windows.Forms.Padding(20, 0, 3, 3)
        Me.cmbQueries.Name = "cmbQueries"
        Me.cmbQueries.Size = New System.Drawing.Size(204, 21)
        Me.cmbQueries.TabIndex = 7
        '
        'QueryMaintenanceControl1
        '
        Me.QueryMaintenanceControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryMaintenanceControl1.Name = "QueryMaintenanceControl1"
        Me.QueryMaintenanceControl1.Size = New System.Drawing.Size(224, 20)
        Me.QueryMaintenanceControl1.TabIndex = 8
        '
        'RoleViewOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "RoleViewOptions"
        Me.Size = New System.Drawing.Size(230, 360)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.numDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optionAll As System.Windows.Forms.RadioButton
    Friend WithEvents optionExpired As System.Windows.Forms.RadioButton
    Friend WithEvents optionExpiring As System.Windows.Forms.RadioButton
    Friend WithEvents numDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents optionWithTraining As System.Windows.Forms.RadioButton
    Friend WithEvents cmbTrainings As System.Windows.Forms.ComboBox
    Friend WithEvents optionCustom As System.Windows.Forms.CheckBox
    Friend WithEvents cmbQueries As System.Windows.Forms.ComboBox
    Friend WithEvents QueryMaintenanceControl1 As Training_Manager_4.QueryMaintenanceControl

End Class
