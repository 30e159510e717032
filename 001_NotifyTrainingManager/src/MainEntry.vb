''' <summary>
''' Runs the program as a single instance: a named mutex blocks second copies, the first argument
''' sets the shared reqtype, and MainForm runs until closed.
''' </summary>
Module MainEntry

    ''' <summary>
    ''' Stays ManualStartup when no argument is given.
    ''' </summary>
    Public reqtype As RequestType = RequestType.ManualStartup

    Public Enum RequestType
        AutoStartup = 0
        ManualStartup = 1
    End Enum

    <STAThread>
    Public Sub Main(args As String())

        Dim [single] As Boolean = False
        Using m = New Threading.Mutex(True, "TrainingManager4Notify", [single])
            ' Only the process that created the mutex runs; later copies exit at once.
            If [single] Then

                If args IsNot Nothing And args.Length > 0 Then
                    For Each i In args
                        ' Only the first argument counts; a name or number not in RequestType
                        ' makes Parse throw.
                        reqtype = [Enum].Parse(GetType(RequestType), i)
                        Exit For
                    Next
                End If

                Application.Run(New MainForm)

                m.ReleaseMutex()
            End If
        End Using
    End Sub
End Module
