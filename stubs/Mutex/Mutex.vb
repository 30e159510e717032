' Stand-in for the system-wide named System.Threading.Mutex: Mono keeps a named mutex inside one
' process, so here the name is held by a listening socket on a loopback port derived from the name.
Imports System.Net
Imports System.Net.Sockets

Namespace Global.System.Threading

    Public NotInheritable Class Mutex
        Implements IDisposable

        Private _holder As TcpListener

        Public Sub New(initiallyOwned As Boolean, name As String, ByRef createdNew As Boolean)
            Dim h As Integer = 0
            For Each c As Char In name
                h = (h * 31 + AscW(c)) Mod 16000
            Next
            _holder = New TcpListener(IPAddress.Loopback, 49152 + h)
            Try
                _holder.Start()
                createdNew = True
            Catch ex As SocketException
                _holder = Nothing
                createdNew = False
            End Try
        End Sub

        Public Sub ReleaseMutex()
            Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _holder IsNot Nothing Then _holder.Stop()
            _holder = Nothing
        End Sub

    End Class

End Namespace
