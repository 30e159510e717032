''' <summary>
''' Builds notification data from a Jet training database. Three queries, each run through a new
''' DataHelper, return employees with expired training, employees whose training expires within a
''' configured number of days, and training events scheduled within a configured number of days.
''' GetNotifications merges their single renamed tables into one DataSet. GetTrainingManagerVersion
''' separately identifies the database layout by probing for particular fields.
''' </summary>
Public Class NotifyTrainingManagerBusinessLogic

    ''' <summary>
    ''' The day windows come from My.Settings; dbFilePath is wrapped in a ConnectionInfo only to get
    ''' its connection string.
    ''' </summary>
    Public Function GetNotifications(ByVal dbFilePath As String) As DataSet
        Dim connInfo As New ConnectionInfo(dbFilePath)
        Dim ds As New DataSet
        ds.Merge(GetEmployeeHasExpiredTraining(connInfo))
        ds.Merge(GetEmployeeHasTrainingExpiredInXDays(connInfo, My.Settings.EmployeeTrainingExpiresInXDays))
        ds.Merge(GetTrainingEventScheduledForYDays(connInfo, My.Settings.TrainingEventScheduledForYDays))
        Return ds
    End Function

    Public Function GetEmployeeHasExpiredTraining(ByVal connInfo As ConnectionInfo) As DataSet
        Dim helper As DataHelper
        Dim ds As DataSet
        Dim sb As New System.Text.StringBuilder
        helper = New DataHelper(connInfo.ConnectionString)
        ds = New DataSet
        With sb
            .AppendLine("SELECT e.EmployeeID,")
            .AppendLine(vbTab & "e.EmployeeName,")
            .AppendLine(vbTab & "e.EmployeeNotes,")
            .AppendLine(vbTab & "e.EmployeeEmail,")
            .AppendLine(vbTab & "et.TrainingID,")
            .AppendLine(vbTab & "et.ExpirationDate,")
            .AppendLine(vbTab & "et.DateQualified,")
            .AppendLine(vbTab & "et.EmployeeTrainingNotes,")
            .AppendLine(vbTab & "t.TrainingName")
            .AppendLine("FROM tblTraining t")
            .AppendLine("INNER JOIN (tblEmployee e")
            .AppendLine("INNER JOIN tblEmployeeTraining et")
            .AppendLine(vbTab & "ON e.EmployeeID = et.EmployeeID)")
            .AppendLine(vbTab & "ON t.TrainingID = et.TrainingID")
            .AppendLine("WHERE e.InActive = 0")
            ' Now() includes the time of day, so a date-only ExpirationDate of today already
            ' counts as earlier during the day; such a row also falls at the 0-day end of the next
            ' query's window.
            .AppendLine(" and et.ExpirationDate < Now() ")
            .AppendLine("ORDER BY e.EmployeeID")
        End With
        ds = helper.ExecuteDataset(sb.ToString())
        ' Each table gets its own name so that Merge keeps the three result sets as separate
        ' tables in the combined DataSet instead of combining same-named ones.
        ds.Tables(0).TableName = "EmployeeExpiredTrainings"
        Return ds
    End Function

    Public Function GetEmployeeHasTrainingExpiredInXDays(ByVal connInfo As ConnectionInfo, ByVal expireInXDays As Integer) As DataSet
        Dim helper As DataHelper
        Dim ds As DataSet
        Dim sb As New System.Text.StringBuilder
        helper = New DataHelper(connInfo.ConnectionString)
        ds = New DataSet
        With sb
            .AppendLine("SELECT e.EmployeeID,")
            .AppendLine(vbTab & "e.EmployeeName,")
            .AppendLine(vbTab & "e.EmployeeNotes,")
            .AppendLine(vbTab & "e.EmployeeEmail,")
            .AppendLine(vbTab & "et.TrainingID,")
            .AppendLine(vbTab & "et.ExpirationDate,")
            .AppendLine(vbTab & "et.DateQualified,")
            .AppendLine(vbTab & "et.EmployeeTrainingNotes,")
            ' Subtracting dates in Jet yields a day count, e.g. an expiration ten days from today
            ' gives 10.
            .AppendLine(vbTab & "et.ExpirationDate - DATE() as ExpireinXDays,")
            .AppendLine(vbTab & "t.TrainingName")
            .AppendLine("FROM tblTraining t")
            .AppendLine("INNER JOIN (tblEmployee e")
            .AppendLine("INNER JOIN tblEmployeeTraining et")
            .AppendLine(vbTab & "ON e.EmployeeID = et.EmployeeID)")
            .AppendLine(vbTab & "ON t.TrainingID = et.TrainingID")
            ' The window is inclusive at both ends: with expireInXDays = 30, differences 0 through
            ' 30 match and 31 does not; the integer is written into the SQL text.
            .AppendLine("WHERE ((et.ExpirationDate - DATE()) >= 0) AND ((et.ExpirationDate - DATE()) <= " & CStr(expireInXDays) & ") AND e.InActive = 0")
            .AppendLine("ORDER BY e.EmployeeID")
        End With
        ds = helper.ExecuteDataset(sb.ToString())
        ds.Tables(0).TableName = "EmployeeExpiredTrainingsInXDays"
        Return ds
    End Function

    Public Function GetTrainingEventScheduledForYDays(ByVal connInfo As ConnectionInfo, ByVal scheduledForYDays As Integer) As DataSet
        Dim helper As DataHelper
        Dim ds As DataSet
        Dim sb As New System.Text.StringBuilder
        helper = New DataHelper(connInfo.ConnectionString)
        ds = New DataSet
        With sb
            .AppendLine("select te.TrainingEventID, ")
            .AppendLine(vbTab & "te.TrainingEventName, ")
            .AppendLine(vbTab & "te.TrainingEventLocation, ")
            .AppendLine(vbTab & "te.TrainingEventNotes, ")
            .AppendLine(vbTab & "te.TrainingEventDate, ")
            .AppendLine(vbTab & "te.TrainingEventActualDate, ")
            .AppendLine(vbTab & "t.TrainingID, ")
            .AppendLine(vbTab & "t.TrainingName, ")
            .AppendLine(vbTab & "t.TrainingNotes, ")
            .AppendLine(vbTab & "te.TrainingEventDate - DATE() as ScheduledForYDays ")
            .AppendLine("FROM tblEmployee e ")
            ' Joining events to employees through tblEmployeeTraining gives one row per active
            ' employee who holds the event's training, so an event can appear several times,
            ' grouped together by the ORDER BY.
            .AppendLine("INNER JOIN ((tblTraining t INNER JOIN tblTrainingEvent te ON t.TrainingID = te.TrainingID) ")
            .AppendLine("INNER JOIN tblEmployeeTraining et ON t.TrainingID = et.TrainingID) ON e.EmployeeID = et.EmployeeID")
            ' Applies the same inclusive 0-to-Y day window as the expiry query, here to the event
            ' date.
            .AppendLine("WHERE ((te.TrainingEventDate - DATE()) >= 0) and ((te.TrainingEventDate - DATE()) <= " & CStr(scheduledForYDays) & ") AND e.InActive = 0")
            .AppendLine("ORDER BY te.TrainingEventID")
        End With
        ds = helper.ExecuteDataset(sb.ToString())
        ds.Tables(0).TableName = "TrainingEventsScheduledForYDays"
        Return ds
    End Function

    ''' <summary>
    ''' Probes for the RequiredForDuty field of EmployeeTraining; any exception is swallowed and
    ''' leaves result False, so a failed probe reads as not this layout.
    ''' </summary>
    Private Shared Function IsTrainingManager2DB(ByVal connectionString As String) As Boolean
        Dim result As Boolean
        Try
            Dim helper As New DataHelper(connectionString)
            result = helper.VerifyFieldInDB("EmployeeTraining", "RequiredForDuty")
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The result is inverted. An absent tblColumns.ID field reports True. Any error during the
    ''' check is passed on to the caller.
    ''' </summary>
    Private Shared Function IsTrainingManager3DB(ByVal connectionString As String) As Boolean
        Dim result As Boolean
        Try
            Dim helper As New DataHelper(connectionString)
            result = helper.VerifyFieldInDB("tblColumns", "ID")
        Catch ex As Exception
            Throw
        End Try
        Return Not result
    End Function

    ''' <summary>
    ''' Checks in a fixed order: a present RequiredForDuty field means TM2; otherwise an absent
    ''' tblColumns.ID means TM3; otherwise TM4. An exception from the second probe is shown in a
    ''' message box, and None is returned.
    ''' </summary>
    Public Shared Function GetTrainingManagerVersion(ByVal connectionInfo As ConnectionInfo) As Utilities.DbVersionType
        Dim version As Utilities.DbVersionType = Utilities.DbVersionType.None
        Try
            If IsTrainingManager2DB(connectionInfo.ConnectionString) Then
                version = Utilities.DbVersionType.TM2
            ElseIf IsTrainingManager3DB(connectionInfo.ConnectionString) Then
                version = Utilities.DbVersionType.TM3
            Else
                version = Utilities.DbVersionType.TM4
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
        Return version
    End Function

End Class
