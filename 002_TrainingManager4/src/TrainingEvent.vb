''' <summary>
''' Builds and runs SQL for training events, each joined with its training name, and returns the
''' results as DataSets through DataHelper. It also reads and writes the links between events and
''' employees. GetQueriedData starts from a fixed SELECT and adds a WHERE clause chosen by queryID.
''' It can then narrow the rows with a custom query as an ID subquery, and orders the result last.
''' UpdateEmployees turns pending DataSet row changes into single INSERT and DELETE statements.
''' Delete removes an event's employee links before the event row itself.
''' </summary>
Public Class TrainingEvent
    Inherits ViewDataBase

    ''' <summary>
    ''' Built-in IDs are zero or negative. Any other queryID falls to Case Else and is resolved by
    ''' GetQueryWhereClause, and a customQueryID of 0 (all) means no custom filter.
    ''' </summary>
    Enum BuiltInQueries
        all = 0
        forTraining = -1
        future = -2
        upcoming = -3
    End Enum

    Public Sub New(ByVal connectionInfo As ConnectionInfo)
        ' Passes the table "tblTrainingEvent" with its "TrainingEventID" and "TrainingEventName"
        ' columns, plus a display text looked up from the language singleton.
        MyBase.New(connectionInfo, ViewDataBase.ViewTypes.TrainingEvent, Language.GetSingleTonInstance.GetDisplayText("000062"), "tblTrainingEvent", "TrainingEventID", "TrainingEventName")
    End Sub

    Public Overrides Function GetQueriedData(ByVal queryID As Integer,
                                     ByVal customQueryID As Integer,
                                     ByVal params As List(Of String)) As DataSet

        ' An empty sort with SortOrder.None makes the full overload fall back to ordering by
        ' TrainingEventName.
        Return GetQueriedData(queryID, customQueryID, params, String.Empty, SortOrder.None)

    End Function
    Public Overrides Function GetQueriedData(ByVal queryID As Integer, _
                                         ByVal customQueryID As Integer, _
                                         ByVal params As List(Of String), _
                                         ByVal sort As String, _
                                         ByVal sortorder As SortOrder) As DataSet


        Dim trainingID As Integer
        Dim days As Integer

        ' The trailing space lets WHERE text be appended directly. The LEFT JOIN keeps events with
        ' no matching training, and their TrainingName comes back null.
        Dim sql As String = "SELECT te.*,t.TrainingName from tblTrainingEvent te LEFT JOIN tblTraining t on te.TrainingId=t.TrainingID "

        ' get user specified statement
        Select Case queryID

            Case BuiltInQueries.all

            Case BuiltInQueries.forTraining
                ' params must hold at least one item, or params(0) throws. A blank or non-numeric
                ' value leaves trainingID at 0, so the filter becomes TrainingID = 0.
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then trainingID = params(0)
                sql &= String.Format("WHERE te.TrainingID = {0}", trainingID)

            Case BuiltInQueries.future
                ' The comparison is strict, so events dated exactly at the current moment are left
                ' out.
                sql &= "WHERE TrainingEventDate > Now()"

            Case BuiltInQueries.upcoming
                If Not String.IsNullOrEmpty(params(0)) AndAlso IsNumeric(params(0)) Then days = params(0)
                ' If params(0) is empty or non-numeric, days stays 0. The condition then becomes
                ' date < Now() AND date > Now(), which returns no rows.
                sql &= String.Format("WHERE TrainingEventDate < (Now()+{0}) AND TrainingEventDate > Now()", days)

            Case Else
                ' Nothing adds a WHERE keyword here, so the returned text must carry its own WHERE
                ' or be empty.
                sql &= GetQueryWhereClause(queryID)

        End Select

        ' get our custom filter
        If customQueryID <> BuiltInQueries.all Then
            ' The check is a case-sensitive text search, so it only finds the uppercase WHERE
            ' added above or by a stored clause. The custom clause runs inside a subquery with the
            ' same te/t aliases, so it can refer to the same columns as the main query.
            If sql.Contains("WHERE") Then
                sql &= String.Format(" AND te.TrainingEventID IN (SELECT te.TrainingEventID from tblTrainingEvent te LEFT JOIN tblTraining t on te.TrainingId=t.TrainingID {0})", GetQueryWhereClause(customQueryID))
            Else
                sql &= String.Format(" WHERE te.TrainingEventID IN (SELECT te.TrainingEventID from tblTrainingEvent te LEFT JOIN tblTraining t on te.TrainingId=t.TrainingID {0})", GetQueryWhereClause(customQueryID))
            End If
        End If

        ' apply sort
        If Not String.IsNullOrEmpty(sort) AndAlso sortorder <> SortOrder.None Then
            Select Case sortorder
                Case SortOrder.Ascending
                    sql = String.Format("{0} Order By {1} ASC", sql, sort)
                Case SortOrder.Descending
                    sql = String.Format("{0} Order By {1} DESC", sql, sort)
                Case Else
            End Select
        Else ' default
            ' This default applies when sort is empty or sortorder is None, even if the other one
            ' is set.
            sql = String.Format("{0} Order By TrainingEventName", sql)
        End If

        Return DataHelper.ExecuteDataset(sql)

    End Function

    Public Overrides Function GetReportRecordSQL(ByVal id As Integer) As String
        ' Uses the same columns and join as the list query, so a report record has the same shape
        ' as a row of the view.
        Return String.Format("SELECT te.*,t.TrainingName from tblTrainingEvent te LEFT JOIN tblTraining t on te.TrainingId=t.TrainingID WHERE te.TrainingEventID = {0}", id)
    End Function

    Public Overrides Function GetReportRecord(ByVal id As Integer) As DataSet
        Return DataHelper.ExecuteDataset(GetReportRecordSQL(id))
    End Function


    ''' <summary>
    ''' With includeAllEmployees set, every active employee is returned and expirationDate is
    ''' ignored. The LEFT JOIN leaves ExpirationDate null for employees who have no record for this
    ''' training. Otherwise an INNER JOIN keeps only active employees whose record for the training
    ''' expires before expirationDate.
    ''' </summary>
    Public Function GetExpiringEmployees(ByVal trainingID As Integer, ByVal expirationDate As DateTime, ByVal includeAllEmployees As Boolean) As DataSet

        Dim sql As String

        If includeAllEmployees Then
            sql = String.Format("SELECT e.EmployeeID, EmployeeName, ExpirationDate from tblEmployee e LEFT JOIN (SELECT * from  tblEmployeeTraining WHERE TrainingID = {0}) et on e.EmployeeID = et.EmployeeId WHERE e.InActive = 0 ORDER BY EmployeeName", trainingID)
            Return DataHelper.ExecuteDataset(sql)
        End If

        ' OleDb placeholders are positional, so this single parameter binds to the one "?" in the
        ' query below.
        Dim params() As OleDb.OleDbParameter = New OleDb.OleDbParameter() _
                                           {DataHelper.GetParameter("ExpirationDate", expirationDate)}

        sql = String.Format("SELECT e.EmployeeID, EmployeeName, ExpirationDate from tblEmployee e INNER JOIN (SELECT * from  tblEmployeeTraining WHERE TrainingID = {0} AND ExpirationDate < ?) et on e.EmployeeID = et.EmployeeId WHERE e.InActive = 0 ORDER BY EmployeeName", trainingID)
        Return DataHelper.ExecuteDataset(sql, params)

    End Function

    Public Function GetEmployees(ByVal TrainingEventID As Integer) As DataSet
        Dim sql As String
        ' Lists only the active employees assigned to the event, sorted by name.
        sql = String.Format("SELECT  EmployeeID, EmployeeName  from tblEmployee WHERE EmployeeID IN (SELECT EmployeeID FROM tblTrainingEventEmployee WHERE TrainingEventID = {0}) AND tblEmployee.InActive = 0 ORDER BY EmployeeName", TrainingEventID)
        Return DataHelper.ExecuteDataset(sql)
    End Function

    ''' <summary>
    ''' GetChanges returns a copy that holds only the changed rows, or Nothing when there are none.
    ''' Added rows become inserts and Deleted rows become deletes. Modified rows leave sql as
    ''' Nothing and are skipped. Each statement runs on its own.
    ''' </summary>
    Public Sub UpdateEmployees(ByVal TrainingEventID As Integer, ByVal TrainingEventDS As DataSet)
        Dim insertSQL As String = "INSERT INTO tblTrainingEventEmployee (TrainingEventID, EmployeeID)  VALUES ({0},{1})"
        Dim deleteSQL As String = "DELETE FROM tblTrainingEventEmployee WHERE TrainingEventID={0} AND EmployeeID={1}"

        Dim table As DataTable = TrainingEventDS.Tables(0).GetChanges

        If Not IsNothing(table) Then
            For Each row As DataRow In table.Rows
                Dim sql As String = Nothing
                If row.RowState = DataRowState.Added Then
                    sql = String.Format(insertSQL, TrainingEventID, row("EmployeeID", DataRowVersion.Current))
                ElseIf row.RowState = DataRowState.Deleted Then
                    ' A deleted row only exposes its Original version, so reading Current here
                    ' would throw.
                    sql = String.Format(deleteSQL, TrainingEventID, row("EmployeeID", DataRowVersion.Original))
                End If
                If Not String.IsNullOrEmpty(sql) Then DataHelper.ExecuteNonQuery(sql)
            Next
        End If
    End Sub


    Public Function GetTrainingEventsForTraining(ByVal trainingID As Integer) As DataSet
        Dim sql As String
        ' Only events whose TrainingEventActualDate is null are returned.
        sql = String.Format("SELECT TrainingEventID, TrainingID, TrainingEventName, TrainingEventNotes, TrainingEventLocation, TrainingEventDate " & _
                            "from tblTrainingEvent " & _
                            "WHERE trainingID={0} AND TrainingEventActualDate IS NULL", trainingID)

        Return DataHelper.ExecuteDataset(sql)
    End Function

#Region " Delete "

    Public Overrides Sub Delete(ByVal row As DataRow)
        ' The Original version is read so the ID is still available when the row is already marked
        ' Deleted.
        Dim trainingeventId As Integer = row("TrainingEventID", DataRowVersion.Original)
        Dim sqls As New List(Of String)
        ' Link rows are removed before the event, so no tblTrainingEventEmployee row is left
        ' pointing at a removed event. The list keeps this order when it is handed to
        ' ExecuteNonQuery.
        sqls.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblTrainingEventEmployee", "TrainingEventID", trainingeventId))
        sqls.Add(String.Format("DELETE FROM {0} WHERE {1}={2}", "tblTrainingEvent", "TrainingEventID", trainingeventId))
        DataHelper.ExecuteNonQuery(sqls)

        ' On a row marked Deleted, AcceptChanges removes it from its table. On any other row it
        ' commits the row's current values.
        row.AcceptChanges()
    End Sub

#End Region

End Class
