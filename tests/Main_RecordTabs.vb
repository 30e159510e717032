Imports Training_Manager_4

''' <summary>The related-item tabs of employees, trainings and roles.</summary>
Public Class Main_RecordTabs
    Inherits RecordsTest

    ''' <summary>Makes row i of a tab's list current, as a click on it does.</summary>
    Private Shared Sub Pick(panel As Control, i As Integer)
        ' DataGridView refuses a current cell in a hidden column, so the first visible cell of the
        ' row is used.
        Dim g = Grid(panel)
        g.CurrentCell = g.Rows(i).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    ''' <summary>Selects the item shown as text in a list box.</summary>
    Private Shared Sub Choose(list As ListBox, text As String)
        ' The item is found by the text it shows. First throws if no item matches, which fails the
        ' test.
        list.SelectedIndex = Enumerable.Range(0, list.Items.Count).First(Function(i) list.GetItemText(list.Items(i)) = text)
    End Sub

    Private Function Table(sql As String) As String
        ' Rows are joined with ";" and fields with ",". Dates are written as yyyy-MM-dd so the
        ' result depends neither on culture nor on time parts, and NULL comes out as "". Example:
        ' "2,2,2025-02-01,2025-02-08".
        Return String.Join(";", D.ExecuteDatatable(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(x) If(TypeOf x Is Date, CDate(x).ToString("yyyy-MM-dd"), Convert.ToString(x))))))
    End Function

    ''' <summary>
    ''' Works an add-training dialog as a user does, each box focused in turn: ticks item 0 of list,
    ''' gives it qualified date q0 and types expiry e0, ticks item 1 with qualified date q1, then
    ''' selects item 0 again.
    ''' </summary>
    Private Shared Sub TickTwo(list As CheckedListBox, qualified As DBDateTimePicker, expires As DBDateTimePicker, q0 As Date, e0 As Date, q1 As Date)
        ' Focus moves into each picker before its value is set and back to the list afterwards, so
        ' the dialog's focus-change handlers run as they would for a user.
        list.SetItemChecked(0, True)
        qualified.Focus()
        qualified.Value = q0
        expires.Focus()
        ' Only item 0 gets a typed expiry. Item 1 keeps the expiry the dialog computes from its
        ' qualified date.
        expires.Value = e0
        list.Focus()
        list.SelectedIndex = 1
        list.SetItemChecked(1, True)
        qualified.Focus()
        qualified.Value = q1
        list.Focus()
        ' Selecting item 0 again moves the selection off item 1 before OK is pressed, as a user
        ' would.
        list.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub AddTrainingFromCatalogue_QuickAdd_000244()
        Rows()
        ' Crane (30 days) becomes TrainingID 3, and Forklift is set to expire after 7 days.
        D.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName,ExpiresInDays) VALUES ('Crane',30); UPDATE tblTraining SET ExpiresInDays = 7 WHERE TrainingID = 2")
        P.Start()
        ' Row 1 is Bob, who has only First Aid, so the catalogue offers Crane and Forklift.
        SelectRow(1)
        Dim v = P.Main.EmployeeView1
        Press(v.navBtnTraining)
        Dim names As New List(Of String), okInside As Boolean
        Press(v.EmployeeTrainingInfoPanel1.btnAdd, Work(Of frmAddEmployeeTraining)(Sub(d)
                                                       ' The button's bounds are in the panel's
                                                       ' coordinates, so both checks together require the
                                                       ' OK button to be fully visible inside the dialog.
                                                       okInside = d.panelOkCancel.ClientRectangle.Contains(d.btnOK.Bounds) AndAlso d.ClientRectangle.Contains(d.panelOkCancel.Bounds)
                                                       d.btnSelect.PerformClick()
                                                       Dim c = d.AddEmployeeTrainingControl1
                                                       names.AddRange(c.CheckedListBoxTraining.Items.Cast(Of Object).Select(Function(i) c.CheckedListBoxTraining.GetItemText(i)))
                                                       ' Crane gets 1 Jan 2025 with a typed expiry of 3 Mar
                                                       ' 2025. Forklift gets 1 Feb 2025, and its expiry is
                                                       ' computed as 1 Feb plus 7 days, which is 8 Feb.
                                                       TickTwo(c.CheckedListBoxTraining, c.DbDateTimePickerDateQualified, c.DbDateTimePickerExpirationDate, #1/1/2025#, #3/3/2025#, #2/1/2025#)
                                                       d.btnOK.PerformClick()
                                                   End Sub))
        Assert.True(okInside)
        Assert.Equal({"Crane", "Forklift"}, names)
        ' The names are sorted before comparing, so the grid's row order does not matter.
        Assert.Equal({"Crane", "First Aid", "Forklift"}, Column(v.EmployeeTrainingInfoPanel1, "TrainingName").OrderBy(Function(x) x))
        ' The computed expiry date, shown and never clicked into, is saved; one the user gave stays.
        Assert.Equal("2,2,2025-02-01,2025-02-08;2,3,2025-01-01,2025-03-03", Table("SELECT EmployeeID,TrainingID,DateQualified,ExpirationDate FROM tblEmployeeTraining WHERE EmployeeID = 2 AND TrainingID > 1 ORDER BY TrainingID"))
        ' Each training added through the catalogue also writes one history row, which carries the
        ' training name and the saved expiry.
        Assert.Equal("2,2,Forklift,2025-02-08;2,3,Crane,2025-03-03", Table("SELECT EmployeeID,TrainingID,TrainingName,ExpirationDate FROM tblEmployeeTrainingHistory ORDER BY TrainingID"))

        Dim seen = Press(v.EmployeeTrainingInfoPanel1.btnAdd, Work(Of frmAddEmployeeTraining)(Sub(d)
                                                                  ' OK is pressed before any quick-add field is
                                                                  ' filled, which shows message 000244; the
                                                                  ' DialogResult.OK answer closes it.
                                                                  d.btnQuickAdd.PerformClick()
                                                                  d.btnOK.PerformClick()
                                                                  Dim c = d.QuickAddEmployeeTrainingControl1
                                                                  c.txtTrainingName.Text = "Hoist"
                                                                  c.DbDateTimePickerDateQualified.Value = #2/1/2025#
                                                                  ' Qualified 1 Feb and expiring 11 Feb gives the new
                                                                  ' training 10 days, which is stored as its
                                                                  ' ExpiresInDays.
                                                                  c.DbDateTimePickerExpirationDate.Value = #2/11/2025#
                                                                  d.btnOK.PerformClick()
                                                              End Sub), DialogResult.OK)
        Assert.Contains(Text("000244"), seen(1))
        ' Hoist is TrainingID 4 because Rows made IDs 1 and 2 and Crane took 3.
        Assert.Equal("Hoist,10", Table("SELECT TrainingName,ExpiresInDays FROM tblTraining WHERE TrainingID = 4"))
        Assert.Equal("2,4,2025-02-01,2025-02-11", Table("SELECT EmployeeID,TrainingID,DateQualified,ExpirationDate FROM tblEmployeeTraining WHERE TrainingID = 4"))
        Assert.Equal({"Crane", "First Aid", "Forklift", "Hoist"}, Column(v.EmployeeTrainingInfoPanel1, "TrainingName").OrderBy(Function(x) x))
    End Sub

    ''' <summary>Row of the tab's list whose column name shows text.</summary>
    Private Shared Function RowOf(panel As Control, name As String, text As String) As Integer
        ' Returns -1 when no cell matches, and Pick then fails on row -1.
        Return Array.IndexOf(Column(panel, name), text)
    End Function

    <Fact>
    Public Sub EditEmployeeTraining_000083_Remove_000247_000248()
        Rows()
        P.Start()
        Dim tab = P.Main.EmployeeView1.EmployeeTrainingInfoPanel1
        Press(P.Main.EmployeeView1.navBtnTraining)
        ' Ann's First Aid has no qualified date from Rows.
        Pick(tab, RowOf(tab, "TrainingName", "First Aid"))
        Dim states As New List(Of Boolean)
        Press(tab.btnEdit, Work(Of frmEditEmployeeTraining)(Sub(d)
                               ' The first state requires the notice to show message 000083 and
                               ' the expiry picker to be disabled. After a qualified date is set,
                               ' the second state requires the notice to be hidden and the picker
                               ' enabled, so the expected result is True, False.
                               states.Add(d.lblExpirationDateNotice.Visible AndAlso d.lblExpirationDateNotice.Text = Text("000083") AndAlso Not d.DbDateTimePickerExpirationDate.Enabled)
                               d.DbDateTimePickerDateQualified.Value = #3/1/2025#
                               states.Add(d.lblExpirationDateNotice.Visible OrElse Not d.DbDateTimePickerExpirationDate.Enabled)
                               d.txtEmployeeTrainingNotes.Text = "renewed"
                               d.btnOK.PerformClick()
                           End Sub))
        Assert.Equal({True, False}, states)
        ' The expiry is computed from the 365 days: 1 Mar 2025 plus 365 days is 1 Mar 2026.
        Assert.Equal("2025-03-01,2026-03-01,renewed", Table("SELECT DateQualified,ExpirationDate,EmployeeTrainingNotes FROM tblEmployeeTraining WHERE EmployeeID = 1 AND TrainingID = 1"))
        Assert.Equal("1,1,2025-03-01", Table("SELECT EmployeeID,TrainingID,DateQualified FROM tblEmployeeTrainingHistory"))

        Pick(tab, RowOf(tab, "TrainingName", "Forklift"))
        ' Ann's role Driver requires Forklift. This delete only shows message 000247, answered OK,
        ' and the row stays (see the check on TrainingID 2 below).
        Assert.Contains(String.Format(Text("000247"), vbLf), Press(tab.btnDelete, DialogResult.OK).Single().Replace(vbCr, ""))
        Pick(tab, RowOf(tab, "TrainingName", "First Aid"))
        Assert.Contains(String.Format(Text("000248"), "Ann Smith", "First Aid"), Press(tab.btnDelete, DialogResult.Yes).Single())
        Assert.Equal("2", Table("SELECT TrainingID FROM tblEmployeeTraining WHERE EmployeeID = 1"))
        Assert.Equal({"Forklift"}, Column(tab, "TrainingName"))
        ' Deleting a training from an employee leaves its history row in place.
        Assert.Equal("1", Q("SELECT COUNT(*) FROM tblEmployeeTrainingHistory"))
    End Sub

    <Fact>
    Public Sub EmployeeRoles_AssignUnassign_Remove000246()
        Rows()
        ' Welding becomes TrainingID 3 and is required by Welder (role 2).
        D.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName) VALUES ('Welding'); INSERT INTO tblRoleTraining VALUES (2,3)")
        P.Start()
        Dim tab = P.Main.EmployeeView1.EmployeeRoleInfoPanel1
        Press(P.Main.EmployeeView1.navBtnRoles)
        Press(tab.btnNewRole, Work(Of frmAddRelatedItems)(Sub(d)
                                  Choose(d.ListBoxAll, "Welder")
                                  d.btnAdd.PerformClick()
                                  Choose(d.ListBoxSelected, "Driver")
                                  d.btnRemove.PerformClick()
                                  d.btnOK.PerformClick()
                              End Sub))
        Assert.Equal({"Welder"}, Column(tab, "RoleName"))
        Assert.Equal("2,1", Table("SELECT RoleID,EmployeeID FROM tblEmployeeRole"))
        ' Taking the Welder role gives Ann Welding with no qualified date, which shows as "".
        Assert.Equal("1,3,", Table("SELECT EmployeeID,TrainingID,DateQualified FROM tblEmployeeTraining WHERE TrainingID = 3"))
        Assert.Contains(String.Format(Text("000246"), "Ann Smith", "Welder"), Press(tab.btnDelete, DialogResult.Yes).Single())
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblEmployeeRole"))
        Assert.Empty(Column(tab, "RoleName"))
    End Sub

    <Fact>
    Public Sub HistoryShownAndDeleted()
        Rows()
        ' Two of the history rows are Ann's and one is Bob's, so Ann's history tab shows two rows.
        D.ExecuteNonQuery("INSERT INTO tblEmployeeTrainingHistory(EmployeeID,TrainingID,TrainingName,DateQualified) VALUES (1,1,'First Aid',?),(1,1,'First Aid',?),(2,1,'First Aid',?)",
                          DataHelper.GetParameter("a", #1/1/2023#), DataHelper.GetParameter("b", #1/1/2024#), DataHelper.GetParameter("c", #1/1/2024#))
        P.Start()
        Dim tab = P.Main.EmployeeView1.EmployeeHistoryInfoPanel1
        Press(P.Main.EmployeeView1.navBtnHistory)
        Assert.Equal(2, Grid(tab).Rows.Count)
        Assert.Equal(Text("000012") & ": Ann Smith", tab.InfoPanelHeadingControl1.HeadingText)
        Pick(tab, 0)
        Dim id = CInt(CType(Grid(tab).CurrentRow.DataBoundItem, DataRowView)("EmployeeTrainingHistoryID"))
        Assert.Contains(String.Format(Text("000248"), "Ann Smith", "First Aid"), Press(tab.btnDelete, DialogResult.Yes).Single())
        Assert.Equal("2", Q("SELECT COUNT(*) FROM tblEmployeeTrainingHistory"))
        ' The row removed is exactly the one that was current when Delete was pressed.
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblEmployeeTrainingHistory WHERE EmployeeTrainingHistoryID = " & id))
        Assert.Equal(1, Grid(tab).Rows.Count)
    End Sub

    <Fact>
    Public Sub EmployeesOfTraining_Add_Remove000258_000248()
        Rows()
        ' Cy and Dee become employees 3 and 4, and Forklift is set to expire after 30 days.
        D.ExecuteNonQuery("INSERT INTO tblEmployee(EmployeeName) VALUES ('Cy Moss'),('Dee Park'); UPDATE tblTraining SET ExpiresInDays = 30 WHERE TrainingID = 2")
        P.Start()
        P.Click("mnuViewTraining")
        ' Row 1 of the training list is Forklift, which only Ann has.
        SelectRow(1)
        Dim v = P.Main.TrainingView1, tab = v.TrainingEmployeesInfoPanel1
        Press(v.navBtnEmployees)
        Assert.Equal({"Ann Smith"}, Column(tab, "EmployeeName"))
        Dim offered As New List(Of String)
        Press(tab.btnAddEmployee, Work(Of frmAddTrainingEmployees)(Sub(d)
                                      offered.AddRange(d.CheckedListBoxEmployees.Items.Cast(Of String))
                                      ' Bob gets 1 Apr 2025 with a typed expiry of 6 Jun 2025. Cy
                                      ' gets 2 Apr 2025, and his expiry is computed as 2 Apr plus
                                      ' 30 days, which is 2 May.
                                      TickTwo(d.CheckedListBoxEmployees, d.DbDateTimePickerDateQualified, d.DbDateTimePickerExpirationDate, #4/1/2025#, #6/6/2025#, #4/2/2025#)
                                      d.btnOK.PerformClick()
                                  End Sub))
        Press(tab.btnAddEmployee, Work(Of frmAddTrainingEmployees)(Sub(d)
                                      ' Item 0 is now Dee, because Bob and Cy already have
                                      ' Forklift. 3 Apr plus 30 days gives her expiry of 3 May.
                                      d.CheckedListBoxEmployees.SetItemChecked(0, True)
                                      d.DbDateTimePickerDateQualified.Value = #4/3/2025#
                                      d.cbApplyDateToAll.Checked = True
                                      d.btnOK.PerformClick()
                                  End Sub))
        Assert.Equal({"Bob Jones", "Cy Moss", "Dee Park"}, offered)
        ' The date shown is the date saved: one the user gave, or one computed and never clicked into.
        Assert.Equal("2,2025-04-01,2025-06-06;3,2025-04-02,2025-05-02;4,2025-04-03,2025-05-03", Table("SELECT EmployeeID,DateQualified,ExpirationDate FROM tblEmployeeTraining WHERE TrainingID = 2 AND EmployeeID > 1 ORDER BY EmployeeID"))
        Assert.Equal("2,2025-06-06;3,2025-05-02;4,2025-05-03", Table("SELECT EmployeeID,ExpirationDate FROM tblEmployeeTrainingHistory ORDER BY EmployeeID"))
        Assert.Equal({"Ann Smith", "Bob Jones", "Cy Moss", "Dee Park"}, Column(tab, "EmployeeName").OrderBy(Function(x) x))

        Pick(tab, RowOf(tab, "EmployeeName", "Ann Smith"))
        ' Removing Ann only shows message 000258, answered OK, and she stays; the check below
        ' still lists employee 1.
        Assert.Contains(String.Format(Text("000258"), vbLf), Press(tab.btnRemoveEmployee, DialogResult.OK).Single().Replace(vbCr, ""))
        Pick(tab, RowOf(tab, "EmployeeName", "Bob Jones"))
        ' Bob's removal is confirmed with Yes, leaving employees 1, 3 and 4 on Forklift.
        Assert.Contains(String.Format(Text("000248"), "Bob Jones", "Forklift"), Press(tab.btnRemoveEmployee, DialogResult.Yes).Single())
        Assert.Equal("1;3;4", Table("SELECT EmployeeID FROM tblEmployeeTraining WHERE TrainingID = 2 ORDER BY EmployeeID"))
        Assert.Equal({"Ann Smith", "Cy Moss", "Dee Park"}, Column(tab, "EmployeeName").OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub RolesRequiringTraining_AddGivesItToMembers_Remove()
        Rows()
        ' This gives Bob (ID 2) the role Welder, so adding Welder as requiring Forklift must give
        ' him Forklift too.
        D.ExecuteNonQuery("INSERT INTO tblEmployeeRole VALUES (2,2)")
        P.Start()
        P.Click("mnuViewTraining")
        SelectRow(1)
        Dim v = P.Main.TrainingView1, tab = v.TrainingRolesInfoPanel1
        Press(v.navBtnRoles)
        Assert.Equal({"Driver"}, Column(tab, "RoleName"))
        Press(tab.btnAddRole, Work(Of frmAddRelatedItems)(Sub(d)
                                  ' Add All moves Welder across, the only role not already
                                  ' requiring Forklift.
                                  d.btnAddAll.PerformClick()
                                  d.btnOK.PerformClick()
                              End Sub))
        Assert.Equal({"Driver", "Welder"}, Column(tab, "RoleName").OrderBy(Function(x) x))
        Assert.Equal("1;2", Table("SELECT RoleID FROM tblRoleTraining WHERE TrainingID = 2 ORDER BY RoleID"))
        ' Bob now has Forklift alongside Ann.
        Assert.Equal("1;2", Table("SELECT EmployeeID FROM tblEmployeeTraining WHERE TrainingID = 2 ORDER BY EmployeeID"))
        Pick(tab, RowOf(tab, "RoleName", "Welder"))
        Press(tab.btnDelete, DialogResult.Yes)
        Assert.Equal("1", Table("SELECT RoleID FROM tblRoleTraining WHERE TrainingID = 2"))
        Assert.Equal({"Driver"}, Column(tab, "RoleName"))
    End Sub

    <Fact>
    Public Sub RoleEmployeesAndTrainings()
        Rows()
        P.Start()
        P.Click("mnuViewRoles")
        ' Row 1 of the role list is Welder.
        SelectRow(1)
        Dim v = P.Main.RoleView1, people = v.RoleEmployeesInfoPanel1, trainings = v.RoleTrainingInfoPanel1
        Press(v.navBtnEmployees)
        Press(people.btnAddEmployee, Work(Of frmAddRelatedItems)(Sub(d)
                                         Choose(d.ListBoxAll, "Bob Jones")
                                         d.btnAdd.PerformClick()
                                         d.btnOK.PerformClick()
                                     End Sub))
        Assert.Equal({"Bob Jones"}, Column(people, "EmployeeName"))
        Assert.Equal("1,1;2,2", Table("SELECT RoleID,EmployeeID FROM tblEmployeeRole ORDER BY RoleID"))

        Press(v.navBtnTraining)
        Press(trainings.btnAddTraining, Work(Of frmAddRelatedItems)(Sub(d)
                                            Choose(d.ListBoxAll, "Forklift")
                                            d.btnAdd.PerformClick()
                                            d.btnOK.PerformClick()
                                        End Sub))
        Assert.Equal({"Forklift"}, Column(trainings, "TrainingName"))
        Assert.Equal("2", Table("SELECT TrainingID FROM tblRoleTraining WHERE RoleID = 2"))
        ' Adding Forklift to Welder gives Welder's member Bob the Forklift training as well.
        Assert.Equal("1;2", Table("SELECT TrainingID FROM tblEmployeeTraining WHERE EmployeeID = 2 ORDER BY TrainingID"))

        Press(v.navBtnEmployees)
        ' Message 000276 names the employee and the role. Answering Yes removes only Bob's Welder
        ' membership and keeps Ann's Driver row.
        Assert.Contains(String.Format(Text("000276"), "Bob Jones", "Welder"), Press(people.btnDelete, DialogResult.Yes).Single())
        Assert.Equal("1,1", Table("SELECT RoleID,EmployeeID FROM tblEmployeeRole"))
        Assert.Empty(Column(people, "EmployeeName"))
    End Sub

End Class
