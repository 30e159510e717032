' Stand-in for System.Diagnostics.Process.GetProcessesByName in the main program: Mono names another
' process after its runtime ("mono-sgen"), not after the program it runs, so here a process counts
' when its runtime command line runs <name>.exe; this process counts when its entry program is
' <name>.exe. Everything else is System.Diagnostics.Process.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Shared Shadows Function GetProcessesByName(ByVal processName As String) As Process()
        If Not IO.Directory.Exists("/proc/self") Then
            Return System.Diagnostics.Process.GetProcessesByName(processName).Select(Function(p) New Process()).ToArray()
        End If
        Dim file As String = processName & ".exe"
        Dim self As String = IO.Path.GetFileName(System.Reflection.Assembly.GetEntryAssembly().Location)
        Dim count As Integer = If(String.Equals(self, file, StringComparison.OrdinalIgnoreCase), 1, 0)
        Dim own As Integer = System.Diagnostics.Process.GetCurrentProcess().Id
        For Each dir As String In IO.Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(IO.Path.GetFileName(dir), pid) OrElse pid = own Then Continue For
            Try
                Dim args() As String = IO.File.ReadAllText(IO.Path.Combine(dir, "cmdline")).Split(ChrW(0))
                Dim program As String = args.Skip(1).FirstOrDefault(Function(a) Not a.StartsWith("-"))
                If IO.Path.GetFileName(args(0)).StartsWith("mono") AndAlso String.Equals(IO.Path.GetFileName(program), file, StringComparison.OrdinalIgnoreCase) Then count += 1
            Catch ex As Exception
                ' The process has ended meanwhile.
            End Try
        Next
        Return Enumerable.Range(0, count).Select(Function(i) New Process()).ToArray()
    End Function

End Class
