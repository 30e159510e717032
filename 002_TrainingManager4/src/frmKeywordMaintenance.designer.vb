<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeywordMaintenance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeywordMaintenance))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ListBoxKeywords = New System.Windows.Forms.ListBox()
        Me.txtNewKeyword = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblKeyword = New System.Windows.Forms.Label()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.txtModifyDelete = New System.Windows.Forms.TextBox()
        Me.lblNewKeyword = New System.Windows.Forms.Label()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 262)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 46)
        Me.Panel1.TabIndex = 52
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(404, 7)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 63
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ListBoxKeywords
        '
        Me.ListBoxKeywords.FormattingEnabled = True
        Me.ListBoxKeywords.Location = New System.Drawing.Point(13, 50)
        Me.ListBoxKeywords.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBoxKeywords.Name = "ListBoxKeywords"
        Me.ListBoxKeywords.Size = New System.Drawing.Size(220, 199)
        Me.ListBoxKeywords.TabIndex = 54
        '
        'txtNewKeyword
        '
        Me.txtNewKeyword.Location = New System.Drawing.Point(254, 186)
        Me.txtNewKeyword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNewKeyword.MaxLength = 50
        Me.txtNewKeyword.Name = "txtNewKeyword"
        Me.txtNewKeyword.Size = New System.Drawing.Size(244, 20)
        Me.txtNewKeyword.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(432, 214)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(66, 28)
        Me.btnAdd.TabIndex = 56
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Location = New System.Drawing.Point(254, 107)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(66, 28)
        Me.btnDelete.TabIndex = 58
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'lblKeyword
        '
        Me.lblKeyword.AutoSize = True
        Me.lblKeyword.Location = New System.Drawing.Point(251, 62)
        Me.lblKeyword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKeyword.Name = "lblKeyword"
        Me.lblKeyword.Size = New System.Drawing.Size(51, 13)
        Me.lblKeyword.TabIndex = 59
        Me.lblKeyword.Text = "Keyword:"
        '
        'btnModify
        '
        Me.btnModify.Location = New System.Drawing.Point(341, 107)
        Me.btnModify.Margin = New System.Windows.Forms.Padding(4)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(66, 28)
        Me.btnModify.TabIndex = 60
        Me.btnModify.Text = "Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'txtModifyDelete
        '
        Me.txtModifyDelete.Location = New System.Drawing.Point(254, 79)
        Me.txtModifyDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModifyDelete.MaxLength = 50
        Me.txtModifyDelete.Name = "txtModifyDelete"
        Me.txtModifyDelete.Size = New System.Drawing.Size(244, 20)
        Me.txtModifyDelete.TabIndex = 61
        '
        'lblNewKeyword
        '
        Me.lblNewKeyword.AutoSize = True
        Me.lblNewKeyword.Location = New System.Drawing.Point(251, 169)
        Me.lblNewKeyword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewKeyword.Name = "lblNewKeyword"
        Me.lblNewKeyword.Size = New System.Drawing.Size(76, 13)
        Me.lblNewKeyword.TabIndex = 62
        Me.lblNewKeyword.Text = "New Keyword:"
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.AutoSize = True
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Edit DropDown List Options"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Margin = New System.Windows.Forms.Padding(5)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(511, 37)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Add or remove items that appear in the drop-down list"
        Me.DialogBoxHeadingControl1.TabIndex = 53
        '
        'frmKeywordMaintenance
        '
        Me.AcceptButton = Me.btnAdd
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(511, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNewKeyword)
        Me.Controls.Add(Me.txtModifyDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblKeyword)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtNewKeyword)
        Me.Controls.Add(Me.ListBoxKeywords)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmKeywordMaintenance"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents ListBoxKeywords As System.Windows.Forms.ListBox
    Friend WithEvents txtNewKeyword As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblKeyword As System.Windows.Forms.Label
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents txtModifyDelete As System.Windows.Forms.TextBox
    Friend WithEvents lblNewKeyword As System.Windows.Forms.Label
End Class
