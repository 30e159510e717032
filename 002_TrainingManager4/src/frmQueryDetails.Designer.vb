<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQueryDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryDetails))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQueryName = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelQueryItems = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DialogBoxHeadingControl1 = New Training_Manager_4.DialogBoxHeadingControl()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Query Name"
        '
        'txtQueryName
        '
        Me.txtQueryName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQueryName.Location = New System.Drawing.Point(69, 11)
        Me.txtQueryName.MaxLength = 50
        Me.txtQueryName.Name = "txtQueryName"
        Me.txtQueryName.Size = New System.Drawing.Size(462, 20)
        Me.txtQueryName.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtQueryName)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3, 11, 5, 0)
        Me.Panel1.Size = New System.Drawing.Size(536, 43)
        Me.Panel1.TabIndex = 2
        '
        'PanelQueryItems
        '
        Me.PanelQueryItems.AutoScroll = True
        Me.PanelQueryItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelQueryItems.Location = New System.Drawing.Point(0, 97)
        Me.PanelQueryItems.Name = "PanelQueryItems"
        Me.PanelQueryItems.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.PanelQueryItems.Size = New System.Drawing.Size(536, 221)
        Me.PanelQueryItems.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(368, 324)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(449, 324)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(13, 324)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(349, 26)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Note: Special character queries require brackets.                                (Ex. Employee Notes Contains [%] will find notes values such as 50%)"
        '
        'DialogBoxHeadingControl1
        '
        Me.DialogBoxHeadingControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DialogBoxHeadingControl1.HeadingText = "Query Editor"
        Me.DialogBoxHeadingControl1.Location = New System.Drawing.Point(0, 0)
        Me.DialogBoxHeadingControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.DialogBoxHeadingControl1.Name = "DialogBoxHeadingControl1"
        Me.DialogBoxHeadingControl1.Size = New System.Drawing.Size(536, 54)
        Me.DialogBoxHeadingControl1.SubHeadingText = "Use the drop-down menu options to add new filter items"
        Me.DialogBoxHeadingControl1.TabIndex = 6
        '
        'frmQueryDetails
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(536, 359)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PanelQueryItems)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DialogBoxHeadingControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQueryDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtQueryName As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelQueryItems As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DialogBoxHeadingControl1 As DialogBoxHeadingControl
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
