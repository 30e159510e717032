' Stand-in for the ADODB and ADOX COM interop assemblies, as frmUpgrade.RenameTableColumn uses
' them: renaming a table column goes through the program's System.Data.OleDb (the database
' stand-in) as an ALTER TABLE ... RENAME COLUMN statement.
Imports System.Data.OleDb

Namespace Global.ADODB

    Public Class Connection
        Public Property ConnectionString As String
        Friend Db As OleDbConnection

        Public Sub Open()
            Db = New OleDbConnection(ConnectionString)
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub
    End Class

End Namespace

Namespace Global.ADOX

    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me)
            End Get
        End Property
    End Class

    Public Class Tables
        Private ReadOnly _catalog As Catalog

        Friend Sub New(ByVal catalog As Catalog)
            _catalog = catalog
        End Sub

        ''' <summary>
        ''' This stub, and Columns.Item below, accept any name and check nothing, unlike ADOX, whose
        ''' Item raises an error for a name not in its collection.
        ''' </summary>
        Public Function Item(ByVal name As String) As Table
            Return New Table With {.Catalog = _catalog, .Name = name}
        End Function
    End Class

    Public Class Table
        Friend Catalog As Catalog
        Friend Name As String

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me)
            End Get
        End Property
    End Class

    Public Class Columns
        Private ReadOnly _table As Table

        Friend Sub New(ByVal table As Table)
            _table = table
        End Sub

        Public Function Item(ByVal name As String) As Column
            Return New Column(_table, name)
        End Function
    End Class

    Public Class Column
        Private ReadOnly _table As Table
        Private _name As String

        Friend Sub New(ByVal table As Table, ByVal name As String)
            _table = table
            _name = name
        End Sub

        ' Setting the name renames the column in the database at once.
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                Dim sql As String = String.Format("ALTER TABLE [{0}] RENAME COLUMN [{1}] TO [{2}]", _table.Name, _name, value)
                Using cmd As New OleDbCommand(sql, _table.Catalog.ActiveConnection.Db)
                    cmd.ExecuteNonQuery()
                End Using
                _name = value
            End Set
        End Property
    End Class

End Namespace
