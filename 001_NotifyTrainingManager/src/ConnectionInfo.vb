''' <summary>
''' Wraps a Jet database file path and derives from it a validity flag (a non-empty path), a short
''' display name and a Jet 4.0 OLE DB connection string.
''' </summary>
Public Class ConnectionInfo


    Private _fileName As String
    Private _connectionType As Integer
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
            Return (Not String.IsNullOrEmpty(_fileName))
        End Get
    End Property

    Public ReadOnly Property DisplayText() As String
        Get
            If IsValid Then
                ' Keeps the text after the last backslash, e.g. D:\Data\train.mdb gives train.mdb;
                ' a path with no backslash gives -1 + 1 = 0, so the whole string is returned.
                Return _fileName.Substring(_fileName.LastIndexOf("\") + 1)
            End If
            Return Language.GetSingleTonInstance.GetDisplayText("000007")
        End Get
    End Property

    Public ReadOnly Property DatabasePath() As String
        Get
            Return Me._fileName
        End Get
    End Property

    Public ReadOnly Property ConnectionString() As String
        Get
            Return String.Format("PROVIDER = Microsoft.Jet.OLEDB.4.0;DATA SOURCE = {0}", Me._fileName)
        End Get
    End Property

    Public Sub New(ByVal filename As String)
        Me._fileName = filename
    End Sub
End Class
