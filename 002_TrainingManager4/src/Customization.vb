' Manages user-defined custom fields stored in an OleDb database, and builds the Windows Forms
' controls that show them. To add a field, the code cleans the requested name into a unique column
' name, alters the view's table to add the physical column, registers grid layout rows in
' tblColumns, and then writes the field definition to tblFields. To delete a field, it drops the
' column, removes its layout rows, closes the gaps in the display order and removes the
' definition. Every method reads or rewrites tblFields and tblColumns, so their DisplayIndex
' values must stay consistent with each other. The shared layout methods take the visible field
' list and bind one label and one editor per field to a BindingSource.
Imports System.Data.OleDb
Imports System.Text

Public Class Customization

    ''' <summary>
    ''' Every query in this class goes through this helper, which is built once from the connection
    ''' string given to the constructor.
    ''' </summary>
    Private _dataHelper As DataHelper

    Friend Sub New(connectionString As String)
        _dataHelper = New DataHelper(connectionString)
    End Sub

    ''' <summary>
    ''' Each member's numeric value is used as an index into the type array in GetColumnType and is
    ''' stored in tblFields.FieldType, so members must not be reordered or renumbered.
    ''' </summary>
    Public Enum FieldType As Integer
        [Text]
        [DateTime]
        [ComboBox]
        [Numeric]
        [Memo]
        [YesNo]
    End Enum

    ''' <summary>
    ''' Column-name constants for tblFields, so callers can refer to these columns without repeating
    ''' string literals.
    ''' </summary>
    Friend Class fields
        Friend Const FieldID As String = "FieldID"
        Friend Const FieldDisplayOrder As String = "FieldDisplayOrder"
    End Class

    Friend Shared Function GetColumnType(fType As FieldType) As String

        ' Entries line up with the FieldType order: Text 0 and ComboBox 2 both map to Text(255),
        ' Numeric 3 maps to Number and Memo 4 maps to Memo. A new enum member needs a new entry at
        ' the same position, or the lookup throws IndexOutOfRangeException.
        Dim arr() As String = {"Text(255)", "DateTime", "Text(255)", "Number", "Memo", "YesNo"}

        Return arr(fType)
    End Function

    ''' <summary>
    ''' Removes a custom column from the data table and from the layout metadata. The physical
    ''' column is dropped first, then its tblColumns row for the view, then every later column moves
    ''' up one place. Last, the tblFields rows with that name are removed, and the count returned by
    ''' that final delete is the result.
    ''' </summary>
    Friend Function DeleteCustomColumn(ViewID As ViewDataBase.ViewTypes, _
        tableName As String, _
        columnName As String) As Integer
        Dim stmt As String


        ' remove the column
        stmt = String.Format("ALTER TABLE {0} DROP COLUMN [{1}]", tableName, columnName)
        ' The table name goes into the SQL text as is, and the column name only inside brackets,
        ' so both must already be valid identifiers; nothing checks that the column exists before
        ' the drop.
        _dataHelper.ExecuteNonQuery(stmt)

        Dim Index As Integer
        Dim trainingIndex As Integer

        Dim DefaultIndex As Integer
        Dim trainingDefaultIndex As Integer

        ' delete the column from the tblColumns table
        stmt = String.Format("SELECT DisplayIndex FROM tblColumns WHERE ViewID = {0} AND ColumnName = ?", CInt(ViewID))
        ' Both display positions are read before the row is deleted, because the renumbering below
        ' needs the old values. With Index 3, the rows at 4 and 5 become 3 and 4, leaving no gap.
        Index = CInt(_dataHelper.ExecuteScalar(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)}))

        stmt = String.Format("SELECT DefaultDisplayIndex FROM tblColumns WHERE ViewID = {0} AND ColumnName = ?", CInt(ViewID))
        DefaultIndex = CInt(_dataHelper.ExecuteScalar(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)}))

        stmt = "SELECT DisplayIndex FROM tblColumns WHERE ViewID = 4 AND ColumnName = ?"
        ' The view 4 positions are captured here, before any delete, so they still describe the
        ' original row even when ViewID is itself 4.
        trainingIndex = CInt(_dataHelper.ExecuteScalar(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)}))

        stmt = "SELECT DefaultDisplayIndex FROM tblColumns WHERE ViewID = 4 AND ColumnName = ?"
        trainingDefaultIndex = CInt(_dataHelper.ExecuteScalar(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)}))

        stmt = String.Format("DELETE * FROM tblColumns WHERE ViewID = {0} AND ColumnName = ?", CInt(ViewID))
        _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})

        ' reorder the existing rows that follow
        stmt = String.Format("UPDATE tblColumns SET DisplayIndex = (DisplayIndex - 1) WHERE ViewID = {0} AND DisplayIndex > {1}", CInt(ViewID), Index)
        _dataHelper.ExecuteNonQuery(stmt)

        stmt = String.Format("UPDATE tblColumns SET DefaultDisplayIndex = (DefaultDisplayIndex - 1) WHERE ViewID = {0} AND DefaultDisplayIndex > {1}", CInt(ViewID), DefaultIndex)
        _dataHelper.ExecuteNonQuery(stmt)

        ' tblFields for the same view is shifted using the tblColumns DisplayIndex, so the code
        ' treats both tables as sharing one numbering for that view.
        stmt = String.Format("UPDATE tblFields SET DisplayIndex = (DisplayIndex - 1) WHERE ViewID = {0} AND DisplayIndex > {1}", CInt(ViewID), Index)
        _dataHelper.ExecuteNonQuery(stmt)

        ' Employee and Training columns also have a row in view 4 (see CreateDataBaseColumn), so
        ' that row is removed and view 4 is renumbered from the positions captured earlier.
        If ViewID = ViewDataBase.ViewTypes.Employee OrElse ViewID = ViewDataBase.ViewTypes.Training Then
            stmt = "SELECT DisplayIndex FROM tblColumns WHERE ViewID = 4 AND ColumnName = ?"
            Index = CInt(_dataHelper.ExecuteScalar(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)}))

            stmt = "DELETE * FROM tblColumns WHERE ViewID = 4 AND ColumnName = ?"
            _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})

            ' reorder the existing rows that follow
            stmt = String.Format("UPDATE tblColumns SET DisplayIndex = (DisplayIndex - 1) WHERE ViewID = 4 AND DisplayIndex > {0}", trainingIndex)
            _dataHelper.ExecuteNonQuery(stmt)

            stmt = String.Format("UPDATE tblColumns SET DefaultDisplayIndex = (DefaultDisplayIndex - 1) WHERE ViewID = 4 AND DefaultDisplayIndex > {0}", trainingDefaultIndex)
            _dataHelper.ExecuteNonQuery(stmt)
        End If

        ' This delete matches by column name only, so every tblFields row with that name is
        ' removed, whatever its ViewID.
        stmt = "DELETE * FROM tblFields WHERE columnName=?"
        Dim p As OleDb.OleDbParameter = DataHelper.GetParameter("ColumnName", columnName, False)
        Return _dataHelper.ExecuteNonQuery(stmt, p)
    End Function

    Friend Function GetCustomFields() As DataTable
        ' Returns every tblFields row for all views; GetNextDisplayIndex filters the result in
        ' memory.
        Return _dataHelper.ExecuteDatatable("SELECT * from tblFields")
    End Function

    ''' <summary>
    ''' Update the position in which the custom field will be displayed
    ''' </summary>
    ''' <param name="columnName">the custom column name (ID)</param>
    ''' <param name="displayIndex">the position later is displayed by</param>
    ''' <remarks></remarks>
    Friend Sub SetFieldPosition(columnName As String, displayIndex As Integer, Optional ByVal viewID As Integer = 5)
        ' The method updates first and inserts only when no row matched, so the call acts as an
        ' upsert; an inserted row holds just columnName and displayIndex.
        Dim stmt As String = String.Format("UPDATE tblFields SET DisplayIndex={0} WHERE columnName=?", displayIndex)
        Dim parameter As OleDbParameter = DataHelper.GetParameter("ColumnName", columnName, False)
        If _dataHelper.ExecuteNonQuery(stmt, parameter) = 0 Then
            ' no row updated, so insert it.
            stmt = String.Format("INSERT into tblFields (columnName,displayIndex) VALUES (?,{0})", displayIndex)
            _dataHelper.ExecuteInsertQuery(stmt, parameter)
        End If
        ' The VB check lets values below 5 through, but the SQL also requires ViewID < 4, so for
        ' viewID 4 no tblColumns row changes. With the default of 5, only tblFields is updated.
        If viewID < 5 Then
            stmt = String.Format("UPDATE tblColumns SET DisplayIndex={0} WHERE ColumnName=? AND ViewID=? AND ViewID < 4", displayIndex)
            Dim ps As New List(Of OleDbParameter)
            ' OleDb binds ? placeholders by position, not by name, so the parameters must be added
            ' in the order their placeholders appear in the statement.
            ps.Add(DataHelper.GetParameter("ColumnName", columnName, False))
            ps.Add(DataHelper.GetParameter("ViewID", viewID, False))
            _dataHelper.ExecuteNonQuery(stmt, ps.ToArray)

        End If
    End Sub

    ''' <summary>
    ''' Looks up the FieldID of a column within one view; the column name and view are passed in
    ''' placeholder order.
    ''' </summary>
    Friend Function GetFieldID(columnName As String, viewType As ViewDataBase.ViewTypes) As Integer
        Dim id As Object

        Dim stmt As String = "SELECT FieldID FROM tblFields WHERE ColumnName = ? AND ViewID=?"
        Dim parameters As New List(Of OleDbParameter)
        parameters.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        parameters.Add(DataHelper.GetParameter("ViewID", CInt(viewType)))
        id = _dataHelper.ExecuteScalar(stmt, parameters.ToArray)
        ' Return Nothing in an Integer function yields 0, so a missing row and a DBNull FieldID
        ' both come back as 0.
        If Not IsNothing(id) AndAlso Not Convert.IsDBNull(id) Then Return CInt(id)
        Return Nothing
    End Function

    ''' <summary>
    ''' Get the next position in for a column ( the next position it will be displayed in)
    ''' </summary>
    ''' <param name="viewID">the view to get the last index from</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNextDisplayIndex(viewID As ViewDataBase.ViewTypes) As Integer
        ' Scans every tblFields row and keeps the largest DisplayIndex of the requested view.
        ' Because the scan starts from 0, a view with no fields gets 1; indexes 2 and 7 give 8.
        Dim dt As DataTable = GetCustomFields()
        If Not IsNothing(dt) Then
            Dim vID As Integer
            Dim index As Integer = 0
            For Each row As DataRow In dt.Rows
                vID = CInt(row.Item("ViewID"))
                If vID = viewID Then
                    If CInt(row.Item("DisplayIndex")) > index Then index = CInt(row.Item("DisplayIndex"))
                End If
            Next
            Return index + 1
        Else
            ' 999 is returned when the helper gives back no table at all.
            Return 999
        End If
    End Function

    ''' <summary>
    ''' Adds a custom field definition to tblFields
    ''' </summary>
    ''' <param name="viewID">tblFields.ViewID</param>
    ''' <param name="columnName">tblFields.ColumnName</param>
    ''' <param name="fieldLabel">tblFields.FieldLabel</param>
    ''' <param name="fieldType">tblFields.FieldType</param>
    ''' <remarks></remarks>
    Friend Function AddCustomFieldForDBUpgrade(viewID As ViewDataBase.ViewTypes, columnName As String, _
        fieldLabel As String, fieldType As FieldType) As String
        ' The upgrade path cleans the name without the reserved-word check, then calls the public
        ' CreateDataBaseColumn. That method skips the ALTER when the column exists and still adds
        ' the tblColumns rows.
        columnName = GetValidColumnNameForDBUpgrade(viewID, columnName)

        CreateDataBaseColumn(viewID, columnName, fieldType)

        Dim stmt As String = "INSERT INTO tblFields (ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (?,?,?,?,?)"
        Dim parameters As New List(Of OleDbParameter)
        parameters.Add(DataHelper.GetParameter("ViewID", CInt(viewID)))
        parameters.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        ' GetNextDisplayIndex is evaluated before the insert, so the new row is not counted when
        ' its own position is chosen.
        parameters.Add(DataHelper.GetParameter("DisplayIndex", GetNextDisplayIndex(viewID)))
        parameters.Add(DataHelper.GetParameter("FieldLabel", fieldLabel, False))
        parameters.Add(DataHelper.GetParameter("FieldType", CInt(fieldType)))
        _dataHelper.ExecuteInsertQuery(stmt, parameters.ToArray)

        ' The cleaned name is returned because it may differ from the requested one; for example,
        ' 'Start Date' becomes 'StartDate', or 'StartDate1' if that name is taken.
        Return columnName
    End Function

    Friend Function AddCustomFieldForDBUpgrade(viewID As ViewDataBase.ViewTypes, columnName As String, _
        ByVal fieldLabel As String, ByVal fieldType As FieldType, ByVal dbVersionType As Utilities.DbVersionType) As String
        columnName = GetValidColumnNameForDBUpgrade(viewID, columnName)

        ' With a DbVersionType argument, the private overload is chosen. It only alters the table:
        ' it makes no existence check and adds no tblColumns rows.
        CreateDataBaseColumn(viewID, columnName, fieldType, dbVersionType)

        Dim stmt As String = "INSERT INTO tblFields (ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (?,?,?,?,?)"
        Dim parameters As New List(Of OleDbParameter)
        parameters.Add(DataHelper.GetParameter("ViewID", CInt(viewID)))
        parameters.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        parameters.Add(DataHelper.GetParameter("DisplayIndex", GetNextDisplayIndex(viewID)))
        parameters.Add(DataHelper.GetParameter("FieldLabel", fieldLabel, False))
        parameters.Add(DataHelper.GetParameter("FieldType", CInt(fieldType)))
        _dataHelper.ExecuteInsertQuery(stmt, parameters.ToArray)

        Return columnName
    End Function

    Friend Function AddCustomField(viewID As ViewDataBase.ViewTypes, columnName As String, _
        fieldLabel As String, fieldType As FieldType) As String
        ' On this path the name is also kept clear of reserved words, and the three-argument
        ' CreateDataBaseColumn adds the grid rows.
        columnName = GetValidColumnName(viewID, columnName)

        CreateDataBaseColumn(viewID, columnName, fieldType)

        Dim stmt As String = "INSERT INTO tblFields (ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (?,?,?,?,?)"
        Dim parameters As New List(Of OleDbParameter)
        parameters.Add(DataHelper.GetParameter("ViewID", CInt(viewID)))
        parameters.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        parameters.Add(DataHelper.GetParameter("DisplayIndex", GetNextDisplayIndex(viewID)))
        parameters.Add(DataHelper.GetParameter("FieldLabel", fieldLabel, False))
        parameters.Add(DataHelper.GetParameter("FieldType", CInt(fieldType)))
        _dataHelper.ExecuteInsertQuery(stmt, parameters.ToArray)

        Return columnName
    End Function

    Friend Function AddCustomField(viewID As ViewDataBase.ViewTypes, columnName As String, _
        fieldLabel As String, fieldType As FieldType, defaultvalue As Integer) As String
        columnName = GetValidColumnName(viewID, columnName)

        ' This overload adds the column with a DEFAULT clause, fills existing rows with that value
        ' and registers tblColumns rows; unlike the public overload, it does not first check
        ' whether the column exists.
        CreateDataBaseColumn(viewID, columnName, fieldType, defaultvalue)


        Dim stmt As String = "INSERT INTO tblFields (ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (?,?,?,?,?)"
        Dim parameters As New List(Of OleDbParameter)
        parameters.Add(DataHelper.GetParameter("ViewID", CInt(viewID)))
        parameters.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        parameters.Add(DataHelper.GetParameter("DisplayIndex", GetNextDisplayIndex(viewID)))
        parameters.Add(DataHelper.GetParameter("FieldLabel", fieldLabel, False))
        parameters.Add(DataHelper.GetParameter("FieldType", CInt(fieldType)))
        _dataHelper.ExecuteInsertQuery(stmt, parameters.ToArray)

        Return columnName
    End Function


    ''' <summary>
    ''' This is the same cleaning as GetValidColumnName, but with no reserved-name check.
    ''' Uniqueness is tested against tblFields names.
    ''' </summary>
    Private Function GetValidColumnNameForDBUpgrade(viewID As ViewDataBase.ViewTypes, columnName As String) As String
        ' The column name cannot have spaces or special characters and must be less than 64 characters
        Dim sb As New StringBuilder
        ' Keeps only characters whose upper-case code is 65 to 90 (A to Z) or that are digits;
        ' spaces, underscores and punctuation are dropped, so '1st Aid!' becomes '1stAid'.
        For i As Integer = 0 To columnName.Length - 1
            Dim character As String = columnName.Substring(i, 1)
            ' this will remove any invalid characters from the string. valid chars are 0 - 9, and a - Z
            If (Asc(character.ToUpper) >= 65 And Asc(character.ToUpper) <= 90) OrElse ("0123456789".IndexOf(character) > -1) Then
                ' this is a valid character, so add it
                sb.Append(character)
            End If

        Next

        columnName = sb.ToString
        ' make sure the name does not start with a number (cannot be a number)
        If columnName.Length > 0 AndAlso IsNumeric(columnName.Substring(0, 1)) Then
            ' A leading digit gets the prefix 'pre', so '1stAid' becomes 'pre1stAid'.
            columnName = String.Format("pre{0}", columnName)
        End If

        ' Input made only of dropped characters is empty here and takes the fixed fallback name.
        ' After that, '1' is appended until no tblFields row in any view has the name, ignoring
        ' case; with 'Cert' and 'Cert1' taken, the result is 'Cert11'.
        If String.IsNullOrEmpty(columnName) Then
            ' If column name is null or empty set it to a default value
            columnName = "TM3Column"
        End If

        ' Check to make sure the column name does not already exist
        While ColumnNameExistsForDBUpgrade(ViewDataBase.GetTableName(viewID), columnName)
            ' it exists, so add 1 to the end
            columnName = String.Format("{0}1", columnName)
        End While

        Return columnName
    End Function

    ''' <summary>
    ''' Returns a string that is a valid column name (database column). A valid name starts with a letter
    ''' then numbers, and letters. No spaces. It will also check to make sure
    ''' that the name does not already exist, and if it does, it will create a valid uniq name.
    ''' </summary>
    ''' <param name="columnName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValidColumnName(viewID As ViewDataBase.ViewTypes, columnName As String) As String
        ' The column name cannot have spaces or special characters and must be less than 64 characters
        Dim sb As New StringBuilder
        ' Same filtering as the upgrade variant: only A to Z, a to z and 0 to 9 survive, with the
        ' same 'pre' prefix and fallback name below.
        For i As Integer = 0 To columnName.Length - 1
            Dim character As String = columnName.Substring(i, 1)
            ' this will remove any invalid characters from the string. valid chars are 0 - 9, and a - Z
            If (Asc(character.ToUpper) >= 65 And Asc(character.ToUpper) <= 90) OrElse ("0123456789".IndexOf(character) > -1) Then
                ' this is a valid character, so add it
                sb.Append(character)
            End If

        Next

        columnName = sb.ToString
        ' make sure the name does not start with a number (cannot be a number)
        If columnName.Length > 0 AndAlso IsNumeric(columnName.Substring(0, 1)) Then
            columnName = String.Format("pre{0}", columnName)
        End If

        ' The loop after this appends '1' while the name is in tblFields or is reserved, and Or
        ' evaluates both checks on each pass. 'Date' is reserved, so it becomes 'Date1' unless
        ' tblFields already has that name.
        If String.IsNullOrEmpty(columnName) Then
            ' If column name is null or empty set it to a default value
            columnName = "TM3Column"
        End If

        ' Check to make sure the column name does not already exist
        While (ColumnNameExists(columnName) Or ColumnNameIsInvalid(columnName))
            ' it exists, so add 1 to the end
            columnName = String.Format("{0}1", columnName)
        End While
        Return columnName
    End Function

    ''' <summary>
    ''' Loads every ColumnName in tblFields and compares lower-cased copies, so 'Cert' and 'CERT'
    ''' count as the same. The whole table is read on each call, and GetValidColumnName calls this
    ''' once per loop pass.
    ''' </summary>
    Public Function ColumnNameExists(columnName As String) As Boolean
        Dim ds As DataSet
        Dim stmt As String

        ' make sure the table has a unique column name
        stmt = String.Format("SELECT ColumnName FROM tblFields")

        ds = _dataHelper.ExecuteDataset(stmt)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If String.Compare(CStr(ds.Tables(0).Rows(i)("ColumnName")).ToLower, columnName.ToLower) = 0 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Asks the helper whether the column is present in the given table. Any exception from that
    ''' check is reported as False, so CreateDataBaseColumn then goes on to issue the ALTER TABLE.
    ''' </summary>
    Public Function ColumnNameExists(ByVal columnName As String, ByVal tableName As String) As Boolean

        Dim isExist As Boolean
        Try
            isExist = (_dataHelper.VerifyDatabaseFile(tableName, columnName))
        Catch ex As Exception
            isExist = False
        End Try

        Return isExist

    End Function

    ''' <summary>
    ''' Same case-insensitive scan of tblFields as ColumnNameExists, so a name used by any view
    ''' counts as taken.
    ''' </summary>
    Private Function ColumnNameExistsForDBUpgrade(tableName As String, columnName As String) As Boolean
        Dim ds As DataSet
        Dim stmt As String

        ' make sure the table has not already had this field added
        stmt = String.Format("SELECT ColumnName FROM tblFields")

        ds = _dataHelper.ExecuteDataset(stmt)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If String.Compare(CStr(ds.Tables(0).Rows(i)("ColumnName")).ToLower, columnName.ToLower) = 0 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Determines if a ColumnName is not allowed because it is reserved
    ''' </summary>
    ''' <param name="columnName">string - name in question</param>
    ''' <returns>boolean - if columnName is not an allowed name</returns>
    ''' <remarks></remarks>
    Private Function ColumnNameIsInvalid(columnName As String) As Boolean
        ' The input is lower-cased before the comparison and every entry is lower case, so the
        ' match ignores case. The list also holds names such as employeeid, trainingid and
        ' deleted, so a custom field cannot take them.
        Dim invalidNames() As String = New String() {"application", "assistant", "binary", "bit", "boolean", "char", "character", "count", "currency", _
            "database", "date", "datetime", "delete", "description", "document", "double", "drop", "error", "exists", "exit", "false", "field", "fields", _
            "foreign", "form", "forms", "full", "function", "general", "group", "idle", "ignore", "index", "inner", "insert", "join", "left", "level", "like", _
            "logical", "macro", "match", "max", "min", "mod", "memo", "module", "money", "move", "name", "no", "not", "note", "null", "number", "numeric", "object", _
            "option", "order", "orientation", "parameter", "parameters", "partial", "percent", "pivot", "position", "primary", "procedure", "property", _
            "queries", "query", "quit", "real", "references", "refresh", "relation", "report", "reports", "requery", "right", "screen", "section", "select", _
            "set", "short", "single", "size", "some", "string", "sum", "table", "text", "time", "timestamp", "top", "transform", "true", "type", "union", _
            "unique", "update", "user", "value", "values", "version", "where", "with", "workspace", "year", "yes", "yesno", "inactive", "employeeid", "trainingid", _
            "roleid", "trainingeventid", "deleted"}

        For Each invalid As String In invalidNames
            If invalid = columnName.ToLower() Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Issues only the ALTER TABLE on the view's table and writes no tblColumns rows, so the new
    ''' column gets no grid layout entry from this overload.
    ''' </summary>
    Private Sub CreateDataBaseColumn(catId As ViewDataBase.ViewTypes, columnName As String, dataType As FieldType, ByVal dbVersionType As Utilities.DbVersionType)
        Dim tableName As String = ViewDataBase.GetTableName(catId)
        Dim columnType As String = GetColumnType(dataType)

        Dim stmt As String = String.Format("ALTER TABLE {0} ADD COLUMN [{1}] {2}", tableName, columnName, columnType)

        _dataHelper.ExecuteNonQuery(stmt)
    End Sub

    ''' <summary>
    ''' Update the label for the specified custom field
    ''' </summary>
    ''' <param name="columnName">custom field to be renamed</param>
    ''' <param name="newFieldLabel">new label for custom field</param>
    ''' <remarks></remarks>
    Friend Sub RenameCustomField(columnName As String, newFieldLabel As String)
        ' remove apostrophes as they will cause problems in the query
        newFieldLabel = newFieldLabel.Replace("'", "")

        ' The parameters are added as FieldLabel then ColumnName, which matches the placeholder
        ' order of both the UPDATE and the INSERT below.
        Dim stmt As String = "UPDATE tblFields SET FieldLabel=? WHERE columnName=?"
        Dim ps As New List(Of OleDbParameter)
        ps.Add(DataHelper.GetParameter("FieldLabel", newFieldLabel, False))
        ps.Add(DataHelper.GetParameter("ColumnName", columnName, False))
        ' When no tblFields row has the name, a row holding only the label and column name is
        ' inserted; ViewID, DisplayIndex and FieldType are not supplied.
        If _dataHelper.ExecuteNonQuery(stmt, ps.ToArray) = 0 Then
            ' no rows updated, so insert it
            stmt = "INSERT INTO tblFields (FieldLabel, ColumnName) VALUES (?,?)"
            _dataHelper.ExecuteInsertQuery(stmt, ps.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' The ALTER runs only when the table lacks the column, so this can also register a column that
    ''' already exists; the grid rows are added either way.
    ''' </summary>
    Public Sub CreateDataBaseColumn(ViewID As ViewDataBase.ViewTypes, columnName As String,
        dataType As FieldType)
        Dim tableName As String = ViewDataBase.GetTableName(ViewID)
        Dim columnType As String = GetColumnType(dataType)

        Dim stmt As String = String.Empty

        If Not ColumnNameExists(columnName, tableName) Then
            stmt = String.Format("ALTER TABLE {0} ADD COLUMN [{1}] {2}", tableName, columnName, columnType)
            _dataHelper.ExecuteNonQuery(stmt)
        End If

        ' add a record into the tblColumns table
        stmt = String.Format("SELECT MAX(DefaultDisplayIndex) + 1 FROM tblColumns WHERE ViewID = {0}", CInt(ViewID))
        ' The new column goes after the largest DefaultDisplayIndex of the view and uses that
        ' number for both positions; with a maximum of 12, it is placed at 13. Visible is -1, the
        ' Access value for True.
        Dim index As Integer = CInt(_dataHelper.ExecuteScalar(stmt))
        stmt = String.Format("INSERT INTO tblColumns(ViewID, ColumnName, DisplayIndex, Width, Visible, DefaultDisplayIndex) VALUES({0}, ?, {1}, 100, -1, {1})", CInt(ViewID), index)
        _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})

        ' Employee and Training columns also get a row in view 4. It is placed after that view's
        ' largest DisplayIndex and stored with Visible 0, so it starts hidden there.
        If ViewID = ViewDataBase.ViewTypes.Employee OrElse ViewID = ViewDataBase.ViewTypes.Training Then
            ' add a record into the tblColumns table for the Training View as well
            stmt = "SELECT MAX(DisplayIndex) + 1 FROM tblColumns WHERE ViewID = 4"
            index = CInt(_dataHelper.ExecuteScalar(stmt))
            stmt = String.Format("INSERT INTO tblColumns(ViewID, ColumnName, DisplayIndex, Width, Visible, DefaultDisplayIndex) VALUES(4, ?, {0}, 100, 0, {0})", index)
            _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})
        End If
    End Sub


    Private Sub CreateDataBaseColumn(ViewID As ViewDataBase.ViewTypes, columnName As String,
        dataType As FieldType, defaultvalue As Integer)
        Dim tableName As String = ViewDataBase.GetTableName(ViewID)
        Dim columnType As String = GetColumnType(dataType)

        ' The column is created with a DEFAULT clause, and the integer value is formatted straight
        ' into the SQL.
        Dim stmt As String = String.Format("ALTER TABLE {0} ADD COLUMN [{1}] {2} default {3}", _
            tableName, columnName, columnType, defaultvalue)
        _dataHelper.ExecuteNonQuery(stmt)

        ' The UPDATE writes the default into every existing row as well, so records that were
        ' present before the ALTER also hold the value.
        stmt = String.Format("UPDATE {0} SET [{1}] = {2}", tableName, columnName, defaultvalue)
        _dataHelper.ExecuteNonQuery(stmt)

        ' add a record into the tblColumns table
        stmt = String.Format("SELECT MAX(DisplayIndex) + 1 FROM tblColumns WHERE ViewID = {0}", CInt(ViewID))
        ' Unlike the public overload, the position here comes from MAX(DisplayIndex) rather than
        ' MAX(DefaultDisplayIndex).
        Dim index As Integer = CInt(_dataHelper.ExecuteScalar(stmt))
        stmt = String.Format("INSERT INTO tblColumns(ViewID, ColumnName, DisplayIndex, Width, Visible, DefaultDisplayIndex) VALUES({0}, ?, {1}, 100, -1, {1})", CInt(ViewID), index)
        _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})

        If ViewID = ViewDataBase.ViewTypes.Employee OrElse ViewID = ViewDataBase.ViewTypes.Training Then
            ' add a record into the tblColumns table for the Training View as well
            stmt = "SELECT MAX(DisplayIndex) + 1 FROM tblColumns WHERE ViewID = 4"
            index = CInt(_dataHelper.ExecuteScalar(stmt))
            stmt = String.Format("INSERT INTO tblColumns(ViewID, ColumnName, DisplayIndex, Width, Visible, DefaultDisplayIndex) VALUES(4, ?, {0}, 100, 0, {0})", index)
            _dataHelper.ExecuteNonQuery(stmt, New OleDbParameter() {DataHelper.GetParameter("ColumnName", columnName, False)})
        End If

    End Sub

    ''' <summary>
    ''' Chooses the editor by FieldType and binds it to the field's column on the BindingSource.
    ''' Every branch assigns ctrl, and each control ends up 300 pixels wide.
    ''' </summary>
    Private Shared Function GetCustomControl(fi As FieldInfo, bs As BindingSource) As Control
        Dim ctrl As Control
        Select Case fi.FieldType
            Case FieldType.Numeric
                ctrl = New DBNumberPicker
                ' The number picker is capped at 99999, and both its Value and its Text are bound
                ' to the same column.
                CType(ctrl, DBNumberPicker).Maximum = 99999
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Value", bs, fi.ColumnName))
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Text", bs, fi.ColumnName))
                CType(ctrl, DBNumberPicker).ReadOnly = fi.IsReadOnly
            Case FieldType.Memo
                ctrl = New System.Windows.Forms.TextBox
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Text", bs, fi.ColumnName))
                CType(ctrl, System.Windows.Forms.TextBox).Multiline = True
                CType(ctrl, System.Windows.Forms.TextBox).Height = 79
                CType(ctrl, System.Windows.Forms.TextBox).ReadOnly = fi.IsReadOnly
                CType(ctrl, System.Windows.Forms.TextBox).ScrollBars = ScrollBars.Vertical
            Case FieldType.DateTime
                ctrl = New DBDateTimePicker
                ' When the field is read-only, the date picker is disabled rather than set to
                ' read-only.
                CType(ctrl, DBDateTimePicker).Enabled = Not fi.IsReadOnly
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Value", bs, fi.ColumnName))
            Case FieldType.ComboBox
                ctrl = New hgComboBox
                ' The combo box sets up its own bindings from the field info instead of receiving
                ' a binding here.
                CType(ctrl, hgComboBox).InitBindings(fi, bs)
            Case FieldType.YesNo
                ctrl = New hgCheckBox
                ' The check box binds its YesNo property to the column.
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("YesNo", bs, fi.ColumnName))
            Case Else
                ' Text fields, and any type not matched above, get a single-line TextBox limited
                ' to the field's DataLength.
                ctrl = New System.Windows.Forms.TextBox
                With CType(ctrl, System.Windows.Forms.TextBox)
                    .ReadOnly = fi.IsReadOnly
                    .MaxLength = fi.DataLength
                    ' A few known columns get the Name 'txt' plus the column name, and they get
                    ' handlers from ViewBase attached.
                    If fi.ColumnName.Equals("EmployeeEmail") Then
                        .Name = "txt" & fi.ColumnName
                        AddHandler .TextChanged, AddressOf ViewBase.TextBox_TextChanged
                    End If

                    If fi.ColumnName.Equals("EmployeeName") Then
                        .Name = "txt" & fi.ColumnName
                        ' Tag is bound to the row's ID column with DataSourceUpdateMode.Never, so
                        ' it follows the current record, but changes to Tag are never written
                        ' back.
                        .DataBindings.Add(New System.Windows.Forms.Binding("Tag", bs, "EmployeeID", False, System.Windows.Forms.DataSourceUpdateMode.Never))
                        AddHandler .Leave, AddressOf ViewBase.TextBox_TextLeave
                    End If

                    If fi.ColumnName.Equals("TrainingName") Then
                        .Name = "txt" & fi.ColumnName
                        .DataBindings.Add(New System.Windows.Forms.Binding("Tag", bs, "TrainingID", False, System.Windows.Forms.DataSourceUpdateMode.Never))
                        AddHandler .Leave, AddressOf ViewBase.TextBox_TextLeave
                    End If

                    If fi.ColumnName.Equals("TrainingEventName") Then .Name = "txt" & fi.ColumnName

                    If fi.ColumnName.Equals("RoleName") Then
                        .Name = "txt" & fi.ColumnName
                        .DataBindings.Add(New System.Windows.Forms.Binding("Tag", bs, "RoleID", False, System.Windows.Forms.DataSourceUpdateMode.Never))
                        AddHandler .Leave, AddressOf ViewBase.TextBox_TextLeave
                    End If
                End With
                ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Text", bs, fi.ColumnName))
        End Select
        ctrl.Width = 300
        Return ctrl
    End Function

    ''' <summary>
    ''' The label shows FieldLabel, and AutoSize sizes it to that text.
    ''' </summary>
    Private Shared Function GetCustomLabel(fi As FieldInfo) As Label
        Dim lbl As New System.Windows.Forms.Label
        lbl.Text = fi.FieldLabel
        lbl.AutoSize = True

        Return lbl
    End Function

