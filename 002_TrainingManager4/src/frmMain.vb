' Runs the program's main window. On load it restores the saved window size and state, stops if
' another process with the same product name is running, gives each of the five views its options
' control from the navigation bar, and routes every menu and toolbar click to one command
' dispatcher by item name. When the form is shown it re-checks activation, applies the licence
' gate, then opens the remembered database or asks the user to create or open one. OpenDatabase
' checks the file, detects older schemas and offers an upgrade, and SetCurrentDatabase gives one
' ConnectionInfo to every view and shows or hides menus by its validity. The current view is the
' navigation bar's selected group used as an index into GetViews, and the saved path, view index
' and geometry are written back on closing and disposal.
Imports DataDynamics.ActiveReports.Document

Partial Public Class frmMain

    '** PRIMARY FORM LOAD PROCEDURE **'
    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        MyGlobals.SetAlternateFont(Me)
        Me.Width = My.Settings.FormWidth
        Me.Height = My.Settings.FormHeight
        ' The main panel stays hidden until SetCurrentDatabase makes it visible for a valid
        ' connection, so nothing from the views shows before a database is loaded.
        PanelMain.Visible = False

        If My.Settings.IsMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' Exit when another instance of the application is already running.
        Dim pArray() As Process
        ' The result includes this process too, so a length above 1 means at least one other copy
        ' is running. For example, one earlier copy plus this one gives 2, and loading stops.
        pArray = Process.GetProcessesByName(Application.ProductName)

        If pArray.Length > 1 Then
            Dim msg As New TMMessageBox(Language.GetSingleTonInstance().GetDisplayText("000481"), Language.GetSingleTonInstance().GetDisplayText("000360"))
            msg.ShowDialog()

            ' The Return keeps the rest of Load (view setup, menus, database) from running on a
            ' form that is shutting down. frmMain_Shown also checks IsDisposed before going on.
            Application.Exit()
            Return
        End If

        ' Passing Nothing makes SetStatus show its default text and restore the normal cursor.
        SetStatus(Nothing)

        ' count follows the order of GetViews, 0 to 4, and is cast to ViewTypes to choose each
        ' view's options control. The view at position n therefore gets the control for ViewTypes
        ' value n; for example StatusView1, at position 4, gets the control for value 4.
        Dim count As Integer = 0

        For Each view As ViewBase In GetViews()
            view.Dock = DockStyle.Fill
            view.Initialize()
            view.ViewOptions = NavBar1.GetViewOptionsControl(CType(count, ViewDataBase.ViewTypes))
            count += 1
        Next
        ' Menus are wired only after the views are initialized, so no command can reach a view
        ' before Initialize has run.
        InitializeMenus()

        ' Nothing takes OpenDatabase's closing branch: every view gets a Nothing model and the
        ' database menus start hidden. The real database is opened later in HandlefrmMainShown.
        OpenDatabase(Nothing)

        ' The resize handlers skip refreshing while the current view has no model, so adding them
        ' before a database is open is harmless.
        SetResizeHandler()
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Sets the window title and every menu caption from the language singleton by text key. Only
    ''' captions change. Item names, which HandleCommand dispatches on, stay the same, so
    ''' relabelling never changes command routing.
    ''' </summary>
    Friend Sub LoadLanguage()
        ' SetCurrentDatabase later replaces this title with the same text plus " - " and the
        ' connection's display text.
        Me.Text = Language.GetSingleTonInstance().GetDisplayText("000360")

        Me.mnuFile.Text = Language.GetSingleTonInstance().GetDisplayText("000201")
        Me.mnuOpenDatabase.Text = Language.GetSingleTonInstance().GetDisplayText("000202")
        Me.mnuCloseDatabase.Text = Language.GetSingleTonInstance().GetDisplayText("000203")
        Me.mnuPreview.Text = Language.GetSingleTonInstance().GetDisplayText("000204")
        Me.mnuPreviewList.Text = Language.GetSingleTonInstance().GetDisplayText("000205")
        Me.mnuPreviewDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000206")
        Me.mnuPreviewDetailsAll.Text = Language.GetSingleTonInstance().GetDisplayText("000207")
        Me.mnuExit.Text = Language.GetSingleTonInstance().GetDisplayText("000208")

        Me.mnuEdit.Text = Language.GetSingleTonInstance().GetDisplayText("000209")
        Me.mnuSaveChanges.Text = Language.GetSingleTonInstance().GetDisplayText("000210")
        Me.mnuUndo.Text = Language.GetSingleTonInstance().GetDisplayText("000211")
        Me.mnuCut.Text = Language.GetSingleTonInstance().GetDisplayText("000212")
        Me.mnuCopy.Text = Language.GetSingleTonInstance().GetDisplayText("000213")
        Me.mnuPaste.Text = Language.GetSingleTonInstance().GetDisplayText("000214")
        Me.mnuSelectAll.Text = Language.GetSingleTonInstance().GetDisplayText("000215")
        Me.mnuAddEmployee.Text = Language.GetSingleTonInstance().GetDisplayText("000216")
        Me.mnuDeleteEmployee.Text = Language.GetSingleTonInstance().GetDisplayText("000217")

        Me.mnuAddTraining.Text = Language.GetSingleTonInstance().GetDisplayText("000020")
        Me.mnuDeleteTraining.Text = Language.GetSingleTonInstance().GetDisplayText("000022")
        Me.mnuAddRole.Text = Language.GetSingleTonInstance().GetDisplayText("000500")
        Me.mnuDeleteRole.Text = Language.GetSingleTonInstance().GetDisplayText("000501")
        Me.mnuAddTrainingEvent.Text = Language.GetSingleTonInstance().GetDisplayText("000502")
        Me.mnuDeleteTrainingEvent.Text = Language.GetSingleTonInstance().GetDisplayText("000503")

        Me.mnuView.Text = Language.GetSingleTonInstance().GetDisplayText("000218")
        Me.mnuViewEmployees.Text = Language.GetSingleTonInstance().GetDisplayText("000001")
        Me.mnuViewTraining.Text = Language.GetSingleTonInstance().GetDisplayText("000010")
        Me.mnuViewRoles.Text = Language.GetSingleTonInstance().GetDisplayText("000011")

        Me.mnuViewTrainingEvent.Text = Language.GetSingleTonInstance().GetDisplayText("000062")
        Me.mnuViewStatus.Text = Language.GetSingleTonInstance().GetDisplayText("000063")
        Me.mnuPreviewTrainingExpiration.Text = Language.GetSingleTonInstance().GetDisplayText("000066")
        Me.mnuPreviewTrainingExpirationAll.Text = Language.GetSingleTonInstance().GetDisplayText("000542")

        Me.mnuTools.Text = Language.GetSingleTonInstance().GetDisplayText("000219")
        Me.mnuCustomize.Text = Language.GetSingleTonInstance().GetDisplayText("000220")
        Me.mnuConfigureColumns.Text = Language.GetSingleTonInstance().GetDisplayText("000221")
        Me.mnuOptions.Text = Language.GetSingleTonInstance().GetDisplayText("000222")
        Me.mnuNewDatabase.Text = Language.GetSingleTonInstance().GetDisplayText("000223")
        Me.mnuUpgradeDatabase.Text = Language.GetSingleTonInstance().GetDisplayText("000224")
        Me.mnuSpellCheck.Text = Language.GetSingleTonInstance().GetDisplayText("000231")

        Me.mnuHelp.Text = Language.GetSingleTonInstance().GetDisplayText("000225")
        Me.mnuHelpContents.Text = Language.GetSingleTonInstance().GetDisplayText("000226")
        Me.mnuTechnicalSupport.Text = Language.GetSingleTonInstance().GetDisplayText("000227")
        Me.mnuContactUs.Text = Language.GetSingleTonInstance().GetDisplayText("000228")

        ' The Activate caption is chosen from the activation state at the moment LoadLanguage
        ' runs.
        If Activation.IsActivated() Then
            Me.mnuActivate.Text = Language.GetSingleTonInstance().GetDisplayText("000425")
        Else
            Me.mnuActivate.Text = Language.GetSingleTonInstance().GetDisplayText("000229")
        End If
        Me.mnuAbout.Text = Language.GetSingleTonInstance().GetDisplayText("000230")

        Me.mnuResetWindowSize.Text = Language.GetSingleTonInstance().GetDisplayText("000511")
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Load may already have called Application.Exit for a second instance. This check keeps
        ' the licence and database steps from running on a disposed form.
        If Not IsDisposed Then HandlefrmMainShown()
    End Sub

    ''' <summary>
    ''' Runs the post-show startup in a fixed order: window state, online re-verification of an
    ''' existing activation, the licence gate, then opening a database. A failed re-verification
    ''' resets activation first, so HaveValidLicense then treats the copy as not activated.
    ''' </summary>
    Public Sub HandlefrmMainShown()
        If My.Settings.IsMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        If Activation.IsActivated() Then
            If Not Web.VerifyCurrentActivation(My.Settings.ProductKey, My.Settings.MachineName) Then
                ' Verification failed.
                MsgBox("This product has been deactivated. Please contact support for further information.", MsgBoxStyle.Information)

                ' Activation state reset.
                Activation.Activate(False, Nothing, Nothing, Nothing)
            End If
        End If

        ' When the user chose Cancel, HaveValidLicense has already closed the form. Returning here
        ' keeps the database dialog from appearing on a closing form.
        If Not HaveValidLicense() Then
            Me.Close()
            Return
        End If

        ' The path is written on closing and after a successful open. When it is empty, no
        ' database was open last time, so the user is asked to choose one.
        If Not String.IsNullOrEmpty(My.Settings.DatabasePath) Then
            OpenDatabase(My.Settings.DatabasePath)
        Else
            ShowNoDatabaseDialog()
        End If
    End Sub

    ''' <summary>
    ''' Any dialog result other than OK, or a Choice other than create or open, leaves the program
    ''' with no database. The menus stay in the closed state set during Load.
    ''' </summary>
    Private Sub ShowNoDatabaseDialog()
        Using nodb As New frmNoDatabase()
            If nodb.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If nodb.Choice = frmNoDatabase.choices.create Then
                    NewDatabase()
                ElseIf nodb.Choice = frmNoDatabase.choices.open Then
                    OpenDatabase()
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' An activated copy passes at once. Otherwise the activation-required dialog is shown: OK
    ''' opens the activation dialog and Cancel closes the program. Afterwards the copy passes if it
    ''' is now activated or DemoDays is above 0; for example a trial with 3 days left passes and 0
    ''' days fails. Falling past the last If returns the Boolean default, False.
    ''' </summary>
    Private Function HaveValidLicense() As Boolean

        If Activation.IsActivated() Then
            Return True
        End If

        Using frm As New frmActivationRequired
            ' A result other than OK or Cancel runs neither branch and goes straight to the
            ' activation and demo test below.
            Select Case frm.ShowDialog(Me)
                Case Windows.Forms.DialogResult.OK
                    ShowActivationDialog(False)
                Case Windows.Forms.DialogResult.Cancel
                    ' Cancel closes the form here and ends the program. The caller also closes it
                    ' when the result is False.
                    Me.Close()
                    Return False
            End Select
        End Using

        If Activation.IsActivated() OrElse Activation.DemoDays() > 0 Then
            Return True
        End If

    End Function

    Private Sub ShowActivationDialog(ByVal isMenu As Boolean)

        Using frm As New frmActivate()
            ' The activation dialog's result is assigned to the main form's DialogResult property.
            Me.DialogResult = frm.ShowDialog

            ' For phone activation, the email and product key typed in the first dialog are copied
            ' into the phone dialog, so the user need not enter them again. Both dialogs are
            ' disposed when their Using blocks end.
            If frm.ActivateByPhone Then
                Using phoneactivation As New frmActivateByPhone
                    phoneactivation.txtEmail.Text = frm.txtEmail.Text
                    phoneactivation.txtProductKey.Text = frm.txtProductKey.Text
                    phoneactivation.ShowDialog()
                End Using
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Saves the open database path and the selected navigation group so the next start reopens
    ''' them. Any exception is caught and ignored, so a failed save does not stop the form from
    ''' closing.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Dim path As String = String.Empty
            ' Employee is the employee view's model, and it is Nothing while no database is open.
            ' In that case the saved path stays empty.
            If Not IsNothing(Employee) Then
                path = Employee.ConnectionInfo.DatabasePath
            End If
            My.Settings.DatabasePath = path
            ' ViewIndex is the navigation bar's selected group, stored as its integer value.
            My.Settings.DefaultViewIndex = CInt(ViewIndex)
            My.Settings.Save()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuActivate_Click(sender As System.Object, e As System.EventArgs) Handles mnuActivate.Click
        ShowActivationDialog(True)
    End Sub

    Private Sub frmMain_Disposed(sender As System.Object, e As System.EventArgs) Handles MyBase.Disposed
        ' When the window is maximized, only the flag is saved and the earlier width and height
        ' are kept, so restoring returns to the last normal size. Otherwise the flag is cleared
        ' and the current size is stored; for example a window at 1200 by 800 saves those two
        ' numbers.
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.IsMaximized = True
        Else
            My.Settings.IsMaximized = False
            My.Settings.FormWidth = Me.Size.Width
            My.Settings.FormHeight = Me.Size.Height
        End If
        My.Settings.Save()
    End Sub

    '** MODEL ACCESSORS **'
    Friend ReadOnly Property Employee() As Employee
        Get
            ' Each accessor casts its view's model to the concrete type. InitializeViewBases gives
            ' every view Nothing when no database is open, and Closing and OpenDatabase test
            ' Employee for Nothing to tell whether a database is loaded.
            Return CType(EmployeeView1.GetViewDataBase(), Employee)
        End Get
    End Property

    Friend ReadOnly Property TrainingEvent() As TrainingEvent
        Get
            Return CType(TrainingEventView1.GetViewDataBase(), TrainingEvent)
        End Get
    End Property

    Friend ReadOnly Property Training() As Training
        Get
            Return CType(TrainingView1.GetViewDataBase(), Training)
        End Get
    End Property

    Friend ReadOnly Property Role() As Role
        Get
            Return CType(RoleView1.GetViewDataBase(), Role)
        End Get
    End Property

    Friend ReadOnly Property TrainingStatus() As TrainingStatus
        Get
            Return CType(StatusView1.GetViewDataBase(), TrainingStatus)
        End Get
    End Property

    ''' <summary>
    ''' Walks only mnuMain's tree. Items outside it have to be passed to InitializeMenuItem
    ''' separately, which is Friend for that reason.
    ''' </summary>
    Private Sub InitializeMenus()
        Dim item As ToolStripMenuItem
        For Each item In mnuMain.Items
            InitializeMenuItem(item)
        Next

    End Sub

    Private Sub SetResizeHandler()
        ' ResizeEnd fires once after a drag-resize ends, so data refreshes once rather than at
        ' every intermediate size. Maximizing does not raise ResizeEnd, so Resize is hooked only
        ' to catch that case.
        AddHandler Me.ResizeEnd, AddressOf HandleResizeEvent
        AddHandler Me.Resize, AddressOf HandleMaximizeEvent
    End Sub

    Private Sub HandleResizeEvent(sender As Object, e As EventArgs)
        ' No refresh happens while the current view has no model, that is, while no database is
        ' open.
        If CurrentView().GetViewDataBase IsNot Nothing Then
            CurrentView.RefreshData()
        End If
    End Sub

    Private Sub HandleMaximizeEvent(sender As Object, e As EventArgs)
        If CurrentView().GetViewDataBase IsNot Nothing Then
            ' Resize also fires for minimizing and restoring. Only the maximized state triggers a
            ' refresh here.
            If Me.WindowState = FormWindowState.Maximized Then
                CurrentView.RefreshData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recursive. Menu items and buttons get HandleMenuItem on Click. Any drop-down item then has
    ''' its children walked, so submenus at any depth are wired. A drop-down button that is not a
    ''' menu item gets its children wired but not its own Click.
    ''' </summary>
    Friend Sub InitializeMenuItem(ByVal item As ToolStripItem)
        If TypeOf (item) Is ToolStripMenuItem OrElse _
            TypeOf (item) Is ToolStripButton Then
            AddHandler item.Click, AddressOf HandleMenuItem
        End If
        Dim child As ToolStripItem
        If TypeOf (item) Is ToolStripDropDownItem Then
            For Each child In DirectCast(item, ToolStripDropDownItem).DropDownItems
                InitializeMenuItem(child)
            Next
        End If
    End Sub

    Private Sub HandleMenuItem(ByVal sender As Object, ByVal e As EventArgs)
        ' ValidateChildren runs validation on the form's controls first. If any control fails
        ' validation, the command is dropped so a view switch or save does not run over an invalid
        ' edit. The command is chosen by the item's Name, so translated captions do not affect it.
        If Me.ValidateChildren() Then
            HandleCommand(DirectCast(sender, ToolStripItem).Name)
        End If
    End Sub

    ''' <summary>
    ''' Maps item names to actions on the current view or on the form. Many commands first ask the
    ''' current view's backup info panel through RequestValidated. None means nothing is pending, so
    ''' controls are re-enabled and the action runs. OK leaves things as they are without running
    ''' the action. Cancel reloads the view's data, also without running the action.
    ''' </summary>
    Friend Sub HandleCommand(ByVal cmd As String)
        Select Case cmd
            Case "mnuCustomize"
                Dim backRequest As DialogResult = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                If backRequest = Windows.Forms.DialogResult.None Then
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    Using custom As New frmCustomization
                        Try
                            custom.ViewData = CurrentView.GetViewDataBase()
                            If custom.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                ' The shared ViewBase flag is set around reloading the layout and
                                ' data after the customization dialog returns OK.
                                ViewBase.isNewColAddOrDelete = True
                                CurrentView.LoadCustomLayout()
                                CurrentView.RefreshData()
                                ViewBase.isNewColAddOrDelete = True
                            End If
                        Catch ex As Exception
                            ' A failure inside the dialog or the layout reload is shown as a
                            ' message instead of ending the command.
                            MsgBox(ex.Message)
                        End Try
                    End Using
                ElseIf backRequest = DialogResult.OK Then
                    CurrentView.EnableDisableControlsAsPerValidation(False)
                Else
                    If backRequest = DialogResult.Cancel Then
                        CurrentView.RefreshData()
                    End If
                End If
            Case "mnuConfigureColumns"
                ' On the status view, the backup panel check is skipped and the column dialog
                ' opens at once.
                If ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    Using configureCols As New frmConfigureColumns
                        Try
                            ' The dialog receives the workspace panel's current width.
                            configureCols.ControlWidth = pnlWS.Width
                            configureCols.ViewData = CurrentView.GetViewDataBase()
                            If configureCols.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                CurrentView.LoadCustomLayout()
                                CurrentView.RefreshData()
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End Using
                Else
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        Using configureColumns As New frmConfigureColumns
                            Try
                                configureColumns.ControlWidth = pnlWS.Width
                                configureColumns.ViewData = CurrentView.GetViewDataBase()
                                If configureColumns.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    CurrentView.LoadCustomLayout()
                                    CurrentView.RefreshData()
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        End Using
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                End If
            Case "mnuOptions"
                ' The Options dialog gets the employee model's Settings and Attachments.
                ' mnuOptions is available only while a valid connection is open, because
                ' SetCurrentDatabase sets it from ci.IsValid.
                Using customizeOp As New frmOptions
                    customizeOp.Init(Employee.Settings, Employee.Attachments)
                    customizeOp.ShowDialog()
                End Using
            Case "mnuContents"
                HelpManager.HelpContents()
            Case "mnuContactUs"
                Web.OpenContactUsPage()
            Case "mnuTechnicalSupport"
                Web.OpenTechSupportPage()
            Case "mnuAbout"
                Using about As New frmAbout
                    about.ShowDialog()
                End Using
            Case "mnuNewDatabase"
                NewDatabase()
            Case "btnPreviewList", "mnuPreviewList"
                ' The status view prints without the backup panel check. The other views go
                ' through the None, OK and Cancel rule first.
                If CurrentView.ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    'IF SORTING DONE THROUGH COLUMN HEADER
                    Dim sortOrder As SortOrder

                    Dim sortKey As String = String.Empty
                    ' The view's first child control is taken as its grid. SortOrder and
                    ' SortedColumn reflect a sort made by clicking a column header. When no column
                    ' is sorted, sortKey stays empty.
                    sortOrder = CType(CurrentView.Controls(0), DataGridView).SortOrder
                    If Not IsNothing(CType(CurrentView.Controls(0), DataGridView).SortedColumn) Then
                        sortKey = CType(CurrentView.Controls(0), DataGridView).SortedColumn.Name
                    End If

                    CurrentView.PrintList(True, sortKey, sortOrder)

                    ' PRINT TRAINING STATUS SUB REPORT
                    Dim ds As DataSet = Nothing
                    ' The report's sort type is always Asc here. The grid's own sortOrder goes
                    ' only to GetViewDataSource.
                    Dim sortType As Utilities.SortingType = Utilities.SortingType.Asc
                    ds = CurrentView.GetViewDataSource(CurrentView.GetSortColumn, sortOrder)

                    ' Nothing, no tables or no rows all show the same message and return before
                    ' the report is built. PrintList above has already run by then.
                    If IsNothing(ds) OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                        MsgBox(Language.GetSingleTonInstance().GetDisplayText("000437"), MsgBoxStyle.Information)
                        Return
                    End If
                    ds.Tables(0).TableName = CurrentView.GetViewDataBase().ViewType.ToString
                    Dim dgFullList As DataGridView = CType(CurrentView.Controls(0), DataGridView)
                    ' The report title is the status view's text followed by a space and a second
                    ' text key.
                    CurrentView.GetViewDataBase().Reports.GenerateSubReport("ListOfDetailedReport.rpx", ds, CurrentView.GetViewDataBase().GetVisibleViewFields, PageOrientation.Landscape, sortType, String.Format("{0} {1}", Language.GetSingleTonInstance().GetDisplayText("000063"), Language.GetSingleTonInstance().GetDisplayText("000551")), dgFullList)
                Else
                    Dim backRequest As DialogResult = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated

                    If backRequest = Windows.Forms.DialogResult.None Then

                        CurrentView.EnableDisableControlsAsPerValidation(True)

                        'IF SORTING DONE THROUGH COLUMN HEADER
                        Dim sortOrder As SortOrder

                        Dim sortKey As String = String.Empty
                        sortOrder = CType(CurrentView.Controls(0), DataGridView).SortOrder
                        If Not IsNothing(CType(CurrentView.Controls(0), DataGridView).SortedColumn) Then
                            sortKey = CType(CurrentView.Controls(0), DataGridView).SortedColumn.Name
                        End If

                        CurrentView.PrintList(True, sortKey, sortOrder)

                        ' PRINT FULL REPORT
                        Dim ds As DataSet = Nothing
                        Dim sortType As Utilities.SortingType = Utilities.SortingType.Asc
                        ds = CurrentView.GetViewDataSource(CurrentView.GetSortColumn, sortOrder)

                        If IsNothing(ds) OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                            MsgBox(Language.GetSingleTonInstance().GetDisplayText("000437"), MsgBoxStyle.Information)
                            Return
                        End If
                        ds.Tables(0).TableName = CurrentView.GetViewDataBase().ViewType.ToString
                        Dim dgFullList As DataGridView = CType(CurrentView.Controls(0), DataGridView)
                        Dim pageTitle As String = String.Empty
                        ' The title depends on the view type. A type not listed would leave it
                        ' empty, giving a title that starts with the space and the second text.
                        Select Case CurrentView.GetViewDataBase().ViewType
                            Case ViewDataBase.ViewTypes.Employee
                                pageTitle = Language.GetSingleTonInstance().GetDisplayText("000470")
                            Case ViewDataBase.ViewTypes.Training
                                pageTitle = Language.GetSingleTonInstance().GetDisplayText("000471")
                            Case ViewDataBase.ViewTypes.Role
                                pageTitle = Language.GetSingleTonInstance().GetDisplayText("000472")
                            Case ViewDataBase.ViewTypes.TrainingEvent
                                pageTitle = Language.GetSingleTonInstance().GetDisplayText("000473")
                        End Select
                        CurrentView.GetViewDataBase().Reports.GenerateSubReport("ListOfDetailedReport.rpx", ds, CurrentView.GetViewDataBase().GetVisibleViewFields, PageOrientation.Landscape, sortType, String.Format("{0} {1}", pageTitle, Language.GetSingleTonInstance().GetDisplayText("000551")), dgFullList)
                    ElseIf backRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                End If
            ' Each single-record print command passes True, and each "All" variant passes False.
            ' Because PrintDetails is called on CurrentView, the same command works in whichever
            ' view is selected.
            Case "btnPreviewTrainingExpiration"
                CurrentView.PrintDetails(True)
            Case "mnuPreviewTrainingExpiration"
                CurrentView.PrintDetails(True)
            Case "btnPreviewTrainingExpirationAll"
                CurrentView.PrintDetails(False)
            Case "mnuPreviewTrainingExpirationAll"
                CurrentView.PrintDetails(False)
            Case "btnPrintEmployeeDetails"
                CurrentView.PrintDetails(True)
            Case "btnPrintEmployeeDetailsAll"
                CurrentView.PrintDetails(False)
            Case "btnPrintTrainingDetails"
                CurrentView.PrintDetails(True)
            Case "btnPrintTrainingDetailsAll"
                CurrentView.PrintDetails(False)
            Case "btnPrintRoleDetails"
                CurrentView.PrintDetails(True)
            Case "btnPrintRoleDetailsAll"
                CurrentView.PrintDetails(False)
            Case "btnPrintTrainingEventDetails"
                CurrentView.PrintDetails(True)
            Case "btnPrintTrainingEventDetailsAll"
                CurrentView.PrintDetails(False)
            Case "btnExportList"
                CurrentView.ExportList()
            Case "btnNew"
                CurrentView.AddRecord()
            Case "btnDelete"
                CurrentView.DeleteRecord()
                ' After a toolbar delete, the info panel is reloaded so it stops showing the
                ' removed record. The menu delete commands below call DeleteRecord only.
                CurrentView.LoadCurrentInfoPanel()
            Case "btnRefresh"
                CurrentView.RefreshData()
            Case "btnResetColWidth"
                CurrentView.ResetColWidths()
            Case "btnResetColOrder"
                CurrentView.ResetColOrder()
            Case "mnuOpenDatabase"
                OpenDatabase()
            Case "mnuCloseDatabase"
                ' An empty name takes OpenDatabase's closing branch.
                OpenDatabase(String.Empty)
            Case "toolHelp"
            Case "mnuUpgradeDatabase"
                ' Nothing means the upgrade dialog opens with no original file filled in.
                UpgradeDatabase(Nothing)
            Case "mnuExit"
                Me.Close()
            Case "mnuAddEmployee"
                CurrentView.AddRecord()
            Case "mnuDeleteEmployee"
                CurrentView.DeleteRecord()
            Case "mnuAddTraining"
                CurrentView.AddRecord()
            Case "mnuDeleteTraining"
                CurrentView.DeleteRecord()
            Case "mnuAddRole"
                CurrentView.AddRecord()
            Case "mnuDeleteRole"
                CurrentView.DeleteRecord()
            Case "mnuAddTrainingEvent"
                CurrentView.AddRecord()
            Case "mnuDeleteTrainingEvent"
                CurrentView.DeleteRecord()
            Case "mnuViewEmployees"
                ' Leaving the status view skips the backup check. From any other view, the None,
                ' OK and Cancel rule decides whether SetView runs. The four view commands below
                ' repeat this pattern with their own target.
                If Not ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        SetView(ViewDataBase.ViewTypes.Employee)
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                Else
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    SetView(ViewDataBase.ViewTypes.Employee)
                End If

            Case "mnuViewTraining"
                If Not ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        SetView(ViewDataBase.ViewTypes.Training)
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                Else
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    SetView(ViewDataBase.ViewTypes.Training)
                End If
            Case "mnuViewRoles"
                If Not ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        SetView(ViewDataBase.ViewTypes.Role)
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                Else
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    SetView(ViewDataBase.ViewTypes.Role)
                End If
            Case "mnuViewTrainingEvent"
                If Not ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        SetView(ViewDataBase.ViewTypes.TrainingEvent)
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                Else
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    SetView(ViewDataBase.ViewTypes.TrainingEvent)
                End If
            Case "mnuViewStatus"
                If Not ViewIndex() = ViewDataBase.ViewTypes.TrainingStatus Then
                    Dim backupRequest As DialogResult
                    backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    If backupRequest = Windows.Forms.DialogResult.None Then
                        CurrentView.EnableDisableControlsAsPerValidation(True)
                        SetView(ViewDataBase.ViewTypes.TrainingStatus)
                    ElseIf backupRequest = DialogResult.OK Then
                        CurrentView.EnableDisableControlsAsPerValidation(False)
                    Else
                        If backupRequest = DialogResult.Cancel Then
                            CurrentView.RefreshData()
                        End If
                    End If
                Else
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    SetView(ViewDataBase.ViewTypes.TrainingStatus)
                End If
            Case "mnuUndo"
                ' Edit commands become action codes for GetFocusedControl: Undo 0, Copy 1, Cut 2,
                ' Paste 3, Clear 5, SelectAll 6. Code 4 (CanUndo) is never sent from here.
                Me.GetFocusedControl(0)
            Case "mnuClear"
                Me.GetFocusedControl(5)
            Case "mnuCut"
                Me.GetFocusedControl(2)
            Case "mnuCopy"
                Me.GetFocusedControl(1)
            Case "mnuPaste"
                Me.GetFocusedControl(3)
            Case "mnuSelectAll"
                Me.GetFocusedControl(6)

            Case "mnuSaveChanges"
                Dim backupRequest As DialogResult
                backupRequest = CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                ' Pending changes are saved only when the backup panel reports nothing awaiting a
                ' decision.
                If backupRequest = Windows.Forms.DialogResult.None Then
                    CurrentView.EnableDisableControlsAsPerValidation(True)
                    CurrentView.SavePendingChanges()
                ElseIf backupRequest = DialogResult.OK Then
                    CurrentView.EnableDisableControlsAsPerValidation(False)
                Else
                    If backupRequest = DialogResult.Cancel Then
                        CurrentView.RefreshData()
                    End If
                End If
            Case "mnuPreviewDetailsAll"
                CurrentView.PrintDetails(False)
            Case "mnuPreviewDetails"
                CurrentView.PrintDetails(True)
            Case "mnuHelpContents", "btnHelp"
                HelpManager.HelpContents()

            Case "mnuResetWindowSize"
                ' Sets normal state at 1025 by 722 and centres the window. Disposed then stores
                ' this as the normal size unless the window is maximized again.
                Me.WindowState = FormWindowState.Normal
                Me.Width = 1025
                Me.Height = 722
                Me.CenterToScreen()
                Me.Refresh()
        End Select

    End Sub

    ''' <summary>
    ''' A save dialog filtered to .mdb picks the new file, and CreateDB.CreateDatabase builds it.
    ''' Cancelling, or any exception from the dialog or from creation, leaves success False, so
    ''' nothing is opened. Exceptions are shown as a message.
    ''' </summary>
    Private Sub NewDatabase()
        Dim success As Boolean
        Dim dbPath As String = String.Empty

        Try
            Using dlg As New SaveFileDialog
                dlg.Filter = "Microsoft Access File(*.mdb)| *.mdb"
                If dlg.ShowDialog() = DialogResult.OK AndAlso Not String.IsNullOrEmpty(dlg.FileName) Then
                    dbPath = dlg.FileName()
                    success = CreateDB.CreateDatabase(dbPath) ' Creates the new database file at the given path and reports success
                End If
            End Using
        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.Exclamation)
        End Try

        If success Then
            OpenDatabase(dbPath) ' To open newly created database
        End If
    End Sub

    '** Open Database selection **'
    Public Sub OpenDatabase()

        Using dlg As New OpenFileDialog
            dlg.Filter = "Microsoft Access File(*.mdb)| *.mdb"
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The current database is closed first, and DoEvents lets the window repaint in
                ' its empty state. If the chosen file then fails its checks, no database is open.
                ' Cancelling the dialog leaves the current database open.
                OpenDatabase(String.Empty)
                Application.DoEvents()
                OpenDatabase(dlg.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Tests are tried in order: the TM2 test first, then the TM3 test, otherwise TM4. Exit Try
    ''' leaves after the first match. An exception is shown and the result stays None, which
    ''' OpenDatabase treats like any version other than TM4 and offers to upgrade.
    ''' </summary>
    Public Function GetTrainingManagerVersion(ByVal connectionInfo As ConnectionInfo) As Utilities.DbVersionType
        Dim tmVersionType As Utilities.DbVersionType = Utilities.DbVersionType.None

        Try
            If IsTrainingManager2DB(connectionInfo.ConnectionString) Then
                tmVersionType = Utilities.DbVersionType.TM2
                Exit Try
            End If

            If IsTrainingManager3DB(connectionInfo.ConnectionString) Then
                tmVersionType = Utilities.DbVersionType.TM3
                Exit Try
            End If

            tmVersionType = Utilities.DbVersionType.TM4
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return tmVersionType

    End Function

    Private Function IsTrainingManager2DB(ByVal connectionString As String) As Boolean

        ' Any exception while connecting or checking leaves result False, so the file is not
        ' reported as TM2.
        Dim result As Boolean
        Try
            Dim dataHelper As New DataHelper(connectionString)
            result = dataHelper.VerifyDatabaseFile("EmployeeTraining", "RequiredForDuty")
        Catch ex As Exception

        End Try

        Return result
    End Function

    Private Function IsTrainingManager3DB(ByVal connectionString As String) As Boolean

        ' The check result is inverted on return. An exception leaves result False, so the
        ' function returns True and the file counts as TM3. A file for which VerifyDatabaseFile
        ' reports the tblColumns and ID pair, and which failed the TM2 test, counts as TM4.
        Dim result As Boolean
        Try
            Dim dataHelper As New DataHelper(connectionString)
            result = dataHelper.VerifyDatabaseFile("tblColumns", "ID")
        Catch ex As Exception

        End Try

        ' Returning the required value for TM3
        Return Not result
    End Function

    ''' <summary>
    ''' An empty or Nothing name closes the database. Otherwise the file must exist and accept a
    ''' connection; on failure the remembered path is cleared, the error is shown, and any database
    ''' already open stays open. A passing file is version-checked: TM4 becomes current and is
    ''' remembered, and an older version leads to an upgrade prompt.
    ''' </summary>
    Friend Sub OpenDatabase(ByVal filename As String)
        If String.IsNullOrEmpty(filename) Then
            ' Closing an open database.
            SetCurrentDatabase(New ConnectionInfo(Nothing))
            CType(mnuMain.Items("mnuTools"), ToolStripMenuItem).DropDownItems("mnuConfigureColumns").Visible = False
            Return
        End If

        Dim tmp As New ConnectionInfo(filename)
        Try
            SetStatus(Language.GetSingleTonInstance().GetDisplayText("000485"))

            ' Both failures are raised as one exception so a single Catch resets the status and
            ' reports them. The message text is formatted with a line break and the file name. The
            ' path is cleared only in memory here; My.Settings.Save is not called.
            If Not IO.File.Exists(filename) OrElse Not DataHelper.VerifyCanConnect(tmp.ConnectionString) Then
                My.Settings.DatabasePath = String.Empty
                Throw New Exception(String.Format(Language.GetSingleTonInstance().GetDisplayText("000440"), vbNewLine, filename))
            End If
        Catch ex As Exception
            SetStatus(Nothing)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The loading picture fills the form and sits on top while the version is detected.
        ' DoEvents paints it before the slow work starts.
        Me.pbLoading.BringToFront()
        pbLoading.Dock = DockStyle.Fill
        Me.pbLoading.Visible = True
        Application.DoEvents()
        CType(mnuMain.Items("mnuTools"), ToolStripMenuItem).DropDownItems("mnuConfigureColumns").Visible = True
        Dim tmVersionType As Utilities.DbVersionType = GetTrainingManagerVersion(tmp)
        If tmVersionType <> Utilities.DbVersionType.TM4 Then
            Dim prompt As DialogResult = MessageBox.Show(String.Format(Language.GetSingleTonInstance().GetDisplayText("000442"), filename, vbNewLine), Language.GetSingleTonInstance().GetDisplayText("000443"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If prompt = DialogResult.Yes Then
                ' If the upgrade succeeds, UpgradeDatabase calls OpenDatabase again with the
                ' upgraded file.
                UpgradeDatabase(filename)
            Else
                ' Declining the upgrade leaves the database that was open before, if any, and
                ' resets the status to its default text.
                SetStatus(String.Empty)
            End If
            ' Restores the cursor that SetStatus switched to wait at the start of this method.
            Cursor = Cursors.Default
            ' A declined or cancelled upgrade keeps the database open before it, if any, so
            ' Configure Columns shows only with that database.
            CType(mnuMain.Items("mnuTools"), ToolStripMenuItem).DropDownItems("mnuConfigureColumns").Visible = Not IsNothing(Employee)
        Else
            ' Only TM4 files become current and are written to settings.
            SetCurrentDatabase(tmp)
            My.Settings.DatabasePath = filename
            My.Settings.Save()
        End If
        ' The loading picture goes on either branch.
        pbLoading.Visible = False
        pbLoading.Dock = DockStyle.None
        Me.pbLoading.SendToBack()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Gives every view a model on ci. For a valid connection it then loads each view's options,
    ''' layout and data under SuspendLayout, naming each view in the status bar, and re-selects the
    ''' current group. An exception returns everything to the no-database state with an invalid
    ''' ConnectionInfo. mnuCustomize and mnuEdit are set here only when loading failed or was
    ''' skipped; after a successful load they are left to the per-view settings in NavGroupChanged.
    ''' </summary>
    Private Sub SetCurrentDatabase(ByVal ci As ConnectionInfo)
        Dim loaded As Boolean = False

        ' Set each view to the same database
        InitializeViewBases(ci)

        If ci.IsValid Then
            Try
                SetStatus(Language.GetSingleTonInstance().GetDisplayText("000486"))
                SuspendLayout()
                For Each view As ViewBase In GetViews()
                    ' The status text is the loading text key followed by the view's name, and it
                    ' is shown before each view is loaded.
                    SetStatus(String.Format("{0} {1}", Language.GetSingleTonInstance().GetDisplayText("000487"), view.GetViewDataBase.ViewName))
                    view.SetViewOptionsData()
                    view.LoadCustomLayout()
                    view.RefreshData()
                Next
                ResumeLayout()
                SetStatus(Nothing)
                ' Re-selects the group that is already selected, so the chosen view is brought
                ' forward with its new data.
                SetView(ViewIndex())
                loaded = True

            Catch ex As Exception

                SetStatus(Nothing)
                ' The connection is replaced with an invalid one, so the menu settings below all
                ' take the closed-database values.
                ci = New ConnectionInfo(Nothing)
                InitializeViewBases(ci)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        If Not loaded Then
            mnuCustomize.Available = ci.IsValid
            mnuEdit.Available = ci.IsValid
        End If
        mnuView.Available = ci.IsValid
        mnuCloseDatabase.Available = ci.IsValid
        mnuPreview.Available = ci.IsValid
        toolStripSeparator.Available = ci.IsValid
        mnuOptions.Available = ci.IsValid
        ToolStripToolsSeparator.Available = ci.IsValid
        ' Spell check and its separator are hidden in every state.
        toolStripSeparatorToolsMenu.Available = False
        mnuSpellCheck.Available = False
        PanelMain.Visible = ci.IsValid
        ' The title is the title text, " - ", then the connection's DisplayText. When no database
        ' is open, the suffix is the DisplayText of the connection built from Nothing.
        Me.Text = String.Format(Language.GetSingleTonInstance().GetDisplayText("000360") & " - {0}", ci.DisplayText)
    End Sub

    ''' <summary>
    ''' All five models are built on the same ci, so every view reads one database. For an invalid
    ''' ci, every view is given Nothing.
    ''' </summary>
    Private Sub InitializeViewBases(ByVal ci As ConnectionInfo)
        If ci.IsValid Then
            EmployeeView1.SetViewDB(New Employee(ci))
            RoleView1.SetViewDB(New Role(ci))
            TrainingView1.SetViewDB(New Training(ci))
            StatusView1.SetViewDB(New TrainingStatus(ci))
            TrainingEventView1.SetViewDB(New TrainingEvent(ci))
        Else
            EmployeeView1.SetViewDB(Nothing)
            RoleView1.SetViewDB(Nothing)
            TrainingView1.SetViewDB(Nothing)
            StatusView1.SetViewDB(Nothing)
            TrainingEventView1.SetViewDB(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shows the upgrade dialog, filled with the original file when one is given. Only an OK result
    ''' with a non-empty UpgradedDatabaseFile opens the upgraded file. OpenDatabase checks that file
    ''' again and remembers it if it is TM4; the path is then also written here whatever
    ''' OpenDatabase decided.
    ''' </summary>
    Private Sub UpgradeDatabase(oldFileName As String)
        Dim filename As String = Nothing

        Using dlg As New frmUpgrade()
            If Not String.IsNullOrEmpty(oldFileName) Then
                dlg.txtOriginalDatabase.Text = oldFileName
            End If

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                filename = dlg.UpgradedDatabaseFile
            End If

            dlg.Close()
        End Using

        If Not String.IsNullOrEmpty(filename) Then
            OpenDatabase(filename)
            My.Settings.DatabasePath = filename
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' GetFocus returns the native handle of the focused window, and Win32API.GetFrameWorkControl
    ''' looks up the managed control for it. GetType Is compares exact types, so TextBox subclasses
    ''' are not handled. A ComboBox is handled only in DropDown style, where its text part is
    ''' editable. Returns True when a command was sent and False otherwise.
    ''' </summary>
    Public Function GetFocusedControl(ByVal prop As Integer) As Boolean
        Dim ctrl As Control
        Dim hEdit As IntPtr
        Dim bRet As Boolean
        hEdit = Win32API.GetFocus()
        ctrl = Win32API.GetFrameWorkControl(hEdit)
        ' The Boolean returned by the command helper is ignored here; only whether a command was
        ' sent is reported.
        If ctrl.GetType() Is GetType(TextBox) Then
            Me.DoTextBoxCommand(CType(ctrl, TextBox), prop)
            Return True
        ElseIf ctrl.GetType() Is GetType(ComboBox) AndAlso CType(ctrl, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
            ' For combo boxes, the focused native handle itself is passed on, because the undo and
            ' clipboard actions go through Win32API.
            Me.DoComboBoxCommand(hEdit, CType(ctrl, ComboBox), prop)
            Return True
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Code 4 returns tb.CanUndo. Every other code runs its action and returns False, because bRet
    ''' is never set. Unknown codes do nothing. Select Case matches by value, so the order of the
    ''' cases does not matter.
    ''' </summary>
    Public Function DoTextBoxCommand(ByVal tb As TextBox, ByVal prop As Integer) As Boolean
        Dim bRet As Boolean
        Select Case prop
            Case 0 'Edit.Undo
                tb.Undo()
                Exit Select
            Case 2 'Edit.Cut
                tb.Cut()
                Exit Select
            Case 1 'Edit.Copy
                tb.Copy()
                Exit Select
            Case 3 'Edit.Paste
                tb.Paste()
                Exit Select
            Case 4 'Edit.CanUndo
                Return tb.CanUndo
            Case 5 'Edit.Clear
                ' Replaces only the selected text with an empty string, so unselected text stays.
                tb.SelectedText = ""
                Exit Select
            Case 6 'Edit.SelectAll
                tb.SelectAll()
                Exit Select
        End Select
        Return bRet
    End Function

    ''' <summary>
    ''' Undo, Cut, Copy, Paste and CanUndo go to the native handle through Win32API, because a
    ''' WinForms ComboBox has no managed methods for them. Clear and SelectAll use the ComboBox's
    ''' own members. Return values follow the same rule as DoTextBoxCommand.
    ''' </summary>
    Public Function DoComboBoxCommand(ByVal hEdit As IntPtr, ByVal cb As ComboBox, ByVal prop As Integer) As Boolean
        Dim bRet As Boolean
        Select Case prop
            Case 0 'Edit.Undo
                Win32API.Undo(hEdit)
                Exit Select
            Case 2 'Edit.Cut
                Win32API.Cut(hEdit)
                Exit Select
            Case 1 'Edit.Copy
                Win32API.Copy(hEdit)
                Exit Select
            Case 3 'Edit.Paste
                Win32API.Paste(hEdit)
                Exit Select
            Case 4 'Edit.CanUndo
                Return Win32API.CanUndo(hEdit)
            Case 5 'Edit.Clear
                cb.SelectedText = ""
                Exit Select
            Case 6 'Edit.SelectAll
                cb.SelectAll()
                Exit Select
        End Select
        Return bRet
    End Function

    '** VIEW PROCEDURES
    Friend Function GetViews() As ViewBase()
        ' list(4) gives five slots, 0 to 4. This order is the index contract used by Load and
        ' CurrentView: the position of each view must equal its ViewTypes value. A new array is
        ' built on every call.
        Dim list(4) As ViewBase

        list(0) = EmployeeView1
        list(1) = TrainingView1
        list(2) = RoleView1
        list(3) = TrainingEventView1
        list(4) = StatusView1

        Return list
    End Function

    Friend Function SetView(ByVal view As ViewDataBase.ViewTypes) As Boolean
        ' The body has no Return, so the Boolean result is always the default, False.
        NavBar1.SetView(view)
    End Function

    ''' <summary>
    ''' An empty or Nothing message shows the default text and the normal cursor. Any other text
    ''' shows with the wait cursor. DoEvents repaints the label during the long synchronous steps in
    ''' OpenDatabase and SetCurrentDatabase, which otherwise block the message loop.
    ''' </summary>
    Friend Sub SetStatus(ByVal message As String)
        If String.IsNullOrEmpty(message) Then
            message = Language.GetSingleTonInstance().GetDisplayText("000484")
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.WaitCursor
        End If

        Me.StatusLabel.Text = message
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The navigation bar lets this handler veto a group change. success receives the result of
    ''' SavePendingChanges, so a failed save keeps the current view. When CurrentView is Nothing,
    ''' success keeps the value the navigation bar passed in.
    ''' </summary>
    Private Sub NavBar1_NavGroupChanging(sender As Object, e As System.EventArgs, ByRef success As Boolean) Handles NavBar1.NavGroupChanging
        If Not IsNothing(CurrentView()) Then
            success = CurrentView.SavePendingChanges()
        End If

    End Sub

    Private Sub NavBar1_NavGroupChanged(sender As Object, e As System.EventArgs) Handles NavBar1.NavGroupChanged
        ' Brings the new view forward and refreshes its options and info panel. Add and delete
        ' items are available only for the matching view. Edit, the details previews and Customize
        ' are hidden on the status view, and the expiration previews appear only there. The view's
        ' data is refreshed last.
        CurrentView().BringToFront()
        CurrentView().ViewOptions.RefreshOptionsData()

        CurrentView.LoadCurrentInfoPanel()
        mnuAddEmployee.Available = (CurrentView() Is EmployeeView1)
        mnuDeleteEmployee.Available = (CurrentView() Is EmployeeView1)

        mnuAddTraining.Available = (CurrentView Is TrainingView1)
        mnuDeleteTraining.Available = (CurrentView Is TrainingView1)
        mnuAddRole.Available = (CurrentView Is RoleView1)
        mnuDeleteRole.Available = (CurrentView Is RoleView1)
        mnuAddTrainingEvent.Available = (CurrentView Is TrainingEventView1)
        mnuDeleteTrainingEvent.Available = (CurrentView Is TrainingEventView1)
        mnuEdit.Available = (Not (CurrentView Is StatusView1))
        mnuPreviewDetails.Available = (Not (CurrentView Is StatusView1))
        mnuPreviewDetailsAll.Available = (Not (CurrentView Is StatusView1))
        mnuCustomize.Available = (Not (CurrentView Is StatusView1))
        ' Both Visible and Available are set for the expiration preview items.
        mnuPreviewTrainingExpiration.Visible = (CurrentView Is StatusView1)
        mnuPreviewTrainingExpiration.Available = (CurrentView Is StatusView1)
        mnuPreviewTrainingExpirationAll.Visible = (CurrentView Is StatusView1)
        mnuPreviewTrainingExpirationAll.Available = (CurrentView Is StatusView1)
        CurrentView.RefreshData()
    End Sub

    Friend ReadOnly Property ViewIndex() As ViewDataBase.ViewTypes
        Get
            ' Every use of the current view goes through this value, so the navigation bar's
            ' selected group decides which view commands act on.
            Return NavBar1.SelectedNavGroup()
        End Get
    End Property

    Friend Function CurrentView() As ViewBase
        'Choose by index
        Return GetViews()(CType(ViewIndex, Integer))

    End Function

    '** CONSTRUCTOR **'


    Public Sub New()
        InitializeComponent()
        ' The saved size and window state are applied before Load runs. Load applies them again,
        ' and HandlefrmMainShown re-applies the window state once the form is visible.
        Me.Width = My.Settings.FormWidth
        Me.Height = My.Settings.FormHeight
        If My.Settings.IsMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

End Class
