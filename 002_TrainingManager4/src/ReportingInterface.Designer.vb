<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportingInterface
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportingInterface))
        Me.btnDisplayReport = New System.Windows.Forms.Button()
        Me.btnMoveFieldDownReport1 = New System.Windows.Forms.Button()
        Me.btnMoveFieldUpReport1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.grpbPageOrientation = New System.Windows.Forms.GroupBox()
        Me.rbtnLandscape = New System.Windows.Forms.RadioButton()
        Me.rbtnPortrait = New System.Windows.Forms.RadioButton()
        Me.btnMoveFieldDownReport2 = New System.Windows.Forms.Button()
        Me.btnMoveFieldUpReport2 = New System.Windows.Forms.Button()
        Me.rbtnDescendingForReport2 = New System.Windows.Forms.RadioButton()
        Me.rbtnAscendingForReport2 = New System.Windows.Forms.RadioButton()
        Me.rbtnDescendingForReport1 = New System.Windows.Forms.RadioButton()
        Me.rbtnAscendingForReport1 = New System.Windows.Forms.RadioButton()
        Me.btnMoveFieldDownMainReport = New System.Windows.Forms.Button()
        Me.btnMoveFieldUpMainReport = New System.Windows.Forms.Button()
        Me.cbHideSub1 = New System.Windows.Forms.CheckBox()
        Me.cbHideSub2 = New System.Windows.Forms.CheckBox()
        Me.gbReportFields2 = New System.Windows.Forms.GroupBox()
        Me.pSizingReport2 = New System.Windows.Forms.Panel()
        Me.rbtnSizeFixedReport2 = New System.Windows.Forms.RadioButton()
        Me.rbtnSizeAutoReport2 = New System.Windows.Forms.RadioButton()
        Me.lblSizingModeReport2 = New System.Windows.Forms.Label()
        Me.pSortReport2 = New System.Windows.Forms.Panel()
        Me.ddlFieldSortForReport2 = New System.Windows.Forms.ComboBox()
        Me.lblSortingForReport2 = New System.Windows.Forms.Label()
        Me.gbReportFields1 = New System.Windows.Forms.GroupBox()
        Me.pSizingReport1 = New System.Windows.Forms.Panel()
        Me.rbtnSizeFixedReport1 = New System.Windows.Forms.RadioButton()
        Me.rbtnSizeAutoReport1 = New System.Windows.Forms.RadioButton()
        Me.pSortReport1 = New System.Windows.Forms.Panel()
        Me.lblSizingModeReport1 = New System.Windows.Forms.Label()
        Me.ddlFieldSortForReport1 = New System.Windows.Forms.ComboBox()
        Me.lblSortingForReport1 = New System.Windows.Forms.Label()
        Me.lblFieldsToBeDisplayedOnReport = New System.Windows.Forms.GroupBox()
        Me.chklbReport1FieldColumns = New Training_Manager_4.NordavoGroup.hgCheckedListBox()
        Me.chklstbSubReport1 = New Training_Manager_4.NordavoGroup.hgCheckedListBox()
        Me.chklstbSubReport2 = New Training_Manager_4.NordavoGroup.hgCheckedListBox()
        Me.dbhcHeaderText = New Training_Manager_4.DialogBoxHeadingControl()
        Me.HgCheckedListBox1 = New Training_Manager_4.NordavoGroup.hgCheckedListBox()
        Me.Panel1.SuspendLayout()
        Me.grpbPageOrientation.SuspendLayout()
        Me.gbReportFields2.SuspendLayout()
        Me.pSizingReport2.SuspendLayout()
        Me.pSortReport2.SuspendLayout()
        Me.gbReportFields1.SuspendLayout()
        Me.pSizingReport1.SuspendLayout()
        Me.pSortReport1.SuspendLayout()
        Me.lblFieldsToBeDisplayedOnReport.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDisplayReport
        '
        Me.btnDisplayReport.AutoSize = True
        Me.btnDisplayReport.Location = New System.Drawing.Point(245, 5)
        Me.btnDisplayReport.Name = "btnDisplayReport"
        Me.btnDisplayReport.Size = New System.Drawing.Size(75, 23)
        Me.btnDisplayReport.TabIndex = 1
        Me.btnDisplayReport.Text = "Print Report"
        Me.btnDisplayReport.UseVisualStyleBackColor = True
        '
        'btnMoveFieldDownReport1
        '
        Me.btnMoveFieldDownReport1.Image = CType(resources.GetObject("btnMoveFieldDownReport1.Image"), System.Drawing.Image)
        Me.btnMoveFieldDownReport1.Location = New System.Drawing.Point(163, 11)
        Me.btnMoveFieldDownReport1.Name = "btnMoveFieldDownReport1"
        Me.btnMoveFieldDownReport1.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldDownReport1.TabIndex = 19
        Me.btnMoveFieldDownReport1.Tag = "Move Down"
        Me.btnMoveFieldDownReport1.UseVisualStyleBackColor = True
        '
        'btnMoveFieldUpReport1
        '
        Me.btnMoveFieldUpReport1.Image = CType(resources.GetObject("btnMoveFieldUpReport1.Image"), System.Drawing.Image)
        Me.btnMoveFieldUpReport1.Location = New System.Drawing.Point(142, 11)
        Me.btnMoveFieldUpReport1.Name = "btnMoveFieldUpReport1"
        Me.btnMoveFieldUpReport1.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldUpReport1.TabIndex = 18
        Me.btnMoveFieldUpReport1.Tag = "Move Up"
        Me.btnMoveFieldUpReport1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.lblLine)
        Me.Panel1.Controls.Add(Me.btnDisplayReport)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 470)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(679, 32)
        Me.Panel1.TabIndex = 21
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(363, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(679, 2)
        Me.lblLine.TabIndex = 0
        '
        'grpbPageOrientation
        '
        Me.grpbPageOrientation.Controls.Add(Me.rbtnLandscape)
        Me.grpbPageOrientation.Controls.Add(Me.rbtnPortrait)
        Me.grpbPageOrientation.Location = New System.Drawing.Point(12, 390)
        Me.grpbPageOrientation.Name = "grpbPageOrientation"
        Me.grpbPageOrientation.Size = New System.Drawing.Size(266, 70)
        Me.grpbPageOrientation.TabIndex = 22
        Me.grpbPageOrientation.TabStop = False
        Me.grpbPageOrientation.Text = "Page Orientation"
        '
        'rbtnLandscape
        '
        Me.rbtnLandscape.AutoSize = True
        Me.rbtnLandscape.Location = New System.Drawing.Point(7, 44)
        Me.rbtnLandscape.Name = "rbtnLandscape"
        Me.rbtnLandscape.Size = New System.Drawing.Size(78, 17)
        Me.rbtnLandscape.TabIndex = 1
        Me.rbtnLandscape.Text = "Landscape"
        Me.rbtnLandscape.UseVisualStyleBackColor = True
        '
        'rbtnPortrait
        '
        Me.rbtnPortrait.AutoSize = True
        Me.rbtnPortrait.Checked = True
        Me.rbtnPortrait.Location = New System.Drawing.Point(7, 20)
        Me.rbtnPortrait.Name = "rbtnPortrait"
        Me.rbtnPortrait.Size = New System.Drawing.Size(58, 17)
        Me.rbtnPortrait.TabIndex = 0
        Me.rbtnPortrait.TabStop = True
        Me.rbtnPortrait.Text = "Portrait"
        Me.rbtnPortrait.UseVisualStyleBackColor = True
        '
        'btnMoveFieldDownReport2
        '
        Me.btnMoveFieldDownReport2.Image = CType(resources.GetObject("btnMoveFieldDownReport2.Image"), System.Drawing.Image)
        Me.btnMoveFieldDownReport2.Location = New System.Drawing.Point(163, 11)
        Me.btnMoveFieldDownReport2.Name = "btnMoveFieldDownReport2"
        Me.btnMoveFieldDownReport2.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldDownReport2.TabIndex = 25
        Me.btnMoveFieldDownReport2.Tag = "Move Down"
        Me.btnMoveFieldDownReport2.UseVisualStyleBackColor = True
        '
        'btnMoveFieldUpReport2
        '
        Me.btnMoveFieldUpReport2.Image = CType(resources.GetObject("btnMoveFieldUpReport2.Image"), System.Drawing.Image)
        Me.btnMoveFieldUpReport2.Location = New System.Drawing.Point(142, 11)
        Me.btnMoveFieldUpReport2.Name = "btnMoveFieldUpReport2"
        Me.btnMoveFieldUpReport2.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldUpReport2.TabIndex = 24
        Me.btnMoveFieldUpReport2.Tag = "Move Up"
        Me.btnMoveFieldUpReport2.UseVisualStyleBackColor = True
        '
        'rbtnDescendingForReport2
        '
        Me.rbtnDescendingForReport2.AutoSize = True
        Me.rbtnDescendingForReport2.Location = New System.Drawing.Point(4, 23)
        Me.rbtnDescendingForReport2.Name = "rbtnDescendingForReport2"
        Me.rbtnDescendingForReport2.Size = New System.Drawing.Size(54, 17)
        Me.rbtnDescendingForReport2.TabIndex = 1
        Me.rbtnDescendingForReport2.Text = "DESC"
        Me.rbtnDescendingForReport2.UseVisualStyleBackColor = True
        '
        'rbtnAscendingForReport2
        '
        Me.rbtnAscendingForReport2.AutoSize = True
        Me.rbtnAscendingForReport2.Checked = True
        Me.rbtnAscendingForReport2.Location = New System.Drawing.Point(4, 3)
        Me.rbtnAscendingForReport2.Name = "rbtnAscendingForReport2"
        Me.rbtnAscendingForReport2.Size = New System.Drawing.Size(46, 17)
        Me.rbtnAscendingForReport2.TabIndex = 0
        Me.rbtnAscendingForReport2.TabStop = True
        Me.rbtnAscendingForReport2.Text = "ASC"
        Me.rbtnAscendingForReport2.UseVisualStyleBackColor = True
        '
        'rbtnDescendingForReport1
        '
        Me.rbtnDescendingForReport1.AutoSize = True
        Me.rbtnDescendingForReport1.Location = New System.Drawing.Point(4, 23)
        Me.rbtnDescendingForReport1.Name = "rbtnDescendingForReport1"
        Me.rbtnDescendingForReport1.Size = New System.Drawing.Size(54, 17)
        Me.rbtnDescendingForReport1.TabIndex = 1
        Me.rbtnDescendingForReport1.Text = "DESC"
        Me.rbtnDescendingForReport1.UseVisualStyleBackColor = True
        '
        'rbtnAscendingForReport1
        '
        Me.rbtnAscendingForReport1.AutoSize = True
        Me.rbtnAscendingForReport1.Checked = True
        Me.rbtnAscendingForReport1.Location = New System.Drawing.Point(4, 3)
        Me.rbtnAscendingForReport1.Name = "rbtnAscendingForReport1"
        Me.rbtnAscendingForReport1.Size = New System.Drawing.Size(46, 17)
        Me.rbtnAscendingForReport1.TabIndex = 0
        Me.rbtnAscendingForReport1.TabStop = True
        Me.rbtnAscendingForReport1.Text = "ASC"
        Me.rbtnAscendingForReport1.UseVisualStyleBackColor = True
        '
        'btnMoveFieldDownMainReport
        '
        Me.btnMoveFieldDownMainReport.Image = CType(resources.GetObject("btnMoveFieldDownMainReport.Image"), System.Drawing.Image)
        Me.btnMoveFieldDownMainReport.Location = New System.Drawing.Point(240, 11)
        Me.btnMoveFieldDownMainReport.Name = "btnMoveFieldDownMainReport"
        Me.btnMoveFieldDownMainReport.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldDownMainReport.TabIndex = 33
        Me.btnMoveFieldDownMainReport.Tag = "Move Down"
        Me.btnMoveFieldDownMainReport.UseVisualStyleBackColor = True
        '
        'btnMoveFieldUpMainReport
        '
        Me.btnMoveFieldUpMainReport.Image = CType(resources.GetObject("btnMoveFieldUpMainReport.Image"), System.Drawing.Image)
        Me.btnMoveFieldUpMainReport.Location = New System.Drawing.Point(219, 11)
        Me.btnMoveFieldUpMainReport.Name = "btnMoveFieldUpMainReport"
        Me.btnMoveFieldUpMainReport.Size = New System.Drawing.Size(20, 23)
        Me.btnMoveFieldUpMainReport.TabIndex = 32
        Me.btnMoveFieldUpMainReport.Tag = "Move Up"
        Me.btnMoveFieldUpMainReport.UseVisualStyleBackColor = True
        '
        'cbHideSub1
        '
        Me.cbHideSub1.AutoSize = True
        Me.cbHideSub1.Location = New System.Drawing.Point(9, 380)
        Me.cbHideSub1.Name = "cbHideSub1"
        Me.cbHideSub1.Size = New System.Drawing.Size(104, 17)
        Me.cbHideSub1.TabIndex = 39
        Me.cbHideSub1.Text = "Hide this section"
        Me.cbHideSub1.UseVisualStyleBackColor = True
        '
        'cbHideSub2
        '
        Me.cbHideSub2.AutoSize = True
        Me.cbHideSub2.Location = New System.Drawing.Point(9, 380)
        Me.cbHideSub2.Name = "cbHideSub2"
        Me.cbHideSub2.Size = New System.Drawing.Size(104, 17)
        Me.cbHideSub2.TabIndex = 40
        Me.cbHideSub2.Text = "Hide this section"
        Me.cbHideSub2.UseVisualStyleBackColor = True
        '
        'gbReportFields2
        '
        Me.gbReportFields2.Controls.Add(Me.pSizingReport2)
        Me.gbReportFields2.Controls.Add(Me.lblSizingModeReport2)
        Me.gbReportFields2.Controls.Add(Me.pSortReport2)
        Me.gbReportFields2.Controls.Add(Me.ddlFieldSortForReport2)
        Me.gbReportFields2.Controls.Add(Me.lblSortingForReport2)
        Me.gbReportFields2.Controls.Add(Me.cbHideSub2)
        Me.gbReportFields2.Controls.Add(Me.btnMoveFieldUpReport2)
        Me.gbReportFields2.Controls.Add(Me.btnMoveFieldDownReport2)
        Me.gbReportFields2.Controls.Add(Me.chklstbSubReport2)
        Me.gbReportFields2.Location = New System.Drawing.Point(478, 52)
        Me.gbReportFields2.Name = "gbReportFields2"
        Me.gbReportFields2.Size = New System.Drawing.Size(188, 408)
        Me.gbReportFields2.TabIndex = 41
        Me.gbReportFields2.TabStop = False
        Me.gbReportFields2.Text = "Fields"
        '
        'pSizingReport2
        '
        Me.pSizingReport2.Controls.Add(Me.rbtnSizeFixedReport2)
        Me.pSizingReport2.Controls.Add(Me.rbtnSizeAutoReport2)
        Me.pSizingReport2.Location = New System.Drawing.Point(5, 322)
        Me.pSizingReport2.Name = "pSizingReport2"
        Me.pSizingReport2.Size = New System.Drawing.Size(174, 45)
        Me.pSizingReport2.TabIndex = 45
        '
        'rbtnSizeFixedReport2
        '
        Me.rbtnSizeFixedReport2.AutoSize = True
        Me.rbtnSizeFixedReport2.Location = New System.Drawing.Point(4, 23)
        Me.rbtnSizeFixedReport2.Name = "rbtnSizeFixedReport2"
        Me.rbtnSizeFixedReport2.Size = New System.Drawing.Size(81, 17)
        Me.rbtnSizeFixedReport2.TabIndex = 44
        Me.rbtnSizeFixedReport2.Text = "Fixed Width"
        Me.rbtnSizeFixedReport2.UseVisualStyleBackColor = True
        '
        'rbtnSizeAutoReport2
        '
        Me.rbtnSizeAutoReport2.AutoSize = True
        Me.rbtnSizeAutoReport2.Checked = True
        Me.rbtnSizeAutoReport2.Location = New System.Drawing.Point(4, 3)
        Me.rbtnSizeAutoReport2.Name = "rbtnSizeAutoReport2"
        Me.rbtnSizeAutoReport2.Size = New System.Drawing.Size(47, 17)
        Me.rbtnSizeAutoReport2.TabIndex = 43
        Me.rbtnSizeAutoReport2.TabStop = True
        Me.rbtnSizeAutoReport2.Text = "Auto"
        Me.rbtnSizeAutoReport2.UseVisualStyleBackColor = True
        '
        'lblSizingModeReport2
        '
        Me.lblSizingModeReport2.AutoSize = True
        Me.lblSizingModeReport2.Location = New System.Drawing.Point(6, 306)
        Me.lblSizingModeReport2.Name = "lblSizingModeReport2"
        Me.lblSizingModeReport2.Size = New System.Drawing.Size(65, 13)
        Me.lblSizingModeReport2.TabIndex = 46
        Me.lblSizingModeReport2.Text = "Sizing Mode"
        '
        'pSortReport2
        '
        Me.pSortReport2.Controls.Add(Me.rbtnDescendingForReport2)
        Me.pSortReport2.Controls.Add(Me.rbtnAscendingForReport2)
        Me.pSortReport2.Location = New System.Drawing.Point(5, 247)
        Me.pSortReport2.Name = "pSortReport2"
        Me.pSortReport2.Size = New System.Drawing.Size(174, 45)
        Me.pSortReport2.TabIndex = 44
        '
        'ddlFieldSortForReport2
        '
        Me.ddlFieldSortForReport2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlFieldSortForReport2.FormattingEnabled = True
        Me.ddlFieldSortForReport2.Location = New System.Drawing.Point(9, 225)
        Me.ddlFieldSortForReport2.Name = "ddlFieldSortForReport2"
        Me.ddlFieldSortForReport2.Size = New System.Drawing.Size(121, 21)
        Me.ddlFieldSortForReport2.TabIndex = 42
        '
        'lblSortingForReport2
        '
        Me.lblSortingForReport2.AutoSize = True
        Me.lblSortingForReport2.Location = New System.Drawing.Point(6, 209)
        Me.lblSortingForReport2.Name = "lblSortingForReport2"
        Me.lblSortingForReport2.Size = New System.Drawing.Size(55, 13)
        Me.lblSortingForReport2.TabIndex = 42
        Me.lblSortingForReport2.Text = "Sort Order"
        '
        'gbReportFields1
        '
        Me.gbReportFields1.Controls.Add(Me.pSizingReport1)
        Me.gbReportFields1.Controls.Add(Me.pSortReport1)
        Me.gbReportFields1.Controls.Add(Me.lblSizingModeReport1)
        Me.gbReportFields1.Controls.Add(Me.ddlFieldSortForReport1)
        Me.gbReportFields1.Controls.Add(Me.lblSortingForReport1)
        Me.gbReportFields1.Controls.Add(Me.chklstbSubReport1)
        Me.gbReportFields1.Controls.Add(Me.btnMoveFieldUpReport1)
        Me.gbReportFields1.Controls.Add(Me.cbHideSub1)
        Me.gbReportFields1.Controls.Add(Me.btnMoveFieldDownReport1)
        Me.gbReportFields1.Location = New System.Drawing.Point(284, 52)
        Me.gbReportFields1.Name = "gbReportFields1"
        Me.gbReportFields1.Size = New System.Drawing.Size(188, 408)
        Me.gbReportFields1.TabIndex = 42
        Me.gbReportFields1.TabStop = False
        Me.gbReportFields1.Text = "Fields"
        '
        'pSizingReport1
        '
        Me.pSizingReport1.Controls.Add(Me.rbtnSizeFixedReport1)
        Me.pSizingReport1.Controls.Add(Me.rbtnSizeAutoReport1)
        Me.pSizingReport1.Location = New System.Drawing.Point(5, 322)
        Me.pSizingReport1.Name = "pSizingReport1"
        Me.pSizingReport1.Size = New System.Drawing.Size(174, 45)
        Me.pSizingReport1.TabIndex = 44
        '
        'rbtnSizeFixedReport1
        '
        Me.rbtnSizeFixedReport1.AutoSize = True
        Me.rbtnSizeFixedReport1.Location = New System.Drawing.Point(4, 23)
        Me.rbtnSizeFixedReport1.Name = "rbtnSizeFixedReport1"
        Me.rbtnSizeFixedReport1.Size = New System.Drawing.Size(81, 17)
        Me.rbtnSizeFixedReport1.TabIndex = 44
        Me.rbtnSizeFixedReport1.Text = "Fixed Width"
        Me.rbtnSizeFixedReport1.UseVisualStyleBackColor = True
        '
        'rbtnSizeAutoReport1
        '
        Me.rbtnSizeAutoReport1.AutoSize = True
        Me.rbtnSizeAutoReport1.Checked = True
        Me.rbtnSizeAutoReport1.Location = New System.Drawing.Point(4, 3)
        Me.rbtnSizeAutoReport1.Name = "rbtnSizeAutoReport1"
        Me.rbtnSizeAutoReport1.Size = New System.Drawing.Size(47, 17)
        Me.rbtnSizeAutoReport1.TabIndex = 43
        Me.rbtnSizeAutoReport1.TabStop = True
        Me.rbtnSizeAutoReport1.Text = "Auto"
        Me.rbtnSizeAutoReport1.UseVisualStyleBackColor = True
        '
        'pSortReport1
        '
        Me.pSortReport1.Controls.Add(Me.rbtnAscendingForReport1)
        Me.pSortReport1.Controls.Add(Me.rbtnDescendingForReport1)
        Me.pSortReport1.Location = New System.Drawing.Point(5, 247)
        Me.pSortReport1.Name = "pSortReport1"
        Me.pSortReport1.Size = New System.Drawing.Size(174, 45)
        Me.pSortReport1.TabIndex = 45
        '
        'lblSizingModeReport1
        '
        Me.lblSizingModeReport1.AutoSize = True
        Me.lblSizingModeReport1.Location = New System.Drawing.Point(6, 306)
        Me.lblSizingModeReport1.Name = "lblSizingModeReport1"
        Me.lblSizingModeReport1.Size = New System.Drawing.Size(65, 13)
        Me.lblSizingModeReport1.TabIndex = 42
        Me.lblSizingModeReport1.Text = "Sizing Mode"
        '
        'ddlFieldSortForReport1
        '
        Me.ddlFieldSortForReport1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlFieldSortForReport1.FormattingEnabled = True
        Me.ddlFieldSortForReport1.Location = New System.Drawing.Point(9, 225)
        Me.ddlFieldSortForReport1.Name = "ddlFieldSortForReport1"
        Me.ddlFieldSortForReport1.Size = New System.Drawing.Size(121, 21)
        Me.ddlFieldSortForReport1.TabIndex = 41
        '
        'lblSortingForReport1
        '
        Me.lblSortingForReport1.AutoSize = True
        Me.lblSortingForReport1.Location = New System.Drawing.Point(6, 209)
        Me.lblSortingForReport1.Name = "lblSortingForReport1"
        Me.lblSortingForReport1.Size = New System.Drawing.Size(55, 13)
        Me.lblSortingForReport1.TabIndex = 40
        Me.lblSortingForReport1.Text = "Sort Order"
        '
        'lblFieldsToBeDisplayedOnReport
        '
        Me.lblFieldsToBeDisplayedOnReport.Controls.Add(Me.btnMoveFieldUpMainReport)
        Me.lblFieldsToBeDisplayedOnReport.Controls.Add(Me.btnMoveFieldDownMainReport)
        Me.lblFieldsToBeDisplayedOnReport.Controls.Add(Me.chklbReport1FieldColumns)
        Me.lblFieldsToBeDisplayedOnReport.Location = New System.Drawing.Point(12, 52)
        Me.lblFieldsToBeDisplayedOnReport.Name = "lblFieldsToBeDisplayedOnReport"
        Me.lblFieldsToBeDisplayedOnReport.Size = New System.Drawing.Size(266, 332)
        Me.lblFieldsToBeDisplayedOnReport.TabIndex = 43
        Me.lblFieldsToBeDisplayedOnReport.TabStop = False
        Me.lblFieldsToBeDisplayedOnReport.Text = "Select fields to be displayed:"
        '
        'chklbReport1FieldColumns
        '
        Me.chklbReport1FieldColumns.CheckOnClick = True
        Me.chklbReport1FieldColumns.DataSource = Nothing
        Me.chklbReport1FieldColumns.FormattingEnabled = True
        Me.chklbReport1FieldColumns.Location = New System.Drawing.Point(5, 37)
        Me.chklbReport1FieldColumns.Name = "chklbReport1FieldColumns"
        Me.chklbReport1FieldColumns.Size = New System.Drawing.Size(255, 289)
        Me.chklbReport1FieldColumns.TabIndex = 38
        '
        'chklstbSubReport1
        '
        Me.chklstbSubReport1.CheckOnClick = True
        Me.chklstbSubReport1.DataSource = Nothing
        Me.chklstbSubReport1.FormattingEnabled = True
        Me.chklstbSubReport1.Location = New System.Drawing.Point(5, 37)
        Me.chklstbSubReport1.Name = "chklstbSubReport1"
        Me.chklstbSubReport1.Size = New System.Drawing.Size(178, 169)
        Me.chklstbSubReport1.TabIndex = 34
        '
        'chklstbSubReport2
        '
        Me.chklstbSubReport2.CheckOnClick = True
        Me.chklstbSubReport2.DataSource = Nothing
        Me.chklstbSubReport2.FormattingEnabled = True
        Me.chklstbSubReport2.Location = New System.Drawing.Point(5, 37)
        Me.chklstbSubReport2.Name = "chklstbSubReport2"
        Me.chklstbSubReport2.Size = New System.Drawing.Size(178, 169)
        Me.chklstbSubReport2.TabIndex = 37
        '
        'dbhcHeaderText
        '
        Me.dbhcHeaderText.AutoSize = True
        Me.dbhcHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.dbhcHeaderText.HeadingText = "Reporting Interface"
        Me.dbhcHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.dbhcHeaderText.Name = "dbhcHeaderText"
        Me.dbhcHeaderText.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.dbhcHeaderText.Size = New System.Drawing.Size(679, 46)
        Me.dbhcHeaderText.SubHeadingText = "Specify which fields appear on the report and how sub-report data is organized"
        Me.dbhcHeaderText.TabIndex = 0
        '
        'HgCheckedListBox1
        '
        Me.HgCheckedListBox1.CheckOnClick = True
        Me.HgCheckedListBox1.DataSource = Nothing
        Me.HgCheckedListBox1.FormattingEnabled = True
        Me.HgCheckedListBox1.Location = New System.Drawing.Point(658, 84)
        Me.HgCheckedListBox1.Name = "HgCheckedListBox1"
        Me.HgCheckedListBox1.Size = New System.Drawing.Size(209, 154)
        Me.HgCheckedListBox1.TabIndex = 34
        '
        'ReportingInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(679, 502)
        Me.Controls.Add(Me.lblFieldsToBeDisplayedOnReport)
        Me.Controls.Add(Me.gbReportFields1)
        Me.Controls.Add(Me.gbReportFields2)
        Me.Controls.Add(Me.grpbPageOrientation)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dbhcHeaderText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportingInterface"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpbPageOrientation.ResumeLayout(False)
        Me.grpbPageOrientation.PerformLayout()
        Me.gbReportFields2.ResumeLayout(False)
        Me.gbReportFields2.PerformLayout()
        Me.pSizingReport2.ResumeLayout(False)
        Me.pSizingReport2.PerformLayout()
        Me.pSortReport2.ResumeLayout(False)
        Me.pSortReport2.PerformLayout()
        Me.gbReportFields1.ResumeLayout(False)
        Me.gbReportFields1.PerformLayout()
        Me.pSizingReport1.ResumeLayout(False)
        Me.pSizingReport1.PerformLayout()
        Me.pSortReport1.ResumeLayout(False)
        Me.pSortReport1.PerformLayout()
        Me.lblFieldsToBeDisplayedOnReport.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dbhcHeaderText As Training_Manager_4.DialogBoxHeadingControl
    Friend WithEvents btnDisplayReport As System.Windows.Forms.Button
    Friend WithEvents btnMoveFieldDownReport1 As System.Windows.Forms.Button
    Friend WithEvents btnMoveFieldUpReport1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents grpbPageOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoveFieldDownReport2 As System.Windows.Forms.Button
    Friend WithEvents btnMoveFieldUpReport2 As System.Windows.Forms.Button
    Friend WithEvents rbtnDescendingForReport2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAscendingForReport2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDescendingForReport1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAscendingForReport1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoveFieldDownMainReport As System.Windows.Forms.Button
    Friend WithEvents btnMoveFieldUpMainReport As System.Windows.Forms.Button
    Friend WithEvents chklstbSubReport1 As Training_Manager_4.NordavoGroup.hgCheckedListBox
    Friend WithEvents HgCheckedListBox1 As Training_Manager_4.NordavoGroup.hgCheckedListBox
    Friend WithEvents chklstbSubReport2 As Training_Manager_4.NordavoGroup.hgCheckedListBox
    Friend WithEvents chklbReport1FieldColumns As Training_Manager_4.NordavoGroup.hgCheckedListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbHideSub1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHideSub2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbReportFields2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbReportFields1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldsToBeDisplayedOnReport As System.Windows.Forms.GroupBox
    Friend WithEvents ddlFieldSortForReport1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSortingForReport1 As System.Windows.Forms.Label
    Friend WithEvents ddlFieldSortForReport2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSortingForReport2 As System.Windows.Forms.Label
    Friend WithEvents rbtnSizeAutoReport1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSizingModeReport1 As System.Windows.Forms.Label
    Friend WithEvents rbtnSizeFixedReport1 As System.Windows.Forms.RadioButton
    Friend WithEvents pSortReport1 As System.Windows.Forms.Panel
    Friend WithEvents pSizingReport1 As System.Windows.Forms.Panel
    Friend WithEvents pSortReport2 As System.Windows.Forms.Panel
    Friend WithEvents pSizingReport2 As System.Windows.Forms.Panel
    Friend WithEvents rbtnSizeFixedReport2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSizeAutoReport2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSizingModeReport2 As System.Windows.Forms.Label
End Class
