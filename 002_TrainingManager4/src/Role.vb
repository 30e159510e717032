''' <summary>
''' Roles have the following properties:
''' Role Name (name)
''' Employees (Comma delimited list of employees
''' Trainings (comma delimited list of roles trainings required for this role)
''' </summary>
''' <remarks></remarks>
Public Class Role
    Inherits ViewDataBase
    ''' <summary>
    ''' The constructor hands ViewDataBase the role view type, a display text fetched from Language
    ''' by key, and the strings tblRole, roleID and RoleName, which are this view's table, key
    ''' column and name column.
    ''' </summary>
    Sub New(ByVal connectionInfo As ConnectionInfo)
        MyBase.New(connectionInfo, ViewDataBase.ViewTypes.Role, Language.GetSingleTonInstance.GetDisplayText("000011"), "tblRole", "roleID", "RoleName")
    End Sub
    ''' <summary>
    ''' Passes an empty sort and SortOrder.None, so the result falls back to the default ordering by
    ''' RoleName.
    ''' </summary>
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, ByVal customQueryID As Integer, params As List(Of String)) As DataSet
        Return GetQueriedData(queryID, customQueryID, params, String.Empty, SortOrder.None)
    End Function
    ''' <summary>
    ''' Builds one SQL string in stages and runs it through DataHelper.ExecuteDataset. The stages
    ''' are: the base SELECT, a WHERE chosen by queryID, an optional extra filter from
    ''' customQueryID, then an ORDER BY. Zero and the negative BuiltInQueries values are handled
    ''' here; any other queryID is a saved query whose text comes from GetQueryWhereClause.
    ''' </summary>
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, customQueryID As Integer, params As List(Of String), sort As String, sortorder As System.Windows.Forms.SortOrder) As System.Data.DataSet
        Dim queryString As String = "SELECT * from tblRole "
        ' Assigning Nothing to an Integer gives 0, so a blank or non-numeric params(0) filters on
        ' 0. params must hold at least one item for ExpiringTraining and WithTraining, otherwise
        ' params(0) throws.
        Dim expiresInDays As Integer = Nothing
        Dim TrainingID As Integer = Nothing
        Select Case queryID
            ' No filter is added, so every role row is returned.
            Case BuiltInQueries.all
            Case BuiltInQueries.ExpiredTraining
                ' Keeps roles with any training whose tblEmployeeTraining record for an active
                ' employee (InActive = 0) has an ExpirationDate before now.
                queryString += "WHERE RoleID IN (SELECT RoleID FROM tblRoleTraining rt INNER JOIN tblEmployeeTraining et ON rt.trainingID = et.trainingID WHERE et.ExpirationDate < Now() AND et.EmployeeId IN (select e.EmployeeId FROM tblEmployee e WHERE e.InActive = 0))"
            Case BuiltInQueries.ExpiringTraining
                ' params(0) is a day count. For example, "30" yields Now()+30, which matches
                ' records expiring within thirty days and also those already expired.
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then expiresInDays = CInt(params(0))
                queryString += String.Format("WHERE RoleID IN (SELECT RoleID FROM tblRoleTraining rt INNER JOIN tblEmployeeTraining et ON rt.trainingID = et.trainingID WHERE et.ExpirationDate < (Now()+{0}) AND et.EmployeeId IN (select e.EmployeeId FROM tblEmployee e WHERE e.InActive = 0))", expiresInDays)
            Case BuiltInQueries.WithTraining
                ' params(0) is a TrainingID. For example, "7" keeps the roles that tblRoleTraining
                ' links to training 7.
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then TrainingID = CInt(params(0))
                queryString += String.Format("WHERE RoleID IN (SELECT RoleID from tblRoleTraining WHERE TrainingID={0})", TrainingID)
            Case Else
                ' The saved query's text is appended right after "tblRole ", so it has to carry
                ' its own WHERE keyword or be empty.
                queryString += GetQueryWhereClause(queryID)
        End Select
        ' customQueryID is an Integer used as a Boolean, so any non-zero value passes the first
        ' test and 0 (all) skips the extra filter. Wrapping the custom clause in a RoleID IN
        ' subquery lets it combine with whatever filter is already present.
        If customQueryID AndAlso customQueryID <> BuiltInQueries.all Then
            ' Contains is case-sensitive, so only an uppercase WHERE already in the string makes
            ' the custom filter join with AND.
            If queryString.Contains("WHERE") Then
                queryString += String.Format(" AND RoleID IN (SELECT RoleID FROM tblRole {0})", GetQueryWhereClause(customQueryID))
            Else
                queryString += String.Format(" WHERE RoleID IN (SELECT RoleID FROM tblRole {0})", GetQueryWhereClause(customQueryID))
            End If
        End If
        'if user is sorting use that.. otherwise use default sort
        If Not String.IsNullOrEmpty(sort) AndAlso sortorder <> Windows.Forms.SortOrder.None Then
            ' A caller's sort applies only when both a column name and a direction are given. The
            ' column text goes into ORDER BY exactly as passed.
            Select Case sortorder
                Case System.Windows.Forms.SortOrder.Ascending
                    queryString = String.Format("{0} Order By {1} ASC", queryString, sort)
                Case System.Windows.Forms.SortOrder.Descending
                    queryString = String.Format("{0} Order By {1} DESC", queryString, sort)
            End Select
        Else
            queryString = String.Format("{0} Order By RoleName", queryString)
        End If
        Return DataHelper.ExecuteDataset(queryString)
    End Function
    ''' <summary>
    ''' gets employees who have THIS role!!
    ''' </summary>
    ''' <param name="roleID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEmployees(roleID As Integer) As DataSet
        ' Returns only active employees linked to the role through tblEmployeeRole, ordered by
        ' name.
        Dim query = String.Format("SELECT  EmployeeID, EmployeeName  from tblEmployee WHERE EmployeeID IN (SELECT EmployeeID FROM tblEmployeeRole WHERE RoleID = {0}) AND tblEmployee.InActive = 0 ORDER BY EmployeeName", roleID)
        Return DataHelper.ExecuteDataset(query)
    End Function
    ''' <summary>
    ''' when updating a role... pass in a dataset with changed datasets
    ''' </summary>
    ''' <param name="roleID"></param>
    ''' <param name="employeeDS"></param>
    ''' <remarks></remarks>
    Public Sub UpdateEmployees(roleID As Integer, ByVal employeeDS As DataSet)
        Dim drEmployees As DataRow
        Dim employeeID As Integer

        ' GetChanges returns only rows added, modified or deleted since the last AcceptChanges, or
        ' Nothing when there are none. Modified rows match neither branch and are ignored, and
        ' because AcceptChanges is not called here, the DataSet's changes stay pending after this
        ' call.
        Dim dtEmployees = employeeDS.Tables(0).GetChanges
        If Not IsNothing(dtEmployees) Then
            For Each drEmployees In dtEmployees.Rows
                If drEmployees.RowState = DataRowState.Added Then
                    If Not Convert.IsDBNull(drEmployees("EmployeeID")) Then
                        ' Added rows have no Original version, so the Current value is read.
                        employeeID = CInt(drEmployees("EmployeeID", DataRowVersion.Current))
                        AddEmployeeToRole(roleID, employeeID)
                    End If
                ElseIf drEmployees.RowState = DataRowState.Deleted Then
                    ' Deleted rows expose only the Original version; reading the default (Current)
                    ' version would throw.
                    If Not Convert.IsDBNull(drEmployees("EmployeeID", DataRowVersion.Original)) Then
                        employeeID = CInt(drEmployees("EmployeeID", DataRowVersion.Original))
                        DeleteEmployeeFromRole(roleID, employeeID)
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Inserts the link first, then gives the employee a tblEmployeeTraining record for each of the
    ''' role's trainings they do not already have.
    ''' </summary>
    Sub AddEmployeeToRole(roleID As Integer, employeeID As Integer)
        Dim query As String = ""
        query = String.Format("INSERT INTO tblEmployeeRole (roleID, EmployeeID) " & _
                              " VALUES ({0},{1})", roleID, employeeID)
        DataHelper.ExecuteNonQuery(query)

        'get the trainings
        query = String.Format("Select RT.TrainingID From tblRoleTraining RT left join tblemployeeTraining ET on (RT.TrainingID=ET.TrainingID and {1}=ET.EmployeeID) Where RT.RoleID = {0} and ET.TrainingID is null",
                              roleID, employeeID)
        Dim trainingDS As DataSet = DataHelper.ExecuteDataset(query)
        Dim employee As New Employee(ConnectionInfo)
        If Not IsNothing(trainingDS) AndAlso trainingDS.Tables.Count > 0 Then
            Dim trainingTable As DataTable = trainingDS.Tables(0)
            For Each row As DataRow In trainingTable.Rows
                ' Column 0 is TrainingID, the only selected column.
                Dim trainingID As Integer = row(0)
                employee.AddTraining(employeeID, trainingID, Nothing, Nothing, String.Empty)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes only the link row; training records that AddEmployeeToRole created for the employee
    ''' stay in tblEmployeeTraining.
    ''' </summary>
    Sub DeleteEmployeeFromRole(roleID As Integer, EmployeeID As Integer)
        Dim query = String.Format("DELETE FROM tblEmployeeRole WHERE roleID={0} AND EmployeeID={1}", roleID, EmployeeID)
        DataHelper.ExecuteNonQuery(query)
    End Sub
    ''' <summary>
    ''' gets the roles training
    ''' </summary>
    ''' <param name="roleID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrainings(roleID As Integer) As DataSet
        ' No ORDER BY is given, so row order is left to the database.
        Dim query = String.Format("SELECT TrainingID, TrainingName from tblTraining WHERE TrainingID IN (SELECT TrainingID FROM tblRoleTraining WHERE RoleID = {0})", roleID)
        Return DataHelper.ExecuteDataset(query)
    End Function
    Public Sub UpdateTrainings(roleID As Integer, ByVal trainingDS As DataSet)
        Dim drChanged As DataRow
        Dim query As String
        Dim trainingID As Integer
        ' Uses the same GetChanges pattern as UpdateEmployees: added rows create links, deleted
        ' rows remove them, and modified rows are ignored.
        Dim dtChanged = trainingDS.Tables(0).GetChanges
        If Not IsNothing(dtChanged) Then
            For Each drChanged In dtChanged.Rows
                query = Nothing
                If drChanged.RowState = DataRowState.Added Then
                    ' Unlike UpdateEmployees, there is no DBNull check here, so an added row with
                    ' a null TrainingID throws at CInt.
                    trainingID = CInt(drChanged("TrainingID"))
                    AddTrainingToRole(roleID, trainingID)
                ElseIf drChanged.RowState = DataRowState.Deleted Then
                    ' Deleted rows only expose their Original values.
                    trainingID = CInt(drChanged("TrainingID", DataRowVersion.Original))
                    DeleteTrainingFromRole(roleID, trainingID)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds a training to the role and then adds the employees who have 
    ''' this role to training record.
    ''' </summary>
    ''' <param name="roleID"></param>
    ''' <param name="trainingID"></param>
    ''' <remarks></remarks>
    Public Sub AddTrainingToRole(roleID As Integer, trainingID As Integer)

        '1. first check to make sure that the employees in this role
        'do not have this training. Get all the employees in this role
        'see if the employees are missing the training - if they are
        'then add it.
        Dim query As String = ""
        ' The link must be inserted before the lookup below, because that query finds the role's
        ' trainings through tblRoleTraining. Run in the other order, it would return no employees.
        query = String.Format("INSERT INTO tblRoleTraining (roleID, TrainingID) " & _
                              " VALUES ({0},{1})", roleID, trainingID)
        DataHelper.ExecuteNonQuery(query)

        ' The inner query pairs every employee holding the role with each of the role's trainings.
        ' The left join on both ids with a null et.employeeid keeps only the employees lacking
        ' this training. For example, if role 4 has employees 10, 11 and 12 and only 11 holds
        ' training 9, records are added for 10 and 12. Inactive employees are not filtered out.
        query = String.Format("Select x.RoleID, x.TrainingID, x.EmployeeID as Employeeid " & _
                              "from (SELECT RT.RoleID, RT.TrainingID, ER.EmployeeID " & _
                              "FROM tblRoleTraining RT INNER JOIN tblEmployeeRole ER ON RT.RoleID = ER.RoleID) x left join tblEmployeeTraining ET on et.EmployeeId = x.EmployeeID and et.TrainingID = x.trainingId " & _
                              "where x.roleid={0} and x.trainingid={1} and et.employeeid is null", roleID, trainingID)

        Dim employeeDS As DataSet = DataHelper.ExecuteDataset(query)
        Dim employee As New Employee(ConnectionInfo)
        If Not IsNothing(employeeDS) AndAlso employeeDS.Tables.Count > 0 Then
            Dim employeeTable As DataTable = employeeDS.Tables(0)
            For Each row As DataRow In employeeTable.Rows
                ' The column is read by the EmployeeID alias set in the query.
                Dim employeeID As Integer = row("EmployeeID")
                employee.AddTraining(employeeID, trainingID, Nothing, Nothing, String.Empty)
            Next
        End If

    End Sub

    Public Sub DeleteTrainingFromRole(roleID As Integer, trainingID As Integer)
        ' Only the role–training link goes; employees' existing training records remain.
        Dim query = String.Format("DELETE FROM tblRoleTraining WHERE roleID={0} AND trainingID={1}", roleID, trainingID)
        DataHelper.ExecuteNonQuery(query)
    End Sub
    Public Overrides Sub Delete(ByVal row As DataRow)
        ' Reads the Original version so that a row already marked Deleted can still give its
        ' RoleID.
        Dim roleID As Integer = row("RoleID", DataRowVersion.Original)
        Delete(roleID)
    End Sub
    ''' <summary>
    ''' Both link tables are cleared before the tblRole row, so no link row is left pointing at a
    ''' removed role. The three statements go to the list overload of DataHelper.ExecuteNonQuery in
    ''' this order.
    ''' </summary>
    Public Overrides Sub Delete(ByVal roleID As Integer)
        Dim queries As List(Of String) = New List(Of String)
        Const EMPLOYEE_ROLE_TABLE As String = "tblEmployeeRole"
        Const ROLE_TABLE As String = "tblRole"
        Const ROLE_FIELD As String = "RoleID"
        Const ROLE_TRAINING_TABLE As String = "tblRoleTraining"
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", EMPLOYEE_ROLE_TABLE, ROLE_FIELD, roleID))
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", ROLE_TRAINING_TABLE, ROLE_FIELD, roleID))
        queries.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", ROLE_TABLE, ROLE_FIELD, roleID))
        DataHelper.ExecuteNonQuery(queries)
    End Sub
    ''' <summary>
    ''' Built-in IDs are zero or negative; any other value reaching GetQueriedData is treated as a
    ''' saved query ID.
    ''' </summary>
    Public Enum BuiltInQueries
        all = 0
        ExpiredTraining = -1
        ExpiringTraining = -2
        WithTraining = -3
    End Enum
End Class
