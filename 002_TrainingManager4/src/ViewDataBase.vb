Imports System.Web.UI
Imports System.Data.OleDb
Public MustInherit Class ViewDataBase
    ''' <summary>
    ''' Set by the subclass in the constructor. GetViewFields and the custom-field methods filter
    ''' fields by it, and GetAllFields tags new schema columns with it.
    ''' </summary>
    Private _viewType As ViewTypes
    Private _viewTableName As String
    Private _viewPrimaryKeyFieldName As String
    Private _viewTitleFieldName As String
    Private _viewName As String
    ''' <summary>
    ''' Filled on the first BuiltInFields call and reused after that. It is keyed by column name
    ''' only, across every view type.
    ''' </summary>
    Private _builtInFields As Dictionary(Of String, FieldInfo) = Nothing
    Private _allFields As Dictionary(Of String, FieldInfo) = Nothing
    Private _connectionInfo As ConnectionInfo
    ''' <summary>
    ''' Created on first use of the Customization property. GetAllFields reads custom field rows
    ''' through it, and the custom-field add and delete methods write through it.
    ''' </summary>
    Private _customization As Customization
    Private _datahelper As DataHelper
    ''' <summary>
    ''' Created on first use of the Query property. GetCustomQueryList builds its own Query instead
    ''' of using this one.
    ''' </summary>
    Private _query As Query
    Private _attachments As Attachments
    Private _keywords As Keywords

    Protected Sub New(ByVal connectionInfo As Training_Manager_4.ConnectionInfo, viewType As ViewTypes, viewName As String, viewTableName As String, viewPrimaryKeyFieldName As String, viewTitleFieldName As String)
        _viewType = viewType
        _viewName = viewName
        _viewTableName = viewTableName
        _viewPrimaryKeyFieldName = viewPrimaryKeyFieldName
        _viewTitleFieldName = viewTitleFieldName
        _connectionInfo = connectionInfo
        ' Only DataHelper is created here. Query, Customization, Attachments and Keywords are
        ' created on first access, and all of them use the same connection string.
        _datahelper = New DataHelper(_connectionInfo.ConnectionString)
    End Sub

    Public ReadOnly Property ConnectionInfo As ConnectionInfo
        Get
            Return _connectionInfo
        End Get
    End Property

    ''' <summary>
    ''' This one DataHelper does every schema read, query and write in this class.
    ''' </summary>
    Public ReadOnly Property DataHelper As DataHelper
        Get
            Return _datahelper
        End Get
    End Property

    Friend ReadOnly Property Query As Query
        Get
            If IsNothing(_query) Then
                _query = New Query(_connectionInfo.ConnectionString)
            End If
            Return _query
        End Get
    End Property

    Friend ReadOnly Property Customization As Customization
        Get
            If IsNothing(_customization) Then
                _customization = New Customization(_connectionInfo.ConnectionString)
            End If
            Return _customization
        End Get
    End Property

    Friend ReadOnly Property Settings As Settings
        Get
            ' Not cached. Each access calls Settings.GetSettings again with the connection string.
            Return Training_Manager_4.Settings.GetSettings(_connectionInfo.ConnectionString)
        End Get
    End Property

    Friend ReadOnly Property Attachments As Attachments
        Get
            If IsNothing(_attachments) Then
                _attachments = New Attachments(_connectionInfo.ConnectionString)
            End If
            Return _attachments
        End Get
    End Property

    Friend ReadOnly Property Reports As Reports
        Get
            ' A new Reports object is made on every access, unlike the helpers above that are kept
            ' after first use.
            Dim Report As New Reports(_connectionInfo.ConnectionString)
            Return Report
        End Get
    End Property

    Friend ReadOnly Property Keywords As Keywords
        Get
            If IsNothing(_keywords) Then
                _keywords = New Keywords(_connectionInfo.ConnectionString)
            End If
            Return _keywords
        End Get
    End Property

    Public Function GetAllFields() As Dictionary(Of String, FieldInfo)
        ' Uses the table this view was constructed with. See the private overload for how
        ' built-in, schema and customization data are merged.
        Return GetAllFields(_viewType, _viewTableName)
    End Function

    Private Class FieldInfoSortComparer
        Implements IComparer(Of FieldInfo)

        Public Function Compare(ByVal x As Training_Manager_4.FieldInfo, ByVal y As Training_Manager_4.FieldInfo) As Integer Implements System.Collections.Generic.IComparer(Of Training_Manager_4.FieldInfo).Compare
            ' Sorts ascending by DisplayIndex. List.Sort is not stable, so fields with equal
            ' DisplayIndex may come out in any order.
            Return x.DisplayIndex.CompareTo(y.DisplayIndex)
        End Function
    End Class

    ''' <summary>
    ''' Members take the values 0 to 6 in declaration order. GetTableName indexes its array with
    ''' these values, so adding or reordering members shifts that mapping.
    ''' </summary>
    Public Enum ViewTypes
        Employee
        Training
        Role
        TrainingEvent
        TrainingStatus
        Attachment
        EmployeeTraining
    End Enum

    Public Overridable Function GetViewFields() As Dictionary(Of String, FieldInfo)
        Dim ReturnDictionary As New Dictionary(Of String, FieldInfo)
        For Each Pair As KeyValuePair(Of String, FieldInfo) In GetAllFields()
            ' The merged map also holds built-in fields of every other view type and, for
            ' TrainingStatus, columns tagged Employee. This check keeps only fields tagged with
            ' this view's type.
            If Pair.Value.ViewType = _viewType Then
                ReturnDictionary.Add(Pair.Key, Pair.Value)
            End If
        Next
        Return ReturnDictionary
    End Function

    Public Overridable Function GetViewFields(ByVal vType As ViewTypes) As Dictionary(Of String, FieldInfo)
        Dim ReturnDictionary As New Dictionary(Of String, FieldInfo)
        For Each Pair As KeyValuePair(Of String, FieldInfo) In GetAllFields()
            ' Same filter as above, but for the given type, so one view can list another type's
            ' fields out of its own merged map.
            If Pair.Value.ViewType = vType Then
                ReturnDictionary.Add(Pair.Key, Pair.Value)
            End If
        Next
        Return ReturnDictionary
    End Function

    Public Function GetVisibleViewFields() As List(Of FieldInfo)
        Dim result As New List(Of FieldInfo)
        For Each Pair As KeyValuePair(Of String, FieldInfo) In GetViewFields()
            If Pair.Value.Visible Then
                result.Add(Pair.Value)
            End If
        Next
        ' Sorted after filtering so callers get columns in display order. For example,
        ' DisplayIndex values 3, 1, 2 come back as 1, 2, 3.
        result.Sort(New FieldInfoSortComparer)
        Return result
    End Function

    Public Function GetVisibleViewFields(ByVal vType As ViewTypes) As List(Of FieldInfo)
        Dim result As New List(Of FieldInfo)
        ' The map comes from this view's own table through GetAllFields(), and only Visible is
        ' checked here.
        For Each Pair As KeyValuePair(Of String, FieldInfo) In GetAllFields()
            If Pair.Value.Visible Then
                result.Add(Pair.Value)
            End If
        Next
        result.Sort(New FieldInfoSortComparer)
        Return result
    End Function

    Public Function GetCustomFields(vType As ViewTypes, tblName As String) As List(Of FieldInfo)
        Dim result As New List(Of FieldInfo)
        result = GetVisibleViewFields(vType)
        ' Re-reads the map for tblName and appends visible, non-built-in fields tagged with vType
        ' before sorting the whole list by DisplayIndex.
        For Each Pair As KeyValuePair(Of String, FieldInfo) In GetAllFields(vType, tblName)
            If Pair.Value.Visible = True AndAlso Pair.Value.BuiltInField = False AndAlso Pair.Value.ViewType = vType Then
                result.Add(Pair.Value)
            End If
        Next
        result.Sort(New FieldInfoSortComparer)
        Return result
    End Function
    Private Function GetAllFields(ByVal viewType As ViewTypes, ByVal tableName As String) As Dictionary(Of String, FieldInfo)
        Dim fieldInfos As New Dictionary(Of String, FieldInfo)
        ' Built-in definitions of all view types are copied in first, so the map contains them
        ' even when the table schema lacks those columns.
        For Each pair As KeyValuePair(Of String, FieldInfo) In BuiltInFields()
            fieldInfos.Add(pair.Key, pair.Value)
        Next
        ' The schema table has one row per column of the table. ColumnName, ProviderType and
        ' ColumnSize are read from each row.
        Dim dtSchema As DataTable = DataHelper.GetSchemaTable(tableName)
        Dim id As String
        Dim fi As FieldInfo
        For Each r As DataRow In dtSchema.Rows
            id = r("ColumnName").ToString
            ' A column with a built-in definition takes that definition. Any other column gets a
            ' new entry whose label is its own column name and whose type is the provider type
            ' from the schema.
            If BuiltInFields.ContainsKey(id) Then
                fi = BuiltInFields()(id)
            Else
                Dim ProviderType As Integer = CType(r("ProviderType"), Integer)
                fi = New FieldInfo(viewType, id, id, False, True, ProviderType, False)
                ' If the column name is already in the map, the existing entry is kept and the new
                ' one is not added.
                If fieldInfos.ContainsKey(id) = False Then
                    fieldInfos.Add(id, fi)
                End If
            End If
            ' ColumnSize from the schema becomes DataLength, whether the entry is built-in or new.
            fi.DataLength = CType(r("ColumnSize"), Integer)
        Next
        ' Check if we need to get the employee fields to get the data length
        If viewType = ViewTypes.TrainingStatus Then
            ' A TrainingStatus view also takes the tblEmployee columns, tagged as Employee, so
            ' their data lengths and any custom employee columns appear in the map.
            Dim dtEmpSchema As DataTable
            ' Schema tables are reset before reading tblEmployee, because the same DataHelper
            ' already read the first table above.
            DataHelper.ResetSchemaTables()
            dtEmpSchema = DataHelper.GetSchemaTable("tblEmployee")
            For Each r As DataRow In dtEmpSchema.Rows
                id = r("ColumnName").ToString
                If BuiltInFields.ContainsKey(id) Then
                    fi = BuiltInFields()(id)
                Else
                    Dim ProviderType As Integer = CType(r("ProviderType"), Integer)
                    fi = New FieldInfo(ViewTypes.Employee, id, id, False, True, ProviderType, False)
                    If fieldInfos.ContainsKey(id) = False Then
                        fieldInfos.Add(id, fi)
                    End If
                End If
                fi.DataLength = CType(r("ColumnSize"), Integer)
            Next
        End If
        ' Customization rows override the label, display index, field type and field ID of entries
        ' already in the map. Rows for columns not in the map are skipped.
        Dim dtCustomFields As DataTable = Customization.GetCustomFields()
        ' A Nothing table leaves the schema-derived values as they are.
        If IsNothing(dtCustomFields) = False Then
            Dim columnName As String
            Dim fieldType As Training_Manager_4.Customization.FieldType
            For Each row As DataRow In dtCustomFields.Rows
                columnName = row("ColumnName").ToString
                If fieldInfos.ContainsKey(columnName) Then
                    fieldType = CType(row("FieldType"), Training_Manager_4.Customization.FieldType)
                    fi = fieldInfos(columnName)
                    fi.FieldLabel = row("FieldLabel").ToString
                    fi.DisplayIndex = CType(row("DisplayIndex"), Integer)
                    fi.FieldType = CType(row("FieldType"), Training_Manager_4.Customization.FieldType)
                    fi.FieldID = CType(row("FieldID"), Integer)
                End If
            Next
        End If
        ' A new dictionary is built on every call, so callers never share one map instance.
        Return fieldInfos
    End Function

    Public Function AddCustomField(columnName As String, fieldType As Customization.FieldType) As String
        ' The column name doubles as the label. A non-empty result from Customization triggers
        ' ResetSchemaTables; an empty or Nothing result leaves the schema tables untouched.
        Dim result As String = Customization.AddCustomField(_viewType, columnName, columnName, fieldType)
        If String.IsNullOrEmpty(result) = False Then
            DataHelper.ResetSchemaTables()
        End If
        Return result
    End Function

    Public Function AddCustomField(columnName As String, fieldType As Customization.FieldType, defaultvalue As Integer) As String
        ' Works like the overload above, but also passes defaultvalue on to Customization.
        Dim result As String = Customization.AddCustomField(_viewType, columnName, columnName, fieldType, defaultvalue)
        If String.IsNullOrEmpty(result) = False Then
            DataHelper.ResetSchemaTables()
        End If
        Return result
    End Function


    Public Sub DeleteCustomColumn(columnName As String)
        ' Schema tables are reset only when Customization returns a count above zero.
        If (Customization.DeleteCustomColumn(_viewType, _viewTableName, columnName) > 0) Then
            DataHelper.ResetSchemaTables()
        End If
    End Sub


    Private Function BuiltInFields() As Dictionary(Of String, FieldInfo)
        ' Filled once per instance, so the Language display-text lookups for the labels run only
        ' on this first call.
        If IsNothing(_builtInFields) Then
            _builtInFields = New Dictionary(Of String, FieldInfo)

            ' An empty label set here stays empty unless a customization row for that column
            ' supplies FieldLabel in GetAllFields.
            AddFieldInfo(New FieldInfo(ViewTypes.Attachment, "AttachmentID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Attachment, "ViewID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Attachment, "ParentRecordID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Attachment, "FileName", Language.GetSingleTonInstance().GetDisplayText("000337"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Attachment, "RelativePath", String.Empty, True, False))

            AddFieldInfo(New FieldInfo(ViewTypes.Employee, "EmployeeID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Employee, "EmployeeName", Language.GetSingleTonInstance().GetDisplayText("000284"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Employee, "EmployeeEmail", Language.GetSingleTonInstance().GetDisplayText("000339"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Employee, "EmployeeNotes", Language.GetSingleTonInstance().GetDisplayText("000340"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Employee, "InActive", Language.GetSingleTonInstance().GetDisplayText("000341"), True, True, OleDbType.Boolean, False))

            AddFieldInfo(New FieldInfo(ViewTypes.Role, "RoleID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Role, "RoleName", Language.GetSingleTonInstance().GetDisplayText("000282"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Role, "RoleComments", Language.GetSingleTonInstance().GetDisplayText("000086"), True, True))

            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventName", Language.GetSingleTonInstance().GetDisplayText("000125"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventDate", Language.GetSingleTonInstance().GetDisplayText("000127"), True, True, OleDbType.Date, False))
            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventLocation", Language.GetSingleTonInstance().GetDisplayText("000126"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventNotes", Language.GetSingleTonInstance().GetDisplayText("000343"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.TrainingEvent, "TrainingEventActualDate", Language.GetSingleTonInstance().GetDisplayText("000344"), True, True, OleDbType.Date, False))


            AddFieldInfo(New FieldInfo(ViewTypes.Training, "TrainingID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Training, "TrainingName", Language.GetSingleTonInstance().GetDisplayText("000076"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Training, "TrainingNotes", Language.GetSingleTonInstance().GetDisplayText("000079"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.Training, "ExpiresInDays", Language.GetSingleTonInstance().GetDisplayText("000345"), True, True, OleDbType.Integer, False))
            AddFieldInfo(New FieldInfo(ViewTypes.Training, "Deleted", String.Empty, True, False, OleDbType.Boolean, False))

            AddFieldInfo(New FieldInfo(ViewTypes.EmployeeTraining, "EmployeeTrainingHistoryID", String.Empty, True, False, OleDbType.Integer, True))
            AddFieldInfo(New FieldInfo(ViewTypes.EmployeeTraining, "DateQualified", Language.GetSingleTonInstance().GetDisplayText("000082"), True, True, OleDbType.Date, False))
            AddFieldInfo(New FieldInfo(ViewTypes.EmployeeTraining, "ExpirationDate", Language.GetSingleTonInstance().GetDisplayText("000078"), True, True, OleDbType.Date, False))
            AddFieldInfo(New FieldInfo(ViewTypes.EmployeeTraining, "EmployeeTrainingNotes", Language.GetSingleTonInstance().GetDisplayText("000346"), True, True))
            AddFieldInfo(New FieldInfo(ViewTypes.EmployeeTraining, "DateScheduled", Language.GetSingleTonInstance().GetDisplayText("000281"), True, True, OleDbType.Date, False))
        End If
        Return _builtInFields
    End Function

    Private Sub AddFieldInfo(ByVal fi As FieldInfo)
        ' Dictionary.Add throws on a repeated ColumnName, so every built-in column name must be
        ' unique across all view types.
        _builtInFields.Add(fi.ColumnName, fi)
    End Sub

    Friend Shared Function GetTableName(viewID As ViewTypes) As String
        ' Indexed by enum value: Employee (0) gives tblEmployee and Role (2) gives tblRole.
        ' TrainingStatus, Attachment and EmployeeTraining (4 to 6) give an empty string, and a
        ' value outside 0 to 6 throws IndexOutOfRangeException.
        Dim tblNames() As String = {"tblEmployee", "tblTraining", "tblRole", "tblTrainingEvent", String.Empty, String.Empty, String.Empty}
        Return tblNames(viewID)
    End Function

    Public ReadOnly Property ViewType As ViewTypes
        Get
            Return _viewType
        End Get
    End Property

    Public ReadOnly Property ViewName As String
        Get
            Return _viewName
        End Get
    End Property

    Public ReadOnly Property ViewPrimaryKeyFieldName As String
        Get
            Return _viewPrimaryKeyFieldName
        End Get
    End Property

    Public ReadOnly Property ViewTitleFieldName As String
        Get
            Return _viewTitleFieldName
        End Get
    End Property

    Public ReadOnly Property ViewTableName As String
        Get
            Return _viewTableName
        End Get
    End Property

    Protected Function GetQueryWhereClause(queryID As Integer) As String
        ' Passes the full merged field map, so the where clause can refer to any field known for
        ' this view's table.
        Return Query.GetWhereClause(queryID, GetAllFields)
    End Function

    Public Overridable Function GetQueriedData(queryID As Integer, customQueryID As Integer, params As List(Of String)) As DataSet
        ' The base versions only throw. Each derived view that supports querying must override
        ' them.
        Throw New NotImplementedException("GetQueriedData must be overridden")
    End Function

    Public Overridable Function GetQueriedData(queryID As Integer, customQueryID As Integer, params As List(Of String), sort As String, sortorder As SortOrder) As DataSet
        Throw New NotImplementedException("GetQueriedData must be overridden")
    End Function

    Public Overridable Function GetColumnConfig(ViewID As Integer) As DataSet

        ' ViewID is an Integer, so it is formatted into the SQL as a plain number. Rows come back
        ' in display order.
        Dim QueryString As String = String.Format("SELECT ColumnName, DisplayIndex, Width, Visible FROM tblColumns WHERE ViewID = {0} ORDER BY DisplayIndex", ViewID)

        Return DataHelper.ExecuteDataset(QueryString)

    End Function

    Public Overridable Sub StoreColumnWidth(ViewID As Integer, ColName As String, ColWidth As Integer)
        ' A Nothing ColName becomes empty, and single quotes are doubled so the name stays inside
        ' the SQL literal. For example, Bob's Col becomes Bob''s Col.
        Dim QueryString As String = String.Format("UPDATE tblColumns Set Width = {0} Where ViewID = {1} And ColumnName = '{2}'", ColWidth, ViewID, If(ColName, String.Empty).Replace("'", "''"))
        DataHelper.ExecuteNonQuery(QueryString)
    End Sub

    Public Overridable Sub ResetAllColumnWidth(ViewID As Integer, Width As Integer)
        ' Applies one width to every column of the view.
        Dim QueryString As String = String.Format("UPDATE tblColumns Set Width = {0} Where ViewID = {1}", Width, ViewID)
        DataHelper.ExecuteNonQuery(QueryString)
    End Sub

    Public Overridable Sub StoreColumnOrder(ViewID As Integer, ColName As String, DisplayIndex As Integer)
        Dim QueryString As String = String.Format("UPDATE tblColumns Set DisplayIndex = {0} Where ViewID = {1} And ColumnName = '{2}'", DisplayIndex, ViewID, If(ColName, String.Empty).Replace("'", "''"))
        DataHelper.ExecuteNonQuery(QueryString)

        ' The position is also passed to Customization, using the raw ColName rather than the
        ' escaped one.
        Customization.SetFieldPosition(ColName, DisplayIndex, 5)
    End Sub

    Public Overridable Sub ResetAllColumnOrder(ViewID As Integer)
        ' ViewID 4 is renumbered in sequence instead of being restored from DefaultDisplayIndex.
        If ViewID = 4 Then
            Dim ds As New DataSet
            Dim i As Integer = 0

            ' The query has no ORDER BY, so the numbering follows the order the rows are returned.
            ' For example, columns read as A, B, C get 0, 1, 2.
            ds = DataHelper.ExecuteDataset(String.Format("SELECT ColumnName From tblColumns Where ViewID = {0}", ViewID))
            For Each row As DataRow In ds.Tables(0).Rows
                DataHelper.ExecuteNonQuery(String.Format("UPDATE tblColumns Set DisplayIndex = {0} Where ColumnName = '{1}' And ViewID = {2}", i, row("ColumnName").ToString.Replace("'", "''"), ViewID))
                i += 1
            Next
        Else
            Dim QueryString As String
            ' Other views restore DefaultDisplayIndex in tblColumns first. The join below then
            ' copies those indexes into tblFields, so the two updates must run in this order.
            QueryString = String.Format("UPDATE tblColumns Set DisplayIndex = DefaultDisplayIndex Where ViewID = {0}", ViewID)
            DataHelper.ExecuteNonQuery(QueryString)

            QueryString = String.Format("UPDATE tblFields as t1 INNER JOIN tblColumns as t2 ON t1.ColumnName = t2.ColumnName SET t1.DisplayIndex = t2.DisplayIndex WHERE (((t1.ViewID)={0}) AND ((t2.ViewID)={0}))", ViewID)
            DataHelper.ExecuteNonQuery(QueryString)
        End If

    End Sub

    Public Overridable Sub ShowHideColumn(ViewID As Integer, ColName As String, Hidden As Boolean)
        ' Hidden stores 0 and shown stores -1. This is the same value ResetAllColumnVisibility
        ' writes to show every column.
        Dim QueryString As String = String.Format("UPDATE tblColumns Set Visible = {0} Where ViewID = {1} And ColumnName = '{2}'", If(Hidden, 0, -1), ViewID, If(ColName, String.Empty).Replace("'", "''"))
        DataHelper.ExecuteNonQuery(QueryString)
    End Sub

    Public Overridable Sub ResetAllColumnVisibility(ViewID As Integer)
        Dim QueryString As String = String.Format("UPDATE tblColumns Set Visible = -1 Where ViewID = {0}", ViewID)
        DataHelper.ExecuteNonQuery(QueryString)
    End Sub

    Public Function GetListBoxData() As DataSet
        Dim selectString As String = String.Empty

        ' Employees flagged InActive are left out. Other tables list every row, and both cases are
        ' ordered by the title field.
        If _viewTableName.Equals("tblEmployee") Then
            selectString = String.Format("SELECT {0}, {1} FROM {2} WHERE tblEmployee.InActive = 0 ORDER BY {1}", _viewPrimaryKeyFieldName, _viewTitleFieldName, _viewTableName)
        Else
            selectString = String.Format("SELECT {0}, {1} FROM {2} ORDER BY {1}", _viewPrimaryKeyFieldName, _viewTitleFieldName, _viewTableName)
        End If

        Return DataHelper.ExecuteDataset(selectString)
    End Function

    Public Function GetCustomQueryList() As DataTable

        ' A fresh Query is built here rather than reusing the cached Query property.
        Dim myQuery As New Query(ConnectionInfo.ConnectionString)

        Return myQuery.GetCustomQueryList(_viewType)
    End Function


    Private Function GetRecordSQL(ByVal id As Integer) As String
        ' id is an Integer, so it enters the SQL as a number, and the key column name comes from
        ' the constructor.
        Dim strSQL As String = String.Format("SELECT * from {0} WHERE {1}={2}", _viewTableName, _viewPrimaryKeyFieldName, id)
        Return strSQL
    End Function

    Public Function GetRecord(ByVal id As Integer) As DataSet
        Return DataHelper.ExecuteDataset(GetRecordSQL(id))
    End Function

    Public Overridable Function GetReportRecordSQL(ByVal id As Integer) As String
        ' The base versions only throw. Views that offer report records override both methods.
        Throw New NotImplementedException("GetReportRecordSQL must be overridden")
    End Function

    Public Overridable Function GetReportRecord(ByVal id As Integer) As DataSet
        Throw New NotImplementedException("GetReportRecord must be overridden")
    End Function

    Public Overridable Sub Delete(ByVal id As Integer)
        Dim deleteSql As String = String.Format("DELETE FROM {0} WHERE {1}={2}", _viewTableName, _viewPrimaryKeyFieldName, id)
        DataHelper.ExecuteNonQuery(deleteSql)
    End Sub

    Public Overridable Sub Delete(ByVal row As DataRow)
        ' Deleted rows keep only Original values, so the key is read from that version. A null key
        ' gives 0, and nothing is deleted.
        Dim id As Integer = GetRecordID(row, DataRowVersion.Original)
        If (id > 0) Then
            Delete(id)
        End If
    End Sub

    Protected Overridable Function GetRecordID(ByVal row As DataRow, ByVal rowVersion As DataRowVersion) As Integer
        ' When the key is DBNull, the function ends without Return, so VB returns the Integer
        ' default 0.
        If Convert.IsDBNull(row(_viewPrimaryKeyFieldName, rowVersion)) = False Then
            Return CInt(row(_viewPrimaryKeyFieldName, rowVersion))
        End If
    End Function

    Public Overridable Function Insert(ByVal row As DataRow) As Integer
        Dim cmd As OleDbCommand = DataHelper.GetInsertCommand(row, _viewTableName)
        Dim newID As Integer
        ' If DataHelper returns no command, nothing is inserted, the row stays unchanged and 0 is
        ' returned.
        If Not IsNothing(cmd) Then
            newID = DataHelper.ExecuteInsertQuery(cmd)
            ' The new key is written back into the row, so callers see the ID without reloading.
            row(_viewPrimaryKeyFieldName) = newID
        End If
        Return newID
    End Function

    Public Overridable Function Update(ByVal row As DataRow) As Boolean

        ' Exceptions from the command propagate to the caller. The True result does not report how
        ' many rows changed.
        Dim cmd As OleDbCommand = DataHelper.GetUpdateCommand(row, _viewTableName)
        DataHelper.ExecuteNonQuery(cmd)
        Return True
    End Function

    Public Overridable Function Update(ByVal tbl As DataTable) As Boolean
        ' Writes every pending change in the table to the database. It returns False instead of
        ' throwing when any step fails.
        Dim RowsToDelete As New List(Of Integer)
        Dim result As Boolean = True
        Dim atLeastOneRowDeleted As Boolean = False
        Try
            For Each row As DataRow In tbl.Rows
                If IsNothing(row) Then
                    Continue For
                End If
                ' Added and Modified rows are written at once and accepted, so their state becomes
                ' Unchanged. Unchanged and Detached rows are skipped.
                Select Case row.RowState
                    Case DataRowState.Added
                        Insert(row)
                        row.AcceptChanges()
                    Case DataRowState.Deleted
                        atLeastOneRowDeleted = True
                        ' Deletes are only collected here and run after all inserts and updates
                        ' have finished.
                        RowsToDelete.Add(GetRecordID(row, DataRowVersion.Original))
                    Case DataRowState.Modified
                        Update(row)
                        row.AcceptChanges()
                    Case Else
                        Continue For
                End Select
            Next

            For Each RecordID As Integer In RowsToDelete
                Delete(RecordID)
            Next

            ' AcceptChanges on the table removes the rows marked Deleted. Without deletions, the
            ' per-row accepts above have already cleared each changed row.
            If (atLeastOneRowDeleted) Then
                tbl.AcceptChanges()
            End If
        Catch ex As Exception
            ' On any exception, pending in-memory changes are rolled back and a message box shows
            ' the error. Database writes made before the failure remain, as do rows already
            ' accepted.
            tbl.RejectChanges()
            MsgBox(ex.Message)
            result = False
        End Try
        Return result
    End Function


End Class
