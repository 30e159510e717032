''' <summary>
''' Provides data access for trainings on top of ViewDataBase: filtered and sorted training lists,
''' single-value lookups, and the links between trainings, roles and employee training records.
''' GetQueriedData composes one SQL string from a built-in or saved query ID, an optional custom
''' filter and a sort. UpdateRoles applies DataSet edits and hands additions to
''' Role.AddTrainingToRole, so employees holding that role also receive the training record.
''' DeleteEmployeeTraining removes a record only when IsTrainingRequired finds no role of the
''' employee needing it. Delete clears events and employee records before removing the training row
''' itself.
''' </summary>
Public Class Training
    Inherits ViewDataBase
    Sub New(ByVal connectionInfo As ConnectionInfo)
        ' Passes ViewDataBase the training view type, a display text fetched by key, and the
        ' strings tblTraining, trainingID and TrainingName.
        MyBase.New(connectionInfo, ViewDataBase.ViewTypes.Training, Language.GetSingleTonInstance.GetDisplayText("000041"), "tblTraining", "trainingID", "TrainingName")
    End Sub
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, customQueryID As Integer, params As List(Of String)) As DataSet
        ' With no sort given, results are ordered by TrainingName.
        Return GetQueriedData(queryID, customQueryID, params, String.Empty, SortOrder.None)
    End Function
    ''' <summary>
    ''' Follows the same stages as Role.GetQueriedData: a built-in or saved filter, then an optional
    ''' custom filter wrapped in an IN subquery, then the ORDER BY.
    ''' </summary>
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, customQueryID As Integer, params As List(Of String), sort As String, sortorder As System.Windows.Forms.SortOrder) As System.Data.DataSet
        Dim queryString As String = "SELECT * from tblTraining "
        ' Both default to 0 when params(0) is blank or not numeric. ForRole and
        ' WithExpiringCertifications need params to hold at least one item, otherwise params(0)
        ' throws.
        Dim expiresInDays As Integer = Nothing
        Dim roleID As Integer = Nothing
        Select Case queryID
            Case BuiltInQueries.all
            Case BuiltInQueries.NotInAnyRoles
                ' This filter and RequiredByRoles split trainings by whether any tblRoleTraining
                ' row names them.
                queryString += "WHERE tblTraining.TrainingID NOT IN (SELECT DISTINCT TrainingID FROM tblRoleTraining)"
            Case BuiltInQueries.RequiredByRoles
                queryString += "WHERE tblTraining.TrainingID IN (SELECT DISTINCT TrainingID FROM tblRoleTraining)"
            Case BuiltInQueries.WithExpiredCertifications
                ' A training matches when any active employee's record for it has an
                ' ExpirationDate earlier than now.
                queryString += "WHERE tblTraining.TrainingID IN ( SELECT et.TrainingID FROM tblEmployee e INNER JOIN tblEmployeeTraining et ON e.EmployeeID = et.EmployeeID WHERE e.InActive = 0 AND et.ExpirationDate < Now() )"
            Case BuiltInQueries.ForRole
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then roleID = CInt(params(0))
                ' For example, "5" lists the trainings linked to role 5; non-numeric text filters
                ' on role 0.
                queryString += String.Format("WHERE tblTraining.TrainingID IN (SELECT DISTINCT TrainingID FROM tblRoleTraining WHERE RoleID={0})", roleID)
            Case BuiltInQueries.WithExpiringCertifications
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then expiresInDays = CInt(params(0))
                ' For example, "14" matches records expiring before fourteen days from now,
                ' including ones already expired.
                queryString += String.Format("WHERE tblTraining.TrainingID IN ( SELECT et.TrainingID FROM tblEmployee e INNER JOIN tblEmployeeTraining et ON e.EmployeeID = et.EmployeeID WHERE e.InActive = 0 AND et.ExpirationDate < (Now()+{0}) )", expiresInDays)
            Case Else
                ' Saved query text is placed straight after the table name, so it must begin with
                ' its own WHERE or be empty.
                queryString += GetQueryWhereClause(queryID)
        End Select

        ' A non-zero customQueryID counts as True here; the filter is joined with AND only when an
        ' uppercase WHERE is already present.
        If customQueryID AndAlso customQueryID <> BuiltInQueries.all Then
            If queryString.Contains("WHERE") Then
                queryString += String.Format(" AND tblTraining.TrainingID IN (SELECT TrainingID FROM tblTraining {0})", GetQueryWhereClause(customQueryID))
            Else
                queryString += String.Format(" WHERE tblTraining.TrainingID IN (SELECT TrainingID FROM tblTraining {0})", GetQueryWhereClause(customQueryID))
            End If
        End If

        'if user is sorting use that.. otherwise use default sort
        If Not String.IsNullOrEmpty(sort) AndAlso sortorder <> Windows.Forms.SortOrder.None Then
            ' The caller's column is used only with a non-empty name and a direction other than
            ' None.
            Select Case sortorder
                Case System.Windows.Forms.SortOrder.Ascending
                    queryString = String.Format("{0} Order By {1} ASC", queryString, sort)
                Case System.Windows.Forms.SortOrder.Descending
                    queryString = String.Format("{0} Order By {1} DESC", queryString, sort)
            End Select
        Else
            queryString = String.Format("{0} Order By TrainingName", queryString)
        End If
        Return DataHelper.ExecuteDataset(queryString)
    End Function
    ''' <summary>
    ''' number of days the training expires
    ''' </summary>
    ''' <param name="trainingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrainingExpirationDays(trainingID As Integer) As Integer
        ' The result is 0 when there is no row or when ExpiresInDays is null, so callers cannot
        ' tell these cases from a real 0. A database error is passed on to the caller.
        Try
            Dim query As String = String.Format("SELECT ExpiresInDays from tblTraining WHERE TrainingID={0}", trainingID)
            Dim obj As Object = DataHelper.ExecuteScalar(query)
            If Not IsNothing(obj) AndAlso Not IsDBNull(obj) Then
                Return CInt(obj)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetTrainingName(trainingID As Integer) As String
        ' Assigning to the function name presets the return value. A missing row, a DBNull that
        ' makes CStr throw, or any query error all end with an empty string, because the Catch
        ' swallows the exception.
        GetTrainingName = String.Empty
        Try
            Dim query As String = String.Format("SELECT TrainingName from tblTraining WHERE TrainingID={0}", trainingID)
            Dim obj As Object = DataHelper.ExecuteScalar(query)
            If Not IsNothing(obj) Then
                Return CStr(obj)
            End If
        Catch ex As Exception
            'do nothing just return nothing.
        End Try
    End Function
    Public Function GetEmployees(trainingID As Integer) As DataSet
        ' Lists active employees not marked Deleted (a null Deleted counts as not deleted) who
        ' hold a record for this training. Each row also carries the earliest event date for the
        ' training that the employee is enrolled in, under a column title taken from Language by
        ' key. The LEFT JOIN leaves that date null for employees with no event; with events on two
        ' dates, MIN picks the earlier one.
        Dim query = String.Format("SELECT X.*, Y.DateScheduled as [" & Language.GetSingleTonInstance().GetDisplayText("000281") & "] FROM (SELECT ET.TrainingID, ET.EmployeeID as EmployeeID, EmployeeName, ExpirationDate, DateQualified, EmployeeTrainingNotes FROM tblEmployeeTraining AS ET INNER JOIN tblEmployee AS E ON ET.EmployeeID = E.EmployeeID WHERE ET.TrainingID = {0} AND E.InActive = 0 AND (E.Deleted = False OR E.Deleted IS NULL)) X LEFT JOIN (SELECT TEE.EmployeeID, MIN(TE.TrainingEventDate) AS DateScheduled FROM tblTrainingEvent AS TE INNER JOIN tblTrainingEventEmployee AS TEE ON TE.TrainingEventID = TEE.TrainingEventID WHERE TE.TrainingID = {0} GROUP BY TEE.EmployeeID) Y ON X.EmployeeID = Y.EmployeeID", trainingID)

        Return DataHelper.ExecuteDataset(query)
    End Function
    Public Function GetRoles(trainingID As Integer) As DataSet
        Dim query = String.Format("SELECT  RoleID, RoleName  from tblRole WHERE  RoleID IN (SELECT RoleID FROM tblRoleTraining WHERE TrainingID = {0}) ORDER BY RoleName", trainingID)
        Return DataHelper.ExecuteDataset(query)
    End Function
    ''' <summary>
    ''' Added rows go through Role.AddTrainingToRole, which also creates missing employee records.
    ''' Deleted rows only drop the link, and modified rows are ignored.
    ''' </summary>
    Public Sub UpdateRoles(trainingID As Integer, ByVal rolesDS As DataSet)
        Dim drChanged As DataRow
        Dim dtChanged = rolesDS.Tables(0).GetChanges
        Dim query As String
        Dim roleID As Integer
        If Not IsNothing(dtChanged) Then
            For Each drChanged In dtChanged.Rows
                If drChanged.RowState = DataRowState.Added Then
                    ' Added rows have only a Current version.
                    roleID = drChanged("RoleID", DataRowVersion.Current)
                    Dim role As New Role(ConnectionInfo)
                    role.AddTrainingToRole(roleID, trainingID)
                ElseIf drChanged.RowState = DataRowState.Deleted Then
                    query = "DELETE FROM tblRoleTraining WHERE TrainingID={0} AND RoleID={1}"
                    ' The RoleID comes from the Original version because the row is Deleted.
                    Dim sql As String = String.Format(query, trainingID, drChanged("RoleID", DataRowVersion.Original))
                    If Not String.IsNullOrEmpty(sql) Then DataHelper.ExecuteNonQuery(sql)
                End If
            Next
        End If
    End Sub
    Public Function GetEmployeesWithoutTraining(trainingID As Integer) As DataSet
        ' The left join is limited to this training, so a null ET.TrainingID marks active
        ' employees with no record for it, ordered by name.
        Dim query = String.Format("Select tblEmployee.EmployeeID, EmployeeName,ExpirationDate, DateQualified, EmployeeTrainingNotes From tblEmployee left join " & _
        "(Select * From tblEmployeeTraining Where TrainingID = {0}) ET on tblEmployee.EmployeeID = ET.EmployeeID Where ET.TrainingID is null AND tblEmployee.InActive = 0 Order by EmployeeName", trainingID)

        Dim EmployeesWithoutTrainingDS As DataSet = DataHelper.ExecuteDataset(query)
        Return EmployeesWithoutTrainingDS
    End Function
    ''' <summary>
    ''' Adds new training to the tblTraining Table
    ''' </summary>
    ''' <param name="trainingName">Name of the training</param>
    ''' <param name="trainingNotes">Trainig notes</param>
    ''' <param name="expiresInDays">The number of days that the training is good for.</param>
    ''' <returns>0 for error. number greater than 0 for trainingID of the new record.</returns>
    ''' <remarks></remarks>
    Public Function InsertTrainingRecord(trainingName As String, trainingNotes As String, expiresInDays As Integer) As Integer
        ' The ? markers are bound by position, so the three parameters must be added in the same
        ' order as the column list.
        Dim query As String = "INSERT INTO tblTraining (TrainingName,TrainingNotes,ExpiresInDays) Values (?,?,?)"

        Const TRAINING_NAME As String = "TrainingName"
        Const TRAINING_NOTES As String = "TrainingNotes"
        Const EXPIRES_IN_DAYS As String = "ExpiresInDays"

        Dim params As New List(Of System.Data.OleDb.OleDbParameter)
        params.Add(DataHelper.GetParameter(TRAINING_NAME, trainingName, False))
        params.Add(DataHelper.GetParameter(TRAINING_NOTES, trainingNotes, True))
        params.Add(DataHelper.GetParameter(EXPIRES_IN_DAYS, expiresInDays))

        ' Returns whatever ExecuteInsertQuery reports; according to the summary, that is the new
        ' TrainingID, or 0 on error.
        Return DataHelper.ExecuteInsertQuery(query, params.ToArray)
    End Function
    Public Function IsTrainingRequired(employeeID As Integer, trainingID As Integer) As Boolean
        ' Placeholder {1} is the employee and {0} is the training. The count is the number of the
        ' employee's roles that require the training; for example, two such roles give 2, and any
        ' value above 0 means required.
        Dim query As String = String.Format("Select count(0) as NumberOfTimeIHaveThisTraining From tblEmployeeRole " & _
                                            "inner join tblRoleTraining on tblEmployeerole.RoleID = tblRoleTraining.RoleID " & _
                                            "where tblemployeeRole.EmployeeID={1} and tblRoleTraining.TrainingID={0}", trainingID, employeeID)

        Dim obj As Object = DataHelper.ExecuteScalar(query)
        If Not IsNothing(obj) AndAlso CInt(obj) > 0 Then
            Return True
        End If
        Return False
    End Function
    Public Function DeleteEmployeeTraining(employeeID As Integer, trainingID As Integer) As Boolean
        ' When the training is required, the If body is skipped and the function returns its
        ' default False, the same as when no row was deleted.
        If Not Me.IsTrainingRequired(employeeID, trainingID) Then
            Dim Query = String.Format("DELETE FROM tblEmployeeTraining WHERE EmployeeID={0} AND TrainingID={1}", employeeID, trainingID)
            Return DataHelper.ExecuteNonQuery(Query) > 0
        End If
    End Function
    ''' <summary>
    ''' Method looks in the tblEmployeeTraining to get a records for this employee/training
    ''' </summary>
    ''' <param name="employeeID"></param>
    ''' <param name="trainingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEmployeeTraining(employeeID As Integer, trainingID As Integer) As DataSet
        Dim query As String = String.Format("SELECT * from tblEmployeeTraining WHERE employeeID={0} AND TrainingID={1}", employeeID, trainingID)
        Return DataHelper.ExecuteDataset(query)
    End Function
    Public Overrides Sub Delete(ByVal row As DataRow)
        ' Reading the Original version works even after the row has been marked Deleted.
        Dim trainingID As Integer = row("TrainingID", DataRowVersion.Original)
        Delete(trainingID)
    End Sub

    ''' <summary>
    ''' Events and employee records for the training are deleted before the tblTraining row, in the
    ''' listed order, through the list overload of DataHelper.ExecuteNonQuery.
    ''' </summary>
    Public Overrides Sub Delete(ByVal trainingID As Integer)
        Dim queries As List(Of String) = New List(Of String)
        Const TRAINING_TABLE As String = "tblTraining"
        Const EMPLOYEE_TRAINING_TABLE As String = "tblEmployeeTraining"
        Const TRAINING_EVENT_TABLE As String = "tblTrainingEvent"
        Const ID As String = "TrainingID"
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", TRAINING_EVENT_TABLE, ID, trainingID))
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", EMPLOYEE_TRAINING_TABLE, ID, trainingID))
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", TRAINING_TABLE, ID, trainingID))
        DataHelper.ExecuteNonQuery(queries)
    End Sub

    ''' <summary>
    ''' Used by batch importing that 
    ''' </summary>
    ''' <param name="trainingName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrainingID(ByVal trainingName As String) As Integer
        ' The name must match exactly through a parameter. No match or a null id makes the
        ' function return Nothing, which is 0 for an Integer.
        Dim query As String = "SELECT TrainingId FROM tblTraining WHERE TrainingName = ?"
        Dim params As List(Of OleDb.OleDbParameter) = New List(Of OleDb.OleDbParameter)
        params.Add(DataHelper.GetParameter("TrainingName", trainingName, False))
        Dim obj As Object = DataHelper.ExecuteScalar(query, params.ToArray)
        If Not IsNothing(obj) AndAlso Not Convert.IsDBNull(obj) Then
            Return CInt(obj)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Built-in IDs are zero or negative; any other ID reaching GetQueriedData is handled as a
    ''' saved query.
    ''' </summary>
    Public Enum BuiltInQueries
        all = 0
        RequiredByRoles = -1
        NotInAnyRoles = -2
        WithExpiredCertifications = -3
        WithExpiringCertifications = -4
        ForRole = -5
    End Enum

End Class
