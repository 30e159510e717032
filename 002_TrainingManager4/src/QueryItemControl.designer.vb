<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryItemControl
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
        Me.comboFields = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.comboOperators = New System.Windows.Forms.ComboBox()
        Me.PanelValue = New System.Windows.Forms.Panel()
        Me.hgchkValue = New hgCheckBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.numericValue = New System.Windows.Forms.NumericUpDown()
        Me.dateValue = New System.Windows.Forms.DateTimePicker()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelValue.SuspendLayout()
        CType(Me.numericValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboFields
        '
        Me.comboFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.comboFields.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFields.FormattingEnabled = True
        Me.comboFields.Location = New System.Drawing.Point(3, 3)
        Me.comboFields.Name = "comboFields"
        Me.comboFields.Size = New System.Drawing.Size(144, 21)
        Me.comboFields.Sorted = True
        Me.comboFields.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.comboOperators, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.comboFields, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelValue, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDelete, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(736, 31)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'comboOperators
        '
        Me.comboOperators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.comboOperators.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboOperators.FormattingEnabled = True
        Me.comboOperators.Location = New System.Drawing.Point(153, 3)
        Me.comboOperators.Name = "comboOperators"
        Me.comboOperators.Size = New System.Drawing.Size(94, 21)
        Me.comboOperators.TabIndex = 1
        '
        'PanelValue
        '
        Me.PanelValue.Controls.Add(Me.hgchkValue)
        Me.PanelValue.Controls.Add(Me.lblMessage)
        Me.PanelValue.Controls.Add(Me.numericValue)
        Me.PanelValue.Controls.Add(Me.dateValue)
        Me.PanelValue.Controls.Add(Me.txtValue)
        Me.PanelValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelValue.Location = New System.Drawing.Point(253, 3)
        Me.PanelValue.Name = "PanelValue"
        Me.PanelValue.Size = New System.Drawing.Size(420, 25)
        Me.PanelValue.TabIndex = 2
        '
        'hgchkValue
        '
        Me.hgchkValue.AutoSize = True
        Me.hgchkValue.Location = New System.Drawing.Point(127, 6)
        Me.hgchkValue.Name = "hgchkValue"
        Me.hgchkValue.Size = New System.Drawing.Size(15, 14)
        Me.hgchkValue.TabIndex = 5
        Me.hgchkValue.UseVisualStyleBackColor = True
        Me.hgchkValue.YesNo = "False"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(255, 5)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(151, 23)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "Please select a field to query upon"
        '
        'numericValue
        '
        Me.numericValue.Location = New System.Drawing.Point(148, 0)
        Me.numericValue.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numericValue.Name = "numericValue"
        Me.numericValue.Size = New System.Drawing.Size(82, 20)
        Me.numericValue.TabIndex = 2
        '
        'dateValue
        '
        Me.dateValue.CustomFormat = "MM/dd/yyyy"
        Me.dateValue.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateValue.Location = New System.Drawing.Point(45, 3)
        Me.dateValue.Name = "dateValue"
        Me.dateValue.Size = New System.Drawing.Size(78, 20)
        Me.dateValue.TabIndex = 1
        Me.dateValue.Value = New Date(2007, 12, 6, 0, 0, 0, 0)
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(4, 2)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(35, 20)
        Me.txtValue.TabIndex = 0
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(679, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(52, 23)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.SystemColors.Control
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(736, 2)
        Me.lblLine.TabIndex = 2
        '
        'QueryItemControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "QueryItemControl"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Size = New System.Drawing.Size(739, 31)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelValue.ResumeLayout(False)
        Me.PanelValue.PerformLayout()
        CType(Me.numericValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents comboFields As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents comboOperators As System.Windows.Forms.ComboBox
    Friend WithEvents PanelValue As System.Windows.Forms.Panel
    Friend WithEvents numericValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents dateValue As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents hgchkValue As hgCheckBox

End Class
