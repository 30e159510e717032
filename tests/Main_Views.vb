Imports System.Reflection
Imports Training_Manager_4

''' <summary>
''' Base of the view tests: RecordsTest plus Raise (a control's own On... event method, as a
''' mouse or key does), the list's values of a column, and the view heading.
''' </summary>
Public MustInherit Class ViewsTest
    Inherits RecordsTest

    ''' <summary>
    ''' Calls the control's own handler method by reflection, so its subscribers run as when the
    ''' user acts, and hands answers unchanged to Modal.Answer, whose list is returned for the test
    ''' to check.
    ''' </summary>
    Protected Shared Function Raise(c As Control, method As String, e As EventArgs, ParamArray answers() As Object) As List(Of String)
        ' Instance with NonPublic also finds protected members such as OnClick declared on a base
        ' class; the name must match one method only, or GetMethod throws AmbiguousMatchException,
        ' and a name it cannot find leaves m Nothing so the invoke fails.
        Dim m = c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The invoke runs inside the lambda so that any modal dialog the handler opens happens
        ' under Modal.Answer; an exception from the handler comes out wrapped in a
        ' TargetInvocationException.
        Return Modal.Answer(Sub() m.Invoke(c, {e}), answers)
    End Function

    ''' <summary>The values of column name in the list of the current view, in order.</summary>
    Protected Function List(name As String) As String()
        ' Reads the binding source's List rather than the table, so the result follows the view's
        ' current filter and sort; a DBNull cell makes CStr throw, so name must have a value in
        ' every listed row.
        Return P.View.ViewBindingSource.List.Cast(Of DataRowView).Select(Function(r) CStr(r(name))).ToArray()
    End Function

    Protected Function Heading() As String
        ' Takes the first HeaderToolStrip among all controls of the current view; First throws if
        ' the view has none.
        Return Modal.AllControls(P.View).OfType(Of HeaderToolStrip).First().HeadingText
    End Function

    Protected Shared Sub Check(rb As RadioButton)
        ' Assigning Checked instead of raising a click fires the radio button's CheckedChanged
        ' handlers; the assertion requires the list from Modal.Answer to stay empty for the
        ' switch.
        Assert.Empty(Modal.Answer(Sub() rb.Checked = True))
    End Sub

    ''' <summary>Types a day count into the box and releases the key, as the user does.</summary>
    Protected Shared Sub Days(n As NumericUpDown, text As String)
        ' NumericUpDown keeps its editing box as a child TextBox; Single fails the test unless
        ' there is exactly one.
        Dim box = n.Controls.OfType(Of TextBox).Single()
        ' Text goes straight into the box, bypassing Value, so an empty string leaves the count
        ' blank, which the tests pass to see how each filter treats it.
        box.Text = text
        ' A Backspace key-up raised through OnKeyUp lets whatever the program hooks to key release
        ' react to the new text.
        Raise(box, "OnKeyUp", New KeyEventArgs(Keys.Back))
    End Sub

End Class

''' <summary>Built-in filters and saved custom queries, and the custom-query field types.</summary>
Public Class Main_Views
    Inherits ViewsTest

    ''' <summary>
    ''' Adds to Rows() a third training, role and employee links, and expiry and event dates
    ''' relative to Now(), so the filters below each keep some rows and drop others.
    ''' </summary>
    Private Sub Data()
        Rows()
        ' Per the checks below, employee 2 is Bob Jones and TrainingID 3 becomes Crane, which no
        ' role requires; the role row (2,1) is the link that makes Welder come up for First Aid.
        D.ExecuteNonQuery("INSERT INTO tblTraining(TrainingName) VALUES ('Crane'); INSERT INTO tblRoleTraining VALUES (2,1); INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID) VALUES (2,3)")
        ' Ann Smith's Forklift record expired a day ago and Bob's First Aid one expires in ten
        ' days; the expiring checks count on +10 lying inside a 30-day window but outside the one
        ' a blank day count gives.
        D.ExecuteNonQuery("UPDATE tblEmployeeTraining SET ExpirationDate = Now()-1 WHERE EmployeeID=1 AND TrainingID=2")
        D.ExecuteNonQuery("UPDATE tblEmployeeTraining SET ExpirationDate = Now()+10 WHERE EmployeeID=2 AND TrainingID=1")
        ' One event on each side of today: Soon at +5 for Forklift and Past at -5 for First Aid;
        ' Refresher is not added here and is in the future but outside the upcoming window.
        D.ExecuteNonQuery("INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate) VALUES (2,'Soon',Now()+5),(1,'Past',Now()-5)")
    End Sub

    <Fact>
    Public Sub BuiltInFilters_EachView()
        Data()
        P.Start()
        Dim nb = P.Main.NavBar1
        Dim e = nb.ViewOptionsEmployee1
        ' Expired lists only Ann, whose Forklift expired yesterday, while Bob's First Aid still
        ' runs ten days; the heading is the option's own text.
        Check(e.optionExpired)
        Assert.Equal({"Ann Smith"}, List("EmployeeName"))
        Assert.Equal(e.optionExpired.Text, Heading())
        ' Expiring also keeps the already expired record, so with the default 30 days both
        ' employees show and the heading gains the day count.
        Check(e.optionExpiring)
        Assert.Equal({"Ann Smith", "Bob Jones"}, List("EmployeeName"))
        Assert.Equal(e.optionExpiring.Text & " 30", Heading())
        ' With a blank day count Bob's record at +10 drops out and only Ann's expired one remains.
        Days(e.numDays, "")
        Assert.Equal({"Ann Smith"}, List("EmployeeName"))
        ' In-role starts on the combo's first role, Driver, where only Ann is listed; switching to
        ' index 1 leaves nobody.
        Check(e.optionInRole)
        Assert.Equal({"Ann Smith"}, List("EmployeeName"))
        Assert.Equal(e.optionInRole.Text & " Driver", Heading())
        Modal.Answer(Sub() e.cmbRoles.SelectedIndex = 1)
        Assert.Empty(List("EmployeeName"))
        ' All drops the built-in filter, so both employees return.
        Check(e.optionAll)
        Assert.Equal({"Ann Smith", "Bob Jones"}, List("EmployeeName"))

        ' Each view keeps its own options panel on the same NavBar, reached after switching with
        ' the menu item.
        P.Click("mnuViewTraining")
        Dim t = nb.ViewOptionsTraining1
        Assert.Equal({"Crane", "First Aid", "Forklift"}, List("TrainingName"))
        ' Crane is the training no role requires, so it is the one left out here and the only one
        ' in the next check.
        Check(t.optionRequiredByRoles)
        Assert.Equal({"First Aid", "Forklift"}, List("TrainingName"))
        Check(t.optionNotInAnyRoles)
        Assert.Equal({"Crane"}, List("TrainingName"))
        ' Expired keeps Forklift from Ann's record at -1; expiring adds First Aid through Bob's
        ' record at +10.
        Check(t.optionExpired)
        Assert.Equal({"Forklift"}, List("TrainingName"))
        Check(t.optionExpiring)
        Assert.Equal({"First Aid", "Forklift"}, List("TrainingName"))
        ' For-role also starts on Driver; only Forklift is listed, so Driver requires Forklift but
        ' not First Aid.
        Check(t.optionForRole)
        Assert.Equal({"Forklift"}, List("TrainingName"))
        Assert.Equal(t.optionForRole.Text & " Driver", Heading())

        P.Click("mnuViewRoles")
        Dim r = nb.ViewOptionsRole1
        ' Driver is the role whose required Forklift record has expired; Bob's First Aid at +10
        ' brings Welder in under expiring, and a blank count takes it out again.
        Check(r.optionExpired)
        Assert.Equal({"Driver"}, List("RoleName"))
        Check(r.optionExpiring)
        Assert.Equal({"Driver", "Welder"}, List("RoleName"))
        Days(r.numDays, "")
        Assert.Equal({"Driver"}, List("RoleName"))
        Check(r.optionWithTraining)
        ' Setting the combo's Text, not its index, selects First Aid by name; only Welder requires
        ' it.
        Modal.Answer(Sub() r.cmbTrainings.Text = "First Aid")
        Assert.Equal({"Welder"}, List("RoleName"))

        P.Click("mnuViewTrainingEvent")
        Dim v = nb.ViewOptionsTrainingEvent1
        ' Without a filter all three events show in name order: Past, Refresher, Soon.
        Assert.Equal({"Past", "Refresher", "Soon"}, List("TrainingEventName"))
        Check(v.optionFuture)
        Assert.Equal({"Refresher", "Soon"}, List("TrainingEventName"))
        ' Future has dropped Past at -5; upcoming keeps only Soon at +5, and a blank day count
        ' leaves none.
        Check(v.optionUpcoming)
        Assert.Equal({"Soon"}, List("TrainingEventName"))
        Days(v.numDays, "")
        Assert.Empty(List("TrainingEventName"))
        Check(v.optionForTraining)
        ' Forklift has only the Soon event.
        Modal.Answer(Sub() v.cmbTrainings.Text = "Forklift")
        Assert.Equal({"Soon"}, List("TrainingEventName"))

        P.Click("mnuViewStatus")
        Dim s = nb.ViewOptionsStatus1
        ' Status rows pair an employee with a training, so the two columns are zipped row by row
        ' and sorted, which makes the checks independent of the grid's order.
        Dim pairs = Function() List("EmployeeName").Zip(List("TrainingName"), Function(a, b) a & "/" & b).OrderBy(Function(x) x).ToArray()
        Assert.Equal({"Ann Smith/First Aid", "Ann Smith/Forklift", "Bob Jones/Crane", "Bob Jones/First Aid"}, pairs())
        ' Expired keeps Ann/Forklift; expiring adds Bob/First Aid at +10.
        Check(s.optionExpired)
        Assert.Equal({"Ann Smith/Forklift"}, pairs())
        Check(s.optionExpiring)
        Assert.Equal({"Ann Smith/Forklift", "Bob Jones/First Aid"}, pairs())
        ' Training in roles drops Bob/Crane, the one training no role requires, and training not
        ' in roles keeps only that pair.
        Check(s.optionTrainingInRoles)
        Assert.Equal({"Ann Smith/First Aid", "Ann Smith/Forklift", "Bob Jones/First Aid"}, pairs())
        Check(s.optionTrainingNotInRoles)
        Assert.Equal({"Bob Jones/Crane"}, pairs())
        ' Employee in role, on Driver, keeps Ann's pairs, and training for role narrows them to
        ' Forklift, the training Driver requires.
        Check(s.optionEmployeeInRole)
        Assert.Equal({"Ann Smith/First Aid", "Ann Smith/Forklift"}, pairs())
        Check(s.optionTrainingForRole)
        Assert.Equal({"Ann Smith/Forklift"}, pairs())
        Assert.Equal(s.optionTrainingForRole.Text & " Driver", Heading())
    End Sub

    ''' <summary>The first line of a message of the program's language file, up to its first argument.</summary>
    Private Shared Function Msg(key As String) As String
        ' Splitting on the first brace keeps only the fixed start of a format message, so Contains
        ' still matches once the argument is filled in; for a text 'abc {0} def' this gives 'abc
        ' ', and a text without a brace stays whole.
        Return Text(key).Split("{"c)(0)
    End Function

    ''' <summary>Works frmQueryDetails: names the query, sets field, operator and value (set) in its first unused
    ''' row, then OK (and Cancel if the dialog refused it).</summary>
    Private Shared Function Query(name As String, field As String, op As CustomQuery.OperatorTypes, [set] As Action(Of QueryItemControl)) As Action(Of Form)
        Return Sub(f)
                   ' The dialog arrives as a Form and is cast to reach the query details controls.
                   Dim q = CType(f, frmQueryDetails)
                   q.txtQueryName.Text = name
                   ' The condition goes into the first row whose Unused is set; First fails the
                   ' test if every row is in use.
                   Dim row = q.PanelQueryItems.Controls.OfType(Of QueryItemControl).First(Function(c) c.Unused)
                   ' The field is chosen by ColumnName, not by label, through its index in the
                   ' combo; a column not offered gives -1 and so no selection.
                   row.comboFields.SelectedIndex = row.comboFields.Items.Cast(Of Training_Manager_4.FieldInfo).ToList().FindIndex(Function(x) x.ColumnName = field)
                   ' Single requires exactly one operator of that type in the combo at this point.
                   row.comboOperators.SelectedItem = row.comboOperators.Items.Cast(Of CustomQuery.QueryOperator).Single(Function(o) o.OperatorType = op)
                   [set](row)
                   q.btnOK.PerformClick()
                   ' When OK's handler does not accept the input, the result is still not OK and
                   ' Cancel ends the dialog so the modal call returns; the duplicate-name step
                   ' relies on this.
                   If q.DialogResult <> DialogResult.OK Then q.btnCancel.PerformClick()
               End Sub
    End Function

    Private Shared Function Query(name As String, field As String, value As String) As Action(Of Form)
        ' Shortest form, for text fields: a contains condition with the value typed into the text
        ' box.
        Return Query(name, field, CustomQuery.OperatorTypes.StringContains, Sub(r) r.txtValue.Text = value)
    End Function

    Private Sub SavedQuery()
        ' One saved query, Smiths, on ViewID 0 with a single item on EmployeeName and value Smith;
        ' OperatorType 0 is the value the define test finds stored for a StringContains condition.
        D.ExecuteNonQuery("INSERT INTO tblQuery(QueryName,ViewID) VALUES ('Smiths',0); INSERT INTO tblQueryItems(QueryID,ItemGroup,FieldName,OperatorType,QueryItemValue) VALUES (1,0,'EmployeeName',0,'Smith')")
    End Sub

    <Fact>
    Public Sub FilterWithSavedCustomQuery_CombinedWithBuiltIn()
        Data()
        SavedQuery()
        P.Start()
        Dim e = P.Main.NavBar1.ViewOptionsEmployee1
        ' The combo already shows the saved query before custom filtering is turned on.
        Assert.Equal("Smiths", e.cmbQueries.Text)
        ' optionCustom is a check box, so OnClick toggles it; raising it again on a checked box
        ' turns custom filtering off, as the last step shows.
        Raise(e.optionCustom, "OnClick", EventArgs.Empty)
        Assert.True(e.optionCustom.Checked)
        Assert.Equal({"Ann Smith"}, List("EmployeeName"))
        ' The heading joins the built-in option and the query name with ' - '.
        Assert.Equal(e.optionAll.Text & " - Smiths", Heading())
        Check(e.optionExpiring)
        ' Expiring with 20 days would take in Bob's +10 record, yet Bob stays out because the
        ' Smith condition still applies on top.
        Days(e.numDays, "20")
        Assert.Equal({"Ann Smith"}, List("EmployeeName"))
        ' The second click unchecks custom filtering and leaves expiring on, so both employees
        ' show.
        Raise(e.optionCustom, "OnClick", EventArgs.Empty)
        Assert.Equal({"Ann Smith", "Bob Jones"}, List("EmployeeName"))
    End Sub

    <Fact>
    Public Sub DefineQuery_468NoCondition_467Duplicate()
        Data()
        P.Start()
        Dim e = P.Main.NavBar1.ViewOptionsEmployee1
        Raise(e.optionCustom, "OnClick", EventArgs.Empty)
        Dim link = e.QueryMaintenanceControl1.linkLabelNew
        Assert.Equal(Text("000232"), link.Text)
        ' The answer presses OK on the empty dialog, then Cancel; DialogResult.OK answers the
        ' message the empty OK brings up.
        Dim seen = Raise(link, "OnClick", EventArgs.Empty, CType(Sub(f)
                                                                                  CType(f, frmQueryDetails).btnOK.PerformClick()
                                                                                  CType(f, frmQueryDetails).btnCancel.PerformClick()
                                                                              End Sub, Action(Of Form)), DialogResult.OK)
        ' Two entries, the dialog and the message with text 000468, and no query is stored.
        Assert.Equal(2, seen.Count)
        Assert.Contains(Text("000468"), seen(1))
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblQuery"))
        ' A named query with one contains condition saves without a message and becomes the
        ' selected, applied query.
        seen = Raise(link, "OnClick", EventArgs.Empty, Query("Bobs", "EmployeeName", "Bob"))
        Assert.Single(seen)
        ' ViewID 0 and OperatorType 0 are stored, so the employee view is ViewID 0 and contains is
        ' operator 0.
        Assert.Equal("Bobs|0|EmployeeName|0|Bob", Q("SELECT QueryName || '|' || ViewID || '|' || FieldName || '|' || OperatorType || '|' || QueryItemValue FROM tblQuery q JOIN tblQueryItems i ON q.QueryID = i.QueryID"))
        Assert.Equal("Bobs", e.cmbQueries.Text)
        Assert.Equal({"Bob Jones"}, List("EmployeeName"))
        ' A name that differs only in case is still refused with message 000467, so the duplicate
        ' check ignores case; the Query helper then cancels and the count stays one.
        seen = Raise(link, "OnClick", EventArgs.Empty, Query("bobs", "EmployeeName", "Ann"), DialogResult.OK)
        Assert.Contains(Msg("000467"), seen(1))
        Assert.Equal("1", Q("SELECT COUNT(*) FROM tblQuery"))
    End Sub

    <Fact>
    Public Sub EditQuery()
        Data()
        SavedQuery()
        P.Start()
        Dim e = P.Main.NavBar1.ViewOptionsEmployee1
        Raise(e.optionCustom, "OnClick", EventArgs.Empty)
        Dim edit As Action(Of Form) = Sub(f)
                                          Dim q = CType(f, frmQueryDetails)
                                          ' Edits the row already in use, the saved Smith
                                          ' condition, unlike Query, which fills the first unused
                                          ' row.
                                          Dim row = q.PanelQueryItems.Controls.OfType(Of QueryItemControl).First(Function(c) Not c.Unused)
                                          row.txtValue.Text = "Jones"
                                          q.txtQueryName.Text = "Joneses"
                                          q.btnOK.PerformClick()
                                      End Sub
        ' Editing shows only the dialog, then stores the new name and value and reapplies the
        ' filter.
        Assert.Single(Raise(e.QueryMaintenanceControl1.linkLabelEdit, "OnClick", EventArgs.Empty, edit))
        Assert.Equal("Joneses|Jones", Q("SELECT QueryName || '|' || QueryItemValue FROM tblQuery q JOIN tblQueryItems i ON q.QueryID = i.QueryID"))
        Assert.Equal("Joneses", e.cmbQueries.Text)
        Assert.Equal({"Bob Jones"}, List("EmployeeName"))
    End Sub

    <Fact>
    Public Sub DeleteQuery_428()
        Data()
        SavedQuery()
        P.Start()
        Dim e = P.Main.NavBar1.ViewOptionsEmployee1
        Raise(e.optionCustom, "OnClick", EventArgs.Empty)
        Dim del = e.QueryMaintenanceControl1.linkLabelDelete
        ' Answering No to the confirmation keeps the query; only the message is seen.
        Dim seen = Raise(del, "OnClick", EventArgs.Empty, DialogResult.No)
        Assert.Contains(Msg("000428"), seen.Single())
        Assert.Equal("1", Q("SELECT COUNT(*) FROM tblQuery"))
        Raise(del, "OnClick", EventArgs.Empty, DialogResult.Yes)
        ' Both counts are joined into one string, so "00" means the query and its items are both
        ' gone.
        Assert.Equal("00", Q("SELECT COUNT(*) FROM tblQuery") & Q("SELECT COUNT(*) FROM tblQueryItems"))
        ' After deletion the combo has no selection, the delete link is disabled and the list is
        ' unfiltered.
        Assert.Equal(-1, e.cmbQueries.SelectedIndex)
        Assert.False(del.Enabled)
        Assert.Equal({"Ann Smith", "Bob Jones"}, List("EmployeeName"))
    End Sub

    ''' <summary>Defines a query with the new link of the panel's query control and filters with it.</summary>
    Private Shared Sub Define(options As ViewOptionsBase, answer As Action(Of Form))
        ' The custom switch is found by name among all of the panel's controls, so the helper
        ' works for whichever options panel is passed.
        Dim custom = Modal.AllControls(options).OfType(Of CheckBox).Single(Function(c) c.Name = "optionCustom")
        ' Clicked only when unchecked, because a click toggles it and would otherwise turn custom
        ' filtering off.
        If Not custom.Checked Then Raise(custom, "OnClick", EventArgs.Empty)
        ' Defining must show the query dialog alone; any message would make Single fail.
        Assert.Single(Raise(Modal.AllControls(options).OfType(Of QueryMaintenanceControl).Single().linkLabelNew, "OnClick", EventArgs.Empty, answer))
    End Sub

    <Fact>
    Public Sub CustomQueries_NumberDateYesNoFields_WithBuiltInFiltersInEachView()
        Data()
        ' InActive -1 marks Bob, so the yes/no condition with value True lists only him.
        D.ExecuteNonQuery("UPDATE tblEmployee SET InActive=-1 WHERE EmployeeID=2")
        P.Start()
        Dim nb = P.Main.NavBar1
        Define(nb.ViewOptionsEmployee1, Query("Gone", "InActive", CustomQuery.OperatorTypes.CheckEquals, Sub(r) r.hgchkValue.YesNo = "True"))
        Assert.Equal({"Bob Jones"}, List("EmployeeName"))

        P.Click("mnuViewTraining")
        ' ExpiresInDays above 100 leaves First Aid; adding not-in-any-roles empties the list,
        ' since a role requires First Aid.
        Define(nb.ViewOptionsTraining1, Query("Long", "ExpiresInDays", CustomQuery.OperatorTypes.NumGreater, Sub(r) r.numericValue.Value = 100))
        Assert.Equal({"First Aid"}, List("TrainingName"))
        Check(nb.ViewOptionsTraining1.optionNotInAnyRoles)
        Assert.Empty(List("TrainingName"))

        P.Click("mnuViewTrainingEvent")
        ' Events after tomorrow keep Refresher and Soon; upcoming cuts that to Soon.
        Define(nb.ViewOptionsTrainingEvent1, Query("Later", "TrainingEventDate", CustomQuery.OperatorTypes.DateGreater, Sub(r) r.dateValue.Value = Today.AddDays(1)))
        Assert.Equal({"Refresher", "Soon"}, List("TrainingEventName"))
        Check(nb.ViewOptionsTrainingEvent1.optionUpcoming)
        Assert.Equal({"Soon"}, List("TrainingEventName"))

        P.Click("mnuViewStatus")
        ' Starts-with Ann keeps Ann's two trainings, sorted here because the grid's order is not
        ' checked; expired then leaves Forklift.
        Define(nb.ViewOptionsStatus1, Query("Anns", "EmployeeName", CustomQuery.OperatorTypes.StringStartsWith, Sub(r) r.txtValue.Text = "Ann"))
        Assert.Equal({"First Aid", "Forklift"}, List("TrainingName").OrderBy(Function(x) x))
        Check(nb.ViewOptionsStatus1.optionExpired)
        Assert.Equal({"Forklift"}, List("TrainingName"))
        ' In ViewID order the names read Gone Long Later Anns, so each query was stored under the
        ' view it was defined in, and the four views' ViewIDs rise in that order.
        Assert.Equal("Gone Long Later Anns", Q("SELECT group_concat(QueryName, ' ') FROM (SELECT * FROM tblQuery ORDER BY ViewID)"))
    End Sub

End Class
