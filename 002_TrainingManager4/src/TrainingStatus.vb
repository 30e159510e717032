''' <summary>
''' Lists one row per employee training record, each with its training's columns, the qualification
''' and expiration data, the employee's columns and the earliest event date on which the employee is
''' scheduled for that training. GetQueriedData adds a built-in or stored WHERE clause and then
''' merges any custom clause into it. Most paths also limit the rows to active employees, and the
''' query is sorted last. GetViewFields offers only the visible entries from GetAllFields.
''' </summary>
Public Class TrainingStatus
    Inherits ViewDataBase

    ''' <summary>
    ''' As in the other views, IDs of zero or below are built-in. Other IDs go through
    ''' GetQueryWhereClause.
    ''' </summary>
    Enum BuiltInQueries
        All = 0
        WithExpiredCertifications = -1
        WithExpiringCertifications = -2
        EmployeeInRole = -3
        TrainingForRole = -4
        TrainingNotInRoles = -5
        TrainingInRoles = -6
    End Enum

    Public Sub New(ByVal connectionInfo As ConnectionInfo)
        MyBase.New(connectionInfo, ViewDataBase.ViewTypes.TrainingStatus, Language.GetSingleTonInstance.GetDisplayText("000063"), "tblTraining", "trainingID", "trainingName")
    End Sub

    ''' <summary>
    ''' Keeps each visible field under its original key. Hidden fields are dropped.
    ''' </summary>
    Public Overrides Function GetViewFields() As Dictionary(Of String, FieldInfo)
        Dim list As New Dictionary(Of String, FieldInfo)

        ' the GetAllFields is to present the user which fields they can select from
        Dim fields As Dictionary(Of String, FieldInfo) = GetAllFields()

        For Each entry In fields
            Dim fieldInfo As FieldInfo = entry.Value

            If fieldInfo.Visible Then
                list.Add(entry.Key, fieldInfo)
            End If
        Next

        Return list

    End Function

    Public Overrides Function GetQueriedData(ByVal queryID As Integer, _
                                             ByVal customQueryID As Integer, _
                                             ByVal params As List(Of String)) As DataSet

        Return GetQueriedData(queryID, customQueryID, params, String.Empty, SortOrder.None)

    End Function
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, _
                                             ByVal customQueryID As Integer, _
                                             ByVal params As List(Of String), _
                                             ByVal sort As String, _
                                             ByVal sortorder As SortOrder) As DataSet

        Dim days As Integer
        Dim trainingRoleId As Integer
        Dim roleId As Integer
        Dim sql As New System.Text.StringBuilder

        ' X pairs each training that is not marked deleted (False or null) with its employee
        ' records. Y takes the earliest event date per training and employee across the events
        ' that employee is assigned to. The LEFT JOIN leaves DateScheduled null when there is no
        ' such event. Wrapping the result as Z lets the later WHERE and ORDER BY use column names
        ' without a prefix. The INNER JOIN drops records with no matching employee.
        sql.Append("SELECT * FROM (SELECT X.*, Y.DateScheduled as [DateScheduled] " & _
                   "FROM (SELECT T.*, ET.DateQualified, ET.ExpirationDate, ET.EmployeeTrainingNotes, ET.EmployeeID " & _
                   "FROM tblTraining AS T INNER JOIN tblEmployeeTraining AS ET ON T.TrainingID = ET.TrainingID " & _
                   "WHERE (T.Deleted = False OR T.Deleted IS NULL)) X " & _
                   "LEFT JOIN (SELECT TE.TrainingID, TEE.EmployeeID, MIN(TE.TrainingEventDate) AS DateScheduled " & _
                   "FROM tblTrainingEvent AS TE INNER JOIN tblTrainingEventEmployee AS TEE ON TE.TrainingEventID = TEE.TrainingEventID " & _
                   "GROUP BY TE.TrainingID, TEE.EmployeeID) Y ON X.TrainingID = Y.TrainingID and X.EmployeeID = Y.EmployeeID) Z " & _
                   "INNER JOIN tblEmployee e on Z.EmployeeID = e.EmployeeID")

        ' get the base sql
        Select Case queryID
            Case BuiltInQueries.All ' nothing

            Case BuiltInQueries.WithExpiredCertifications
                ' Records with a null ExpirationDate never satisfy the comparison, so they are not
                ' returned.
                sql.Append(" WHERE ExpirationDate < Now() AND e.InActive = 0")

            Case BuiltInQueries.WithExpiringCertifications
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then days = params(0)
                ' days defaults to 0, which yields only records already expired. There is no
                ' lower bound, so expired records are always included.
                sql.AppendFormat(" WHERE ExpirationDate  < (Now()+{0}) AND e.InActive = 0", days)

            Case BuiltInQueries.EmployeeInRole
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then trainingRoleId = params(0)
                ' A blank or non-numeric params(0) leaves the ID at 0.
                sql.Append(String.Format(" WHERE e.EmployeeID IN (SELECT employeeID from tblEmployeeRole WHERE RoleID={0}) AND e.InActive = 0", trainingRoleId))

            Case BuiltInQueries.TrainingForRole
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then roleId = params(0)
                sql.Append(String.Format(" WHERE TrainingID IN (SELECT DISTINCT TrainingID FROM tblRoleTraining WHERE RoleID={0}) AND e.InActive = 0", roleId))

            Case BuiltInQueries.TrainingNotInRoles
                sql.Append(" WHERE TrainingID NOT IN (SELECT DISTINCT TrainingID FROM tblRoleTraining) AND e.InActive = 0")

            Case BuiltInQueries.TrainingInRoles
                sql.Append(" WHERE TrainingID IN (SELECT DISTINCT TrainingID FROM tblRoleTraining) AND e.InActive = 0")

            Case Else
                Dim whereClause = GetQueryWhereClause(queryID)
                sql.Append(whereClause)
        End Select

        ' append any custom filters
        If customQueryID <> BuiltInQueries.All Then
            Dim s As String

            ' Here no WHERE exists yet, so the custom clause must start one. An empty clause gives
            ' "  WHERE e.InActive = 0". A clause that already mentions InActive is used as it
            ' stands. Any other clause gets " AND e.InActive = 0" appended.
            If queryID = BuiltInQueries.All Then
                Dim cw = GetQueryWhereClause(customQueryID)
                If String.IsNullOrEmpty(cw) Then
                    s = String.Format(" {0} {1}", GetQueryWhereClause(customQueryID), "WHERE e.InActive = 0")
                Else
                    If GetQueryWhereClause(customQueryID).Contains("InActive") Then
                        s = GetQueryWhereClause(customQueryID)
                    Else
                        s = String.Format(" {0} {1}", GetQueryWhereClause(customQueryID), "AND e.InActive = 0")
                    End If
                End If
            Else
                s = String.Format(" {0}", GetQueryWhereClause(customQueryID))
                ' This swaps the clause's leading WHERE for AND. For example, " " & " WHERE x"
                ' gives Substring(8) = "x", which becomes " AND x". An empty clause adds nothing.
                ' A non-empty clause shorter than eight characters after the prefix throws
                ' ArgumentOutOfRangeException.
                If String.IsNullOrWhiteSpace(s) Then
                    s = String.Empty
                Else
                    s = " AND " & s.Substring(8)
                End If
            End If

            sql.Append(s)
        Else
            ' With no custom filter, the plain All query is still limited to active employees.
            ' Stored clauses from Case Else get no such limit here.
            If queryID = BuiltInQueries.All Then
                sql.Append(" WHERE e.InActive = 0")
            End If

        End If

        ' apply sort
        If Not String.IsNullOrEmpty(sort) AndAlso sortorder <> SortOrder.None Then
            Select Case sortorder
                Case SortOrder.Ascending
                    sql.Append(String.Format(" Order By {0} ASC", sort))
                Case SortOrder.Descending
                    sql.Append(String.Format(" Order By {0} DESC", sort))
                Case Else
            End Select
        Else
            ' default
            sql.Append(String.Format(" Order By EmployeeName, ExpirationDate"))
        End If

        Return DataHelper.ExecuteDataset(sql.ToString)

    End Function

End Class
