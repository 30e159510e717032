Imports System.IO
Imports Training_Manager_4

Public Class Main_Startup

    ''' <summary>Runs the built program's start (Sub Main) in its own application domain, with answers, and returns the texts of its forms.</summary>
    Public Class Copy
        Inherits MarshalByRefObject
        Public Function Run(db As String) As String()
            Training_Manager_4.My.MySettings.Default.DatabasePath = db
            Dim forms As New List(Of String)
            Dim seen = Modal.Answer(Sub() AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(MainProgram.Bin, "TrainingManager4.exe")),
                                    MainProgram.Continue, DialogResult.OK)
            Return seen.ToArray()
        End Function
    End Class

    <Fact>
    Public Sub Probe()
        Dim d = AppDomain.CreateDomain("second", Nothing, New AppDomainSetup With {.ApplicationBase = MainProgram.Bin, .ConfigurationFile = Path.Combine(MainProgram.Bin, "TrainingManager4.exe.config")})
        Dim c = CType(d.CreateInstanceAndUnwrap(GetType(Copy).Assembly.FullName, GetType(Copy).FullName), Copy)
        Dim t = New Threading.Thread(Sub() Console.WriteLine(String.Join(" || ", c.Run(""))))
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join(60000)
        Console.WriteLine("done")
    End Sub

End Class
