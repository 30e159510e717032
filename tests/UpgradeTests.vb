Imports System.IO
Imports Training_Manager_4

''' <summary>
''' Upgrading old-format databases, run from the program's start: Tools > Upgrade Old
''' Database, or opening an old file and accepting 000442. The TM3 source is the program's empty TM3
''' template with the rows below; the TM2 source is made whole from the SQL below.
''' </summary>
Public Class UpgradeTests
    Implements IDisposable

    Private ReadOnly P As New MainProgram
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own temporary folder, and
    ''' Dispose removes it afterwards.
    ''' </summary>
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "upg_" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly Old As String = Path.Combine(Dir, "old.mdb")
    ''' <summary>
    ''' Makes the "new" subfolder now, because the new file is created inside it and one test
    ''' deletes this folder.
    ''' </summary>
    Private ReadOnly [New] As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Dir, "new")).FullName, "new.mdb")

    ''' <summary>
    ''' Adds the custom columns Shoe and Cost and gives them labels, then puts one record in each
    ''' table, so every view has exactly one row; dates are stored as julianday numbers.
    ''' </summary>
    Private Const Tm3Rows As String =
        "ALTER TABLE tblEmployee ADD COLUMN Shoe TEXT(255); ALTER TABLE tblTraining ADD COLUMN Cost DOUBLE;" &
        "INSERT INTO tblFields(ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (0,'Shoe',3,'Shoe size',0),(1,'Cost',3,'Cost',3);" &
        "INSERT INTO tblEmployee(EmployeeName,Shoe) VALUES ('Ann','42'); INSERT INTO tblTraining(TrainingName,ExpiresInDays,Cost) VALUES ('Forklift',365,12.5);" &
        "INSERT INTO tblRole(RoleName) VALUES ('Driver'); INSERT INTO tblEmployeeRole VALUES (1,1); INSERT INTO tblRoleTraining VALUES (1,1);" &
        "INSERT INTO tblEmployeeTraining(EmployeeID,TrainingID,DateQualified,ExpirationDate) VALUES (1,1,julianday('2024-01-10'),julianday('2099-01-10'));" &
        "INSERT INTO tblTrainingEvent(TrainingID,TrainingEventName,TrainingEventDate) VALUES (1,'Spring',julianday('2030-04-01'));"

    ''' <summary>
    ''' The TM2 schema and rows; the Nobody qualification names an employee who is not in Employees.
    ''' </summary>
    Private Const Tm2 As String =
        "CREATE TABLE Training (Training TEXT, Description MEMO, ExpirationDays INT, User1 TEXT, User2 TEXT, User3 TEXT, User4 TEXT);" &
        "CREATE TABLE Employees (EmployeeName TEXT, EmployeeNotes MEMO, Department TEXT, [Job Title] TEXT, User3 TEXT, User4 TEXT);" &
        "CREATE TABLE EmployeeTraining (EmployeeName TEXT, Training TEXT, DateQualified DATETIME, ExpirationDate DATETIME, EmployeeTrainingNotes MEMO, RequiredForDuty YESNO);" &
        "CREATE TABLE Keywords (Type INT, Keyword TEXT);" &
        "INSERT INTO Training VALUES ('Forklift','Yard',365,'Ops',NULL,'T3',NULL); INSERT INTO Employees VALUES ('Ann',NULL,'Stores','Driver','Badge 7',NULL);" &
        "INSERT INTO EmployeeTraining VALUES ('Ann','Forklift',julianday('2024-01-10'),julianday('2099-01-10'),'ok',-1),('Nobody','Forklift',NULL,NULL,NULL,0);" &
        "INSERT INTO Keywords VALUES (0,'Stores'),(0,'Office'),(1,'Driver'),(2,'Ops');"
    ''' <summary>
    ''' Kept apart from Tm2 so that a test can leave the Configuration table out.
    ''' </summary>
    Private Const Tm2Config As String =
        "CREATE TABLE Configuration (TrainingUser1 TEXT, TrainingUser2 TEXT, TrainingUser3 TEXT, TrainingUser4 TEXT, EmployeeUser1 TEXT, EmployeeUser2 TEXT, EmployeeUser3 TEXT, EmployeeUser4 TEXT);" &
        "INSERT INTO Configuration VALUES ('Area',NULL,'Code',NULL,'Dept','Job title','Badge',NULL);"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program is disposed before the folder is deleted, so nothing it holds in Dir is
        ' still in use.
        P.Dispose()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub

    ''' <summary>The rows of a query on a file, through the program's own DataHelper: values joined by ":", rows by "|".</summary>
    Private Shared Function Rows(file As String, sql As String) As String
        ' Fails with the path as the message when the file is missing, which is clearer than a
        ' connection error from the query below.
        Assert.True(IO.File.Exists(file), file)
        ' Reads through the program's own ConnectionInfo and DataHelper, so the test reads the
        ' file the same way the program does.
        Dim t = New DataHelper(New ConnectionInfo(file).ConnectionString).ExecuteDatatable(sql)
        ' Dates are cut to yyyy-MM-dd so that a comparison ignores the time part and the culture;
        ' DBNull prints as empty, which is why an undated qualification reads "2:1:::".
        Return String.Join("|", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), v.ToString())))))
    End Function

    ''' <summary>Works the upgrade dialog as a user: browses the original (unless given) and the new file, runs beforeUpgrade, then Upgrade;
    ''' closes it if it stays open. Steps: Upgrade enabled at first, after the original, after both; dialog still open.</summary>
    Private Function Dialog(browseOriginal As Boolean, steps As List(Of Boolean), Optional beforeUpgrade As Action = Nothing) As Action(Of Form)
        ' The handler runs once the upgrade dialog is shown, and it records the Upgrade button's
        ' state after each step, so a test can check when the button becomes enabled.
        Return Sub(f)
                   Dim u = CType(f, frmUpgrade)
                   steps.Add(u.btnOK.Enabled)
                   ' Skipped when the program has already put the original's name into the dialog,
                   ' as happens after opening an old file and accepting 000442.
                   If browseOriginal Then u.btnBrowseOldDatabase.PerformClick()
                   steps.Add(u.btnOK.Enabled)
                   u.btnBrowseNewDatabase.PerformClick()
                   steps.Add(u.btnOK.Enabled)
                   ' Runs after both names are chosen and just before Upgrade, so a test can break
                   ' the destination at the last moment.
                   beforeUpgrade?.Invoke()
                   u.btnOK.PerformClick()
                   steps.Add(u.Visible)
                   ' A dialog that stays open after an error has to be closed here, or the menu
                   ' click would not return.
                   If u.Visible Then u.Close()
               End Sub
    End Function

    Private Function Click(item As ToolStripItem, ParamArray answers() As Object) As List(Of String)
        Return Modal.Answer(AddressOf item.PerformClick, answers)
    End Function

    ''' <summary>Starts the program and upgrades Old into New with Tools > Upgrade Old Database; message boxes get OK.</summary>
    Private Function ToolsUpgrade(steps As List(Of Boolean), Optional beforeUpgrade As Action = Nothing) As List(Of String)
        P.Start()
        ' The answers follow the program's prompts in order: the dialog handler, the original's
        ' name, the new file's name, then OK for up to four message boxes; the tests read seen by
        ' the same order, so seen(3) is the first message after the dialog.
        Return Click(P.Main.mnuUpgradeDatabase, Dialog(True, steps, beforeUpgrade), Old, [New], DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
    End Function

    Private Function ViewCount(item As ToolStripItem) As Integer
        ' Opens the view through its menu item, then counts the rows bound to it.
        Click(item)
        Return P.View.ViewBindingSource.Count
    End Function

    Private Sub MakeTm3()
        ' Starts from the program's empty TM3 template, so the source has the exact schema the
        ' upgrade expects.
        File.Copy(Path.Combine(MainProgram.Bin, "new_TrainingManagerMDB"), Old)
        ' Runs the statements on the copied file to add the custom columns and the sample rows.
        MainProgram.Sqlite(Old, Tm3Rows)
    End Sub

    ''' <summary>
    ''' The five views are employees, training, roles, training events and status; one row in each
    ''' shows that all the tables were copied.
    ''' </summary>
    <Fact>
    Public Sub Tm3_ToolsUpgrade_CopiesAllAndOpensInFiveViews()
        MakeTm3()
        Dim before = File.ReadAllBytes(Old), steps As New List(Of Boolean)
        Dim seen = ToolsUpgrade(steps)

        Assert.Contains(String.Format(Text("000408"), vbCrLf), seen(3))
        Assert.Equal({False, False, True, False}, steps)
        ' The upgrade must leave the original byte for byte unchanged.
        Assert.Equal(before, File.ReadAllBytes(Old))
        ' After upgrading, the program has switched to the new file.
        Assert.Equal([New], P.S.DatabasePath)
        Assert.Equal(1, ViewCount(P.Main.mnuViewEmployees))
        ' InActive comes out False for Ann, and Shoe keeps its value and stays visible as a custom
        ' column.
        Assert.Equal("Ann:42:False", String.Join(":", {"EmployeeName", "Shoe", "InActive"}.Select(Function(c) P.Record(c))))
        Assert.True(P.View.GetGridView().Columns("Shoe").Visible)
        Assert.Equal(1, ViewCount(P.Main.mnuViewTraining))
        Assert.Equal(12.5, P.Record("Cost"))
        Assert.Equal(1, ViewCount(P.Main.mnuViewRoles))
        Assert.Equal(1, ViewCount(P.Main.mnuViewTrainingEvent))
        Assert.Equal(1, ViewCount(P.Main.mnuViewStatus))
        ' The role links, employee 1 to role 1 and role 1 to training 1, are copied with their
        ' IDs.
        Assert.Equal("1:1|1:1", Rows([New], "SELECT * FROM tblEmployeeRole UNION ALL SELECT * FROM tblRoleTraining"))
    End Sub

    <Fact>
    Public Sub Tm2_OpenAndAccept000442_CopiesRecordsKeywordsAndExtraFields()
        MainProgram.Sqlite(Old, Tm2 & Tm2Config)
        Dim steps As New List(Of Boolean)
        P.Start()
        ' The answers are the old file for the open box, Yes to 000442, the dialog with the
        ' original already filled, the new name, then OK.
        Dim seen = Click(P.Main.mnuOpenDatabase, Old, DialogResult.Yes, Dialog(False, steps), [New], DialogResult.OK)

        Assert.Contains(String.Format(Text("000442"), Old, vbNewLine), seen(1))
        Assert.Contains(String.Format(Text("000408"), vbCrLf), seen(4))
        Assert.Equal({False, False, True, False}, steps)
        ' The upgrade writes to the chosen name itself and leaves no "Copy of" file beside it.
        Assert.False(File.Exists(Path.Combine(Dir, "new", "Copy of new.mdb")))
        Assert.Equal(1, ViewCount(P.Main.mnuViewEmployees))
        ' TM2 Employees.User3 lands in User31, and its label Badge comes from the Configuration
        ' column EmployeeUser3.
        Assert.Equal("Ann:Stores:Driver:Badge 7", String.Join(":", {"EmployeeName", "Department", "JobTitle", "User31"}.Select(Function(c) P.Record(c))))
        Assert.Equal(1, ViewCount(P.Main.mnuViewTraining))
        Assert.Equal("Forklift:Yard:365:Ops:T3", String.Join(":", {"TrainingName", "TrainingNotes", "ExpiresInDays", "User1", "User3"}.Select(Function(c) P.Record(c))))
        Assert.Equal(1, ViewCount(P.Main.mnuViewStatus))
        ' Keyword Type 0, 1 and 2 become option lists for Department, JobTitle and User1, with
        ' FieldType 2; OptionValue DESC puts Stores before Office.
        Assert.Equal("Department:Dept:2:Stores|Department:Dept:2:Office|JobTitle:Job title:2:Driver|User1:Area:2:Ops",
                     Rows([New], "SELECT ColumnName, FieldLabel, FieldType, OptionValue FROM tblFields f INNER JOIN tblFieldOptionValues o ON f.FieldID = o.FieldID ORDER BY f.ViewID, f.ColumnName, OptionValue DESC"))
        ' Fields with no label in Configuration still get a tblFields row, with an empty label.
        Assert.Equal("0:User31:Badge:0|0:User41::0|1:User2::2|1:User3:Code:0|1:User4::0",
                     Rows([New], "SELECT ViewID, ColumnName, FieldLabel, FieldType FROM tblFields WHERE ColumnName IN ('User2','User3','User4','User31','User41') ORDER BY ViewID, ColumnName"))
    End Sub

    <Fact>
    Public Sub Checks_UpgradeWaitsForBothNames_CurrentSourceGives463()
        Dim steps As New List(Of Boolean)
        P.Start()
        ' The database the program already has open is given as the original.
        Dim seen = Click(P.Main.mnuUpgradeDatabase, Dialog(True, steps), P.Db, [New], DialogResult.OK)

        ' The last step is True because the dialog stays open after 000463, and the four prompts
        ' mean nothing more was asked.
        Assert.Equal({False, False, True, True}, steps)
        Assert.Contains(Text("000463"), seen(3))
        Assert.Equal(4, seen.Count)
    End Sub

    <Fact>
    Public Sub Checks_UnreadableTm2ConfigurationGives454_DialogStaysOpen()
        ' Leaving out the Configuration table is what makes the TM2 source unreadable.
        MainProgram.Sqlite(Old, Tm2)
        Dim steps As New List(Of Boolean)
        Dim seen = ToolsUpgrade(steps)

        Assert.Contains(Text("000454"), seen(3))
        ' 000483 must not appear, so the upgrade stopped at the 000454 error.
        Assert.DoesNotContain(seen, Function(s) s.Contains(Text("000483")))
        Assert.Equal({False, False, True, True}, steps)
    End Sub

    ' CreateDB.CreateDatabase throws rather than return False, so its error is shown in place of 000407.
    <Fact>
    Public Sub Checks_FailedCreationIsShown_DialogStaysOpen()
        MainProgram.Sqlite(Old, Tm2 & Tm2Config)
        Dim steps As New List(Of Boolean)
        ' Deleting the new file's folder just before Upgrade makes creating the database fail.
        Dim seen = ToolsUpgrade(steps, Sub() Directory.Delete(Path.GetDirectoryName([New])))

        Assert.Contains("Could not find", seen(3))
        Assert.DoesNotContain(seen, Function(s) s.Contains(Text("000483")))
        Assert.Equal({False, False, True, True}, steps)
    End Sub

    <Fact>
    Public Sub Tm3_BuiltInLayoutIsTheTemplates_CustomColumnsAppendedToTheirViewAndHiddenInStatus()
        MakeTm3()
        ToolsUpgrade(New List(Of Boolean))
        ' The columns the upgrade adds are left out, and Visible <> 0 turns both files' booleans
        ' into one form.
        Const Layout As String = "SELECT ViewID, ColumnName, DisplayIndex, Width, Visible <> 0, DefaultDisplayIndex FROM tblColumns WHERE ColumnName NOT IN ('InActive','Shoe','Cost') ORDER BY ViewID, ColumnName"

        Assert.Equal(Rows(MainProgram.Template, Layout), Rows([New], Layout))
        ' In ID order, each added column is appended visible in its own view and hidden in view 4,
        ' the status view.
        Assert.Equal("0:InActive:1|4:InActive:0|0:Shoe:1|4:Shoe:0|1:Cost:1|4:Cost:0", Rows([New], "SELECT ViewID, ColumnName, Visible <> 0 FROM tblColumns WHERE ColumnName IN ('InActive','Shoe','Cost') ORDER BY ID"))
        Assert.Equal("0:InActive:Inactive:5", Rows([New], "SELECT ViewID, ColumnName, FieldLabel, FieldType FROM tblFields WHERE ColumnName = 'InActive'"))
    End Sub

    <Fact>
    Public Sub Tm2_QualificationsMatchNamesIgnoringCase_DatesKept_NoDateNoHistory_UnknownNamesDropped()
        ' Bob's qualification is written as BOB and forklift, so it only matches if names are
        ' compared ignoring case; it has no dates.
        MainProgram.Sqlite(Old, Tm2 & Tm2Config & "INSERT INTO Employees(EmployeeName) VALUES ('Bob'); INSERT INTO EmployeeTraining(EmployeeName,Training) VALUES ('BOB','forklift');")
        ToolsUpgrade(New List(Of Boolean))

        ' Ann keeps her dates and her note; Bob's row has empty dates; the Nobody row, whose name
        ' is not in Employees, is dropped.
        Assert.Equal("1:1:2024-01-10:2099-01-10:ok|2:1:::", Rows([New], "SELECT * FROM tblEmployeeTraining ORDER BY EmployeeID"))
        ' Only the dated qualification makes a history row, which carries the training name.
        Assert.Equal("1:1:Forklift:2099-01-10:2024-01-10:ok", Rows([New], "SELECT EmployeeID, TrainingID, TrainingName, ExpirationDate, DateQualified, EmployeeTrainingNotes FROM tblEmployeeTrainingHistory"))
    End Sub

End Class
