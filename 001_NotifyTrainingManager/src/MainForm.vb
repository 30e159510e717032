' Runs a tray-only notifier that reads a training database and shows a summary memo. Load
' localizes the menu and tray text, sets the timer from the saved Enabled setting and runs
' GetNotifications once. Each timer tick reruns GetNotifications, and so do the Check now item and
' an OK from Options. GetNotifications resolves the database path from settings, asking the user
' for a file when none is usable, and checks the database version. It then builds the memo from
' three tables and stores it in My.Settings.MemoText. Left-clicking the tray icon or Check now
' shows that stored memo in a CustomToolTip, so the display reflects the last completed refresh.
Imports System.Text
Public Class MainForm
    Dim seconds As Integer
    Const trainingManagerExeName As String = "\Training Manager 4\"
    ''' <summary>
    ''' Holds the most recently created tooltip; each display replaces it with a new one built from
    ''' the saved memo.
    ''' </summary>
    Dim ctt As CustomToolTip
    ''' <summary>
    ''' Set only inside GetNotifications, and true only while its database prompt or the file dialog
    ''' after it is open.
    ''' </summary>
    Dim MsgBoxShown As Boolean = False

    ''' <summary>
    ''' One handler serves all five tray menu items and dispatches on the clicked item's Name, so an
    ''' item whose Name no longer matches a case does nothing. Any exception is logged and displayed
    ''' instead of escaping the click event.
    ''' </summary>
    Private Sub cmsMenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableToolStripMenuItem.Click, OptionsToolStripMenuItem.Click, ExitToolStripMenuItem.Click, LaunchTrainingManagerToolStripMenuItem.Click, CheckNowToolStripMenuItem.Click
        Try
            Dim tsi As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

            Select Case tsi.Name
                Case "EnableToolStripMenuItem" 'run code to toggle training manager notification and icon based on setting
                    ' Turning on starts the timer, persists the flag and switches the menu text
                    ' and icon; the else branch reverses all four, keeping the timer state and the
                    ' saved setting in step.
                    If Not My.Settings.Enabled Then
                        tmrNotification.Enabled = True
                        My.Settings.Enabled = True
                        My.Settings.Save()
                        EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000010")
                        niNotification.Icon = My.Resources.TM4_tray
                    Else
                        tmrNotification.Enabled = False
                        My.Settings.Enabled = False
                        My.Settings.Save()
                        EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000037")
                        niNotification.Icon = My.Resources.TM4_tray_notification
                    End If
                Case "OptionsToolStripMenuItem"
                    ' The memo is rebuilt only when the dialog returns OK; cancelling leaves the
                    ' stored memo and tray state as they were.
                    Dim frm As New Options()
                    'Process options means setting any changes, enable/disable notifications, update icons and menu text
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        GetNotifications()
                    End If
                Case "ExitToolStripMenuItem"
                    ' Disposing the tray icon before exiting takes it out of the notification area
                    ' at once.
                    niNotification.Dispose()
                    Application.Exit()
                Case "LaunchTrainingManagerToolStripMenuItem"
                    ' The target is started only if a file exists at the returned path; otherwise
                    ' the click does nothing.
                    Dim dbFilePath As String = Utilities.GetApplicationRootPath(True)
                    If IO.File.Exists(dbFilePath) Then
                        Process.Start(dbFilePath)
                    End If

                Case "CheckNowToolStripMenuItem"
                    ' The tooltip is built after the refresh, so it shows the memo just saved; if
                    ' the refresh exits early, the memo from the previous run is shown.
                    GetNotifications()
                    ctt = CustomToolTip.NotificationToolTip(My.Settings.MemoText)
                    ctt.Show()

            End Select
        Catch ex As Exception
            Utilities.LogAndDisplayDetailedErrorDestiption(ex)
        End Try
    End Sub

    ''' <summary>
    ''' On right-click the Enable item text is reset from the saved setting, using the same two
    ''' display keys as the toggle, so the menu matches the setting.
    ''' </summary>
    Private Sub MainForm_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If My.Settings.Enabled Then
                EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000010")
            Else
                EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000037")
            End If

        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' On an automatic start with RunOnOSStartUp off, the form removes its tray icon and
            ' quits before any language loading or refresh.
            If MainEntry.reqtype = MainEntry.RequestType.AutoStartup Then
                If My.Settings.RunOnOSStartUp = False Then
                    niNotification.Dispose()
                    Application.Exit()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Utilities.LogAndDisplayDetailedErrorDestiption(ex)
        End Try

        '*************set entry objects language and disable or enable the notification timer based on the setting
        Dim lang As Language = Language.GetSingleTonInstance
        ' Language must load before any GetDisplayText call below, because every label on this
        ' form comes from it.
        lang.LoadLanguage()

        ' SetNotifyText throws when the text exceeds 64 characters, and this call sits outside any
        ' Try, so such an exception leaves Load.
        SetNotifyText(Language.GetSingleTonInstance().GetDisplayText("000011"))
        Me.LaunchTrainingManagerToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000009")
        Me.OptionsToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000004")
        Me.ExitToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000003")
        Me.Text = Language.GetSingleTonInstance().GetDisplayText("000006")
        CheckNowToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000041")

        ' The timer runs only when the saved setting says so; when off, the notification icon
        ' marks the disabled state, matching the toggle in the menu handler.
        If My.Settings.Enabled Then
            EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000010")
            tmrNotification.Enabled = True
        Else
            EnableToolStripMenuItem.Text = Language.GetSingleTonInstance().GetDisplayText("000037")
            tmrNotification.Enabled = False
            niNotification.Icon = My.Resources.TM4_tray_notification
        End If

        ' The first refresh runs even when notifications are disabled, so the memo is filled at
        ' startup either way.
        GetNotifications()
    End Sub

    Private Sub niNotification_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles niNotification.MouseClick
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                DisplayNotifications()
            End If
        Catch ex As Exception
            Utilities.LogAndDisplayDetailedErrorDestiption(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick reruns the full refresh; errors are logged here so a failure does not escape the
    ''' timer event.
    ''' </summary>
    Private Sub tmrNotification_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrNotification.Tick
        Try
            GetNotifications()
        Catch ex As Exception
            Utilities.LogAndDisplayDetailedErrorDestiption(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works in three stages: resolve and verify the database path, prompt for a file if none is
    ''' usable, then query and format the data. Early exits in the first two stages leave the
    ''' previously saved memo in place.
    ''' </summary>
    Private Sub GetNotifications()
        Dim bLogic As New NotifyTrainingManagerBusinessLogic
        Dim currentInfoMemo As New StringBuilder
        Dim dbFilePath As String = My.Settings.DBFilePath
        Dim infoData As New DataSet
        Dim bShowTMOpenFileDialog As Boolean = False
        ' A saved path that exists is version-checked at once. A saved path whose file is gone is
        ' cleared and flagged, so the prompt below uses its missing-file message instead of the
        ' other one.
        If Not String.IsNullOrEmpty(dbFilePath) Then
            If IO.File.Exists(dbFilePath) Then
                Dim connInfo As New ConnectionInfo(dbFilePath)
                Dim tmversion As Utilities.DbVersionType = NotifyTrainingManagerBusinessLogic.GetTrainingManagerVersion(connInfo)
                If Not tmversion = Utilities.DbVersionType.TM4 Then
                    MsgBox(Language.GetSingleTonInstance().GetDisplayText("000035"))
                    ' This exit comes before both Try blocks, so neither the guard nor the tray
                    ' text and icon are touched.
                    Exit Sub
                End If
            Else
                dbFilePath = String.Empty
                bShowTMOpenFileDialog = True
            End If
        End If

        If Not IO.File.Exists(dbFilePath) Then
            ' A timer tick can arrive while the modal prompt below keeps the message loop running.
            ' This flag lets such a nested call return at once instead of stacking a second
            ' prompt. It is cleared once the prompt and the file dialog that follows have closed,
            ' so neither can be covered by a second prompt.
            If MsgBoxShown Then Exit Sub

            MsgBoxShown = True
            Try
            Dim msresult As DialogResult
            ' bShowTMOpenFileDialog only picks which message text is shown; both answers get the
            ' same Yes/No handling.
            If bShowTMOpenFileDialog Then
                msresult = MessageBox.Show(Language.GetSingleTonInstance().GetDisplayText("000036"), Language.GetSingleTonInstance().GetDisplayText("000006"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Else
                msresult = MessageBox.Show(Language.GetSingleTonInstance().GetDisplayText("000021"), Language.GetSingleTonInstance().GetDisplayText("000006"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            End If

            If Not msresult = Windows.Forms.DialogResult.Yes Then
                ' Exits inside this Try still run its Finally, so the guard is cleared on every
                ' early return.
                Exit Sub
            Else
                'user pick path of  db file
                Dim opf As New OpenFileDialog
                Dim brs As DialogResult = opf.ShowDialog
                If Not brs = Windows.Forms.DialogResult.OK Then Exit Sub

                dbFilePath = opf.FileName

                'verify chosen file is TM db
                If Not String.IsNullOrEmpty(opf.FileName) Then
                    Dim connInfo As New ConnectionInfo(opf.FileName)
                    Dim tmversion As Utilities.DbVersionType = NotifyTrainingManagerBusinessLogic.GetTrainingManagerVersion(connInfo)
                    ' A chosen file of the wrong version is rejected and not saved, so the next
                    ' refresh prompts again.
                    If Not tmversion = Utilities.DbVersionType.TM4 Then
                        MsgBox(Language.GetSingleTonInstance().GetDisplayText("000035"))
                        Exit Sub
                    End If
                End If

                ' Only a verified file reaches the settings, and this same call then goes on to
                ' read it.
                My.Settings.DBFilePath = opf.FileName
                My.Settings.Save()
            End If
            Finally
                MsgBoxShown = False
            End Try
        End If
        Try
            SetNotifyText(Language.GetSingleTonInstance().GetDisplayText("000040"))
            ' The refresh icon and text stay up during the query and are restored in Finally
            ' whether or not it succeeds.
            SetNotifyIcon(My.Resources.TM4_tray_refresh)

            ' The returned DataSet must hold the three tables named below; if one is missing, the
            ' query fails and the exception is logged.
            infoData = bLogic.GetNotifications(dbFilePath)
            Dim dv As New DataView(infoData.Tables("EmployeeExpiredTrainings"))

            ' get EmployeeExpiredTrainings
            Dim noOfExpiredTrainingsPerEmployee = From row As DataRow In infoData.Tables("EmployeeExpiredTrainings").AsEnumerable()
                                                  Group row By EmpId = row("EmployeeID") Into Group
                                                  Select EmpId, ExpTrainingForEmp = Group.Count(Function(row) row("EmployeeID")), EmployeeName = Group(0)("EmployeeName"), TrainingName = Group(0)("TrainingName")

            ' One group per employee, ordered by the first row's ExpireInXDays, so each employee
            ' gets one line showing only their first row's training and day count. With rows (A,
            ' 30), (A, 5), (B, 10), A sorts by 30 and comes after B.
            Dim expiringTrainingsInXDays = From row As DataRow In infoData.Tables("EmployeeExpiredTrainingsInXDays").AsEnumerable()
                    Group row By EmpId = row("EmployeeID") Into Group
                    Order By Group(0)("ExpireInXDays")
                    Select EmpId, ExpTrainingForEmp = Group.Count(Function(row) row("EmployeeID")), EmployeeName = Group(0)("EmployeeName"), ExpInXDays = Group(0)("ExpireinXDays"), TrainingName = Group(0)("TrainingName")

            ' Events are grouped by TrainingEventID, and each group is written to the memo below.
            Dim scheduledTrainingEvents = From row As DataRow In infoData.Tables("TrainingEventsScheduledForYDays").AsEnumerable()
                    Group row By EventId = row("TrainingEventID") Into Group
                    Select EventId, RowsForEvent = Group.Count(Function(row) row("TrainingEventID")),
                        TrainingEventName = Group(0)("TrainingEventName"), TrainingName = Group(0)("TrainingName"),
                        TrainingEventActualDate = Group(0)("TrainingEventActualDate"), ScheduledForYDays = Group(0)("ScheduledForYDays")
            ' End : get TrainingEventsScheduledForYDays

            'compose separate part of training evnet notifications ie, expired traing events, xdays expired trainings, training events scheduled in xdays

            If noOfExpiredTrainingsPerEmployee.Count > 0 Then
                ' These LINQ queries are deferred, so each Count and For Each below enumerates the
                ' source table again.
                currentInfoMemo.AppendLine(Language.GetSingleTonInstance().GetDisplayText("000015"))

                ' Count here counts employee groups, not rows: expired rows for employee IDs 7, 7
                ' and 9 give (2).
                currentInfoMemo.AppendLine(vbTab & "(" & noOfExpiredTrainingsPerEmployee.Count.ToString & ") " & Language.GetSingleTonInstance().GetDisplayText("000016"))
                currentInfoMemo.AppendLine()
            End If

            If expiringTrainingsInXDays.Count > 0 Then
                currentInfoMemo.AppendLine(Language.GetSingleTonInstance().GetDisplayText("000017"))
                For Each it In expiringTrainingsInXDays
                    currentInfoMemo.AppendLine(vbTab & it.EmployeeName & " " & it.TrainingName & " " & Language.GetSingleTonInstance().GetDisplayText("000018") & " (" & it.ExpInXDays & ") days.")
                Next
                currentInfoMemo.AppendLine()
            End If

            If scheduledTrainingEvents.Count > 0 Then
                currentInfoMemo.AppendLine(Language.GetSingleTonInstance().GetDisplayText("000019"))
                For Each ev In scheduledTrainingEvents
                    ' A null TrainingEventActualDate prints an empty date, so the line ends with
                    ' the display text and a period.
                    currentInfoMemo.AppendLine(vbTab & ev.TrainingEventName & " " & Language.GetSingleTonInstance().GetDisplayText("000020") & " " & If(DBNull.Value.Equals(ev.TrainingEventActualDate), "", CDate(ev.TrainingEventActualDate).ToShortDateString) & ".")
                Next
                currentInfoMemo.AppendLine()
            End If

            ' When all three tables are empty, the builder is empty and that empty string replaces
            ' the previous memo.
            My.Settings.MemoText = currentInfoMemo.ToString
            My.Settings.Save()

        Catch ex As Exception
            Utilities.LogAndDisplayDetailedErrorDestiption(ex)
        Finally
            ' This call is outside the Catch above, so an exception from SetNotifyText here
            ' reaches the caller.
            SetNotifyText(Language.GetSingleTonInstance().GetDisplayText("000011"))
            ' The idle icon follows the Enabled setting, using the same pair as the toggle in the
            ' menu handler.
            SetNotifyIcon(If(My.Settings.Enabled, My.Resources.TM4_tray, My.Resources.TM4_tray_notification))
        End Try
    End Sub

    ''' <summary>
    ''' Shows the saved memo, not fresh data; the tooltip is only as current as the last completed
    ''' GetNotifications.
    ''' </summary>
    Private Sub DisplayNotifications()
        ctt = CustomToolTip.NotificationToolTip(My.Settings.MemoText)
        ctt.Show()
    End Sub

    Private Sub SetNotifyText(ByVal text As String)
        ' The length check runs before assignment, so an over-long localized string throws and the
        ' old tray text stays.
        If text.Length > 64 Then
            Throw New ArgumentOutOfRangeException("Text limited to 64 characters")
        Else
            Me.niNotification.Text = text
        End If
    End Sub

    Private Sub SetNotifyIcon(ByVal ico As Icon)
        Me.niNotification.Icon = ico
    End Sub

End Class
