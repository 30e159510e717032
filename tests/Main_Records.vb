Imports Training_Manager_4

''' <summary>
''' Base of the record tests: a fresh program (P) on a fresh database. Rows() adds Ann
''' (ann@example.org; First Aid and Forklift; role Driver, which requires Forklift), Bob (First Aid),
''' trainings First Aid (365 days) and Forklift, roles Driver and Welder, and event Refresher (First
''' Aid, Bob booked). Every click goes through Modal.Answer, so no dialog is left open.
''' </summary>
Public MustInherit Class RecordsTest
    Implements IDisposable

    ''' <summary>
    ''' Each test object builds its own program on a fresh copy of the template database. D works
    ''' directly on that same file, and Dispose closes the form and deletes the file.
    ''' </summary>
    Protected ReadOnly P As New MainProgram
    Protected ReadOnly D As New DataHelper(New ConnectionInfo(P.Db).ConnectionString)

    Public Sub Dispose() Implements IDisposable.Dispose
        P.Dispose()
    End Sub

    ''' <summary>
    ''' The tests rely on IDs following insertion order: Ann 1, Bob 2; First Aid 1, Forklift 2;
    ''' Driver 1, Welder 2; Refresher event 1.
    ''' </summary>
    Protected Sub Rows()
        D.ExecuteNonQuery("INSERT INTO tblEmployee(EmployeeName,EmployeeEmail) VALUES ('Ann Smith','ann@example.org'),('Bob Jones',NULL)")
        D.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName,ExpiresInDays) VALUES ('First Aid',365),('Forklift',NULL)")
        D.ExecuteNonQuery("INSERT INTO tblRole(RoleName) VALUES ('Driver'),('Welder'); INSERT INTO tblEmployeeRole VALUES (1,1); INSERT INTO tblRoleTraining VALUES (1,2)")
        D.ExecuteNonQuery("INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID) VALUES (1,1),(1,2),(2,1)")
        D.ExecuteNonQuery("INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate) VALUES (1,'Refresher',?); INSERT INTO tblTrainingEventEmployee VALUES (1,2)",
                          DataHelper.GetParameter("d", #4/1/2030#))
    End Sub

    ''' <summary>
    ''' Both NULL and a missing value come back as "", so a NULL column can be compared with "".
    ''' </summary>
    Protected Function Q(sql As String) As String
        Return Convert.ToString(D.ExecuteScalar(sql))
    End Function

    ''' <summary>
    ''' Work's handler sets this field and Press reads it. Press clears it first, so a failure from
    ''' one press cannot show up in the next.
    ''' </summary>
    Private _failure As Exception

    ''' <summary>Clicks a tool strip item (or a button), answering the modal forms it opens; raises a failure of their steps.</summary>
    Protected Function Press(item As Object, ParamArray answers() As Object) As List(Of String)
        _failure = Nothing
        Dim seen = Modal.Answer(Sub() item.PerformClick(), answers)
        ' An exception thrown inside dialog steps is caught by Work so the dialog can still be
        ' closed. This line rethrows it, wrapped, so the test fails.
        If _failure IsNot Nothing Then Throw New Exception("Dialog steps failed", _failure)
        Return seen
    End Function

    ''' <summary>Works a dialog of type T with steps; a dialog they leave open is closed, so a failure cannot hang the run.</summary>
    Protected Function Work(Of T As Form)(steps As Action(Of T)) As Action(Of Form)
        ' The returned handler is used as an answer for one modal form. If a different form type
        ' appears, the cast inside the Try throws and is recorded as a failure.
        Return Sub(f)
                   Try
                       steps(CType(f, T))
                   Catch ex As Exception
                       _failure = ex
                   End Try
                   If f.Visible Then f.Close()
               End Sub
    End Function

    ''' <summary>The tool strip item called name inside c.</summary>
    Protected Shared Function Item(c As Control, name As String) As ToolStripItem
        ' Every ToolStrip under c is searched, so an item nested in a panel's tool strip is found;
        ' First throws if no item has that name.
        Return Modal.AllControls(c).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).First(Function(i) i.Name = name)
    End Function

    Protected Shared Function Grid(c As Control) As DataGridView
        ' Takes the first grid found under c, so this assumes c holds a single list grid.
        Return Modal.AllControls(c).OfType(Of DataGridView).First()
    End Function

    ''' <summary>The cell texts of column name in the grid of c.</summary>
    Protected Shared Function Column(c As Control, name As String) As String()
        Dim g = Grid(c)
        ' FormattedValue is the text the cell shows, so dates and numbers compare as the user sees
        ' them.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).FormattedValue)).ToArray()
    End Function

    ''' <summary>Makes row i of the view's list current, as a click on it does.</summary>
    Protected Sub SelectRow(i As Integer)
        ' The record change runs inside Modal.Answer in case moving off the record opens a dialog.
        Dim g = P.View.GetGridView()
        Modal.Answer(Sub() g.CurrentCell = g.Rows(i).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible))
    End Sub

    ''' <summary>The control of the Details tab bound to column name.</summary>
    Protected Function Field(name As String) As Control
        ' Bindings to Tag are skipped, so the control returned is the one that shows the field's
        ' value.
        Return Modal.AllControls(P.View.GetDetailsInfoPanel1()).First(Function(c) c.DataBindings.Cast(Of Binding).Any(Function(b) b.BindingMemberInfo.BindingField = name AndAlso b.PropertyName <> "Tag"))
    End Function

End Class

''' <summary>Views, records, checks and the related-items area.</summary>
Public Class Main_Records
    Inherits RecordsTest

    <Fact>
    Public Sub SwitchViewByNavBarAndViewMenu()
        Rows()
        P.Start()
        ' The nav bar's stack buttons are tool strip items, which is why Item searches the
        ' NavBar's tool strips.
        Press(Item(P.Main.NavBar1, "trainingStackButton"))
        Assert.Same(P.Main.TrainingView1, P.View)
        Assert.Equal({"First Aid", "Forklift"}, Column(P.View, "TrainingName"))
        ' The Add menu items follow the view: the training item is offered there, and the employee
        ' item is not.
        Assert.True(P.Item("mnuAddTraining").Available)
        Assert.False(P.Item("mnuAddEmployee").Available)
        P.Click("mnuViewRoles")
        Assert.Same(P.Main.RoleView1, P.View)
        Assert.True(P.Item("mnuDeleteRole").Available)
        P.Click("mnuViewStatus")
        Assert.Same(P.Main.StatusView1, P.View)
        Assert.False(P.Item("mnuEdit").Available)
        Assert.True(P.Item("mnuPreviewTrainingExpiration").Available)
        Press(Item(P.Main.NavBar1, "EmployeeStackButton"))
        Assert.Same(P.Main.EmployeeView1, P.View)
        Assert.Equal({"Ann Smith", "Bob Jones"}, Column(P.View, "EmployeeName"))
    End Sub

    <Fact>
    Public Sub SelectRecord_DetailsAndTabsFollow_Navigator()
        Rows()
        D.ExecuteNonQuery("INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName) VALUES (2,'Course')")
        P.Start()
        Dim v = P.Main.EmployeeView1
        ' Row 1 is Bob; the details field and the panel heading must both follow him.
        SelectRow(1)
        Assert.Equal("Bob Jones", Field("EmployeeName").Text)
        Assert.Equal(Text("000028") & " Bob Jones", v.EmployeeDetailsInfoPanel1.InfoPanelHeadingControl1.HeadingText)
        Press(v.navBtnTraining)
        ' Bob has only First Aid; moving to row 0 reloads the tab with Ann's two trainings.
        Assert.Equal({"First Aid"}, Column(v.EmployeeTrainingInfoPanel1, "TrainingName"))
        SelectRow(0)
        Assert.Equal({"First Aid", "Forklift"}, Column(v.EmployeeTrainingInfoPanel1, "TrainingName"))
        Press(v.navBtnRoles)
        Assert.Equal({"Driver"}, Column(v.EmployeeRoleInfoPanel1, "RoleName"))
        Press(v.navBtnDetails)
        ' The navigator's Next moves the view's binding source, and both the record and the
        ' details field follow.
        Press(v.EmployeeDetailsInfoPanel1.BindingNavigatorMoveNextItem1)
        Assert.Equal("Bob Jones", P.Record("EmployeeName"))
        Assert.Equal("Bob Jones", Field("EmployeeName").Text)
        ' Options leave the list with changes; a click on another event then refreshes it once.
        Press(Item(P.Main.NavBar1, "TrainingTrainingEventStackButton"))
        Press(P.Main.TrainingEventView1.btnRefresh)
        ' Leaving Options with OK leaves the list changed. Each of the two clicks below must still
        ' move to the clicked row; the clicks go to row 1, then row 0.
        P.Click("mnuOptions", Sub(f) CType(f, frmOptions).btnOK.PerformClick())
        Dim g = P.View.GetGridView()
        For Each row In {1, 0}
            Dim cell = g.GetCellDisplayRectangle(0, row, False)
            ' OnMouseDown is protected, so it is invoked by reflection, with a left click 5 pixels
            ' inside column 0's cell of the row.
            Modal.Answer(Sub() GetType(DataGridView).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)}))
            Assert.Equal(row, P.View.ViewBindingSource.Position)
        Next
        Assert.Equal(P.Record("TrainingEventName"), Field("TrainingEventName").Text)
    End Sub

    <Fact>
    Public Sub RefreshReloadsList()
        Rows()
        P.Start()
        SelectRow(1)
        D.ExecuteNonQuery("INSERT INTO tblEmployee(EmployeeName) VALUES ('Abe Cole')")
        Press(P.Main.EmployeeView1.btnRefresh)
        ' The list stays sorted by name, so Abe is first; Bob must stay current even though his
        ' row moves from index 1 to 2.
        Assert.Equal({"Abe Cole", "Ann Smith", "Bob Jones"}, Column(P.View, "EmployeeName"))
        Assert.Equal("Bob Jones", P.Record("EmployeeName"))
    End Sub

    ''' <summary>Types text into a details field, leaves it and saves with the panel's Save button.</summary>
    Private Function TypeAndSave(name As String, value As String) As List(Of String)
        Edit(name, Sub(c) c.Text = value)
        Return Press(Item(P.View.GetDetailsInfoPanel1(), "SaveToolStripButton"))
    End Function

    <Fact>
    Public Sub AddEmployeeTrainingRole()
        P.Start()
        ' With no employees, Delete opens no dialog.
        Assert.Empty(P.Click("mnuDeleteEmployee"))
        P.Click("mnuAddEmployee")
        ' The first new employee is saved under its default name, so the second default name gains
        ' the suffix 1.
        Press(Item(P.View.GetDetailsInfoPanel1(), "SaveToolStripButton"))
        P.Click("mnuAddEmployee")
        Assert.Equal("<" & Text("000347") & ">1", Field("EmployeeName").Text)
        Assert.Empty(TypeAndSave("EmployeeName", "Dee Park"))
        ' GROUP_CONCAT joins the names in table order: the first default name, then the renamed
        ' second employee.
        Assert.Equal("<" & Text("000347") & ">,Dee Park", Q("SELECT GROUP_CONCAT(EmployeeName) FROM tblEmployee"))
        P.Click("mnuViewTraining")
        Press(P.Main.TrainingView1.btnNew)
        Assert.Equal("<" & Text("000348") & ">", Field("TrainingName").Text)
        Assert.Empty(TypeAndSave("TrainingName", "Crane"))
        Assert.Equal("Crane", Q("SELECT TrainingName FROM tblTraining"))
        P.Click("mnuViewRoles")
        P.Click("mnuAddRole")
        Assert.Empty(TypeAndSave("RoleName", "Rigger"))
        Assert.Equal("Rigger", Q("SELECT RoleName FROM tblRole"))
        Assert.Equal({"Rigger"}, Column(P.View, "RoleName"))
    End Sub

    ''' <summary>Edits a details field as a user does: focus in, change, focus out (the grid); returns the texts of the dialogs.</summary>
    Private Function Edit(name As String, change As Action(Of Control), ParamArray answers() As Object) As List(Of String)
        Dim c = Field(name)
        ' Focus goes into the field, the value changes, and focus then moves to the grid. The
        ' field's leave and validation handlers run inside Modal.Answer, and their messages are
        ' answered with answers.
        c.Focus()
        change(c)
        Return Modal.Answer(Sub() P.View.GetGridView().Focus(), answers)
    End Function

    ''' <summary>Types s into c key by key.</summary>
    Private Shared Sub Type(c As Control, s As String)
        ' A control that wraps a TextBox is typed into through that inner box.
        Dim box = If(c.Controls.OfType(Of TextBox).FirstOrDefault(), c)
        ' The loop runs to s.Length inclusive, so for "30" the box shows "", "3", then "30", as
        ' successive keystrokes would.
        For i = 0 To s.Length
            box.Text = s.Substring(0, i)
        Next
    End Sub

    ''' <summary>Sends c the window message msg (wParam w, at point 5,5) as Mono's window system does.</summary>
    Private Shared Sub Send(c As Control, msg As Integer, w As Integer)
        ' WndProc is protected, so it is invoked by reflection. The lParam &H50005 holds x = 5 in
        ' its low word and y = 5 in its high word.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {Message.Create(c.Handle, msg, New IntPtr(w), New IntPtr(&H50005))})
    End Sub

    <Fact>
    Public Sub AddTrainingEvent_OkNeedsTrainingAndName000114()
        Rows()
        P.Start()
        P.Click("mnuViewTrainingEvent")
        Dim states As New List(Of Boolean)
        Press(P.Item("mnuAddTrainingEvent"), Work(Of frmAddTrainingEvent)(Sub(d)
                                           ' The first state is True if anything is already
                                           ' acceptable, so False here means OK is disabled and
                                           ' the warning shows message 000114.
                                           states.Add(d.btnOK.Enabled OrElse Not d.lblNameWarning.Visible OrElse d.lblNameWarning.Text <> Text("000114"))
                                           ' Choosing a training alone still leaves OK disabled.
                                           ' After a date is set and focus enters the name box,
                                           ' the name is filled in as "<training> - <short date>"
                                           ' and OK becomes enabled.
                                           d.comboTrainings.SelectedIndex = 1
                                           states.Add(d.btnOK.Enabled)
                                           d.DateTimePickerTrainingEventDate.Value = #5/2/2031#
                                           d.txtTrainingEventName.Focus()
                                           d.txtTrainingEventNotes.Text = "Yard"
                                           states.Add(d.btnOK.Enabled)
                                           d.btnOK.PerformClick()
                                       End Sub))
        Assert.Equal({False, False, True}, states)
        Dim name = "Forklift - " & #5/2/2031#.ToShortDateString()
        ' "Forklift - ..." sorts before "Refresher" in the name-sorted list.
        Assert.Equal({name, "Refresher"}, Column(P.View, "TrainingEventName"))
        Assert.Equal("2|" & name & "|Yard", Q("SELECT TrainingID || '|' || TrainingEventName || '|' || TrainingEventNotes FROM tblTrainingEvent WHERE TrainingEventID = 2"))
    End Sub

    <Fact>
    Public Sub EditTextYesNoNumberDateKeywordAndSave()
        Rows()
        P.Start()
        ' A combo-box field Shift is added, and its option Night is inserted for the newest field,
        ' whose ID is MAX(FieldID). The layout is reloaded and the data refreshed so the field
        ' appears among the details.
        P.Main.Employee.AddCustomField("Shift", Customization.FieldType.ComboBox)
        D.ExecuteNonQuery("INSERT INTO tblFieldOptionValues SELECT MAX(FieldID), 'Night' FROM tblFields")
        P.View.LoadCustomLayout()
        P.View.RefreshData()
        Edit("EmployeeName", Sub(c) c.Text = "Ann Smyth")
        Edit("InActive", Sub(c) CType(c, CheckBox).Checked = True)
        Edit("Shift", Sub(c) CType(c, ComboBox).SelectedItem = "Night")
        ' The notes box keeps the focus while Save Changes is pressed.
        Field("EmployeeNotes").Focus()
        Field("EmployeeNotes").Text = "Forklift"
        Assert.Empty(Press(Item(P.View.GetDetailsInfoPanel1(), "SaveToolStripButton")))
        ' The ticked InActive box is stored as -1.
        Assert.Equal("Ann Smyth|-1|Night|Forklift", Q("SELECT EmployeeName || '|' || InActive || '|' || Shift || '|' || EmployeeNotes FROM tblEmployee WHERE EmployeeID = 1"))
        Assert.Equal("Ann Smyth", Column(P.View, "EmployeeName")(0))

        P.Click("mnuViewTraining")
        ' The number field is typed key by key, and the change is kept through the Save Changes
        ' menu instead of the panel button.
        Edit("ExpiresInDays", Sub(c) Type(c, "30"))
        P.Click("mnuSaveChanges")
        Assert.Equal("30", Q("SELECT ExpiresInDays FROM tblTraining WHERE TrainingID = 1"))

        P.Click("mnuViewTrainingEvent")
        Edit("TrainingEventDate", Sub(c) CType(c, DBDateTimePicker).Value = #6/3/2031#)
        Edit("TrainingEventActualDate", Sub(c) CType(c, DBDateTimePicker).Value = #6/4/2031#)
        Press(Item(P.View.GetDetailsInfoPanel1(), "SaveToolStripButton"))
        Assert.Equal({#6/3/2031#, #6/4/2031#}, {D.ExecuteScalar("SELECT TrainingEventDate FROM tblTrainingEvent"), D.ExecuteScalar("SELECT TrainingEventActualDate FROM tblTrainingEvent")})
    End Sub

    <Fact>
    Public Sub SortedList_AddedOrEditedRecordStaysCurrent_OnlyItChanges()
        ' Inserted in this order, the trainings take IDs 1 to 4, each with its own notes and days
        ' so that stray changes would show.
        D.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName,TrainingNotes,ExpiresInDays) VALUES ('Fire Drill','f',1),('CPR','c',2),('Induction','i',3),('Crane Ticket','t',4)")
        P.Start()
        P.Click("mnuViewTraining")
        Dim g = P.View.GetGridView()
        ' Ascending by name: CPR, Crane Ticket, Fire Drill, Induction; new records are then placed
        ' in that order.
        Modal.Answer(Sub() g.Sort(g.Columns("TrainingName"), ComponentModel.ListSortDirection.Ascending))
        Press(P.Main.TrainingView1.btnNew)
        Assert.Empty(TypeAndSave("TrainingName", "Boiler"))
        ' Boiler sorts to row 0, yet the current record must still be Boiler.
        Assert.Equal({"Boiler", "Boiler"}, {P.Record("TrainingName"), Field("TrainingName").Text})
        ' Row 3 is Fire Drill. Renamed Alarm Drill, it moves to the top and must stay current.
        SelectRow(3)
        Assert.Empty(TypeAndSave("TrainingName", "Alarm Drill"))
        Assert.Equal({"Alarm Drill", "Alarm Drill"}, {P.Record("TrainingName"), Field("TrainingName").Text})
        ' Row 2 is now CPR.
        SelectRow(2)
        Assert.Empty(TypeAndSave("TrainingName", "Zeta CPR"))
        Assert.Equal("Zeta CPR", Field("TrainingName").Text)
        ' Boiler's NULL notes make its concatenated text NULL, which GROUP_CONCAT skips. The other
        ' rows show that only the two edited names changed.
        Assert.Equal("Alarm Drill f 1,Zeta CPR c 2,Induction i 3,Crane Ticket t 4", Q("SELECT GROUP_CONCAT(TrainingName || ' ' || TrainingNotes || ' ' || ExpiresInDays) FROM tblTraining"))
    End Sub

    <Fact>
    Public Sub DeleteAsks000239_NoKeeps_YesDeletesWithItsLinks()
        Rows()
        D.ExecuteNonQuery("INSERT INTO tblEmployee(EmployeeName) VALUES ('Cy Moss'),('Dee Park')")
        P.Start()
        SelectRow(1)
        ' Row 1 is Bob, and the No answer keeps all four employees.
        Dim seen = P.Click("mnuDeleteEmployee", DialogResult.No)
        Assert.Contains(String.Format(Text("000239"), vbLf, "Employees"), seen.Single().Replace(vbCr, ""))
        Assert.Equal("4", Q("SELECT COUNT(*) FROM tblEmployee"))
        Press(P.Main.EmployeeView1.btnDelete, DialogResult.Yes)
        Assert.Equal({"Ann Smith", "Cy Moss", "Dee Park"}, Column(P.View, "EmployeeName"))
        ' After Bob is deleted, Cy, the next row, becomes the current record.
        Assert.Equal({"Cy Moss", "Cy Moss"}, {P.Record("EmployeeName"), Field("EmployeeName").Text})
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblEmployeeTraining WHERE EmployeeID = 2"))
        ' Bob was the event's only attendee, so his booking goes with him.
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblTrainingEventEmployee"))
        P.Click("mnuViewRoles")
        ' The current role, Driver, is deleted with its Forklift requirement, which was the only
        ' role-training row.
        P.Click("mnuDeleteRole", DialogResult.Yes)
        Assert.Equal("Welder", Q("SELECT GROUP_CONCAT(RoleName) FROM tblRole"))
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblRoleTraining"))
    End Sub

    <Fact>
    Public Sub Checks_000480_000479_000477_000547_000549_000550()
        Rows()
        P.Start()
        ' Edit › Save Changes while the message is open shows no second one.
        Assert.Contains(Text("000480"), Edit("EmployeeName", Sub(c) c.Text = "", Sub(f As Form)
                                                                                    P.Item("mnuSaveChanges").PerformClick()
                                                                                    f.Close()
                                                                                End Sub).Single())
        ' Mono validates the refused box again when the main window is activated, and twice on a click into another box.
        Dim email = Field("EmployeeEmail")
        ' The three standard window messages (activate, then a left button down and up on the
        ' email box) must open nothing; again is checked empty further on.
        Dim again = Modal.Answer(Sub()
                                     Send(P.Main, &H6, 1)
                                     Send(email, &H201, 1)
                                     Send(email, &H202, 0)
                                 End Sub)
        ' Another employee already has the name Bob Jones, so message 000479 appears. Restoring
        ' Ann Smith must then pass with no message.
        Assert.Contains(String.Format(Text("000479"), "Bob Jones"), Edit("EmployeeName", Sub(c) c.Text = "Bob Jones", DialogResult.OK).Single())
        Assert.Empty(Edit("EmployeeName", Sub(c) c.Text = "Ann Smith"))
        Assert.Empty(again)
        Assert.Contains(Text("000477"), Edit("EmployeeEmail", Sub(c) c.Text = "ann at home", DialogResult.OK).Single())
        Edit("EmployeeEmail", Sub(c) c.Text = "ann@example.org")
        Assert.Equal("Ann Smith|ann@example.org", Q("SELECT EmployeeName || '|' || EmployeeEmail FROM tblEmployee WHERE EmployeeID = 1"))
        P.Click("mnuViewTraining")
        Assert.Contains(Text("000547"), Edit("TrainingName", Sub(c) c.Text = "", DialogResult.OK).Single())
        Edit("TrainingName", Sub(c) c.Text = "First Aid")
        P.Click("mnuViewRoles")
        Assert.Contains(Text("000549"), Edit("RoleName", Sub(c) c.Text = "", DialogResult.OK).Single())
        Edit("RoleName", Sub(c) c.Text = "Driver")
        P.Click("mnuViewTrainingEvent")
        Field("TrainingEventName").Focus()
        Field("TrainingEventName").Text = ""
        ' An empty event name is refused with message 000550 when Save is pressed, and the stored
        ' name is left unchanged.
        Assert.Contains(Text("000550"), Press(Item(P.View.GetDetailsInfoPanel1(), "SaveToolStripButton"), DialogResult.OK).Single())
        Assert.Equal("Refresher", Q("SELECT TrainingEventName FROM tblTrainingEvent"))
        Assert.Empty(TypeAndSave("TrainingEventName", "Refresher B"))
        Assert.Equal("Refresher B", Q("SELECT TrainingEventName FROM tblTrainingEvent"))
    End Sub

    <Fact>
    Public Sub CollapseAndExpandRelatedItems()
        P.Start()
        Dim panel = P.Main.EmployeeView1.panelDetails
        Dim selector = P.Main.EmployeeView1.InfoPanelSelector1
        Dim height = panel.Height
        ' Collapsing shrinks the details panel to the selector's own height; a second press
        ' restores the height it had before.
        Press(selector.btnShowHide)
        Assert.Equal(selector.Height, panel.Height)
        Press(selector.btnShowHide)
        Assert.Equal(height, panel.Height)
    End Sub

End Class
