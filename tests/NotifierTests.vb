Imports System.IO
Imports System.Reflection
Imports NotifyTrainingManager
Imports Res = NotifyTrainingManager.My.Resources.Resources

''' <summary>
''' The tray notifier's jobs, each run from the program's start. Every test begins with the
''' default settings and a current-format database holding one expired training (Ann), one
''' expiring in 5 days (Bob) and a training event in 2 days.
''' </summary>
Public Class NotifierTests
    Implements IDisposable

    ''' <summary>
    ''' Folder of the notifier's assembly; the database template, the older-format file and both
    ''' executables are taken from here.
    ''' </summary>
    Private Shared ReadOnly Bin As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)
    ''' <summary>
    ''' A file beside the binaries that both the check and the Options dialog reject with "The
    ''' selected file is not a Training Manager 4 database."
    ''' </summary>
    Private Shared ReadOnly OldFormatDb As String = Path.Combine(Bin, "new_TrainingManagerMDB")
    ''' <summary>
    ''' The settings object is shared by the whole process and every test writes to it, so the
    ''' constructor resets each value the tests read and saves it. S.Reload then shows what the
    ''' program itself saved.
    ''' </summary>
    Private ReadOnly S As NotifyTrainingManager.My.MySettings = NotifyTrainingManager.My.MySettings.Default
    ''' <summary>
    ''' A new temp file for each test instance. GetTempFileName already creates the file, which is
    ''' why the copy in the constructor passes overwrite True.
    ''' </summary>
    Private ReadOnly Db As String = Path.GetTempFileName()
    ''' <summary>
    ''' Tray forms made by Start, closed in Dispose so that none outlives its test.
    ''' </summary>
    Private ReadOnly Shown As New List(Of Form)
    ''' <summary>
    ''' Texts of the modal forms answered during the latest Start, in the order they appeared.
    ''' </summary>
    Private Seen As List(Of String)

    ''' <summary>
    ''' Runs before each test, since xUnit makes a new instance per test. Dates are Julian days
    ''' counted from the local start of today. With the settings below, Ann's First Aid (-3 days) is
    ''' expired, Bob's Forklift (+5) falls inside the 30-day window and the Refresher (+2) falls
    ''' inside the 7-day one. The keys 1 and 2 used in the script assume the template's tables are
    ''' empty, so Ann, Bob and the two trainings get those IDs.
    ''' </summary>
    Public Sub New()
        File.Copy(Path.Combine(Bin, "en-US", "TrainingManager4.mdb"), Db, True)
        MainProgram.Sqlite(Db, "INSERT INTO tblEmployee(EmployeeName) VALUES ('Ann'),('Bob');" &
            "INSERT INTO tblTraining(TrainingName) VALUES ('First Aid'),('Forklift');" &
            "INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID,ExpirationDate) VALUES " &
            "(1,1,julianday('now','localtime','start of day','-3 days')),(2,2,julianday('now','localtime','start of day','+5 days'));" &
            "INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate,TrainingEventActualDate) VALUES " &
            "(2,'Refresher',julianday('now','localtime','start of day','+2 days'),julianday('now','localtime','start of day','+2 days'));")
        ' Save persists these values, so a later S.Reload and the second notifier process started
        ' by one test begin from them rather than from what an earlier test left.
        With S
            .DBFilePath = Db : .Enabled = True : .MemoText = "" : .RunOnOSStartUp = True
            .EmployeeTrainingExpiresInXDays = 30 : .TrainingEventScheduledForYDays = 7
            .Save()
        End With
        ' reqtype is a shared field; resetting it keeps an AutoStartup run in one test from
        ' changing how the next test's form starts.
        MainEntry.reqtype = MainEntry.RequestType.ManualStartup
    End Sub

    ''' <summary>
    ''' Closes the tray forms and any notification popups still open, then deletes the test's
    ''' database. The forms are listed first with ToList because closing a form removes it from
    ''' OpenForms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Shown.Concat(Application.OpenForms.OfType(Of CustomToolTip)).ToList()
            f.Close()
        Next
        File.Delete(Db)
    End Sub

    ''' <summary>
    ''' Builds the expected memo. Each block's lines end in a newline and each block gets one more,
    ''' so Memo({"A", "b"}) is A, newline, b, newline, newline.
    ''' </summary>
    Private Shared Function Memo(ParamArray blocks()() As String) As String
        Return String.Concat(blocks.Select(Function(b) String.Join("", b.Select(Function(l) l & Environment.NewLine)) & Environment.NewLine))
    End Function

    ''' <summary>
    ''' For the default data only Ann's training is expired, and this block gives a count rather
    ''' than names.
    ''' </summary>
    Private Shared ReadOnly Expired As String() = {"Employees with expired training:", vbTab & "(1) employee(s) have expired training."}
    Private Shared ReadOnly Expiring As String() = {"Training expiring soon:", vbTab & "Bob Forklift expires in (5) days."}
    ''' <summary>
    ''' The date is written in the current culture's short date form, two days from today like the
    ''' Refresher row, so it is computed when the class loads rather than written as a constant.
    ''' </summary>
    Private Shared ReadOnly Scheduled As String() = {"Upcoming training events:", vbTab & "Refresher is scheduled for " & Today.AddDays(2).ToShortDateString() & "."}

    ''' <summary>Creates and shows the tray form as Main does; its Load runs the first check. Seen: the texts of its modal forms.</summary>
    Private Function Start(ParamArray answers() As Object) As MainForm
        Dim f As New MainForm
        Shown.Add(f)
        ' Show raises the form's Load, which runs the first check. Any message box or file dialog
        ' that check opens is answered from answers in order, and with Cancel after that.
        Seen = Modal.Answer(AddressOf f.Show, answers)
        Return f
    End Function

    ''' <summary>Runs the notifier's Main in this process. If its tray form comes up, during() is run on it and Exit is clicked.</summary>
    Private Shared Function RunMain(args As String(), Optional during As Action(Of MainForm) = Nothing) As MainForm
        ' Stays Nothing when Main returns without running a message loop, since the timer below
        ' can only tick inside one; the AutoStartup test reads Nothing as "no tray form".
        Dim f As MainForm = Nothing
        ' Forms left open by other code are excluded, so Single finds only the one Main creates;
        ' Single throws if Main opened none or several.
        Dim before = Application.OpenForms.OfType(Of MainForm).ToList()
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick,
                Sub()
                    ' Stopped first so the tick body runs once, even if during() pumps messages
                    ' and lets the timer fire again.
                    t.Stop()
                    f = Application.OpenForms.OfType(Of MainForm).Except(before).Single()
                    If during IsNot Nothing Then during(f)
                    ' Exit ends Main's message loop, which lets Main return and this function
                    ' finish.
                    f.ExitToolStripMenuItem.PerformClick()
                End Sub
            t.Start()
            ' Blocks until Exit ends the tray form's loop, or returns at once when Main starts no
            ' tray form.
            MainEntry.Main(args)
        End Using
        Return f
    End Function

    <Fact>
    Public Sub StartShowsTrayIconAndMenu_SecondCopyExitsAtOnce()
        Dim icon As Boolean, menu As String = Nothing, secondExited As Boolean
        RunMain({}, Sub(f)
                        icon = f.niNotification.Visible AndAlso f.niNotification.Icon IsNot Nothing
                        menu = String.Join("|", f.cmsMenus.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                        ' The second copy runs as its own process under mono; the path is quoted
                        ' so that spaces in Bin survive. It must end by itself within 20 s while
                        ' the first copy is running, and it is killed otherwise so it cannot
                        ' outlive the test.
                        Using second = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Bin, "NotifyTrainingManager.exe") & """") With {.UseShellExecute = False})
                            secondExited = second.WaitForExit(20000)
                            If Not secondExited Then second.Kill()
                        End Using
                    End Sub)
        Assert.True(icon)
        ' The tray menu's item texts in display order, joined with |.
        Assert.Equal("Launch Training Manager|Check Now|Disable|Options|Exit", menu)
        Assert.True(secondExited)
    End Sub

    <Fact>
    Public Sub AutoStartupExitsWhenRunAtStartUpIsOff_RunsOtherwise()
        ' Changed on the shared settings object without Save, since Main runs in this same
        ' process.
        S.RunOnOSStartUp = False
        ' Nothing returned means no tray form came up.
        Assert.Null(RunMain({"AutoStartup"}))
        S.RunOnOSStartUp = True
        Assert.NotNull(RunMain({"AutoStartup"}))
    End Sub

    <Fact>
    Public Sub TimerCheckWritesMemo()
        Dim f = Start()
        ' Added after the first check, so only the timer's check can put "Yard drill" into the
        ' memo.
        MainProgram.Sqlite(Db, "INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate,TrainingEventActualDate) VALUES " &
            "(2,'Yard drill',julianday('now','localtime','start of day','+4 days'),julianday('now','localtime','start of day','+4 days'));")
        S.MemoText = ""
        ' A 50 ms interval makes the next timer check come almost at once.
        f.tmrNotification.Interval = 50
        Dim limit = Now.AddSeconds(20)
        ' The test runs on the UI thread, so DoEvents is what lets the timer tick. The loop ends
        ' when the check writes a memo or after 20 s.
        While S.MemoText = "" AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' Yard drill, 4 days away, is expected after the Refresher at 2 days; both fall inside the
        ' 7-day window.
        Assert.Equal(Memo(Expired, Expiring, Scheduled.Append(vbTab & "Yard drill is scheduled for " & Today.AddDays(4).ToShortDateString() & ".").ToArray()), S.MemoText)
    End Sub

    <Fact>
    Public Sub CheckNowWritesMemoAndShowsPopup_RefreshesOpenOne()
        Dim f = Start()
        f.CheckNowToolStripMenuItem.PerformClick()
        ' SingleOrDefault also fails the test if the check opened more than one popup.
        Dim shown = Application.OpenForms.OfType(Of CustomToolTip).SingleOrDefault()
        Assert.True(shown IsNot Nothing AndAlso shown.Visible)
        shown.Close()
        ' A popup opened by hand with empty text. After the next check its text must equal the new
        ' memo, so an already open popup is refreshed.
        Dim tip = CustomToolTip.NotificationToolTip("")
        tip.Show()
        ' Cleared so the assert below can only pass if this second check writes the memo again.
        S.MemoText = ""
        f.CheckNowToolStripMenuItem.PerformClick()
        Assert.Equal(Memo(Expired, Expiring, Scheduled), S.MemoText)
        Assert.Equal(S.MemoText, tip.txtToolNotificationTips.Text)
    End Sub

    <Fact>
    Public Sub TrayClickShowsPopupWithLastMemo()
        Dim f = Start()
        ' All training rows are removed after the first check. Expired and expiring entries in the
        ' popup can therefore only come from the stored memo, not from a new check.
        MainProgram.Sqlite(Db, "DELETE FROM tblEmployeeTraining;")
        ' The click handler is private and a NotifyIcon has no PerformClick, so the handler is
        ' called by reflection with a left click.
        f.GetType().GetMethod("niNotification_MouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(f, {f.niNotification, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Dim tip = Application.OpenForms.OfType(Of CustomToolTip).Single()
        Assert.True(tip.Visible)
        Assert.Equal("Training Manager Notifications", tip.DialogBoxHeadingControl1.HeadingText)
        Assert.Equal(Memo(Expired, Expiring, Scheduled), tip.txtToolNotificationTips.Text)
    End Sub

    <Fact>
    Public Sub DisableAndEnableChangeSettingMenuAndIconAndLast()
        ' The three tray icons are told apart by their plain colour.
        Assert.Equal(3, {Res.TM4_tray, Res.TM4_tray_notification, Res.TM4_tray_refresh}.Where(Function(i) i.Width = 16 AndAlso i.Height = 16).Select(Function(i) i.ToBitmap().GetPixel(8, 8)).Distinct().Count())
        Dim f = Start()
        ' Clicking the item while enabled disables: the setting and the timer go off, the item is
        ' relabelled Enable and the icon becomes the notification one. Icons are compared by their
        ' centre pixel, where the first assert shows the three differ.
        f.EnableToolStripMenuItem.PerformClick()
        Assert.Equal({"False", "False", "Enable"}, {S.Enabled.ToString(), f.tmrNotification.Enabled.ToString(), f.EnableToolStripMenuItem.Text})
        Assert.Equal(Res.TM4_tray_notification.ToBitmap().GetPixel(8, 8), f.niNotification.Icon.ToBitmap().GetPixel(8, 8))
        ' Closing the form and reloading the settings before a new start proves that Disabled was
        ' saved and is applied by the next Load.
        f.Close()
        S.Reload()
        f = Start()
        Assert.Equal({"False", "False", "Enable"}, {S.Enabled.ToString(), f.tmrNotification.Enabled.ToString(), f.EnableToolStripMenuItem.Text})
        Assert.Equal(Res.TM4_tray_notification.ToBitmap().GetPixel(8, 8), f.niNotification.Icon.ToBitmap().GetPixel(8, 8))
        ' Enabling again; the S.Reload that follows shows the program saved True itself.
        f.EnableToolStripMenuItem.PerformClick()
        S.Reload()
        Assert.Equal({"True", "True", "Disable"}, {S.Enabled.ToString(), f.tmrNotification.Enabled.ToString(), f.EnableToolStripMenuItem.Text})
        Assert.Equal(Res.TM4_tray.ToBitmap().GetPixel(8, 8), f.niNotification.Icon.ToBitmap().GetPixel(8, 8))
    End Sub

    <Fact>
    Public Sub OptionsSaveSettingsClearMemoAndRunCheck()
        Dim f = Start()
        ' Answers in order: the lambda works the Options dialog, Db is typed into the file dialog
        ' that Browse opens, and OK closes the third form, the saved message.
        Dim texts = Modal.Answer(AddressOf f.OptionsToolStripMenuItem.PerformClick,
            New Action(Of Form)(Sub(o)
                                    Dim d = CType(o, Options)
                                    d.chkbRunAtStartUp.Checked = False
                                    d.txtEmployeeTrainingExpiresInXDays.Text = "3"
                                    d.txtTrainingEventScheduledForYDays.Text = "1"
                                    d.btnClearDataBasePath.PerformClick()
                                    ' Clear empties the path first, so the saved path can only
                                    ' come from the file dialog.
                                    d.btnBrowseDB.PerformClick()
                                    d.btnSave.PerformClick()
                                End Sub), Db, DialogResult.OK)
        Assert.Contains("Your settings have been saved.", texts(2))
        ' The check that follows the save uses the new day windows: Bob's 5 days and the event's 2 are outside.
        Assert.Equal(Memo(Expired), S.MemoText)
        S.Reload()
        ' The reloaded values prove all four were saved, not only set in memory.
        Assert.Equal({"False", "3", "1", Db}, {S.RunOnOSStartUp.ToString(), S.EmployeeTrainingExpiresInXDays.ToString(), S.TrainingEventScheduledForYDays.ToString(), S.DBFilePath})
    End Sub

    <Fact>
    Public Sub LaunchStartsMainProgramBesideNotifier()
        Dim f = Start()
        Dim main = Path.Combine(Bin, "TrainingManager4.exe")
        ' IDs of the processes already running, so an older copy of the main program cannot match.
        Dim before = Process.GetProcesses().Select(Function(p) p.Id).ToList()
        f.LaunchTrainingManagerToolStripMenuItem.PerformClick()
        Dim launched As Process = Nothing
        Dim limit = Now.AddSeconds(10)
        While launched Is Nothing AndAlso Now < limit
            Threading.Thread.Sleep(200)
            ' Polls every 200 ms, for up to 10 s, for a new process whose command line names the
            ' main executable.
            launched = Process.GetProcesses().FirstOrDefault(Function(p) Not before.Contains(p.Id) AndAlso CommandLine(p).Contains(main))
        End While
        Assert.NotNull(launched)
        ' Killed so the launched program does not outlive the test.
        launched.Kill()
    End Sub

    ''' <summary>
    ''' Reads the Linux /proc cmdline file, whose arguments are separated by NUL characters that are
    ''' turned into spaces here. An IOException, such as one for a process that has exited, gives an
    ''' empty string.
    ''' </summary>
    Private Shared Function CommandLine(p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Replace(ChrW(0), " ")
        Catch ex As IOException
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub ExitEndsTheNotifier()
        ' The tray icon is gone before the program exits (Mono's finalizer of a live one crashes it).
        Dim iconGone As Boolean
        ' Handlers run in the order they were added, so this one runs after any handler the form
        ' added itself to FormClosing.
        Dim f = RunMain({}, Sub(m) AddHandler m.FormClosing, Sub() iconGone = m.niNotification.Icon Is Nothing)
        ' Disposed and gone from OpenForms: Exit closed the form for good.
        Assert.True(f.IsDisposed)
        Assert.True(iconGone)
        Assert.Empty(Application.OpenForms.OfType(Of MainForm))
    End Sub

    <Fact>
    Public Sub Check_OldFormatOrMissingDatabase()
        ' An older-format database stops the check with 000035 and leaves path and memo alone.
        S.DBFilePath = OldFormatDb
        ' The single modal form, the rejection message, is answered OK; Seen.Single fails if any
        ' other form appeared.
        Start(DialogResult.OK)
        Assert.Contains("The selected file is not a Training Manager 4 database.", Seen.Single())
        ' Neither value changed: the check stopped before reading any training data.
        Assert.Equal({OldFormatDb, ""}, {S.DBFilePath, S.MemoText})
        ' A saved path whose file is gone asks for the file (000036); the chosen file is kept and checked.
        S.DBFilePath = Db & ".gone"
        ' Yes to the question, then Db is typed into the file dialog that follows.
        Start(DialogResult.Yes, Db)
        Assert.Contains("The Training Manager database could not be found. Do you want to locate it now?", Seen(0))
        ' The chosen file replaces the missing path, and the check runs on it, writing the usual
        ' three blocks.
        Assert.Equal({Db, Memo(Expired, Expiring, Scheduled)}, {S.DBFilePath, S.MemoText})
        ' No path at all asks with 000021; No leaves everything as it was.
        S.DBFilePath = "" : S.MemoText = ""
        ' The only form, the question, is answered No; both values must stay empty.
        Start(DialogResult.No)
        Assert.Contains("No Training Manager database has been selected. Do you want to select one now?", Seen(0))
        Assert.Equal({"", ""}, {S.DBFilePath, S.MemoText})
    End Sub

    <Fact>
    Public Sub Check_DayWindowsAreInclusiveAndSkipInactiveEmployees()
        ' Cy, Dee, Eve and Fay get employee IDs 3 to 6 after Ann and Bob, all on First Aid
        ' (training 1). Cy expires today, Dee in 30 days, Eve in 31, and Fay, who is inactive,
        ' expired yesterday. Expected: an expired count of 2 (Ann and Cy, without Fay), and an
        ' expiring block of Cy 0, Bob 5, Dee 30 in that order, with Eve left out.
        MainProgram.Sqlite(Db, "INSERT INTO tblEmployee(EmployeeName,InActive) VALUES ('Cy',0),('Dee',0),('Eve',0),('Fay',1);" &
            "INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID,ExpirationDate) VALUES " &
            "(3,1,julianday('now','localtime','start of day')),(4,1,julianday('now','localtime','start of day','+30 days'))," &
            "(5,1,julianday('now','localtime','start of day','+31 days')),(6,1,julianday('now','localtime','start of day','-1 days'));")
        Start()
        ' Today's expiry is both expired and due in 0 days; day 30 is inside X = 30, day 31 is not.
        Assert.Equal(Memo({Expired(0), vbTab & "(2) employee(s) have expired training."},
            {Expiring(0), vbTab & "Cy First Aid expires in (0) days.", Expiring(1), vbTab & "Dee First Aid expires in (30) days."}, Scheduled), S.MemoText)
    End Sub

    <Fact>
    Public Sub Options_RefuseOldFormatDatabaseAndEmptyDayCount()
        Dim f = Start()
        ' Saved so that S.Reload at the end returns "last" unless the program saves a memo.
        S.MemoText = "last" : S.Save()
        Dim cleared As String = Nothing
        ' Answers: the lambda works Options, the older-format file is typed into the Browse
        ' dialog, and OK closes the next two forms, the rejection message and the message shown
        ' for the empty day count.
        Dim texts = Modal.Answer(AddressOf f.OptionsToolStripMenuItem.PerformClick,
            New Action(Of Form)(Sub(o)
                                    Dim d = CType(o, Options)
                                    d.btnBrowseDB.PerformClick()
                                    d.btnSave.PerformClick()
                                    ' Read after the first Save: the refused file's path has been
                                    ' cleared from the box.
                                    cleared = d.txtBrowseDB.Text
                                    d.txtBrowseDB.Text = Db
                                    d.txtEmployeeTrainingExpiresInXDays.Text = ""
                                    d.btnSave.PerformClick()
                                    ' Cancel closes Options after both refused saves.
                                    d.btnCancel.PerformClick()
                                End Sub), OldFormatDb, DialogResult.OK, DialogResult.OK)
        Assert.Contains("The selected file is not a Training Manager 4 database.", texts(2))
        Assert.Equal("", cleared)
        Assert.Contains("InvalidCastException", texts(3))
        S.Reload()
        ' Nothing the dialog did was saved: path, day window and memo still hold the values set
        ' before it opened.
        Assert.Equal({Db, "30", "last"}, {S.DBFilePath, S.EmployeeTrainingExpiresInXDays.ToString(), S.MemoText})
    End Sub

End Class