#Region "Custom EmployeeEdit Layout Load"

    ''' <summary>
    ''' Rebuilds the panel from scratch: it clears the controls and row styles, fixes column 0 at
    ''' 150 pixels and sizes column 1 to its content. The panel must already have at least two
    ''' ColumnStyles, because both are indexed directly.
    ''' </summary>
    Friend Shared Sub LoadCustomLayout(layoutPanel As TableLayoutPanel, viewData As ViewDataBase, bs As System.Windows.Forms.BindingSource)
        With layoutPanel
            .Padding = New System.Windows.Forms.Padding(5, 10, 0, 0)
            .Controls.Clear()
            .RowStyles.Clear()
            .RowCount = 0
            .ColumnStyles(0).SizeType = SizeType.Absolute
            .ColumnStyles(0).Width = 150
            .ColumnStyles(1).SizeType = SizeType.AutoSize

            Dim currentRow As Integer = 0


            ' Only fields whose column exists in the first table of the bound DataSet get a row,
            ' and bs.DataSource must be a DataSet or the CType throws. If two of three visible
            ' fields are present, they fill rows 0 and 1.
            For Each fi As FieldInfo In viewData.GetVisibleViewFields()
                ' for each of the fields, create a label and controls
                If CType(bs.DataSource, DataSet).Tables(0).Columns.Contains(fi.ColumnName) Then
                    Dim valCtrl As Control = GetCustomControl(fi, bs)
                    Dim lbl As Label = GetCustomLabel(fi)

                    ' Cell positions are set before the controls are added, so the label and the
                    ' editor land side by side in the current row.
                    .SetCellPosition(lbl, New TableLayoutPanelCellPosition(0, currentRow))
                    .SetCellPosition(valCtrl, New TableLayoutPanelCellPosition(1, currentRow))
                    .Controls.Add(lbl)
                    .Controls.Add(valCtrl)
                    currentRow += 1
                End If

            Next

            ' A blank label fills the row after the last field, which is row 2 in the example
            ' above.
            Dim lblRet As New Label
            lblRet.Text = ""
            .SetCellPosition(lblRet, New TableLayoutPanelCellPosition(0, currentRow))
            .Controls.Add(lblRet)
        End With
    End Sub

#End Region

End Class
