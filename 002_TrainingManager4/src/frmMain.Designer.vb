<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlWS = New System.Windows.Forms.Panel()
        Me.TrainingEventView1 = New Training_Manager_4.TrainingEventView()
        Me.StatusView1 = New Training_Manager_4.StatusView()
        Me.RoleView1 = New Training_Manager_4.RoleView()
        Me.TrainingView1 = New Training_Manager_4.TrainingView()
        Me.EmployeeView1 = New Training_Manager_4.EmployeeView()
        Me.pbLoading = New System.Windows.Forms.PictureBox()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewDetailsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewTrainingExpiration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviewTrainingExpirationAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTraining = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteTraining = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddRole = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRole = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddTrainingEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteTrainingEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewTraining = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewRoles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewTrainingEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfigureColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetWindowSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripToolsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNewDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgradeDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparatorToolsMenu = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSpellCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTechnicalSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContactUs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.NavBar1 = New Training_Manager_4.NavBar()
        Me.pnlWS.SuspendLayout()
        CType(Me.pbLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWS
        '
        Me.pnlWS.BackColor = System.Drawing.Color.White
        Me.pnlWS.Controls.Add(Me.TrainingEventView1)
        Me.pnlWS.Controls.Add(Me.StatusView1)
        Me.pnlWS.Controls.Add(Me.RoleView1)
        Me.pnlWS.Controls.Add(Me.TrainingView1)
        Me.pnlWS.Controls.Add(Me.EmployeeView1)
        Me.pnlWS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWS.Location = New System.Drawing.Point(235, 4)
        Me.pnlWS.Name = "pnlWS"
        Me.pnlWS.Size = New System.Drawing.Size(770, 630)
        Me.pnlWS.TabIndex = 36
        '
        'TrainingEventView1
        '
        Me.TrainingEventView1.Location = New System.Drawing.Point(283, 203)
        Me.TrainingEventView1.Name = "TrainingEventView1"
        Me.TrainingEventView1.Size = New System.Drawing.Size(208, 164)
        Me.TrainingEventView1.TabIndex = 7
        Me.TrainingEventView1.ViewDisplayFieldName = "TrainingEventName"
        Me.TrainingEventView1.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.TrainingEvent
        Me.TrainingEventView1.ViewKeyFieldName = "TrainingEventID"
        '
        'StatusView1
        '
        Me.StatusView1.Location = New System.Drawing.Point(254, 74)
        Me.StatusView1.Name = "StatusView1"
        Me.StatusView1.Size = New System.Drawing.Size(95, 110)
        Me.StatusView1.TabIndex = 8
        Me.StatusView1.ViewDisplayFieldName = Nothing
        Me.StatusView1.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.TrainingStatus
        Me.StatusView1.ViewKeyFieldName = "StatusID"
        '
        'RoleView1
        '
        Me.RoleView1.Location = New System.Drawing.Point(14, 203)
        Me.RoleView1.Name = "RoleView1"
        Me.RoleView1.Size = New System.Drawing.Size(204, 197)
        Me.RoleView1.TabIndex = 6
        Me.RoleView1.ViewDisplayFieldName = "RoleName"
        Me.RoleView1.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Role
        Me.RoleView1.ViewKeyFieldName = "RoleID"
        '
        'TrainingView1
        '
        Me.TrainingView1.Location = New System.Drawing.Point(6, 130)
        Me.TrainingView1.Name = "TrainingView1"
        Me.TrainingView1.Size = New System.Drawing.Size(192, 96)
        Me.TrainingView1.TabIndex = 5
        Me.TrainingView1.ViewDisplayFieldName = "TrainingName"
        Me.TrainingView1.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Training
        Me.TrainingView1.ViewKeyFieldName = "TrainingID"
        '
        'EmployeeView1
        '
        Me.EmployeeView1.BackColor = System.Drawing.Color.White
        Me.EmployeeView1.Location = New System.Drawing.Point(6, 6)
        Me.EmployeeView1.Name = "EmployeeView1"
        Me.EmployeeView1.Size = New System.Drawing.Size(181, 75)
        Me.EmployeeView1.TabIndex = 1
        Me.EmployeeView1.ViewDisplayFieldName = "EmployeeName"
        Me.EmployeeView1.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Employee
        Me.EmployeeView1.ViewKeyFieldName = "EmployeeID"
        '
        'pbLoading
        '
        Me.pbLoading.BackColor = System.Drawing.Color.Transparent
        Me.pbLoading.Image = My.Resources.Loading
        Me.pbLoading.Location = New System.Drawing.Point(163, 155)
        Me.pbLoading.Name = "pbLoading"
        Me.pbLoading.Size = New System.Drawing.Size(319, 257)
        Me.pbLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbLoading.TabIndex = 9
        Me.pbLoading.TabStop = False
        Me.pbLoading.Visible = False
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1009, 24)
        Me.mnuMain.TabIndex = 37
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenDatabase, Me.mnuCloseDatabase, Me.toolStripSeparator, Me.mnuPreview, Me.toolStripSeparator2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuOpenDatabase
        '
        Me.mnuOpenDatabase.Image = My.Resources.DatabaseOpen
        Me.mnuOpenDatabase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuOpenDatabase.Name = "mnuOpenDatabase"
        Me.mnuOpenDatabase.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpenDatabase.Size = New System.Drawing.Size(197, 22)
        Me.mnuOpenDatabase.Text = "&Open Database"
        '
        'mnuCloseDatabase
        '
        Me.mnuCloseDatabase.Image = My.Resources.DatabaseClose
        Me.mnuCloseDatabase.Name = "mnuCloseDatabase"
        Me.mnuCloseDatabase.Size = New System.Drawing.Size(197, 22)
        Me.mnuCloseDatabase.Text = "&Close Database"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(194, 6)
        '
        'mnuPreview
        '
        Me.mnuPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPreviewList, Me.mnuPreviewDetailsAll, Me.mnuPreviewDetails, Me.mnuPreviewTrainingExpiration, Me.mnuPreviewTrainingExpirationAll})
        Me.mnuPreview.Image = My.Resources.Print
        Me.mnuPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPreview.Name = "mnuPreview"
        Me.mnuPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPreview.Size = New System.Drawing.Size(197, 22)
        Me.mnuPreview.Text = "&Print Preview"
        '
        'mnuPreviewList
        '
        Me.mnuPreviewList.Name = "mnuPreviewList"
        Me.mnuPreviewList.Size = New System.Drawing.Size(329, 22)
        Me.mnuPreviewList.Text = "Preview list"
        '
        'mnuPreviewDetailsAll
        '
        Me.mnuPreviewDetailsAll.Name = "mnuPreviewDetailsAll"
        Me.mnuPreviewDetailsAll.Size = New System.Drawing.Size(329, 22)
        Me.mnuPreviewDetailsAll.Text = "Preview details for each record"
        '
        'mnuPreviewDetails
        '
        Me.mnuPreviewDetails.Name = "mnuPreviewDetails"
        Me.mnuPreviewDetails.Size = New System.Drawing.Size(329, 22)
        Me.mnuPreviewDetails.Text = "Preview details for current record"
        '
        'mnuPreviewTrainingExpiration
        '
        Me.mnuPreviewTrainingExpiration.Name = "mnuPreviewTrainingExpiration"
        Me.mnuPreviewTrainingExpiration.Size = New System.Drawing.Size(329, 22)
        Me.mnuPreviewTrainingExpiration.Text = "Preview details - Training Expiration - current list"
        '
        'mnuPreviewTrainingExpirationAll
        '
        Me.mnuPreviewTrainingExpirationAll.Name = "mnuPreviewTrainingExpirationAll"
        Me.mnuPreviewTrainingExpirationAll.Size = New System.Drawing.Size(329, 22)
        Me.mnuPreviewTrainingExpirationAll.Text = "Preview details - Training Expiration - all records"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(194, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.ExitProgram
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(197, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveChanges, Me.ToolStripSeparator4, Me.mnuUndo, Me.toolStripSeparator3, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSelectAll, Me.ToolStripSeparator1, Me.mnuAddEmployee, Me.mnuDeleteEmployee, Me.mnuAddTraining, Me.mnuDeleteTraining, Me.mnuAddRole, Me.mnuDeleteRole, Me.mnuAddTrainingEvent, Me.mnuDeleteTrainingEvent})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuSaveChanges
        '
        Me.mnuSaveChanges.Image = My.Resources.Save
        Me.mnuSaveChanges.Name = "mnuSaveChanges"
        Me.mnuSaveChanges.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSaveChanges.Size = New System.Drawing.Size(187, 22)
        Me.mnuSaveChanges.Text = "&Save Changes"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(184, 6)
        '
        'mnuUndo
        '
        Me.mnuUndo.Image = My.Resources.Undo
        Me.mnuUndo.Name = "mnuUndo"
        Me.mnuUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuUndo.Size = New System.Drawing.Size(187, 22)
        Me.mnuUndo.Text = "&Undo"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(184, 6)
        '
        'mnuCut
        '
        Me.mnuCut.Image = My.Resources.Cut
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCut.Size = New System.Drawing.Size(187, 22)
        Me.mnuCut.Text = "Cu&t"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = My.Resources.Copy
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(187, 22)
        Me.mnuCopy.Text = "&Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Image = My.Resources.Paste
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Size = New System.Drawing.Size(187, 22)
        Me.mnuPaste.Text = "&Paste"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Image = My.Resources.SelectAll
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAll.Size = New System.Drawing.Size(187, 22)
        Me.mnuSelectAll.Text = "S&elect All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'mnuAddEmployee
        '
        Me.mnuAddEmployee.Image = My.Resources.Add
        Me.mnuAddEmployee.Name = "mnuAddEmployee"
        Me.mnuAddEmployee.Size = New System.Drawing.Size(187, 22)
        Me.mnuAddEmployee.Text = "&Add Employee"
        '
        'mnuDeleteEmployee
        '
        Me.mnuDeleteEmployee.Image = My.Resources.Delete
        Me.mnuDeleteEmployee.Name = "mnuDeleteEmployee"
        Me.mnuDeleteEmployee.Size = New System.Drawing.Size(187, 22)
        Me.mnuDeleteEmployee.Text = "&Delete Employee"
        '
        'mnuAddTraining
        '
        Me.mnuAddTraining.Image = My.Resources.Add
        Me.mnuAddTraining.Name = "mnuAddTraining"
        Me.mnuAddTraining.Size = New System.Drawing.Size(187, 22)
        Me.mnuAddTraining.Text = "&Add Training"
        '
        'mnuDeleteTraining
        '
        Me.mnuDeleteTraining.Image = My.Resources.Delete
        Me.mnuDeleteTraining.Name = "mnuDeleteTraining"
        Me.mnuDeleteTraining.Size = New System.Drawing.Size(187, 22)
        Me.mnuDeleteTraining.Text = "&Delete Training"
        '
        'mnuAddRole
        '
        Me.mnuAddRole.Image = My.Resources.Add
        Me.mnuAddRole.Name = "mnuAddRole"
        Me.mnuAddRole.Size = New System.Drawing.Size(187, 22)
        Me.mnuAddRole.Text = "&Add Role"
        '
        'mnuDeleteRole
        '
        Me.mnuDeleteRole.Image = My.Resources.Delete
        Me.mnuDeleteRole.Name = "mnuDeleteRole"
        Me.mnuDeleteRole.Size = New System.Drawing.Size(187, 22)
        Me.mnuDeleteRole.Text = "&Delete Role"
        '
        'mnuAddTrainingEvent
        '
        Me.mnuAddTrainingEvent.Image = My.Resources.Add
        Me.mnuAddTrainingEvent.Name = "mnuAddTrainingEvent"
        Me.mnuAddTrainingEvent.Size = New System.Drawing.Size(187, 22)
        Me.mnuAddTrainingEvent.Text = "&Add Training Event"
        '
        'mnuDeleteTrainingEvent
        '
        Me.mnuDeleteTrainingEvent.Image = My.Resources.Delete
        Me.mnuDeleteTrainingEvent.Name = "mnuDeleteTrainingEvent"
        Me.mnuDeleteTrainingEvent.Size = New System.Drawing.Size(187, 22)
        Me.mnuDeleteTrainingEvent.Text = "&Delete Training Event"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewEmployees, Me.mnuViewTraining, Me.mnuViewRoles, Me.mnuViewTrainingEvent, Me.mnuViewStatus})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuViewEmployees
        '
        Me.mnuViewEmployees.Image = My.Resources.Employees
        Me.mnuViewEmployees.Name = "mnuViewEmployees"
        Me.mnuViewEmployees.Size = New System.Drawing.Size(155, 22)
        Me.mnuViewEmployees.Text = "&Employees"
        '
        'mnuViewTraining
        '
        Me.mnuViewTraining.Image = My.Resources.Training
        Me.mnuViewTraining.Name = "mnuViewTraining"
        Me.mnuViewTraining.Size = New System.Drawing.Size(155, 22)
        Me.mnuViewTraining.Text = "&Training"
        '
        'mnuViewRoles
        '
        Me.mnuViewRoles.Image = My.Resources.Roles
        Me.mnuViewRoles.Name = "mnuViewRoles"
        Me.mnuViewRoles.Size = New System.Drawing.Size(155, 22)
        Me.mnuViewRoles.Text = "&Roles"
        '
        'mnuViewTrainingEvent
        '
        Me.mnuViewTrainingEvent.Image = My.Resources.TrainingEvent
        Me.mnuViewTrainingEvent.Name = "mnuViewTrainingEvent"
        Me.mnuViewTrainingEvent.Size = New System.Drawing.Size(155, 22)
        Me.mnuViewTrainingEvent.Text = "Training &Events"
        '
        'mnuViewStatus
        '
        Me.mnuViewStatus.Image = My.Resources.Status
        Me.mnuViewStatus.Name = "mnuViewStatus"
        Me.mnuViewStatus.Size = New System.Drawing.Size(155, 22)
        Me.mnuViewStatus.Text = "Training &Status"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomize, Me.mnuConfigureColumns, Me.mnuOptions, Me.mnuResetWindowSize, Me.ToolStripToolsSeparator, Me.mnuNewDatabase, Me.mnuUpgradeDatabase, Me.toolStripSeparatorToolsMenu, Me.mnuSpellCheck})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuCustomize
        '
        Me.mnuCustomize.Image = My.Resources.Customize
        Me.mnuCustomize.Name = "mnuCustomize"
        Me.mnuCustomize.Size = New System.Drawing.Size(199, 22)
        Me.mnuCustomize.Text = "&Customize"
        '
        'mnuConfigureColumns
        '
        Me.mnuConfigureColumns.Image = My.Resources.ConfigureColumns
        Me.mnuConfigureColumns.Name = "mnuConfigureColumns"
        Me.mnuConfigureColumns.Size = New System.Drawing.Size(199, 22)
        Me.mnuConfigureColumns.Text = "Configure &List Columns"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = My.Resources.Options
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(199, 22)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuResetWindowSize
        '
        Me.mnuResetWindowSize.Image = My.Resources.ResetWindow
        Me.mnuResetWindowSize.Name = "mnuResetWindowSize"
        Me.mnuResetWindowSize.Size = New System.Drawing.Size(199, 22)
        Me.mnuResetWindowSize.Text = "Reset Window Size"
        '
        'ToolStripToolsSeparator
        '
        Me.ToolStripToolsSeparator.Name = "ToolStripToolsSeparator"
        Me.ToolStripToolsSeparator.Size = New System.Drawing.Size(196, 6)
        '
        'mnuNewDatabase
        '
        Me.mnuNewDatabase.Image = My.Resources.NewDatabase
        Me.mnuNewDatabase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuNewDatabase.Name = "mnuNewDatabase"
        Me.mnuNewDatabase.Size = New System.Drawing.Size(199, 22)
        Me.mnuNewDatabase.Text = "New &Database"
        '
        'mnuUpgradeDatabase
        '
        Me.mnuUpgradeDatabase.Image = My.Resources.UpgradeDatabase
        Me.mnuUpgradeDatabase.Name = "mnuUpgradeDatabase"
        Me.mnuUpgradeDatabase.Size = New System.Drawing.Size(199, 22)
        Me.mnuUpgradeDatabase.Text = "&Upgrade Old Database"
        '
        'toolStripSeparatorToolsMenu
        '
        Me.toolStripSeparatorToolsMenu.Name = "toolStripSeparatorToolsMenu"
        Me.toolStripSeparatorToolsMenu.Size = New System.Drawing.Size(196, 6)
        '
        'mnuSpellCheck
        '
        Me.mnuSpellCheck.Image = My.Resources.SpellCheck
        Me.mnuSpellCheck.Name = "mnuSpellCheck"
        Me.mnuSpellCheck.Size = New System.Drawing.Size(199, 22)
        Me.mnuSpellCheck.Text = "&Spell Check"
        Me.mnuSpellCheck.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuTechnicalSupport, Me.mnuContactUs, Me.ToolStripSeparator9, Me.mnuActivate, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Image = My.Resources.Help
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(200, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuTechnicalSupport
        '
        Me.mnuTechnicalSupport.Image = My.Resources.TechSupport
        Me.mnuTechnicalSupport.Name = "mnuTechnicalSupport"
        Me.mnuTechnicalSupport.Size = New System.Drawing.Size(200, 22)
        Me.mnuTechnicalSupport.Text = "&Technical Support"
        '
        'mnuContactUs
        '
        Me.mnuContactUs.Image = My.Resources.ContactUs
        Me.mnuContactUs.Name = "mnuContactUs"
        Me.mnuContactUs.Size = New System.Drawing.Size(200, 22)
        Me.mnuContactUs.Text = "Contact &Us"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(197, 6)
        '
        'mnuActivate
        '
        Me.mnuActivate.Image = My.Resources.Activate
        Me.mnuActivate.Name = "mnuActivate"
        Me.mnuActivate.Size = New System.Drawing.Size(200, 22)
        Me.mnuActivate.Text = "Activate This &Software..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.About
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(200, 22)
        Me.mnuAbout.Text = "&About..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 662)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1009, 22)
        Me.StatusStrip1.TabIndex = 39
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.StatusLabel.Text = "status"
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.Gray
        Me.PanelMain.Controls.Add(Me.pnlWS)
        Me.PanelMain.Controls.Add(Me.Splitter1)
        Me.PanelMain.Controls.Add(Me.NavBar1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 24)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelMain.Size = New System.Drawing.Size(1009, 638)
        Me.PanelMain.TabIndex = 41
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Gray
        Me.Splitter1.Location = New System.Drawing.Point(230, 4)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 630)
        Me.Splitter1.TabIndex = 41
        Me.Splitter1.TabStop = False
        '
        'NavBar1
        '
        Me.NavBar1.BackColor = System.Drawing.Color.White
        Me.NavBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NavBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavBar1.Location = New System.Drawing.Point(4, 4)
        Me.NavBar1.Name = "NavBar1"
        Me.NavBar1.Size = New System.Drawing.Size(226, 630)
        Me.NavBar1.TabIndex = 42
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 684)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pbLoading)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Training Manager"
        Me.pnlWS.ResumeLayout(False)
        CType(Me.pbLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ' User defined
    Friend WithEvents pnlWS As System.Windows.Forms.Panel
    Friend WithEvents StatusView1 As Training_Manager_4.StatusView
    Friend WithEvents TrainingEventView1 As Training_Manager_4.TrainingEventView
    Friend WithEvents RoleView1 As Training_Manager_4.RoleView
    Friend WithEvents TrainingView1 As Training_Manager_4.TrainingView
    Friend WithEvents EmployeeView1 As Training_Manager_4.EmployeeView
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviewList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviewDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAddEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTraining As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteTraining As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddRole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddTrainingEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteTrainingEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewEmployees As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTraining As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTrainingEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripToolsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpgradeDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparatorToolsMenu As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSpellCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTechnicalSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContactUs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents NavBar1 As Training_Manager_4.NavBar
    Friend WithEvents mnuPreviewDetailsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuConfigureColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbLoading As System.Windows.Forms.PictureBox
    Friend WithEvents mnuResetWindowSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviewTrainingExpiration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreviewTrainingExpirationAll As _
     System.Windows.Forms.ToolStripMenuItem
End Class
