Imports System
Imports System.IO

''' <summary>
''' Creates database files by copying template files kept beside the executable.
''' </summary>
Public Class CreateDB

    ''' <summary>
    ''' Create a new database at the specified location
    ''' </summary>
    ''' <param name="filename">complete path where the new database is to be created</param>
    ''' <returns>Boolean value to indicated wether the database is created or not.</returns>
    ''' <remarks>This funtion is meant to copy an exsting spare trianing manager database to the user's specified location</remarks>
    Public Shared Function CreateDatabase(ByVal filename As String, ByVal isTM2Db As Boolean) As Boolean
        Dim exePath As String = Application.StartupPath

        Dim sourceFilename As String = Path.Combine(exePath, "new_TrainingManagerMDB")


        If File.Exists(sourceFilename) Then

            ' An existing file at the target path is replaced.
            File.Copy(sourceFilename, filename, True)
            Return True
        Else
            Throw New Exception("Unable to locate source database in " & sourceFilename)
        End If

    End Function

    Public Shared Function CreateDatabase(ByVal filename As String) As Boolean

        Dim exePath As String = Application.StartupPath
        Dim sourceFilename As String = Path.Combine(exePath, Language.GetSingleTonInstance().CurrentResourceLanguage, Language.GetSingleTonInstance().GetDisplayText("000373"))

        If File.Exists(sourceFilename) Then
            File.Copy(sourceFilename, filename, True)
            Return True
        Else
            Throw New Exception("Unable to locate source database in " & sourceFilename)
        End If

    End Function

    ''' <summary>
    ''' Check if DB is a Training Manager 2 format DB.
    ''' </summary>
    ''' <param name="connectionString">Connection string</param>
    ''' <returns>True or False</returns>
    ''' <remarks>Verify if specific columns are present, if not DB is not TM2 format DB </remarks>
    Friend Shared Function IsTrainingManager2DB(ByVal connectionString As String) As Boolean
        ' Any exception is swallowed here, and the function then returns the default False. An
        ' unreadable file therefore looks the same as a file in another format.
        Try
            Dim dh As New DataHelper(connectionString)
            ' The format is recognised only by the table and column names passed here.
            Dim isValidDB As Boolean = dh.VerifyDatabaseFile("EmployeeTraining", "RequiredForDuty")

            Return isValidDB
        Catch exc As Exception
            'handling empty code block
            Dim ex As Exception = exc
        End Try
    End Function

    ''' <summary>
    ''' Check if DB is a Training manager 3 format DB.
    ''' </summary>
    ''' <param name="connectionString">Connection string</param>
    ''' <returns>True or False</returns>
    ''' <remarks>Verify if specific columns are present, if not DB is not TM3 format DB </remarks>
    Friend Shared Function IsTrainingManager3DB(ByVal connectionString As String) As Boolean
        Try
            Dim dh As New DataHelper(connectionString)
            ' Uses the same check as IsTrainingManager2DB, with different names.
            Dim isValidDB As Boolean = dh.VerifyDatabaseFile("tblEmployee", "EmployeeID")

            Return isValidDB
        Catch exc As Exception
            'handling empty code block
            Dim ex As Exception = exc
        End Try
    End Function

    ''' <summary>
    ''' Change the version in the DB .
    ''' </summary>
    ''' <param name="connectionString">Connection string</param>
    ''' <param name="Version">Version number to be set</param>
    ''' <returns></returns>
    ''' <remarks>This is used while upgradation of the DB . Version can be updated to avoid upgading of DB while DB has already been upgraded</remarks>
    Friend Shared Sub UpdateVersion(ByVal connectionString As String, ByVal Version As Integer)
        ' Failures are passed on to the caller, so a version that was not written is reported.
        Try
            Dim dh As New DataHelper(connectionString)
            dh.UpdateDBVersion(Version)
        Catch exc As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Upgrade from Version 3 to Version 4 is done by copying the DB with a different name.
    ''' </summary>
    ''' <param name="sourcefilename">Source DB file that needs to be copied.</param>
    ''' <param name="destinationfilename">Destination DB path that needs to be created.</param>
    ''' <returns>True or False</returns>
    ''' <remarks>This is a temporary method that we plan to use for conversion of DB Version 3 to DB version 4 </remarks>
    Friend Shared Function UpgradeTM3To4(ByVal sourcefilename As String, ByVal destinationfilename As String) As Boolean
        ' A missing source raises inside this Try and is caught below, so the caller sees False
        ' rather than an exception. Copy failures behave the same way.
        Try
            If File.Exists(sourcefilename) Then
                ' An existing file at the destination is replaced.
                File.Copy(sourcefilename, destinationfilename, True)
                Return True
            Else
                Throw New Exception("Unable to locate source database in " & sourcefilename)
            End If
        Catch exc As Exception
            'handling empty code block
            Dim ex As Exception = exc
        End Try
    End Function

End Class
