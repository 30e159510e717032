<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickAddEmployeeTrainingControl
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTrainingName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmployeeTrainingNotes = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DbDateTimePickerExpirationDate = New DBDateTimePicker()
        Me.DbDateTimePickerDateQualified = New DBDateTimePicker()
        Me.lblDateQualifiedWarning = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Location = New System.Drawing.Point(3, 98)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Expiration Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label4, 2)
        Me.Label4.Location = New System.Drawing.Point(3, 49)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Date Qualified"
        '
        'txtTrainingName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtTrainingName, 2)
        Me.txtTrainingName.Location = New System.Drawing.Point(20, 16)
        Me.txtTrainingName.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.txtTrainingName.MaxLength = 50
        Me.txtTrainingName.Name = "txtTrainingName"
        Me.txtTrainingName.Size = New System.Drawing.Size(252, 20)
        Me.txtTrainingName.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Training Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 147)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Training Notes"
        '
        'txtEmployeeTrainingNotes
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtEmployeeTrainingNotes, 2)
        Me.txtEmployeeTrainingNotes.Location = New System.Drawing.Point(20, 163)
        Me.txtEmployeeTrainingNotes.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.txtEmployeeTrainingNotes.Multiline = True
        Me.txtEmployeeTrainingNotes.Name = "txtEmployeeTrainingNotes"
        Me.txtEmployeeTrainingNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmployeeTrainingNotes.Size = New System.Drawing.Size(252, 68)
        Me.txtEmployeeTrainingNotes.TabIndex = 13
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 266.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DbDateTimePickerExpirationDate, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEmployeeTrainingNotes, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTrainingName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DbDateTimePickerDateQualified, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDateQualifiedWarning, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(434, 246)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'DbDateTimePickerExpirationDate
        '
        Me.DbDateTimePickerExpirationDate.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerExpirationDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerExpirationDate.Location = New System.Drawing.Point(20, 114)
        Me.DbDateTimePickerExpirationDate.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.DbDateTimePickerExpirationDate.Name = "DbDateTimePickerExpirationDate"
        Me.DbDateTimePickerExpirationDate.Size = New System.Drawing.Size(140, 20)
        Me.DbDateTimePickerExpirationDate.TabIndex = 11
        Me.DbDateTimePickerExpirationDate.Value = New Date(2007, 5, 15, 0, 0, 0, 0)
        '
        'DbDateTimePickerDateQualified
        '
        Me.DbDateTimePickerDateQualified.CustomFormat = "M/d/yyyy"
        Me.DbDateTimePickerDateQualified.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DbDateTimePickerDateQualified.Location = New System.Drawing.Point(20, 65)
        Me.DbDateTimePickerDateQualified.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.DbDateTimePickerDateQualified.Name = "DbDateTimePickerDateQualified"
        Me.DbDateTimePickerDateQualified.Size = New System.Drawing.Size(140, 20)
        Me.DbDateTimePickerDateQualified.TabIndex = 9
        Me.DbDateTimePickerDateQualified.Value = New Date(2007, 5, 15, 0, 0, 0, 0)
        '
        'lblDateQualifiedWarning
        '
        Me.lblDateQualifiedWarning.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDateQualifiedWarning.AutoSize = True
        Me.lblDateQualifiedWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.lblDateQualifiedWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDateQualifiedWarning.Location = New System.Drawing.Point(171, 69)
        Me.lblDateQualifiedWarning.Name = "lblDateQualifiedWarning"
        Me.lblDateQualifiedWarning.Size = New System.Drawing.Size(218, 12)
        Me.lblDateQualifiedWarning.TabIndex = 14
        Me.lblDateQualifiedWarning.Text = "Date Qualified has been set after the Expiration Date"
        '
        'QuickAddEmployeeTrainingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "QuickAddEmployeeTrainingControl"
        Me.Size = New System.Drawing.Size(434, 246)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTrainingName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeTrainingNotes As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DbDateTimePickerDateQualified As Global.Training_Manager_4.DBDateTimePicker
    Friend WithEvents DbDateTimePickerExpirationDate As Global.Training_Manager_4.DBDateTimePicker
    Friend WithEvents lblDateQualifiedWarning As System.Windows.Forms.Label

End Class
