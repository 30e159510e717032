' Stand-in for two members of System.Diagnostics.Process in the main program, where Mono differs from
' Windows. GetProcessesByName: Mono names another process after its runtime ("mono-sgen"), not after
' the program it runs, so here a process counts when its runtime command line runs <name>.exe, and
' this process when its entry program is <name>.exe. Start(file): Mono runs a document as a program
' ("Access denied") and finds no program for a URL or mailto: address ("Cannot find the specified
' file"), so a file that cannot run, a URL or an address goes, as in the Windows shell, to the
' desktop's opener (xdg-open). Start("Explorer.exe", folder): the Windows shell is not here, so the
' folder goes to xdg-open in its place. Everything else is System.Diagnostics.Process.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Shared Shadows Function GetProcessesByName(ByVal processName As String) As Process()
        If Not IO.Directory.Exists("/proc/self") Then
            Return System.Diagnostics.Process.GetProcessesByName(processName).Select(Function(p) New Process()).ToArray()
        End If
        Dim file As String = processName & ".exe"
        Dim self As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
        Dim count As Integer = If(self IsNot Nothing AndAlso String.Equals(IO.Path.GetFileName(self.Location), file, StringComparison.OrdinalIgnoreCase), 1, 0)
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

    Public Shared Overloads Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Try
            Return System.Diagnostics.Process.Start(fileName)
        Catch ex As ComponentModel.Win32Exception When IO.Directory.Exists("/proc/self") AndAlso (IO.File.Exists(fileName) OrElse Text.RegularExpressions.Regex.IsMatch(fileName, "^[A-Za-z][A-Za-z0-9+.-]*:"))
            Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
        End Try
    End Function

    Public Shared Overloads Function Start(ByVal fileName As String, ByVal arguments As String) As System.Diagnostics.Process
        If IO.Directory.Exists("/proc/self") AndAlso String.Equals(fileName, "Explorer.exe", StringComparison.OrdinalIgnoreCase) Then
            Return System.Diagnostics.Process.Start("xdg-open", """" & arguments & """")
        End If
        Return System.Diagnostics.Process.Start(fileName, arguments)
    End Function

End Class
