' Reads and writes employee data through the DataHelper inherited from ViewDataBase, building SQL
' text for each call and passing it on to be run. GetQueriedData builds one SELECT from a built-in
' or saved filter, an optional second saved filter and a sort. Training records always go through
' the same steps: the tblEmployeeTraining row is written first, then AddTrainingHistory copies it
' into tblEmployeeTrainingHistory unless HaveHistory finds it already there. Role changes go
' through Role, and several training lookups go through Training, each built on the same
' ConnectionInfo.
Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic

Public Class Employee
  Inherits ViewDataBase

  ''' <summary>
  ''' Built-in query IDs are zero or negative, which leaves positive IDs for saved queries whose
  ''' clauses come from GetQueryWhereClause; each value here matches a Case in GetQueriedData.
  ''' </summary>
  Enum BuiltInQueries
    all = 0
    ExpiredTraining = -1
    ExpiringTraining = -2
    InRole = -3
  End Enum

  ''' <summary>
  ''' Registers this view with the base class as the Employee view type over tblEmployee, keyed by
  ''' EmployeeID, with EmployeeName as the display column and a title looked up through Language by
  ''' resource key.
  ''' </summary>
  Sub New(ByVal connectionInfo As ConnectionInfo)
    MyBase.New(connectionInfo, ViewDataBase.ViewTypes.Employee, Language.GetSingleTonInstance.GetDisplayText("000001"), "tblEmployee", "EmployeeID", "EmployeeName")
  End Sub

  ''' <summary>
  ''' Shorthand with no sort, which falls through to the default ordering by EmployeeName.
  ''' </summary>
  Public Overrides Function GetQueriedData(ByVal queryID As Integer, ByVal customQueryID As Integer, ByVal params As System.Collections.Generic.List(Of String)) As DataSet
    Return GetQueriedData(queryID, customQueryID, params, String.Empty, SortOrder.None)
  End Function

  Public Overrides Function GetQueriedData(ByVal queryID As Integer, ByVal customQueryID As Integer, ByVal params As System.Collections.Generic.List(Of String), ByVal sort As String, ByVal sortorder As System.Windows.Forms.SortOrder) As System.Data.DataSet
    Dim strSQL As String = "SELECT * from tblEmployee "
    Dim expiresInValue As Integer
    Dim roleid As Integer
    ' Picks the base filter: 0 adds nothing, -1 keeps active employees with any training past its
    ' expiration, -2 moves that cut-off by params(0), -3 keeps members of role params(0), and any
    ' other ID appends a saved clause. For -2 and -3, params must hold at least one item; a blank
    ' or non-numeric value leaves the number at 0.
    Select Case queryID
      Case 0 'All
      Case -1
        strSQL += "WHERE tblEmployee.EmployeeID IN (SELECT employeeID FROM tblEmployeeTraining WHERE ExpirationDate < Now()) AND tblEmployee.InActive = 0"
      Case -2
        If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then expiresInValue = CInt(params(0))
        ' For example, params(0) = "30" gives ExpirationDate < (Now()+30); with 0 the test matches
        ' the expired query.
        strSQL += String.Format("WHERE tblEmployee.EmployeeID IN (SELECT employeeID FROM tblEmployeeTraining WHERE ExpirationDate < (Now()+{0})) AND tblEmployee.InActive = 0", expiresInValue)
      Case -3
        If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then roleid = CInt(params(0))
        strSQL += String.Format("WHERE tblEmployee.EmployeeID IN (SELECT employeeID from tblEmployeeRole WHERE RoleID={0})", roleid)
      Case Else
        strSQL += GetQueryWhereClause(queryID)
    End Select
    If customQueryID <> 0 Then
      ' This is a plain substring test on the text built so far: once any WHERE is present, the
      ' saved filter joins with AND, and otherwise it opens its own WHERE. Wrapping it in an
      ' EmployeeID IN sub-select lets the saved clause be written against tblEmployee alone.
      If strSQL.Contains("WHERE") Then
        strSQL += String.Format(" AND tblEmployee.EmployeeID IN (SELECT EmployeeID FROM tblEmployee {0})", GetQueryWhereClause(customQueryID))
      Else
        strSQL += String.Format(" WHERE tblEmployee.EmployeeID IN (SELECT EmployeeID FROM tblEmployee {0})", GetQueryWhereClause(customQueryID))
      End If
    End If
    ' A caller's sort needs both a column and a direction; otherwise rows are ordered by
    ' EmployeeName.
    If Not String.IsNullOrEmpty(sort) AndAlso sortorder <> SortOrder.None Then
      Select Case sortorder
        Case SortOrder.Ascending
          strSQL = String.Format("{0} Order By {1} ASC", strSQL, sort)
        Case SortOrder.Descending
          strSQL = String.Format("{0} Order By {1} DESC", strSQL, sort)
      End Select
    Else
      strSQL = String.Format("{0} Order By EmployeeName", strSQL)
    End If
    Return Me.DataHelper.ExecuteDataset(strSQL)
  End Function

  Public Overloads Overrides Sub Delete(ByVal row As DataRow)
    Dim employeeID As Integer
    ' Reads the Original version because a row already marked Deleted has no readable current
    ' values.
    employeeID = CInt(row("EmployeeID", DataRowVersion.Original))
  End Sub

  ''' <summary>
  ''' Delete based on EmployeeID
  ''' </summary>
  ''' <param name="employeeID"></param>
  Public Overloads Overrides Sub Delete(ByVal employeeID As Integer)
    ' Child rows in the role, training history, training and event link tables are removed before
    ' the employee row, and all five statements go to DataHelper as one list.
    Dim sqlStatements As New List(Of String)
    sqlStatements.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblEmployeeRole", "EmployeeID", employeeID))
    sqlStatements.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblEmployeeTrainingHistory", "EmployeeID", employeeID))
    sqlStatements.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblEmployeeTraining", "EmployeeID", employeeID))
    sqlStatements.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblTrainingEventEmployee", "EmployeeID", employeeID))
    sqlStatements.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblEmployee", "EmployeeID", employeeID))
    DataHelper.ExecuteNonQuery(sqlStatements)
  End Sub

  Public Function GetTrainingHistory(ByVal employeeID As Integer) As DataSet
    Dim strSQL As String = String.Format("SELECT * FROM tblEmployeeTrainingHistory WHERE EmployeeID = {0}", employeeID)
    Return Me.DataHelper.ExecuteDataset(strSQL)
  End Function

  Public Function GetTraining(ByVal employeeID As Integer) As DataSet
    ' X is the employee's training joined to its name, skipping courses flagged Deleted (False or
    ' null counts as kept). Y is the earliest event date per course among events the employee is
    ' booked on. The LEFT JOIN keeps courses with no event and leaves their scheduled column null;
    ' that column's header comes from a translated resource string.
    Dim strSQL As String = String.Format("SELECT X.*, Y.DateScheduled as [" & _
                                         Language.GetSingleTonInstance.GetDisplayText("000281") & "] FROM (" & _
      "SELECT T.TrainingName, ET.* FROM tblTraining AS T INNER JOIN " & _
      "tblEmployeeTraining AS ET ON T.TrainingID = ET.TrainingID WHERE ET.EmployeeID = {0} AND (T.Deleted = False OR T.Deleted IS NULL)) X LEFT JOIN " & _
      "(SELECT TE.TrainingID, MIN(TE.TrainingEventDate) AS DateScheduled FROM tblTrainingEvent AS TE INNER JOIN tblTrainingEventEmployee AS TEE " & _
      "ON TE.TrainingEventID = TEE.TrainingEventID WHERE TEE.EmployeeID = {0} GROUP BY TE.TrainingID) Y ON X.TrainingID = Y.TrainingID", employeeID)
    Return Me.DataHelper.ExecuteDataset(strSQL)
  End Function

  ''' <summary>
  ''' gets employee training from Training table
  ''' </summary>
  ''' <param name="employeeID"></param>
  ''' <param name="trainingID"></param>
  Public Function GetEmployeeTraining(ByVal employeeID As Integer, ByVal trainingID As Integer) As DataSet
    Dim trainingDM As New Training(Me.ConnectionInfo)
    Return trainingDM.GetEmployeeTraining(employeeID, trainingID)
  End Function

  Public Function GetRoles(ByVal employeeID As Integer) As DataSet
    Dim strSQL As String = String.Format("SELECT  RoleID, RoleName from tblRole WHERE RoleID IN (SELECT RoleID FROM tblEmployeeRole WHERE EmployeeID = {0}) ORDER BY RoleName", employeeID)
    Return Me.DataHelper.ExecuteDataset(strSQL)
  End Function

  Public Sub UpdateRoles(ByVal employeeID As Integer, ByVal rolesDS As DataSet)
    ' GetChanges returns Nothing when the table has no pending changes, which skips the loop.
    Dim changed As DataTable = rolesDS.Tables(0).GetChanges()
    If Not IsNothing(changed) Then
      Dim roleDM As New Role(Me.ConnectionInfo)
      For Each rw As DataRow In changed.Rows
        Dim strSQL As String = Nothing
        ' Added rows link the employee to the role. Deleted rows are read from their Original
        ' version, since their current values are gone. Modified rows cause no action.
        If rw.RowState = DataRowState.Added Then
          Dim roleID As Integer = CInt(rw("RoleID"))
          roleDM.AddEmployeeToRole(roleID, employeeID)
        ElseIf rw.RowState = DataRowState.Deleted Then
          Dim roleID As Integer = CInt(rw("RoleID", DataRowVersion.Original))
          roleDM.DeleteEmployeeFromRole(roleID, employeeID)
        End If
      Next
    End If
  End Sub

  Public Function GetTrainingNotTaken(ByVal employeeID As Integer) As DataSet
    Dim strSQL As String = String.Format("SELECT t.TrainingId, t.TrainingName, t.ExpiresInDays from tblTraining t WHERE trainingID NOT IN (SELECT TrainingID from tblEmployeeTraining WHERE EmployeeID = {0}) Order By TrainingName", employeeID)
    Dim ds As DataSet = Me.DataHelper.ExecuteDataset(strSQL)
    Return ds
  End Function

  Public Sub UpdateTraining(ByVal employeeID As Integer, ByVal trainingID As Integer, _
                          ByVal dateQualified As DateTime, ByVal expirationDate As DateTime, ByVal comments As String)
    ' Works as an upsert: the existing row is updated first, and a row is inserted only if none
    ' matched. OleDb binds ? placeholders by position, so the list must stay in DateQualified,
    ' ExpirationDate, notes order, because the same array serves both statements.
    Dim strSQL As String = _
            String.Format("UPDATE tblEmployeeTraining SET DateQualified=?, ExpirationDate=?, EmployeeTrainingNotes=? WHERE EmployeeID={0} AND TrainingID={1}", employeeID, trainingID)
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("DateQualified", dateQualified.Date))
    Dim param As OleDb.OleDbParameter = DataHelper.GetParameter("ExpirationDate", expirationDate.Date)
    ' When dateQualified is the default DateTime, the expiration is stored as null rather than a
    ' date.
    If dateQualified = Nothing Then param.Value = Convert.DBNull
    parameters.Add(param)
    parameters.Add(DataHelper.GetParameter("EmployeeTrainingNotes", comments, True))
    Dim rows As Integer = Me.DataHelper.ExecuteNonQuery(strSQL, parameters.ToArray)
    If rows = 0 Then
      strSQL = String.Format("INSERT INTO tblEmployeeTraining (EmployeeID, TrainingID, DateQualified, ExpirationDate, EmployeeTrainingNotes) " & _
                             "VALUES ({0},{1},?,?,?)", employeeID, trainingID)
      Me.DataHelper.ExecuteNonQuery(strSQL, parameters.ToArray)
    End If

    ' Must run after the write, because AddTrainingHistory copies the row just saved in
    ' tblEmployeeTraining.
    AddTrainingHistory(employeeID, trainingID, dateQualified.Date, expirationDate.Date, comments)
  End Sub

  Public Sub AddTraining(ByVal employeeID As Integer, ByVal trainingID As Integer, _
                          ByVal dateQualified As DateTime, ByVal expirationDate As DateTime, ByVal trainingNotes As String)
    Dim strSQL As String = _
            String.Format("INSERT INTO tblEmployeeTraining (EmployeeID, TrainingID, DateQualified, ExpirationDate, EmployeeTrainingNotes ) " & _
                          "VALUES ({0},{1},?,?,?)", employeeID, trainingID)
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("DateQualified", dateQualified.Date))
    parameters.Add(DataHelper.GetParameter("ExpirationDate", expirationDate.Date))
    parameters.Add(DataHelper.GetParameter("EmployeeTrainingNotes", trainingNotes, True))
    Me.DataHelper.ExecuteInsertQuery(strSQL, parameters.ToArray)
    ' As in UpdateTraining, the history copy follows the insert and uses date-only values.
    AddTrainingHistory(employeeID, trainingID, dateQualified.Date, expirationDate.Date, trainingNotes)
  End Sub

  Public Sub AddTraining(ByVal employeeID As Integer, ByVal trainingName As String, _
                         ByVal dateQualified As DateTime, ByVal expirationDate As DateTime, _
                         ByVal trainingNotes As String)
    ' The new course's length is the whole-day gap between the two dates, only when both are set,
    ' and never below 0. A 90-day gap gives 90, an expiration before qualification gives 0, and a
    ' missing date leaves 0.
    Dim expiresInDays As Integer
    If dateQualified <> Nothing Then
      If expirationDate <> Nothing Then
        expiresInDays = Math.Max(0, expirationDate.Subtract(dateQualified).Days)
      End If
    End If
    Dim trainingDM As New Training(Me.ConnectionInfo)
    Dim trainingID As Integer
    ' Creates a new tblTraining record named trainingName, and the employee is linked only when a
    ' positive ID comes back.
    trainingID = trainingDM.InsertTrainingRecord(trainingName, trainingNotes, expiresInDays)
    If trainingID > 0 Then
      Me.AddTraining(employeeID, trainingID, dateQualified, expirationDate, trainingNotes)
    End If
  End Sub

  Private Function HaveHistory(ByVal employeeID As Integer, ByVal trainingID As Integer, _
                      ByVal dateQualified As DateTime) As Boolean
    Dim cnt As Integer
    ' Counts history rows for this employee, course and qualification date, so the same
    ' qualification is not recorded twice.
    Dim sql As String = String.Format("SELECT count(0) as RecordCount FROM tblEmployeeTrainingHistory WHERE employeeID={0} AND trainingID={1} AND dateQualified=?", employeeID, trainingID)
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("DateQualified", dateQualified))
    parameters.Add(DataHelper.GetParameter("DateQualifiedUpper", dateQualified.AddDays(1)))

    Try
      Dim obj As Object = Me.DataHelper.ExecuteScalar(sql, parameters.ToArray)
      If Not IsNothing(obj) Then cnt = CInt(obj)
    Catch ex As Exception
      ' Any failure of the count is treated as an existing record, so AddTrainingHistory skips the
      ' insert rather than risk a duplicate.
      cnt = 1
    End Try
    Return cnt > 0
  End Function

  Private Sub AddTrainingHistory(ByVal employeeID As Integer, ByVal trainingID As Integer, _
  ByVal dateQualified As DateTime, ByVal expirationDate As DateTime, ByVal comments As String)
    ' Writes no history for training with no qualification date, that is, the default DateTime.
    If dateQualified.Date = CType(Nothing, DateTime).Date Then Exit Sub
    Dim sel As String = "EmployeeID, TrainingID, TrainingName, ExpirationDate, DateQualified, EmployeeTrainingNotes"
    ' Both joined tables have a TrainingID column, so the SELECT list qualifies it with ET while
    ' the INSERT column list keeps the bare names.
    Dim selT As String = sel.Replace("TrainingID", "ET.TrainingID")
    ' INSERT ... SELECT copies the current tblEmployeeTraining row together with its course name
    ' from tblTraining, so the history holds what was just saved.
    Dim sqlInsert As String = String.Format("INSERT INTO tblEmployeeTrainingHistory ({3}) SELECT {2} from tblEmployeeTraining ET INNER JOIN tblTraining T on ET.TrainingID = T.TrainingID WHERE EmployeeID={0} AND ET.TrainingID={1}", employeeID, trainingID, selT, sel)
    If Not HaveHistory(employeeID, trainingID, dateQualified) Then
      Me.DataHelper.ExecuteNonQuery(sqlInsert)
    End If
  End Sub

  Public Function DeleteTrainingHistory(ByVal trainingHistoryID As Integer) As Boolean
    Dim sql As String = String.Format("DELETE FROM tblEmployeeTrainingHistory where EmployeeTrainingHistoryID={0}", trainingHistoryID)
    Return 0 < Me.DataHelper.ExecuteNonQuery(sql)
  End Function

  Public Function DeleteEmployeeTraining(ByVal employeeID As Integer, ByVal trainingID As Integer) As Boolean
    Dim trainingDM As New Training(Me.ConnectionInfo)
    Return trainingDM.DeleteEmployeeTraining(employeeID, trainingID)
  End Function

  ''' <summary>
  ''' Check if this employee has this training
  ''' </summary>
  ''' <param name="employeeID"></param>
  ''' <param name="trainingID"></param>
  Public Function IsTrainingRequired(ByVal employeeID As Integer, ByVal trainingID As Integer) As Boolean
    Dim trainingDM As New Training(Me.ConnectionInfo)
    Return trainingDM.IsTrainingRequired(employeeID, trainingID)
  End Function

  Public Function GetEmployeeID(ByVal employeeName As String) As Integer
    Dim Id As Integer
    Dim strSQL As String = "SELECT EmployeeId FROM tblEmployee WHERE EmployeeName = ?"
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("EmployeeName", employeeName, False))
    Dim obj As Object = Me.DataHelper.ExecuteScalar(strSQL, parameters.ToArray)
    ' Returns 0 when no employee has exactly this name or the ID is null.
    If Not IsNothing(obj) AndAlso Not Convert.IsDBNull(obj) Then Return CInt(obj)
    Return Id
  End Function

  Public Function EmployeeNameExists(ByVal employeeName As String, ByVal employeeId As Integer) As Boolean
    Dim strSQL As String = String.Empty
    Dim parameters As New List(Of OleDb.OleDbParameter)
    ' Fetches rows that have the same name under any other ID. True means the name can be used,
    ' and False means it clashes.
    strSQL = "SELECT EmployeeID, EmployeeName FROM tblEmployee WHERE EmployeeName = ? AND EmployeeID <> ?"
    parameters.Add(DataHelper.GetParameter("EmployeeName", employeeName, False))
    parameters.Add(DataHelper.GetParameter("EmployeeId", employeeId, False))
    Dim ds As DataSet = Me.DataHelper.ExecuteDataset(strSQL, parameters.ToArray)
    ' ID 0 means a new employee. Any other row with the name gives False, and an empty name gives
    ' True only while tblEmployee has no rows at all. If no table comes back, the function reaches
    ' its end and returns False.
    If employeeId = 0 Then
      If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
        If ds.Tables(0).Rows.Count > 0 Then
          Return False
        Else
          If String.IsNullOrEmpty(employeeName) Then
            strSQL = "SELECT Count(EmployeeID) FROM tblEmployee"
            Dim count As Integer = CInt(Me.DataHelper.ExecuteScalar(strSQL))
            If count <> 0 Then Return False
            Return True
          Else
            Return True
          End If
        End If
      End If
    Else
      ' Editing an existing employee: every returned row carries a different ID, so the ID check
      ' cannot match and a clash returns False. No clash, or no table, returns True. For example,
      ' saving ID 5 under a name held by ID 7 gives False.
      If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
        If ds.Tables(0).Rows.Count > 0 Then
          Dim idMatch As Boolean = False
          Dim nameMatch As Boolean = False
          If Not ds.Tables(0).Rows(0).IsNull("EmployeeID") Then
            idMatch = CInt(ds.Tables(0).Rows(0)("EmployeeID")).Equals(employeeId)
          End If
          If Not ds.Tables(0).Rows(0).IsNull("EmployeeName") Then
            nameMatch = ds.Tables(0).Rows(0)("EmployeeName").ToString.Trim.Equals(employeeName)
          End If
          If idMatch And nameMatch Then Return True

          Return False
        Else
          Return True
        End If
      Else
        Return True
      End If
    End If
  End Function

End Class

''' <summary>
''' Immutable ID and name pair; ToString returns the name, so list controls show it.
''' </summary>
Public Class EmployeeInfo
  Private _employeeID As Integer
  Private _employeeName As String

  Public Overrides Function ToString() As String
    Return EmployeeName
  End Function

  Public ReadOnly Property EmployeeName() As String
    Get
      Return Me._employeeName
    End Get
  End Property

  Public ReadOnly Property EmployeeID() As Integer
    Get
      Return Me._employeeID
    End Get
  End Property


  Public Sub New(ByVal employeeId As Integer, ByVal employeeName As String)
    Me._employeeID = employeeId
    Me._employeeName = employeeName
  End Sub
End Class
