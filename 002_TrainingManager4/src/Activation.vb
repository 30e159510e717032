#Region "Imports"

Imports System.Security.Permissions
Imports System.Security.Cryptography

#End Region

''' <summary>
''' Keeps licensing state in application settings: Activate and ResetDemo write and save it,
''' IsActivated and RegisteredUser read it back, and DemoDays counts the days left in a fifteen-day
''' trial from the stored first date.
''' </summary>
Public Class Activation

    Private Const TrialPeriod As Integer = 15

    Public Shared Sub Activate(ByVal activated As Boolean, ByVal productKey As String, ByVal email As String, ByVal machineName As String)
        My.Settings.ProductKey = productKey
        My.Settings.ActivationEmail = email
        My.Settings.Activated = activated

        ' Only a non-Nothing name is lowercased, since ToLower cannot be called on Nothing; a
        ' missing name is stored unchanged.
        If Not IsNothing(machineName) Then
            My.Settings.MachineName = machineName.ToLower
        Else
            My.Settings.MachineName = machineName
        End If

        My.Settings.Save()
    End Sub

    Public Shared Sub ResetDemo(email As String)
        My.Settings.ActivationEmail = email
        My.Settings.FirstDate = Now.Date
        My.Settings.Save()
    End Sub

    Public Shared Function RegisteredUser() As String
        Return My.Settings.ActivationEmail
    End Function

    Public Shared Function IsActivated() As Boolean

        Dim activated As Boolean = My.Settings.Activated

        Return activated

    End Function

    Public Shared Function DemoDays() As Integer

        ' A first date whose year is 1961 restarts the trial at today, and the change is saved.
        If My.Settings.FirstDate.Year = 1961 Then
            My.Settings.FirstDate = Now.Date
            My.Settings.Save()
        End If

        ' Counting up to tomorrow makes the first day count as 1, so a FirstDate of today gives 1
        ' and the function returns 14.
        Dim intDaysToday As Long = DateDiff(DateInterval.Day, My.Settings.FirstDate, Now.AddDays(1))

        ' A count at or below 0, or at 15 or more, skips both returns, so the function yields the
        ' Integer default of 0.
        If intDaysToday > 0 Then
            If intDaysToday < TrialPeriod Then
                Return CInt(TrialPeriod - intDaysToday)
            End If
        End If

    End Function

End Class
