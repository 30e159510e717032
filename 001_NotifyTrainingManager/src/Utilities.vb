Partial Public Class Utilities

    ''' <summary>
    ''' The main program is installed beside the notifier. True gives the path of its executable,
    ''' False the folder alone.
    ''' </summary>
    Shared Function GetApplicationRootPath(ByVal includeExeName As Boolean) As String
        Dim folder As String = IO.Path.GetDirectoryName(GetType(Utilities).Assembly.Location)
        If includeExeName Then
            Return IO.Path.Combine(folder, "TrainingManager4.exe")
        End If
        Return folder
    End Function

    Shared Sub LogAndDisplayDetailedErrorDestiption(ByVal ex As Exception)
        Trace.TraceError(ex.ToString())
        MessageBox.Show(ex.ToString(), "Training Manager 4", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
