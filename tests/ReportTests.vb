Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Training_Manager_4

''' <summary>
''' Reports, exports and activation of the main program, each run from
''' the program's start through its menus and buttons. Rows: Ann (First Aid expired, Forklift
''' non-expiring, role Driver), Bob (First Aid valid, booked on the Spring refresher), role Welder
''' and event Autumn course with nobody.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Drives the main program and is disposed in Dispose. Each test calls P.Start before or after
    ''' AddRows, as its scenario needs.
    ''' </summary>
    Private ReadOnly P As New MainProgram
    ''' <summary>
    ''' A folder of its own for each test instance's exported files, removed with its contents in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rpt_" & Guid.NewGuid().ToString("N"))).FullName
    ''' <summary>The report and e-mail dialogs seen: the program disposes them, as Mono's finalizer of a dialog can crash it.</summary>
    Private ReadOnly Dialogs As New List(Of Form)
    ''' <summary>
    ''' Menu item names of the five views that the list and export tests go through in turn.
    ''' </summary>
    Private Shared ReadOnly Views As String() = {"mnuViewEmployees", "mnuViewTraining", "mnuViewRoles", "mnuViewTrainingEvent", "mnuViewStatus"}

    ''' <summary>
    ''' Report windows still open are disposed first, listed with ToList since disposing removes
    ''' them from OpenForms; then come the program and the export folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmReport).ToList()
            f.Dispose()
        Next
        P.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>
    ''' Fixture rows, whose keys follow insert order: Ann 1, Bob 2, First Aid 1 (expires after 365
    ''' days), Forklift 2 (no expiry), Driver 1, Welder 2.
    ''' </summary>
    Private Sub AddRows()
        Dim d As New DataHelper(New ConnectionInfo(P.Db).ConnectionString)
        d.ExecuteNonQuery("INSERT INTO tblEmployee(EmployeeName,EmployeeEmail) VALUES ('Ann Smith','ann@example.org'),('Bob Jones','bob@example.org')")
        d.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName,ExpiresInDays) VALUES ('First Aid',365),('Forklift',NULL)")
        d.ExecuteNonQuery("INSERT INTO tblRole(RoleName,RoleComments) VALUES ('Driver','Yard'),('Welder',NULL)")
        ' Link tables filled by column position: Ann is in Driver, Forklift belongs to Driver, and
        ' Bob (employee 2) is on event 1, the Spring refresher.
        d.ExecuteNonQuery("INSERT INTO tblEmployeeRole VALUES (1,1); INSERT INTO tblRoleTraining VALUES (1,2); INSERT INTO tblTrainingEventEmployee VALUES (1,2)")
        ' Each ? takes the next parameter in order; the names a to g are only labels. The columns
        ' are employee, training, date qualified, expiration date and a text column. Ann's First
        ' Aid ran out on 01/10/2025, Bob's lasts to 2099, and Ann's Forklift has no expiration
        ' date.
        d.ExecuteNonQuery("INSERT INTO tblEmployeeTraining VALUES (1,1,?,?,'yearly'),(2,1,?,?,NULL),(1,2,?,NULL,NULL)",
                          DataHelper.GetParameter("a", #1/10/2024#), DataHelper.GetParameter("b", #1/10/2025#),
                          DataHelper.GetParameter("c", #3/5/2025#), DataHelper.GetParameter("d", #3/5/2099#), DataHelper.GetParameter("e", #6/1/2023#))
        ' Spring refresher is First Aid on 04/01/2030 in the Hall; Autumn course is Forklift on
        ' 10/01/2030, with no location and nobody booked.
        d.ExecuteNonQuery("INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate,TrainingEventLocation) VALUES (1,'Spring refresher',?,'Hall'),(2,'Autumn course',?,NULL)",
                          DataHelper.GetParameter("f", #4/1/2030#), DataHelper.GetParameter("g", #10/1/2030#))
    End Sub

    ''' <summary>Shows a view and lets its grid lay out, as it has by the time a user clicks.</summary>
    Private Sub Show(view As String)
        P.Click(view)
        Dim limit = Now.AddSeconds(5)
        ' Displayed turns true only once the grid has laid itself out, which needs the message
        ' loop; the wait gives up after 5 s.
        While Not P.View.GetGridView().Columns.Cast(Of DataGridViewColumn).Any(Function(c) c.Displayed) AndAlso Now < limit
            Application.DoEvents()
        End While
    End Sub

    Private Function Grid() As DataGridView
        Return P.View.GetGridView()
    End Function

    ''' <summary>The grid's visible columns in display order.</summary>
    Private Shared Function Columns(g As DataGridView) As List(Of DataGridViewColumn)
        ' Hidden columns are left out and the rest are ordered by DisplayIndex, so after
        ' SortAndMove this is the order a user sees.
        Return g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
    End Function

    ''' <summary>Sorts the grid descending by its first column (in the status view by Employee Name) and
    ''' drags its last column to the front.</summary>
    Private Function SortAndMove() As DataGridView
        Dim g = Grid()
        ' The status view is sorted by EmployeeName instead of its first visible column.
        ' Descending order and a moved column make any output that ignores the grid's order fail.
        g.Sort(If(TypeOf P.View Is StatusView, g.Columns("EmployeeName"), Columns(g)(0)), ComponentModel.ListSortDirection.Descending)
        ' Setting DisplayIndex to 0 shifts the other columns one place to the right.
        Columns(g).Last().DisplayIndex = 0
        Return g
    End Function

    ''' <summary>The grid's rows in the order the program lists them: the status view keeps Training Name as first key.</summary>
    Private Function Rows(g As DataGridView) As IEnumerable(Of DataGridViewRow)
        Dim all = g.Rows.Cast(Of DataGridViewRow)
        ' LINQ OrderBy is stable, so rows of the same training keep the grid's descending name
        ' order, for example Bob before Ann under First Aid.
        Return If(TypeOf P.View Is StatusView, all.OrderBy(Function(r) CStr(r.Cells("TrainingName").Value)), all)
    End Function

    Private Function Button(name As String) As ToolStripItem
        ' Searches every ToolStrip inside the view by item name; First throws if none matches.
        Return Modal.AllControls(P.View).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = name)
    End Function

    Private Shared Function Report() As frmReport
        ' The window just opened is taken to be the last one in OpenForms.
        Return Application.OpenForms.OfType(Of frmReport).Last()
    End Function

    ''' <summary>The page the last report window shows, runs of spaces made one.</summary>
    Private Shared Function Shown() As String
        ' The viewer shows its page in one TextBox. Collapsing runs of spaces makes column padding
        ' irrelevant, so "Ann Smith 01/10/2024" matches however wide the columns are.
        Return Regex.Replace(Modal.AllControls(Report().Viewer1).OfType(Of TextBox).Single().Text, " +", " ")
    End Function

    ''' <summary>Whether the parts occur in text in this order.</summary>
    Private Shared Function InOrder(text As String, ParamArray parts() As String) As Boolean
        ' Each search starts after the end of the previous match, so the parts must appear in
        ' order without overlapping. InOrder("a b a", "a", "a") finds 0 then 4 and is True;
        ' InOrder("ab", "b", "a") is False; no parts gives True.
        Dim at = 0
        For Each part In parts
            at = text.IndexOf(part, at, StringComparison.Ordinal)
            If at < 0 Then Return False
            at += part.Length
        Next
        Return True
    End Function

    ''' <summary>Works the ReportingInterface dialog: the given choices, then Print Report, then closes it.</summary>
    Private Function Choose(Optional work As Action(Of ReportingInterface) = Nothing) As Action(Of Form)
        ' The dialog is recorded so a test can check that the program disposed it; Close after the
        ' report is shown ends the dialog's modal loop.
        Return Sub(f)
                   Dim r = CType(f, ReportingInterface)
                   Dialogs.Add(r)
                   If work IsNot Nothing Then work(r)
                   r.btnDisplayReport.PerformClick()
                   r.Close()
               End Sub
    End Function

    ''' <summary>Selects and checks item i of a field list, as a click on its box does.</summary>
    Private Shared Sub Tick(list As CheckedListBox, i As Integer)
        ' The item is selected first, as a real click selects an item before ticking its box.
        list.SelectedIndex = i
        list.SetItemChecked(i, True)
    End Sub

    Private Shared Function ToolMenu(caption As String, item As String) As ToolStripItem
        ' Drop-down buttons of the last report window's tool strips, found by caption, so tests
        ' pass the program's display text.
        Dim tools = Modal.AllControls(Report()).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.OfType(Of ToolStripDropDownButton))
        Return tools.First(Function(t) t.Text = caption).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = item)
    End Function

    <Fact>
    Public Sub PreviewList_EachView_ColumnsInGridOrder_RowsInGridSort_Empty000437()
        P.Start()
        ' Before any rows exist, previewing the list shows message 000437, the only modal form,
        ' answered OK.
        Assert.Contains(Text("000437"), P.Click("mnuPreviewList", DialogResult.OK).Single())
        AddRows()
        For Each v In Views
            Show(v)
            Dim g = SortAndMove()
            ' Once rows exist, the preview opens without any modal form.
            Assert.Empty(P.Click("mnuPreviewList"))
            Dim page = Shown()
            ' The headers must appear in the grid's display order, including the column moved to
            ' the front.
            Assert.True(InOrder(page, Columns(g).Select(Function(c) c.HeaderText).ToArray()), v & vbLf & page)
            ' Only the sort column's values are checked for row order, taken as the grid formats
            ' them.
            Assert.True(InOrder(page, Rows(g).Select(Function(r) CStr(r.Cells(g.SortedColumn.Index).FormattedValue)).ToArray()), v & vbLf & page)
        Next
    End Sub

    <Fact>
    Public Sub DetailsOfCurrentAndAllRecords_FourCategories_SubreportsSortOrientationHide()
        AddRows()
        P.Start()
        Show("mnuViewEmployees")
        ' The current record is the first row, Ann. Landscape and descending subreport order put
        ' Forklift before First Aid and make the report 1130 wide.
        P.Click("mnuPreviewDetails", Choose(Sub(r)
                                                r.rbtnLandscape.Checked = True
                                                r.rbtnDescendingForReport1.Checked = True
                                            End Sub))
        Dim page = Shown()
        Assert.True(InOrder(page, "Employee Details", "Ann Smith", "ann@example.org", "Training Name", "Expiration Date", "Forklift", "First Aid", "01/10/2025", "2 Total training:", "Role Name", "Driver", "1 Total roles:"), page)
        Assert.DoesNotContain("Bob Jones", page)
        Assert.Equal(1130, Report().Width)
        ' All records with the roles subreport hidden; the orientation is portrait again, hence
        ' the width of 895.
        P.Click("mnuPreviewDetailsAll", Choose(Sub(r) r.cbHideSub2.Checked = True))
        page = Shown()
        ' 04/01/2030 is the Spring refresher Bob is booked on, printed as the Date Scheduled of
        ' his First Aid.
        Assert.True(InOrder(page, "Ann Smith", "First Aid", "Forklift", "Bob Jones", "First Aid", "03/05/2099", "04/01/2030"), page)
        Assert.DoesNotContain("Driver", page)
        Assert.Equal(895, Report().Width)

        Show("mnuViewTraining")
        P.Click("mnuPreviewDetails", Choose(Sub(r) r.rbtnDescendingForReport1.Checked = True))
        page = Shown()
        ' Descending subreport order lists Bob before Ann; First Aid belongs to no role, hence 0
        ' roles.
        Assert.True(InOrder(page, "Training Details", "First Aid", "365", "Bob Jones", "Ann Smith", "2 Total employees:", "0 Total roles:"), page)
        P.Click("mnuPreviewDetailsAll", Choose())
        Assert.True(InOrder(Shown(), "First Aid", "Ann Smith", "Bob Jones", "Forklift", "Ann Smith", "Driver", "1 Total roles:"), Shown())

        Show("mnuViewRoles")
        P.Click("mnuPreviewDetails", Choose())
        page = Shown()
        ' Ann belongs to Driver, and Forklift is Driver's training.
        Assert.True(InOrder(page, "Role Details", "Driver", "Yard", "Ann Smith", "Forklift"), page)
        Assert.DoesNotContain("Welder", page)
        P.Click("mnuPreviewDetailsAll", Choose())
        ' Welder has no employees and no training, yet it still gets its own section with zero
        ' totals.
        Assert.True(InOrder(Shown(), "Driver", "Ann Smith", "Forklift", "Welder", "0 Total employees:", "0 Total training:"), Shown())

        Show("mnuViewTrainingEvent")
        ' Find gives the row index of the named event; making it the binding source's position
        ' makes it the current record.
        P.View.ViewBindingSource.Position = P.View.ViewBindingSource.Find("TrainingEventName", "Spring refresher")
        P.Click("mnuPreviewDetails", Choose())
        page = Shown()
        Assert.True(InOrder(page, "Training Event Details", "Spring refresher", "04/01/2030", "Hall", "Bob Jones", "1 Total employees:"), page)
        Assert.DoesNotContain("Autumn course", page)
        P.Click("mnuPreviewDetailsAll", Choose())
        Assert.True(InOrder(Shown(), "Autumn course", "10/01/2030", "0 Total employees:", "Spring refresher", "Bob Jones"), Shown())
        ' Every ReportingInterface dialog these clicks opened was disposed by the program.
        Assert.True(Dialogs.All(Function(d) d.IsDisposed))
    End Sub

    ''' <summary>Portrait takes 4 subreport columns (000532), landscape 6 (000533); going back to portrait
    ''' unticks the 5th and 6th and the sort list follows.</summary>
    <Fact>
    Public Sub TooManySubreportColumns_000532_000533_BackToPortraitKeepsFour()
        AddRows()
        P.Start()
        P.Main.Training.AddCustomField("Cost", Customization.FieldType.Text)
        Show("mnuViewEmployees")
        Dim counts As New List(Of Integer)
        Dim seen = P.Click("mnuPreviewDetails", Choose(Sub(r)
                                                           Dim list = r.chklstbSubReport1
                                                           ' Four fields start ticked in portrait, so a fifth
                                                           ' tick is refused with 000532 and the count stays 4.
                                                           Tick(list, 4)
                                                           counts.Add(list.CheckedItems.Count)
                                                           r.rbtnLandscape.Checked = True
                                                           ' In landscape the 5th and 6th ticks succeed, while
                                                           ' the 7th is refused with 000533, leaving 6.
                                                           Tick(list, 4)
                                                           Tick(list, 5)
                                                           Tick(list, 6)
                                                           counts.Add(list.CheckedItems.Count)
                                                           r.rbtnPortrait.Checked = True
                                                           ' Setting Checked is followed by the MouseUp a real
                                                           ' click raises, called by reflection since OnMouseUp
                                                           ' is protected. Back in portrait the list keeps four
                                                           ' ticks and the sort list offers four fields.
                                                           GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(r.rbtnPortrait, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                                           counts.Add(list.CheckedItems.Count)
                                                           counts.Add(r.ddlFieldSortForReport1.Items.Count)
                                                       End Sub), DialogResult.OK, DialogResult.OK)
        ' seen(0) is the dialog itself; the two refusal messages follow it in order.
        Assert.Contains(Text("000532"), seen(1))
        Assert.Contains(Text("000533"), seen(2))
        Assert.Equal({4, 6, 4, 4}, counts)
        Dim page = Shown()
        ' The printed subreport has the four default columns and not Training Notes.
        Assert.True(InOrder(page, "Training Name", "Expiration Date", "Date Qualified", "Date Scheduled", "Forklift"), page)
        Assert.DoesNotContain("Training Notes", page)
    End Sub

    ''' <summary>Field lists: Up on the first field wraps it to the end, an unticked field is left out, a
    ''' moved field keeps its tick; the report follows the lists' order.</summary>
    <Fact>
    Public Sub FieldOrder_MovesWrapKeepTicks_UntickedLeftOut()
        AddRows()
        P.Start()
        Show("mnuViewEmployees")
        Dim seen = P.Click("mnuPreviewDetails", Choose(Sub(r)
                                                           ' Up on the first main-report field moves that field
                                                           ' to the end of the list.
                                                           r.chklbReport1FieldColumns.SelectedIndex = 0
                                                           r.btnMoveFieldUpMainReport.PerformClick()
                                                           r.chklbReport1FieldColumns.SetItemChecked(1, False)
                                                           r.chklstbSubReport1.SelectedIndex = 2
                                                           ' Date Qualified, third in the subreport list, moves
                                                           ' above Expiration Date, as the printed header order
                                                           ' shows.
                                                           r.btnMoveFieldUpReport1.PerformClick()
                                                       End Sub))
        Dim page = Shown()
        ' Only the dialog itself appeared: no field move raised a message.
        Assert.Single(seen)
        Assert.True(InOrder(page, "Inactive [ ]", "Employee Notes", "Employee Name Ann Smith", "Training Name Date Qualified Expiration Date Date Scheduled", "First Aid 01/10/2024 01/10/2025"), page)
        Assert.DoesNotContain("ann@example.org", page)
    End Sub

    <Fact>
    Public Sub ExpirationReport_CurrentListAndAll_CountsPerTraining_Empty000437()
        P.Start()
        Show("mnuViewStatus")
        ' With no rows, the report for all records shows 000437, the only modal form, answered OK.
        Assert.Contains(Text("000437"), P.Click("mnuPreviewTrainingExpirationAll", DialogResult.OK).Single())
        AddRows()
        ' The view is opened again after the rows are added.
        Show("mnuViewStatus")
        ' Wrapped in Modal.Answer so that any form the option opens gets Cancel instead of
        ' blocking; the list then holds only expired training.
        Modal.Answer(Sub() CType(P.View.ViewOptions, StatusViewOptions).optionExpired.PerformClick())
        P.Click("mnuPreviewTrainingExpiration")
        Dim page = Shown()
        ' Ann's First Aid is the only expired row, and the last line gives the counts for that
        ' training.
        Assert.True(InOrder(page, "Training Expiration Report", "First Aid", "Ann Smith 01/10/2024 01/10/2025", "Expired 1 Not Expired 0 Non-Expiring 0"), page)
        Assert.DoesNotContain("Bob Jones", page)
        Assert.DoesNotContain("Forklift", page)
        P.Click("mnuPreviewTrainingExpirationAll")
        page = Shown()
        ' Ann's Forklift has no expiration date, so its row shows only 06/01/2023 and counts as
        ' Non-Expiring.
        Assert.True(InOrder(page, "First Aid", "Ann Smith", "Bob Jones 03/05/2025 03/05/2099 04/01/2030", "Expired 1 Not Expired 1 Non-Expiring 0",
                            "Forklift", "Ann Smith 06/01/2023", "Expired 0 Not Expired 0 Non-Expiring 1"), page)
    End Sub

    <Fact>
    Public Sub ExportList_EachView_ColumnsInGridOrder_Empty000241()
        P.Start()
        Dim file = Path.Combine(Dir, "list.xls")
        ' With no rows, the file dialog takes the path and message 000241 follows as the second
        ' modal form; no file is written.
        Assert.Contains(Text("000241"), Modal.Answer(Sub() Button("btnExportList").PerformClick(), file, DialogResult.OK)(1))
        Assert.False(IO.File.Exists(file))
        AddRows()
        For Each v In Views
            Show(v)
            Dim g = SortAndMove(), xls = Path.Combine(Dir, v & ".xls")
            ' Once rows exist, only the file dialog opens.
            Assert.Single(Modal.Answer(Sub() Button("btnExportList").PerformClick(), xls))
            ' Only the view's own fields are exported (the event list's Training Name is not one).
            Dim fields = P.View.GetViewDataBase().GetVisibleViewFields().Select(Function(f) f.ColumnName).ToList()
            Dim cols = Columns(g).Where(Function(c) fields.Contains(c.Name)).ToList()
            ' Dates are written month/day/year whatever the grid shows.
            Dim cell = Function(r As DataGridViewRow, c As DataGridViewColumn) If(TypeOf r.Cells(c.Index).Value Is Date, CDate(r.Cells(c.Index).Value).ToString("MM\/dd\/yyyy"), CStr(r.Cells(c.Index).FormattedValue))
            ' Rows follow the program's order and are tab-separated; the file's first line holds
            ' the headers of the same columns.
            Dim lines = Rows(g).Select(Function(r) String.Join(vbTab, cols.Select(Function(c) cell(r, c))))
            Assert.Equal({String.Join(vbTab, cols.Select(Function(c) c.HeaderText))}.Concat(lines), IO.File.ReadAllLines(xls))
        Next
    End Sub

    <Fact>
    Public Sub ExportPreviewedReport_ToPdfAndExcel()
        AddRows()
        P.Start()
        Show("mnuViewEmployees")
        P.Click("mnuPreviewList")
        Dim pdf = Path.Combine(Dir, "r.pdf"), xls = Path.Combine(Dir, "r.xls")
        ' The export menu's caption is display text 000499; its PDF and Excel items each open a
        ' file dialog, answered with the target path.
        Modal.Answer(Sub() ToolMenu(Text("000499"), "PDF").PerformClick(), pdf)
        Modal.Answer(Sub() ToolMenu(Text("000499"), "Excel").PerformClick(), xls)
        Dim content = File.ReadAllText(pdf)
        Assert.StartsWith("%PDF-1.4", content)
        ' A MediaBox of 792 by 612 points is a landscape US Letter page; the text operators must
        ' appear in report order.
        Assert.True(InOrder(content, "/MediaBox[0 0 792 612]", "(Employee List) Tj", "(Employee Name) Tj", "(Inactive) Tj", "(Ann Smith) Tj", "(ann@example.org) Tj", "(Bob Jones) Tj", "%%EOF"), content)
        ' The Excel file is read as tab-separated text. The empty notes cell leaves two tabs in a
        ' row, and the unticked Inactive box prints as [ ].
        Assert.True(InOrder(File.ReadAllText(xls), "Employee List", "Employee Name" & vbTab & "Email" & vbTab & "Employee Notes" & vbTab & "Inactive",
                            "Ann Smith" & vbTab & "ann@example.org" & vbTab & vbTab & "[ ]", "Bob Jones" & vbTab & "bob@example.org"))
    End Sub

    <Fact>
    Public Sub EmailPreviewedReport_ThroughSmtpServer()
        AddRows()
        ' A local SMTP server for this test; the program is pointed at its host.
        Using server As New Smtp
            P.S.SMTPServer = server.Host
            P.S.EmailFromAddress = "office@example.org"
            P.Start()
            Show("mnuViewEmployees")
            P.Click("mnuPreviewList")
            Dim enabled As New List(Of Boolean)
            ' Works the send dialog: Ok is recorded as disabled for the incomplete address and
            ' enabled for the full one, then the mail is sent.
            Dim send As Action(Of Form) = Sub(f)
                                              Dim m = CType(f, frmSendEmail)
                                              Dialogs.Add(m)
                                              m.txtToAddress.Text = "boss@"
                                              enabled.Add(m.btnOk.Enabled)
                                              m.txtToAddress.Text = "boss@example.org"
                                              enabled.Add(m.btnOk.Enabled)
                                              m.txtSubject.Text = "Employee list"
                                              m.btnOk.PerformClick()
                                          End Sub
            ' The attachment name the program uses: display text 000498, today's date and .pdf,
            ' looked for in the temp folder.
            Dim name = Text("000498") & Now.ToString("_yyyy.MM.dd") & ".pdf"
            ' With no From address the send error is shown like the others and the temp file goes.
            P.S.EmailFromAddress = ""
            ' Two modal forms appear: the send dialog, then the error, answered OK.
            Assert.Equal(2, Modal.Answer(Sub() ToolMenu(Text("000339"), "PDF").PerformClick(), send, DialogResult.OK).Count)
            Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), name)))
            P.S.EmailFromAddress = "office@example.org"
            ' Cleared so that only the successful send's button states are compared.
            enabled.Clear()
            Modal.Answer(Sub() ToolMenu(Text("000339"), "PDF").PerformClick(), send)
            ' Waits until the server reports the end of the message.
            Dim mail = server.WaitFor("END MESSAGE")
            Assert.Equal({False, True}, enabled)
            Assert.True(InOrder(mail, "From: office@example.org", "To: boss@example.org", "Subject: Employee list", "filename=" & name), mail)
            ' The base64 body after the attachment's filename header runs to the next MIME
            ' boundary, which begins with --. Decoded, it must be a PDF like the exported one.
            Dim pdf = System.Text.Encoding.ASCII.GetString(Convert.FromBase64String(Regex.Match(mail, "filename=\S+\s+([A-Za-z0-9+/=\s]+?)\s*--").Groups(1).Value))
            Assert.True(InOrder(pdf, "%PDF-1.4", "(Employee List) Tj", "(Ann Smith) Tj", "(Bob Jones) Tj", "%%EOF"), pdf)
            ' The temporary attachment is also deleted after a successful send.
            Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), name)))
            Assert.True(Dialogs.All(Function(d) d.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub ActivateOnline_Refused000439_StaysInTrial()
        P.Start()
        Dim seen As New List(Of Object)
        ' Works the activation dialog: it records the button caption, tries a made-up key, records
        ' the refusal and whether the dialog stayed open, then cancels.
        Dim activate As Action(Of Form) = Sub(f)
                                              Dim a = CType(f, frmActivate)
                                              seen.Add(a.btnActivate.Text)
                                              a.txtProductKey.Text = "ABCDE-12345"
                                              a.txtEmail.Text = "ann@example.org"
                                              a.btnActivate.PerformClick()
                                              seen.Add(a.lblMessage.Text)
                                              seen.Add(a.Visible)
                                              a.btnCancel.PerformClick()
                                          End Sub
        P.Click("mnuActivate", activate)
        Assert.Equal({Text("000379"), Text("000439"), True}, seen)
        ' After the refusal the program is not activated, the menu item keeps caption 000229,
        ' DemoDays still returns 14 and the main window stays visible.
        Assert.False(P.S.Activated)
        Assert.Equal(Text("000229"), P.Item("mnuActivate").Text)
        Assert.Equal(14, Activation.DemoDays())
        Assert.True(P.Main.Visible)
    End Sub

    <Fact>
    Public Sub ActivateByPhone_WrongCode000439()
        P.Start()
        Dim seen As New List(Of String)
        Dim byPhone As Action(Of Form) = Sub(f)
                                             Dim a = CType(f, frmActivate)
                                             a.txtProductKey.Text = "ABCDE-12345"
                                             a.txtEmail.Text = "ann@example.org"
                                             ' LinkLabel has no PerformClick, so its protected
                                             ' OnLinkClicked is called by reflection with the
                                             ' first link, opening the phone dialog as a second
                                             ' modal form.
                                             GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(a.llActivateByPhone, {New LinkLabelLinkClickedEventArgs(a.llActivateByPhone.Links(0))})
                                         End Sub
        Dim wrongCode As Action(Of Form) = Sub(f)
                                               Dim b = CType(f, frmActivateByPhone)
                                               ' The phone dialog starts with the key and e-mail
                                               ' typed into the first dialog.
                                               seen.AddRange({b.txtProductKey.Text, b.txtEmail.Text})
                                               b.txtActivationCode.Text = "abcde"
                                               b.btnActivate.PerformClick()
                                               seen.Add(b.lblMessage.Text)
                                               b.btnCancel.PerformClick()
                                           End Sub
        ' Two modal forms appear: the activation dialog and the phone dialog.
        Assert.Equal(2, P.Click("mnuActivate", byPhone, wrongCode).Count)
        Assert.Equal({"ABCDE-12345", "ann@example.org", Text("000439")}, seen)
        Assert.False(P.S.Activated)
        Assert.Equal(Text("000229"), P.Item("mnuActivate").Text)
    End Sub

End Class
