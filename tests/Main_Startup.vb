Imports System.IO
Imports System.Reflection
Imports Training_Manager_4

''' <summary>
''' The main program's start-up jobs.
''' </summary>
Public Class Main_Startup

    ''' <summary>
    ''' Used three ways: as the assembly the second copy executes in its own domain, as the base
    ''' name of that domain's .config file, and as the program the separate mono process starts.
    ''' </summary>
    Private Shared ReadOnly Exe As String = Path.Combine(MainProgram.Bin, "TrainingManager4.exe")
    ''' <summary>
    ''' Rows puts exactly one row in each of five tables, which is what the {1, 1, 1, 1, 1} view
    ''' count relies on. The tblEmployeeTraining row points at ID 1 and ID 1, so it only works
    ''' because the rows before it are inserted first in the same script. The event date comes from
    ''' SQLite's julianday('now').
    ''' </summary>
    Private Const Rows As String = "INSERT INTO tblEmployee(EmployeeName) VALUES ('Ann Smith');INSERT INTO tblTraining(TrainingName) VALUES ('First Aid');" &
        "INSERT INTO tblRole(RoleName) VALUES ('Driver');INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID) VALUES (1,1);" &
        "INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate) VALUES (1,'Refresher',julianday('now'));"

    ''' <summary>Runs the program from its Sub Main, here or (ownDomain) as the built exe in an application domain whose entry
    ''' program it is, with a fresh template copy saved as the last database; closes its main window once that database is
    ''' open. Returns the names of the forms it showed, the main window's title, then the texts of its modal forms.</summary>
    Public Class Copy
        Inherits MarshalByRefObject
        ''' <summary>
        ''' The result is ordered: form names in the order the timer first sees them, then the main
        ''' window's title once it ends with p.Db, then the texts Modal.Answer returns.
        ''' </summary>
        Public Function Run(ownDomain As Boolean) As String()
            Dim shown As New List(Of String), started As Boolean
            Using p As New MainProgram, t As New Timer With {.Interval = 100}
                ' The main window is closed once its Shown is over, not from the message pumping inside it.
                AddHandler t.Tick, Sub()
                                       ' The forms are copied with ToList first because f.Close
                                       ' below removes a form from OpenForms while the loop is
                                       ' still enumerating it.
                                       For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                           ' The Shown handler is added only on the tick where
                                           ' frmMain is first seen, because the next line puts its
                                           ' name in shown. So started is set by a single handler.
                                           If f.Name = "frmMain" AndAlso Not shown.Contains(f.Name) Then AddHandler f.Shown, Sub() started = True
                                           If Not shown.Contains(f.Name) Then shown.Add(f.Name)
                                           ' Adding the title here places it after every form name
                                           ' seen so far and before the modal texts that Concat
                                           ' appends.
                                           If started AndAlso f.Name = "frmMain" AndAlso f.Text.EndsWith(p.Db) Then shown.Add(f.Text) : f.Close()
                                       Next
                                   End Sub
                t.Start()
                Dim answer As Action(Of Form) = Sub(f)
                                                    ' The same action is passed for both of
                                                    ' Modal.Answer's handlers. The activation form goes
                                                    ' through MainProgram.Continue, and any other modal
                                                    ' form is simply accepted with OK.
                                                    If TypeOf f Is frmActivationRequired Then MainProgram.Continue(f) Else f.DialogResult = DialogResult.OK
                                                End Sub
                ' Invoke takes the entry point's parameters as an object array, so the empty
                ' String() is wrapped as its single argument.
                Dim main As Action = Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                ' ExecuteAssembly makes the exe the current domain's entry assembly instead of
                ' calling Sub Main directly.
                If ownDomain Then main = Sub() AppDomain.CurrentDomain.ExecuteAssembly(Exe)
                ' ToArray runs inside the Using block, so the whole sequence is built before the
                ' timer and p are disposed.
                Return shown.Concat(Modal.Answer(main, answer, answer)).ToArray()
            End Using
        End Function
    End Class

    <Fact>
    Public Sub StartShowsSplashAndMainWindowAndReopensLastDatabase_SecondCopyShows481AndExits()
        ' Run(False) starts the program by calling its entry point in this domain.
        Dim seen = New Copy().Run(False)
        ' The third name is the activation form, which the timer sees as an open form. The last
        ' element is that form's text.
        Assert.Equal({"frmSplash", "frmMain", "frmActivationRequired"}, seen.Take(3))
        Assert.Contains(seen, Function(s) s.StartsWith("Training Manager 4 - /"))
        Assert.Contains("14 days remaining", seen.Last())
        ' The second copy, whose entry program must be the exe, runs while the first runs as a process of its own.
        Dim d = AppDomain.CreateDomain("copy", Nothing, New AppDomainSetup With {.ApplicationBase = MainProgram.Bin, .ConfigurationFile = Exe & ".config"})
        Using first = Process.Start(New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False})
            Try
                ' Copy derives from MarshalByRefObject, so Run executes inside domain d and only
                ' its string array crosses back.
                seen = CType(d.CreateInstanceAndUnwrap(GetType(Copy).Assembly.FullName, GetType(Copy).FullName), Copy).Run(True)
            Finally
                ' Kill sits in Finally, so the first process is ended even when Run or its
                ' assertions throw.
                first.Kill()
            End Try
        End Using
        Assert.Contains("Training Manager is already running.", seen.Last())
        ' The second copy shows neither the trial text nor a main window title with a database.
        Assert.DoesNotContain(seen, Function(s) s.Contains("days remaining") OrElse s.StartsWith("Training Manager 4 -"))
    End Sub

    <Fact>
    Public Sub FreshInstallGoesOnWithItsTrialDays_PastTheTrialCloses()
        Using p As New MainProgram
            ' On this first start the settings hold no first date yet, so the start records
            ' today's date and shows 14 trial days.
            p.Start()
            Assert.Contains("14 days remaining", p.Seen.Single())
            Assert.Equal(Today, p.S.FirstDate)
            Assert.True(p.Main.Visible)
            Assert.EndsWith(p.Db, p.Main.Text)
        End Using
        Using p As New MainProgram
            ' Fifteen days back is past the 14-day trial. The program reports 0 days and the main
            ' window ends up disposed.
            p.S.FirstDate = Today.AddDays(-15)
            p.Start()
            Assert.Contains("0 days remaining", p.Seen.Single())
            Assert.True(p.Main.IsDisposed)
        End Using
        ' On the last trial day Continue ends the program: no database is opened.
        Using p As New MainProgram
            ' Thirteen days back leaves 14 − 13 = 1 day.
            p.S.FirstDate = Today.AddDays(-13)
            p.Start()
            Assert.Contains("1 days remaining", p.Seen.Single())
            Assert.True(p.Main.IsDisposed)
            Assert.Null(p.Main.Employee)
        End Using
        ' A start that saves settings it never set (as one that exits early does) keeps their defaults.
        Using p As New MainProgram
            ' Every user.config under local application data is deleted, so the Reload that
            ' follows finds no stored values.
            For Each config In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
                File.Delete(config)
            Next
            p.S.Reload()
            ' Save is called between two Reloads, so the second Reload reads back only what a save
            ' of unset settings wrote.
            p.S.Save()
            p.S.Reload()
            Assert.True(p.S.ToolTips)
            Assert.Equal(14, Activation.DemoDays())
        End Using
    End Sub

    <Fact>
    Public Sub NoDatabaseDialogCreatesNewDatabase()
        ' A GUID in the file name keeps the new database from clashing with any existing file.
        Dim created = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        Using p As New MainProgram
            ' An empty DatabasePath makes the start show the no-database dialog, whose text is the
            ' second entry of p.Seen.
            p.S.DatabasePath = ""
            p.Start(Sub(f) CType(f, frmNoDatabase).btnCreate.PerformClick(), created)
            Assert.Contains("Create a new database", p.Seen(1))
            Assert.True(File.Exists(created))
            Assert.EndsWith(created, p.Main.Text)
            Assert.Equal(created, p.S.DatabasePath)
            Assert.True(p.Main.PanelMain.Visible)
        End Using
        ' The file is deleted only after the Using block has ended the program that created it.
        File.Delete(created)
    End Sub

    <Fact>
    Public Sub NoDatabaseDialogOpensDatabase_FiveViewsFill()
        Using p As New MainProgram
            ' The rows are inserted before Start, so the views fill when the database opens.
            p.Sql(Rows)
            p.S.DatabasePath = ""
            p.Start(Sub(f) CType(f, frmNoDatabase).btnOpen.PerformClick(), p.Db)
            Assert.EndsWith(p.Db, p.Main.Text)
            Assert.Equal({1, 1, 1, 1, 1}, p.Main.GetViews().Select(Function(v) v.GetGridView().Rows.Count))
            Assert.Equal("Ann Smith", p.Record("EmployeeName"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingFileGives440_NonDatabaseCannotConnect_OldFormatOffersUpgrade442()
        Using p As New MainProgram
            ' All three test files are named from p.Db, so they sit beside it and are removed in
            ' Finally.
            Dim missing = p.Db & ".gone", text = p.Db & ".txt", old = p.Db & ".old.mdb"
            File.WriteAllText(text, "not a database")
            ' The copied new_TrainingManagerMDB file is what the program reports as made by an
            ' older version.
            File.Copy(Path.Combine(MainProgram.Bin, "new_TrainingManagerMDB"), old)
            Try
                p.S.DatabasePath = missing
                p.Start()
                Assert.Contains("The database could not be opened:" & vbCrLf & missing, p.Seen(1))
                ' After the failed open, DatabasePath is cleared, so the missing file is not tried
                ' again.
                Assert.Equal("", p.S.DatabasePath)
                Assert.Contains("Unable to Connect using the provided connection string.", p.Click("mnuOpenDatabase", text, DialogResult.OK)(1))
                ' Answering No to the upgrade offer leaves no database open, which the three
                ' checks below confirm.
                Assert.Contains(old & " was created by an older version of Training Manager.", p.Click("mnuOpenDatabase", old, DialogResult.No)(1))
                Assert.False(p.Main.PanelMain.Visible)
                Assert.False(p.Main.pbLoading.Visible)
                Assert.False(p.Item("mnuConfigureColumns").Available)
            Finally
                File.Delete(text)
                File.Delete(old)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CloseDatabaseEmptiesWindow()
        Using p As New MainProgram
            p.Start()
            p.Click("mnuCloseDatabase")
            ' Closing resets the title to its no-database form and hides both the panel and the
            ' close item.
            Assert.Equal("Training Manager 4 - No database open", p.Main.Text)
            Assert.False(p.Main.PanelMain.Visible)
            Assert.False(p.Item("mnuCloseDatabase").Available)
            Assert.Null(p.Main.Employee)
        End Using
    End Sub

    <Fact>
    Public Sub ExitRemembersSizeStateAndDatabase_ResetWindowSize()
        Using p As New MainProgram
            p.Start()
            p.Main.Size = New Drawing.Size(900, 600)
            p.Click("mnuExit")
            Assert.True(p.Main.IsDisposed)
            ' Exit stores the window's normal size in the settings.
            Assert.Equal({900, 600}, {p.S.FormWidth, p.S.FormHeight})
            p.Start()
            Assert.Equal(New Drawing.Size(900, 600), p.Main.Size)
            Assert.EndsWith(p.Db, p.Main.Text)
            p.Main.WindowState = FormWindowState.Maximized
            ' Closing while maximized sets IsMaximized but keeps the earlier 900 width.
            p.Main.Close()
            Assert.True(p.S.IsMaximized)
            Assert.Equal(900, p.S.FormWidth)
            p.Start()
            p.Main.WindowState = FormWindowState.Maximized
            p.Click("mnuResetWindowSize")
            Assert.Equal(FormWindowState.Normal, p.Main.WindowState)
            Assert.Equal(New Drawing.Size(1025, 722), p.Main.Size)
            ' Reset centres the window horizontally: 2 × Left + 1025 − W is within ±1. For a
            ' working width W of 1920, Left is 447, giving 894 + 1025 − 1920 = −1.
            Assert.InRange(2 * p.Main.Left + 1025 - Screen.PrimaryScreen.WorkingArea.Width, -1, 1)
        End Using
    End Sub

    ''' <summary>The file a host got: the desktop opener (xdg-open, for Process.Start) and Mono's help viewer (for Help.ShowHelp)
    ''' are a script here that writes its argument to the file.</summary>
    Friend Shared Function Opened(action As Action) As String
        ' A fresh GUID-named folder keeps concurrent or leftover runs apart.
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "tm4host_" & Guid.NewGuid().ToString("N"))).FullName
        Dim script = Path.Combine(dir, "xdg-open"), written = Path.Combine(dir, "written"), oldPath = Environment.GetEnvironmentVariable("PATH")
        ' The script echoes all its arguments, joined by spaces, into the file named by written.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" > " & written & vbLf)
        ' The script needs the execute bit before it can be found and run through PATH, so the
        ' test waits for chmod to finish first.
        Process.Start("chmod", "+x " & script).WaitForExit()
        ' Putting dir first in PATH makes the opener lookup find this script before any system
        ' xdg-open.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", script)
        Try
            action()
            ' The opener may run after action returns, so the file is polled every 50 ms for up to
            ' 10 seconds. Nothing is returned if it never appears.
            Dim limit = Now.AddSeconds(10)
            While Not File.Exists(written) AndAlso Now < limit
                Threading.Thread.Sleep(50)
            End While
            ' Trim drops the newline that echo adds.
            Return If(File.Exists(written), File.ReadAllText(written).Trim(), Nothing)
        Finally
            ' PATH and MONO_HELP_VIEWER are restored and the folder is deleted even when action
            ' throws.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            Directory.Delete(dir, True)
        End Try
    End Function

    <Fact>
    Public Sub HelpContentsOpensManual_WithoutItSaysNotFound_PanelHelpPassesItsPage_WebPagesOpen()
        Dim manual = Path.Combine(MainProgram.Bin, "manual.chm")
        Using p As New MainProgram
            p.Sql(Rows)
            p.Start()
            ' Assert.Empty checks that the menu item shows no modal form while the opener gets the
            ' manual's path.
            Assert.Equal(manual, Opened(Sub() Assert.Empty(p.Click("mnuHelpContents"))))
            Dim heading = CType(p.View.GetDetailsInfoPanel1(), EmployeeDetailsInfoPanel).InfoPanelHeadingControl1
            ' The panel's help button passes the manual with a page suffix after "::".
            Assert.Equal(manual & "::/AddANewEmployee.htm", Opened(AddressOf heading.btnHelpSpecific.PerformClick))
            ' The support and contact menu items each hand a web address to the opener and show no
            ' form.
            Assert.Equal("http://www.vendor.example/support/", Opened(Sub() Assert.Empty(p.Click("mnuTechnicalSupport"))))
            Assert.Equal("http://www.vendor.example/company/contactus.aspx", Opened(Sub() Assert.Empty(p.Click("mnuContactUs"))))
            ' The manual is moved back in Finally, so later tests still find it.
            File.Move(manual, manual & ".away")
            Try
                Assert.Contains("The help file cannot be found", p.Click("mnuHelpContents", DialogResult.OK).Single())
            Finally
                File.Move(manual & ".away", manual)
            End Try
        End Using
    End Sub

    ''' <summary>Holds Shift, Ctrl and Alt down (or lets them go) in Mono's keyboard state, which has no other way in under Xvfb.</summary>
    Private Shared Sub HoldShiftCtrlAlt(down As Boolean)
        ' Reflection reaches the static Keyboard field of Mono's X11 driver and then its per-key
        ' byte table, indexed by key code.
        Dim keyboard = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms").GetField("Keyboard", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim state = CType(keyboard.GetType().GetField("key_state_table", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(keyboard), Byte())
        ' The value &H80 marks a key as held and 0 as released. Ctrl and Alt (Keys.Menu) copy the
        ' Shift entry, so all three always change together.
        state(Keys.ShiftKey) = If(down, &H80, 0) : state(Keys.ControlKey) = state(Keys.ShiftKey) : state(Keys.Menu) = state(Keys.ShiftKey)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionActivationAndDatabase_VersionLogAndEasterEgg()
        Using p As New MainProgram
            p.Start()
            Dim egg As Boolean, folder As String = Nothing
            Dim about As Action(Of Form) =
                Sub(f)
                    Dim a = CType(f, frmAbout), nonPublic = BindingFlags.Instance Or BindingFlags.NonPublic
                    ' OnLinkClicked is protected, so it is called by reflection with the label's
                    ' first link. The version log this opens is seen(1).
                    GetType(LinkLabel).GetMethod("OnLinkClicked", nonPublic).Invoke(a.llblVersionLog, {New LinkLabelLinkClickedEventArgs(a.llblVersionLog.Links(0))})
                    ' The database-location link runs inside Opened, so folder receives the
                    ' argument given to the opener.
                    folder = Opened(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", nonPublic).Invoke(a.llblDatabaseLocation, {New LinkLabelLinkClickedEventArgs(a.llblDatabaseLocation.Links(0))}))
                    HoldShiftCtrlAlt(True)
                    Try
                        ' The double-click is sent with all three modifiers held. The Finally
                        ' releases them even if the handler throws.
                        GetType(Control).GetMethod("OnMouseDoubleClick", nonPublic).Invoke(a.LogoPictureBox, {New MouseEventArgs(MouseButtons.Right, 2, 5, 5, 0)})
                    Finally
                        HoldShiftCtrlAlt(False)
                    End Try
                    f.Close()
                End Sub
            ' The about action handles the first form. The last handler closes any later form and
            ' records whether it was the easter egg.
            Dim seen = p.Click("mnuAbout", about, DialogResult.OK, Sub(f)
                                                                      egg = TypeOf f Is frmEasterEgg
                                                                      f.Close()
                                                                  End Sub)
            Assert.Contains("Version " & Training_Manager_4.My.MyProject.Application.Info.Version.ToString(), seen(0))
            Assert.Contains("This product has not been activated", seen(0))
            Assert.Contains(p.Db, seen(0))
            Assert.Equal(Path.GetDirectoryName(p.Db), folder)
            Assert.Contains(Training_Manager_4.My.Resources.VersionLog, seen(1))
            Assert.True(egg)
        End Using
    End Sub

    <Fact>
    Public Sub EditMenuOnDetailsTextBoxAndComboBox()
        Using p As New MainProgram
            p.Sql(Rows)
            p.Start()
            ' Adding a ComboBox custom field, then reloading the layout and data, gives the
            ' details panel exactly one hgComboBox.
            p.Main.Employee.AddCustomField("Shift", Customization.FieldType.ComboBox)
            p.View.LoadCustomLayout()
            p.View.RefreshData()
            Dim panel = p.View.GetDetailsInfoPanel1()
            Dim tb = Modal.AllControls(panel).OfType(Of TextBox).Single(Function(c) c.Name = "txtEmployeeName")
            tb.Focus()
            p.Click("mnuSelectAll")
            Assert.Equal("Ann Smith", tb.SelectedText)
            p.Click("mnuCopy")
            Assert.Equal("Ann Smith", Clipboard.GetText())
            ' Select(4, 5) covers the last five of the nine characters, so Cut leaves the first
            ' four and puts the surname on the clipboard.
            tb.Select(4, 5)
            p.Click("mnuCut")
            Assert.Equal("Ann ", tb.Text)
            p.Click("mnuUndo")
            Assert.Equal("Ann Smith", tb.Text)
            ' The first three characters are replaced by the surname still on the clipboard,
            ' giving "Smith Smith".
            tb.Select(0, 3)
            p.Click("mnuPaste")
            Assert.Equal("Smith Smith", tb.Text)

            Dim cb = Modal.AllControls(panel).OfType(Of hgComboBox).Single().ComboBox1
            cb.Focus()
            cb.Text = "Night"
            p.Click("mnuSelectAll")
            p.Click("mnuCut")
            Assert.Equal("", cb.Text)
            p.Click("mnuUndo")
            Assert.Equal("Night", cb.Text)
            p.Click("mnuSelectAll")
            ' The first Paste replaces the selected "Night" with the clipboard's "Night" from the
            ' earlier cut. The second Paste inserts it again at the caret.
            p.Click("mnuPaste")
            p.Click("mnuPaste")
            Assert.Equal("NightNight", cb.Text)
            p.Click("mnuSelectAll")
            p.Click("mnuCopy")
            Assert.Equal("NightNight", Clipboard.GetText())
        End Using
    End Sub

End Class
