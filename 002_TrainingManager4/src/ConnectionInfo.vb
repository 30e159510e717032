' Holds a database file path and derives a Jet OLE DB connection string, a display name and a
' validity flag from it. ConnectionType is only stored and returned here.
' GetFileNameFromConnectionString undoes ConnectionString by removing the same fixed prefix.
Imports System.Data.OleDb

Public Class ConnectionInfo

    Private _fileName As String
    Private _connectionType As Integer

    Public Sub New(ByVal filename As String)
        _fileName = filename
    End Sub

    Public Sub New()

    End Sub

    Public Property ConnectionType() As Integer
        Get
            Return _connectionType
        End Get
        Set(ByVal value As Integer)
            _connectionType = value
        End Set
    End Property

    Public ReadOnly Property IsValid() As Boolean
        Get
            ' The parameterless constructor leaves the file name unset, so such an instance is
            ' invalid.
            Return (Not String.IsNullOrEmpty(_fileName))
        End Get
    End Property

    Public ReadOnly Property DisplayText() As String
        Get
            If IsValid Then
                ' LastIndexOf returns -1 when there is no backslash, so the whole name is
                ' returned. For example, "C:\data\tm.mdb" yields "tm.mdb".
                Return _fileName.Substring(_fileName.LastIndexOf("\") + 1)
            Else
                Return Language.GetSingleTonInstance().GetDisplayText("000460")
            End If

        End Get
    End Property

    Public ReadOnly Property DatabasePath() As String
        Get
            Return _fileName
        End Get
    End Property

    Public ReadOnly Property ConnectionString() As String
        Get
            Return String.Format("PROVIDER = Microsoft.Jet.OLEDB.4.0;DATA SOURCE = {0}", _fileName)
        End Get
    End Property
    ''' <summary>
    ''' Takes a connectionstring as an argument, and returns the file name
    ''' </summary>
    ''' <param name="conString">The connection string</param>
    ''' <returns>The file name</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetFileNameFromConnectionString(ByVal conString As String) As String
        Get
            ' The prefix is removed only on an exact match, spaces included. Any other string is
            ' returned unchanged.
            Return conString.Replace("PROVIDER = Microsoft.Jet.OLEDB.4.0;DATA SOURCE = ", String.Empty)
        End Get

    End Property


End Class
