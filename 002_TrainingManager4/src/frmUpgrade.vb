''' <summary>
''' Converts an older Training Manager Access database into a new .mdb file in the current format.
''' On success it saves the new path to My.Settings.DatabasePath and closes with DialogResult.OK.
''' btnOK_Click hands the chosen source and destination to the Integer overload of UpgradeDatabase,
''' which detects the source version. For TM2 it first runs the DbVersionType overload to copy the
''' data into a temporary file; both TM2 and TM3 then go through CreateDB.UpgradeTM3To4 and
''' UpgradeTM3To4DB. The DbVersionType overload fills a fresh database in a fixed order, because
''' later steps look up columns and IDs made by earlier ones. Long steps report through SetStatus
''' and SetProgress, and failures show a message box and return an empty path.
''' </summary>
Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

    ''' <summary>
    ''' Path of the database produced by the last successful upgrade; it stays empty when
    ''' UpgradeDatabase fails, and btnOK_Click uses that emptiness to decide whether to close.
    ''' </summary>
    Dim _upgradedDatabaseFile As String

#End Region

#Region "Properties"
    Public ReadOnly Property UpgradedDatabaseFile() As String
        Get
            Return _upgradedDatabaseFile
        End Get
    End Property
#End Region

#Region "Helper Procedures"

    ''' <summary>
    ''' Turns Nothing into an empty string so the label is hidden rather than showing a blank. It
    ''' calls Application.DoEvents so the label repaints while the upgrade runs synchronously on the
    ''' UI thread. Because DoEvents also processes pending clicks, btnOK_Click disables both buttons
    ''' before starting the upgrade.
    ''' </summary>
    Private Sub SetStatus(ByVal message As String)
        If String.IsNullOrEmpty(message) Then message = String.Empty
        Me.lblMessage.Visible = Not String.IsNullOrEmpty(message)
        Me.lblMessage.Text = message
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sets Maximum before Value so a value up to the new maximum is accepted; ProgressBar rejects
    ''' a Value above its current Maximum. The bar is visible only for a positive value, so
    ''' SetProgress(0, 100) hides and resets it. For example, row 3 of 10 gives Maximum 10 and Value
    ''' 3.
    ''' </summary>
    Private Sub SetProgress(ByVal value As Integer, ByVal max As Integer)
        Me.ProgressBar1.Visible = (value > 0)
        If Me.ProgressBar1.Maximum <> max Then
            Me.ProgressBar1.Maximum = max
        End If
        Me.ProgressBar1.Value = value
    End Sub

#End Region

