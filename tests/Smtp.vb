Imports System.Net.Sockets

''' <summary>
''' A local SMTP server for one test: Debian's python3-aiosmtpd, whose default handler prints each
''' message it receives. The programs build SmtpClient(host) with no port, so it listens on port 25
''' (needs root) of a free loopback address: set the SMTP server option to Host. Text is all it has
''' printed; WaitFor(part) waits until that holds part. Dispose stops it.
''' </summary>
Public Class Smtp
    Implements IDisposable

    Public ReadOnly Host As String
    Private ReadOnly Server As Process
    Private ReadOnly Printed As New Text.StringBuilder

    Public Sub New()
        Dim r As New Random
        For attempt = 1 To 10
            Host = "127.0.0." & r.Next(2, 255)
            Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l " & Host & ":25") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler Server.OutputDataReceived, Sub(s, e)
                                                      SyncLock Printed
                                                          Printed.AppendLine(e.Data)
                                                      End SyncLock
                                                  End Sub
            Server.BeginOutputReadLine()
            Dim limit = Now.AddSeconds(10)
            While Not Server.HasExited AndAlso Now < limit
                Try
                    Using c As New TcpClient(Host, 25)
                        Return
                    End Using
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            End While
            Dispose()
        Next
        Throw New InvalidOperationException("aiosmtpd could not listen on port 25 (it needs root).")
    End Sub

    Public ReadOnly Property Text As String
        Get
            SyncLock Printed
                Return Printed.ToString()
            End SyncLock
        End Get
    End Property

    Public Function WaitFor(part As String) As String
        Dim limit = Now.AddSeconds(10)
        While Not Text.Contains(part) AndAlso Now < limit
            Threading.Thread.Sleep(100)
        End While
        Return Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        Server.Dispose()
    End Sub

End Class