#Region "Button Event Handlers"
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK is enabled only when both path boxes are non-empty. Each "select database" prompt is
    ''' hidden once its box has text, and nothing here shows the prompts again.
    ''' </summary>
    Private Sub EnableControls()
        Me.btnOK.Enabled = Not (String.IsNullOrEmpty(txtNewDatabase.Text) OrElse String.IsNullOrEmpty(txtOriginalDatabase.Text))
        If Not String.IsNullOrEmpty(txtOriginalDatabase.Text) Then Me.lblSelectDB1.Visible = False
        If Not String.IsNullOrEmpty(txtNewDatabase.Text) Then Me.lblSelectDB2.Visible = False
    End Sub

    ''' <summary>
    ''' Both buttons are disabled first because SetStatus pumps messages during the upgrade. The
    ''' failure paths in UpgradeDatabase that detect the version or run the copy re-enable Cancel
    ''' themselves.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.btnCancel.Enabled = False
        Me.btnOK.Enabled = False

        ' The application's major version is an Integer, so this call binds to the Integer
        ' overload of UpgradeDatabase rather than the DbVersionType one.
        Me._upgradedDatabaseFile = UpgradeDatabase(txtOriginalDatabase.Text, txtNewDatabase.Text, My.Application.Info.Version.Major)

        ' On failure the dialog stays open and the saved path is kept.
        If Not String.IsNullOrEmpty(Me._upgradedDatabaseFile) Then
            ' Persisting the path here makes the upgraded file the database used from now on; the
            ' caller can also read it through UpgradedDatabaseFile after DialogResult.OK.
            My.Settings.DatabasePath = Me._upgradedDatabaseFile
            My.Settings.Save()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the source .mdb with an OpenFileDialog. The chosen path goes into
    ''' txtOriginalDatabase only when the dialog returns OK, so cancelling leaves the previous value
    ''' in place.
    ''' </summary>
    Private Sub btnBrowseOldDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseOldDatabase.Click
        Dim OldFileName As String = Nothing

        Using ofd As New OpenFileDialog()
            With ofd
                .Title = Language.GetSingleTonInstance.GetDisplayText("000403")
                .Filter = "Microsoft Access File(*.mdb)| *.mdb"
            End With

            If ofd.ShowDialog() = DialogResult.OK Then
                OldFileName = ofd.FileName
            End If
        End Using
        ' OldFileName stays Nothing when the dialog is cancelled, so the text box and prompt label
        ' are touched only for a real selection; EnableControls runs either way to refresh the OK
        ' button.
        If Not String.IsNullOrEmpty(OldFileName) Then
            Dim _newConnectionInfo As New ConnectionInfo(OldFileName)
            txtOriginalDatabase.Text = OldFileName
            lblSelectDB1.Visible = False
        End If

        EnableControls()

    End Sub

    ''' <summary>
    ''' A SaveFileDialog is used because the destination is a new file that UpgradeDatabase will
    ''' create; the path is accepted only when the dialog returns OK.
    ''' </summary>
    Private Sub btnBrowseNewDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseNewDatabase.Click
        Using sfd As New SaveFileDialog
            With sfd
                .Title = Language.GetSingleTonInstance.GetDisplayText("000405")
                .Filter = "Microsoft Access File(*.mdb)| *.mdb"
            End With
            If sfd.ShowDialog() = DialogResult.OK Then
                Me.txtNewDatabase.Text = sfd.FileName
                lblSelectDB2.Visible = False
            End If
        End Using

        EnableControls()

    End Sub

    ''' <summary>
    ''' EnableControls runs first, so OK starts disabled while both path boxes are empty.
    ''' LoadLanguage then fills every caption from the language resource.
    ''' </summary>
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnableControls()
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Every caption comes from Language display-text keys. lblMessage gets a default text here,
    ''' but SetStatus replaces and hides it during an upgrade.
    ''' </summary>
    Private Sub LoadLanguage()
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000396") 'Upgrade Database
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance.GetDisplayText("000397") 'Upgrade a Training Manager 2 or 3 database to the new required format.
        Me.Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000398") 'Original Database:
        lblSelectDB1.Text = Language.GetSingleTonInstance.GetDisplayText("000399") 'Please select database --->
        Me.Label2.Text = Language.GetSingleTonInstance.GetDisplayText("000400") 'New Database:
        lblSelectDB2.Text = Language.GetSingleTonInstance.GetDisplayText("000399") 'Please select database --->
        lblMessage.Text = Language.GetSingleTonInstance.GetDisplayText("000401") 'Configuring New Database... Please Wait....
        btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000402") 'Upgrade
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075") 'Cancel
    End Sub
#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Returns the new file path on success and an empty string on any failure. btnOK_Click treats
    ''' the empty string as the signal to keep the dialog open.
    ''' </summary>
    Private Function UpgradeDatabase(ByVal oldFileName As String, ByVal newFileName As String, ByVal version As Integer) As String
        If String.IsNullOrEmpty(oldFileName) OrElse String.IsNullOrEmpty(newFileName) Then
            Return String.Empty
        End If

        Try
            Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000406"))
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.SetStatus(String.Empty)
            Return String.Empty
        End Try

        ' Clears the status message set just above, so the label is hidden again before the
        ' version check.
        Me.SetStatus(Nothing)

        Try

            Dim oldConnectionInfo As New ConnectionInfo(oldFileName)
            'make sure about the location of the new database
            Dim newConnectionInfo As New ConnectionInfo(newFileName)
            ' Only TM2 and TM3 run a branch below. None, when detection failed, returns an empty
            ' string; any other version ends in the Catch below.
            Dim trainingManagerVersion As Utilities.DbVersionType = Me.GetTrainingManagerVersion(oldConnectionInfo)
            ' GetTrainingManagerVersion returns None only when its detection threw, and it has
            ' already shown that error; Cancel is re-enabled so the user can leave the dialog.
            If trainingManagerVersion = Utilities.DbVersionType.None Then
                btnCancel.Enabled = True
                Return String.Empty
            End If


            '
            '   Upgrade the selected DB for later uses
            '

            If trainingManagerVersion = Utilities.DbVersionType.TM2 Then
                ' The intermediate TM2 copy sits next to the destination with "Copy of " prefixed.
                ' For example, a destination of C:\Data\TM4.mdb gives C:\Data\\Copy of TM4.mdb.
                Dim tmpFileName As String = System.IO.Path.GetDirectoryName(newFileName) & "\\" & "Copy of " & System.IO.Path.GetFileName(newFileName)
                ' Passing the enum binds to the DbVersionType overload, which creates the
                ' temporary database and copies TM2 training, employees, keywords and employee
                ' training into it.
                Dim TM2UpgradedCopy As String = Me.UpgradeDatabase(oldFileName, tmpFileName, trainingManagerVersion)
                If String.IsNullOrEmpty(TM2UpgradedCopy) Then
                    btnCancel.Enabled = True
                    Return String.Empty
                End If
                ' From here the temporary copy, not the TM2 file, acts as the source for the
                ' TM3-to-TM4 steps.
                oldConnectionInfo = New ConnectionInfo(TM2UpgradedCopy)
                newConnectionInfo = New ConnectionInfo(newFileName)

                'CreateDb for TM4 e.g. WebService table will not be existed in TM2 DB, comparison between TM2 and TM4 will be failed.
                CreateDB.UpgradeTM3To4(tmpFileName, newFileName)
                UpgradeTM3To4DB(oldConnectionInfo, newConnectionInfo)
                ' The temporary copy is deleted only after both upgrade steps return; an exception
                ' before this line leaves it on disk.
                System.IO.File.Delete(tmpFileName)
            ElseIf trainingManagerVersion = Utilities.DbVersionType.TM3 Then
                CreateDB.UpgradeTM3To4(oldFileName, newFileName)
                UpgradeTM3To4DB(oldConnectionInfo, newConnectionInfo)
            Else
                Throw New Exception(Language.GetSingleTonInstance.GetDisplayText("000397"))
            End If

            ' The localized success text is formatted with vbCrLf as its {0} argument, so the
            ' message can hold a line break.
            MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000408"), vbCrLf), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000409"))

            Return newFileName
        Catch ex As Exception
            ' Any failure hides the progress bar and the status label and re-enables Cancel before
            ' showing the exception text.
            Me.SetProgress(0, 100)
            Me.SetStatus(Nothing)
            btnCancel.Enabled = True
            MsgBox(ex.Message)
            Return String.Empty
        End Try
    End Function

    Private Sub CreateMissingTables(ByVal newConnectionInfo As ConnectionInfo, ByVal viewType As ViewDataBase.ViewTypes)
        Dim oldConnectionInfo As New ConnectionInfo(System.IO.Path.Combine(Application.StartupPath, Language.GetSingleTonInstance.CurrentResourceLanguage, Language.GetSingleTonInstance.GetDisplayText("000373")))

        '
        '   A DB which was created using TM4 (Training Manager 4).
        '   we need to compare TM3 DbFields table and TM4 tblColumns table and insert the proper
        '   column into TM4 (with the approbriated visibility)
        '

        Dim oldDB As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim permittedColumns As DataSet = oldDB.ExecuteDataset("Select * from tblColumns")

        Dim cust As New Customization(newConnectionInfo.ConnectionString)
        Dim ColumnName As String

        Dim dbHelper As New DataHelper(newConnectionInfo.ConnectionString)
        Dim createSQL2 As New System.Text.StringBuilder

        'create tblColumns table on the new DB
        createSQL2.AppendLine("CREATE TABLE tblColumns")
        createSQL2.AppendLine("(")
        createSQL2.AppendLine("ID COUNTER,")
        createSQL2.AppendLine("ViewID int,")
        createSQL2.AppendLine("ColumnName Text(255),")
        createSQL2.AppendLine("DisplayIndex int,")
        createSQL2.AppendLine("Width int,")
        createSQL2.AppendLine("Visible YesNo,")
        createSQL2.AppendLine("DefaultDisplayIndex Int")
        createSQL2.AppendLine(")")

        dbHelper.ExecuteNonQuery(createSQL2.ToString)

        For Each dr As DataRow In permittedColumns.Tables(0).Rows
            ColumnName = dr("ColumnName").ToString()

            If Not ColumnName.Equals("InActive") Then
                ' Each value is cast to Integer or Boolean and then stored in a String for
                ' concatenation. A ViewId of 1 becomes "1", and a Visible of True becomes "True".
                Dim firstColumnName As String = CType(dr("ViewId"), Integer)
                Dim DisplayIndex As String = CType(dr("DisplayIndex"), Integer)
                Dim Width As String = CType(dr("Width"), Integer)
                Dim Visible As String = CType(dr("Visible"), Boolean)
                Dim DefaultDisplayIndex As String = CType(dr("DefaultDisplayIndex"), Integer)

                Dim createSql As New System.Text.StringBuilder
                createSql.AppendLine("INSERT INTO tblColumns")
                createSql.AppendLine("(")
                createSql.AppendLine("ViewId,")
                createSql.AppendLine("ColumnName,")
                createSql.AppendLine("DisplayIndex,")
                createSql.AppendLine("Width,")
                createSql.AppendLine("Visible,")
                createSql.AppendLine("DefaultDisplayIndex")
                createSql.AppendLine(")")
                createSql.AppendLine("Values")
                createSql.AppendLine("(")
                createSql.AppendLine(firstColumnName & ", ")
                ' The column name becomes a double-quoted Jet string literal with embedded quotes
                ' doubled, so a name My"Col is written as "My""Col".
                createSql.AppendLine("""" & ColumnName.Replace("""", """""") & """, ")
                createSql.AppendLine(DisplayIndex & ", ")
                createSql.AppendLine(Width & ", ")
                ' Visible holds "True" or "False"; CBool turns it back into a Boolean, and it is
                ' written as 1 or 0.
                createSql.AppendLine(If(CBool(Visible), "1", "0") & ", ")
                createSql.AppendLine(DefaultDisplayIndex)
                createSql.AppendLine(")")
                dbHelper.ExecuteNonQuery(createSql.ToString)

            End If

        Next
    End Sub


    ''' <summary>
    ''' Probes tblColumns in the new database. The Catch runs either when that query fails or
    ''' through the deliberate Throw after it. Only an exception whose message starts with Jet's
    ''' missing-table text leads to creating tblColumns, adding the InActive custom field and
    ''' importing the custom columns; any other exception is rethrown to UpgradeDatabase.
    ''' </summary>
    Private Sub UpgradeTM3To4DB(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo)
        'create missing tables models first.
        Dim dbHelper As New DataHelper(newConnectionInfo.ConnectionString)

        Dim cust As Customization

        Dim columnName As String
        Try
            '   Perform a smaple query on TM3 structure
            Dim permittedColumns As DataSet = dbHelper.ExecuteDataset("Select * from tblColumns")
            '   Force the Catch block to execute.
            Throw New Exception(Language.GetSingleTonInstance.GetDisplayText("000463"))
        Catch ex As Exception
            '   Need to check if the underlying TM3 tblColumns table doesn't exist!
            If (ex.Message.StartsWith("The Microsoft Jet database engine cannot find the input table or query ")) Then
                ' Create and Populate tblColumns table in TM4
                CreateMissingTables(newConnectionInfo, ViewDataBase.ViewTypes.Employee)
                cust = New Customization(newConnectionInfo.ConnectionString)

                ' Upgrade TM3 and TM4 InActive
                columnName = "InActive"
                ' Reads the InActive field's ID from tblFields in the new database; it is used
                ' only by the UPDATE inside the following branch.
                Dim fieldId As Integer = CInt(dbHelper.ExecuteScalar("SELECT FieldId FROM tblFields WHERE ColumnName = 'InActive'"))
                If Not columnName.Equals("InActive") Then
                    Me.RenameTableColumn(newConnectionInfo, "tblEmployee", "InActive", columnName)
                    dbHelper.ExecuteNonQuery(String.Format("UPDATE tblFields set ColumnName = '{0}' WHERE FieldId = {1}", columnName, fieldId))
                End If
                ' Registers InActive as a YesNo custom field on the Employee view with the label
                ' "Inactive".
                cust.AddCustomFieldForDBUpgrade(ViewDataBase.ViewTypes.Employee, columnName, "Inactive", Customization.FieldType.YesNo)

                '   Import Other DB tables and custom columns with TM3 to TM4 DB structure
                Me.ImportAllCustomColumnsFromTM3to4DB(oldConnectionInfo, newConnectionInfo)
            Else
                Throw ex
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Renames one column in place through an ADOX catalog bound to an open ADODB connection;
    ''' assigning Column.Name changes the column in the Jet table. The connection is closed at the
    ''' end, after the rename.
    ''' </summary>
    Private Sub RenameTableColumn(ByVal newConnectionInfo As ConnectionInfo, ByVal tblName As String, ByVal colNameToRename As String, ByVal colNameToBeRename As String)
        Dim _conn As ADODB.Connection
        Dim _cat As ADOX.Catalog
        Dim _oTable As ADOX.Table


        _cat = New ADOX.Catalog
        _conn = New ADODB.Connection
        _conn.ConnectionString = newConnectionInfo.ConnectionString
        _conn.Open()

        With _cat
            .ActiveConnection = _conn
            _oTable = New ADOX.Table
            _oTable = .Tables.Item(tblName)
            _oTable.Columns.Item(colNameToRename).Name = colNameToBeRename
        End With

        _cat = Nothing
        _conn.Close()
        _conn = Nothing

    End Sub
    ''' <summary>
    ''' Imports each view's custom columns from the old tblFields, in the order Employee, Training,
    ''' Role, then TrainingEvent. Each view excludes its own built-in columns, listed as
    ''' double-quoted literals for the NOT IN clause. For Role the clause reads NOT IN ("RoleID",
    ''' "RoleName", "RoleComments"). The status text shows the enum's name, for example "Creating
    ''' Role Custom Columns....".
    ''' </summary>
    Private Sub ImportAllCustomColumnsFromTM3to4DB(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo)
        Dim columnToAvoid As String = String.Empty
        Dim rowsToAvoid As String = String.Empty
        Dim sqlCustomFields As String = String.Empty
        Dim viewType As ViewDataBase.ViewTypes

        'Employee View
        columnToAvoid = """" & "EmployeeID" & """" & ", " & """" & "EmployeeName" & """" & ", " & """" & "EmployeeEmail" & """" & ", " & """" & "EmployeeNotes" & """" & ", " & """" & "InActive" & """"
        sqlCustomFields = String.Format("SELECT tblFields.* FROM tblFields WHERE  ViewId = {0} AND ColumnName not in ({1})", CInt(ViewDataBase.ViewTypes.Employee), columnToAvoid)
        viewType = ViewDataBase.ViewTypes.Employee
        Me.SetStatus(String.Format("Creating {0} Custom Columns....", ViewDataBase.ViewTypes.Employee))
        Me.ImportCustomColumnsFromTM3to4DB(oldConnectionInfo, newConnectionInfo, sqlCustomFields, viewType)

        'Training View
        columnToAvoid = """" & "TrainingID" & """" & ", " & """" & "TrainingName" & """" & ", " & """" & "TrainingNotes" & """" & ", " & """" & "ExpiresInDays" & """" & ", " & """" & "Deleted" & """"
        sqlCustomFields = String.Format("SELECT tblFields.* FROM tblFields WHERE  ViewId = {0} AND ColumnName not in ({1})", CInt(ViewDataBase.ViewTypes.Training), columnToAvoid)
        viewType = ViewDataBase.ViewTypes.Training
        Me.SetStatus(String.Format("Creating {0} Custom Columns....", ViewDataBase.ViewTypes.Training))
        Me.ImportCustomColumnsFromTM3to4DB(oldConnectionInfo, newConnectionInfo, sqlCustomFields, viewType)

        'Role View
        columnToAvoid = """" & "RoleID" & """" & ", " & """" & "RoleName" & """" & ", " & """" & "RoleComments" & """"
        sqlCustomFields = String.Format("SELECT tblFields.* FROM tblFields WHERE  ViewId = {0} AND ColumnName not in ({1})", CInt(ViewDataBase.ViewTypes.Role), columnToAvoid)
        viewType = ViewDataBase.ViewTypes.Role
        Me.SetStatus(String.Format("Creating {0} Custom Columns....", ViewDataBase.ViewTypes.Role))
        Me.ImportCustomColumnsFromTM3to4DB(oldConnectionInfo, newConnectionInfo, sqlCustomFields, viewType)

        'Training event View
        columnToAvoid = """" & "TrainingEventID" & """" & ", " & """" & "TrainingEventName" & """" & ", " & """" & "TrainingEventDate" & """" & ", " & """" & "TrainingEventLocation" & """" & ", " & """" & "TrainingEventNotes" & """" & ", " & """" & "TrainingEventActualDate" & """"
        sqlCustomFields = String.Format("SELECT tblFields.* FROM tblFields WHERE  ViewId = {0} AND ColumnName not in ({1})", CInt(ViewDataBase.ViewTypes.TrainingEvent), columnToAvoid)
        viewType = ViewDataBase.ViewTypes.TrainingEvent
        Me.SetStatus(String.Format("Creating {0} Custom Columns....", ViewDataBase.ViewTypes.TrainingEvent))
        Me.ImportCustomColumnsFromTM3to4DB(oldConnectionInfo, newConnectionInfo, sqlCustomFields, viewType)
    End Sub

    ''' <summary>
    ''' Handles one view's rows from the old tblFields. A column unknown to the new database is
    ''' added as a custom field with its old label and type. A column that exists but has no
    ''' tblColumns entry gets only CreateDataBaseColumn. A column known in both places is skipped.
    ''' </summary>
    Private Sub ImportCustomColumnsFromTM3to4DB(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal sqlQuery As String, ByVal viewType As ViewDataBase.ViewTypes)
        '   we need to map the correct views (think of duplicate names)
        Dim oldDbHelper As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim permittedColumns As DataSet = oldDbHelper.ExecuteDataset(sqlQuery)
        Dim cust As New Customization(newConnectionInfo.ConnectionString)

        Dim columnName, columnLabel As String
        Dim fldType As Customization.FieldType


        For Each dr As DataRow In permittedColumns.Tables(0).Rows
            columnName = dr("ColumnName").ToString()
            columnLabel = dr("FieldLabel").ToString()

            If Not cust.ColumnNameExists(columnName) Then
                ' FieldType is read as text and converted to Integer and then to the enum, so a
                ' value of "3" becomes field type 3. A non-numeric value throws, and
                ' UpgradeDatabase's Catch reports it.
                fldType = CType(dr("FieldType").ToString(), Integer)
                cust.AddCustomFieldForDBUpgrade(viewType, columnName, columnLabel, fldType)
            Else
                If Not cust.ColumnNameExists(columnName, "tblColumns") Then
                    fldType = CType(dr("FieldType").ToString(), Integer)
                    cust.CreateDataBaseColumn(viewType, columnName, fldType)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Tests for TM2 first and then TM3; a database that passes neither test is taken to be TM4. If
    ''' either test throws, the error is shown and None is returned, which UpgradeDatabase treats as
    ''' a failure.
    ''' </summary>
    Private Function GetTrainingManagerVersion(ByVal oldConnectionInfo As ConnectionInfo) As Utilities.DbVersionType
        Dim versionType As Utilities.DbVersionType = Utilities.DbVersionType.None
        Try
            If (CreateDB.IsTrainingManager2DB(oldConnectionInfo.ConnectionString)) Then
                versionType = Utilities.DbVersionType.TM2
            Else
                If (CreateDB.IsTrainingManager3DB(oldConnectionInfo.ConnectionString)) Then
                    versionType = Utilities.DbVersionType.TM3
                Else
                    '   if not the DB versions 2 or 3, assume that the DB is TM4
                    versionType = Utilities.DbVersionType.TM4
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        GetTrainingManagerVersion = versionType
    End Function

    ''' <summary>
    ''' Reports whether a table exists by selecting all its rows. It returns True if the query
    ''' succeeds and False only when Jet's missing-table message is seen; any other error is
    ''' rethrown.
    ''' </summary>
    Private Function DatabaseTableExists(ByVal dbConnectionInfo As ConnectionInfo, ByVal tblName As String) As Boolean
        Dim isExisted As Boolean = False
        Try
            '   Perform a sample query on TM3 structure
            Dim DatabaseSchema As New DataHelper(dbConnectionInfo.ConnectionString)
            Dim permittedColumns As DataSet = DatabaseSchema.ExecuteDataset("select * from " & tblName)
            isExisted = True

        Catch ex As Exception
            '   Need to check if the underlying table doesn't exist!
            If (ex.Message.StartsWith("The Microsoft Jet database engine cannot find the input table or query ")) Then
            Else
                Throw ex
            End If

        End Try
        DatabaseTableExists = isExisted
    End Function

    ''' <summary>
    ''' Builds a new database at newFileName and copies the old data into it. If
    ''' CreateDB.CreateDatabase returns False, the exception raised here is caught at once, shown,
    ''' and an empty string is returned. Returns newFileName on success.
    ''' </summary>
    Private Function UpgradeDatabase(ByVal oldFileName As String, ByVal newFileName As String, ByVal versionType As Utilities.DbVersionType) As String

        If String.IsNullOrEmpty(oldFileName) OrElse String.IsNullOrEmpty(newFileName) Then
            Return String.Empty
        End If

        Try
            Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000406"))

            If Not (CreateDB.CreateDatabase(newFileName, True)) Then Throw New Exception(Language.GetSingleTonInstance.GetDisplayText("000407"))
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.SetStatus(String.Empty)
            Return String.Empty
        End Try

        Me.SetStatus(Nothing)

        Try
            Dim newConnectionInfo As New ConnectionInfo(newFileName)
            Dim oldConnectionInfo As New ConnectionInfo(oldFileName)
            ' GetOldConfigRow returns Nothing when Configuration cannot be read. UpdateTraining
            ' then fails on the first configRow lookup, and the Catch below reports it.
            Dim configRow As DataRow = Me.GetOldConfigRow(oldConnectionInfo)

            ' The order matters. Training and Employees add the custom columns that UpdateKeywords
            ' looks up by name. EmployeeTraining resolves employees and trainings by name, so both
            ' tables must be filled before it runs.
            Me.UpdateTraining(oldConnectionInfo, newConnectionInfo, configRow, versionType)
            Me.UpdateEmployees(oldConnectionInfo, newConnectionInfo, configRow, versionType)
            Me.UpdateKeywords(oldConnectionInfo, newConnectionInfo, versionType)
            Me.UpdateEmployeeTraing(oldConnectionInfo, newConnectionInfo, versionType)

            Me.SetProgress(0, 100)
            Me.SetStatus(Nothing)

            Return newFileName
        Catch ex As Exception
            Me.SetProgress(0, 100)
            Me.SetStatus(Nothing)
            MsgBox(ex.Message)
            Return String.Empty
        End Try
    End Function


    ''' <summary>
    ''' Adds four custom columns to the Training view, labelled from the Configuration row's
    ''' TrainingUser1 to TrainingUser4 (the first two are combo boxes, the last two text). It then
    ''' copies every row of the old Training table, advancing the progress bar once per row.
    ''' </summary>
    Private Sub UpdateTraining(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal configRow As DataRow, ByVal versionType As Utilities.DbVersionType)

        Dim cust As New Customization(newConnectionInfo.ConnectionString)

        Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000452"))
        Me.AddCustomColumn(cust, "User1", configRow("TrainingUser1").ToString(), ViewDataBase.ViewTypes.Training, Customization.FieldType.ComboBox, versionType)
        Me.AddCustomColumn(cust, "User2", configRow("TrainingUser2").ToString(), ViewDataBase.ViewTypes.Training, Customization.FieldType.ComboBox, versionType)
        Me.AddCustomColumn(cust, "User3", configRow("TrainingUser3").ToString(), ViewDataBase.ViewTypes.Training, Customization.FieldType.Text, versionType)
        Me.AddCustomColumn(cust, "User4", configRow("TrainingUser4").ToString(), ViewDataBase.ViewTypes.Training, Customization.FieldType.Text, versionType)

        Dim oldDataHelper As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim oldSql As String = String.Format("SELECT * from Training")
        Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000447"))
        Dim oldData As DataTable = oldDataHelper.ExecuteDatatable(oldSql)

        Dim newDataHelper As New DataHelper(newConnectionInfo.ConnectionString)
        Dim idx As Integer = 0

        For Each td As DataRow In oldData.Rows
            idx += 1
            Me.SetProgress(idx, oldData.Rows.Count)
            Me.SetStatus(String.Format(Language.GetSingleTonInstance.GetDisplayText("000448"), idx, oldData.Rows.Count))
            Me.InsertTrainingRecord(td, newDataHelper)
        Next
    End Sub

    ''' <summary>
    ''' The OLE DB provider binds ? placeholders by position, not by name, so the parameters must be
    ''' added in the same order as the INSERT's column list. Old column Training maps to
    ''' TrainingName and Description to TrainingNotes.
    ''' </summary>
    Private Function InsertTrainingRecord(ByVal oldTrainingRow As DataRow, ByVal newDBDataHelper As DataHelper) As Integer
        Dim sql As String = "INSERT INTO tblTraining (TrainingName,TrainingNotes,ExpiresInDays,User1,User2,User3,User4) Values (?,?,?,?,?,?,?)"

        Dim parameters As New List(Of System.Data.OleDb.OleDbParameter)
        parameters.Add(DataHelper.GetParameter("TrainingName", oldTrainingRow("Training").ToString, False))
        parameters.Add(DataHelper.GetParameter("TrainingNotes", oldTrainingRow("Description").ToString, True))

        ' A null ExpirationDays is stored as 0.
        If Convert.IsDBNull(oldTrainingRow("ExpirationDays")) Then
            parameters.Add(DataHelper.GetParameter("ExpiresInDays", 0, True))
        Else
            parameters.Add(DataHelper.GetParameter("ExpiresInDays", CInt(oldTrainingRow("ExpirationDays"))))
        End If

        parameters.Add(DataHelper.GetParameter("User1", oldTrainingRow("User1").ToString, True))
        parameters.Add(DataHelper.GetParameter("User2", oldTrainingRow("User2").ToString, True))
        parameters.Add(DataHelper.GetParameter("User3", oldTrainingRow("User3").ToString, True))
        parameters.Add(DataHelper.GetParameter("User4", oldTrainingRow("User4").ToString, True))

        Return newDBDataHelper.ExecuteInsertQuery(sql, parameters.ToArray)
    End Function

    ''' <summary>
    ''' Adds Department and JobTitle as combo-box columns and User3 and User4 as text columns to the
    ''' Employee view, labelled from EmployeeUser1 to EmployeeUser4 in the Configuration row. It
    ''' then copies every row of the old Employees table with per-row progress.
    ''' </summary>
    Private Sub UpdateEmployees(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal configRow As DataRow, ByVal versionType As Utilities.DbVersionType)

        Dim cust As New Customization(newConnectionInfo.ConnectionString)

        Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000449"))
        Me.AddCustomColumn(cust, "Department", configRow("EmployeeUser1").ToString(), ViewDataBase.ViewTypes.Employee, Customization.FieldType.ComboBox, versionType)
        Me.AddCustomColumn(cust, "JobTitle", configRow("EmployeeUser2").ToString(), ViewDataBase.ViewTypes.Employee, Customization.FieldType.ComboBox, versionType)
        Me.AddCustomColumn(cust, "User3", configRow("EmployeeUser3").ToString(), ViewDataBase.ViewTypes.Employee, Customization.FieldType.Text, versionType)
        Me.AddCustomColumn(cust, "User4", configRow("EmployeeUser4").ToString(), ViewDataBase.ViewTypes.Employee, Customization.FieldType.Text, versionType)

        Dim oldDataHelper As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim oldSql As String = String.Format("SELECT * from Employees")
        Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000450"))
        Dim oldData As DataTable = oldDataHelper.ExecuteDatatable(oldSql)

        Dim newDataHelper As New DataHelper(newConnectionInfo.ConnectionString)
        Dim idx As Integer = 0

        For Each td As DataRow In oldData.Rows
            idx += 1
            Me.SetProgress(idx, oldData.Rows.Count)
            Me.SetStatus(String.Format(Language.GetSingleTonInstance.GetDisplayText("000451"), idx, oldData.Rows.Count))
            Me.InsertEmployeeRecord(td, newDataHelper)
        Next
    End Sub

    ''' <summary>
    ''' The INSERT writes the old User3 and User4 values into tblEmployee columns named User31 and
    ''' User41, so those columns must exist in the new database. The parameters are bound by
    ''' position, and old "Job Title" (with a space) feeds JobTitle.
    ''' </summary>
    Private Function InsertEmployeeRecord(ByVal oldEmployeeRow As DataRow, ByVal newDBDataHelper As DataHelper) As Integer
        Dim sql As String = "INSERT INTO tblEmployee (EmployeeName,EmployeeNotes,Department,JobTitle,User31,User41) Values (?,?,?,?,?,?)"

        Dim parameters As New List(Of System.Data.OleDb.OleDbParameter)

        parameters.Add(DataHelper.GetParameter("EmployeeName", oldEmployeeRow("EmployeeName").ToString, False))
        parameters.Add(DataHelper.GetParameter("EmployeeNotes", oldEmployeeRow("EmployeeNotes").ToString, True))
        parameters.Add(DataHelper.GetParameter("Department", oldEmployeeRow("Department").ToString, True))
        parameters.Add(DataHelper.GetParameter("JobTitle", oldEmployeeRow("Job Title").ToString, True))

        'NOTE WE DON'T GET EMPLOYEE EMAIL
        parameters.Add(DataHelper.GetParameter("User3", oldEmployeeRow("User3").ToString, True))
        parameters.Add(DataHelper.GetParameter("User4", oldEmployeeRow("User4").ToString, True))

        Return newDBDataHelper.ExecuteInsertQuery(sql, parameters.ToArray)
    End Function

    ''' <summary>
    ''' Adds a custom field without passing a version type. When a label is given, the field
    ''' returned by the customizer is renamed to that label.
    ''' </summary>
    Private Sub AddCustomColumn(ByVal customizer As Customization, ByVal columnName As String, ByVal columnLabel As String, ByVal viewType As ViewDataBase.ViewTypes, ByVal columnType As Customization.FieldType)
        Dim newColName As String = customizer.AddCustomFieldForDBUpgrade(viewType, columnName, columnLabel, columnType)
        If Not String.IsNullOrEmpty(columnLabel) Then
            customizer.RenameCustomField(newColName, columnLabel)
        End If

    End Sub

    ''' <summary>
    ''' Same as the overload above, but passes the source version type on to
    ''' AddCustomFieldForDBUpgrade.
    ''' </summary>
    Private Sub AddCustomColumn(ByVal customizer As Customization, ByVal columnName As String, ByVal columnLabel As String, ByVal viewType As ViewDataBase.ViewTypes, ByVal columnType As Customization.FieldType, ByVal versionType As Utilities.DbVersionType)
        Dim newColName As String = customizer.AddCustomFieldForDBUpgrade(viewType, columnName, columnLabel, columnType, versionType)
        If Not String.IsNullOrEmpty(columnLabel) Then
            customizer.RenameCustomField(newColName, columnLabel)
        End If

    End Sub

    ''' <summary>
    ''' The old table links employees and trainings only by name. Each row is resolved to the new
    ''' IDs with GetEmployeeID and GetTrainingID, so both tables must already be filled. Rows where
    ''' either lookup gives an ID of 0 or less are skipped.
    ''' </summary>
    Private Sub UpdateEmployeeTraing(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal versionType As Utilities.DbVersionType)
        Dim oldDataHelper As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim oldSql As String = "SELECT * FROM EmployeeTraining"
        Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000453"))
        Dim oldData As DataTable = oldDataHelper.ExecuteDatatable(oldSql)

        Dim employees As New Employee(newConnectionInfo)
        Dim trainings As New Training(newConnectionInfo)
        Dim idx As Integer = 0

        For Each td As DataRow In oldData.Rows
            idx += 1
            Me.SetProgress(idx, oldData.Rows.Count)
            Me.SetStatus(String.Format(Language.GetSingleTonInstance.GetDisplayText("000458"), idx, oldData.Rows.Count))

            'The old employee training table doesn't store the employee ID
            Dim employeeName As String = td("EmployeeName").ToString
            Dim trainingName As String = td("Training").ToString
            Dim employeeID As Integer = employees.GetEmployeeID(employeeName)
            Dim trainingID As Integer = trainings.GetTrainingID(trainingName)

            If employeeID > 0 And trainingID > 0 Then
                ' A null date in the source leaves the variable at Nothing, which is Date.MinValue
                ' for a VB Date, and that value is what AddTraining receives.
                Dim qualifiedDate As Date = Nothing
                Dim expirationDate As Date = Nothing
                If Not Convert.IsDBNull(td("DateQualified")) Then qualifiedDate = CDate(td("DateQualified"))
                If Not Convert.IsDBNull(td("Expirationdate")) Then expirationDate = CDate(td("ExpirationDate"))

                employees.AddTraining(employeeID, trainingID, qualifiedDate, expirationDate, td("EmployeeTrainingNotes").ToString)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Old keyword types 0 to 3 map in turn to the Employee Department and JobTitle fields and the
    ''' Training User1 and User2 fields. The field IDs come from the columns added earlier by
    ''' UpdateEmployees and UpdateTraining.
    ''' </summary>
    Private Sub UpdateKeywords(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal versionType As Utilities.DbVersionType)
        Dim cust As New Customization(newConnectionInfo.ConnectionString)

        Me.InsertKeywords(oldConnectionInfo, newConnectionInfo, 0, cust.GetFieldID("Department", ViewDataBase.ViewTypes.Employee))
        Me.InsertKeywords(oldConnectionInfo, newConnectionInfo, 1, cust.GetFieldID("JobTitle", ViewDataBase.ViewTypes.Employee))
        Me.InsertKeywords(oldConnectionInfo, newConnectionInfo, 2, cust.GetFieldID("User1", ViewDataBase.ViewTypes.Training))
        Me.InsertKeywords(oldConnectionInfo, newConnectionInfo, 3, cust.GetFieldID("User2", ViewDataBase.ViewTypes.Training))

    End Sub

    Private Sub InsertKeywords(ByVal oldConnectionInfo As ConnectionInfo, ByVal newConnectionInfo As ConnectionInfo, ByVal sourceType As Integer, ByVal targetFieldID As Integer)
        Dim oldDataHelper As New DataHelper(oldConnectionInfo.ConnectionString)
        Dim oldSql As String = String.Format("SELECT * FROM Keywords WHERE Type={0}", sourceType)
        ' The status number is one-based: keyword type 0 is shown as 1.
        Me.SetStatus(String.Format(Language.GetSingleTonInstance.GetDisplayText("000457"), (sourceType + 1)))
        Dim oldData As DataTable = oldDataHelper.ExecuteDatatable(oldSql)

        Dim newKeywords As New Keywords(newConnectionInfo.ConnectionString)
        Dim idx As Integer = 0

        For Each td As DataRow In oldData.Rows
            idx += 1
            Me.SetProgress(idx, oldData.Rows.Count)
            Me.SetStatus(String.Format(Language.GetSingleTonInstance.GetDisplayText("000456"), idx, oldData.Rows.Count))

            newKeywords.InsertKeyword(targetFieldID, td("Keyword").ToString)
        Next

    End Sub

    ''' <summary>
    ''' Returns the Configuration table's row through ExecuteDataRow. On any error it hides the
    ''' status, shows a localized message, and returns Nothing.
    ''' </summary>
    Private Function GetOldConfigRow(ByVal ci As ConnectionInfo) As DataRow
        Try
            Me.SetStatus(Language.GetSingleTonInstance.GetDisplayText("000455"))
            Dim configHelper As New DataHelper(ci.ConnectionString)
            Return configHelper.ExecuteDataRow("Select * from Configuration")
        Catch ex As Exception
            Me.SetStatus(Nothing)
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000454"))
        End Try
        Return Nothing
    End Function

#End Region

End Class
