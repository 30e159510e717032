' Stand-in for the Jet OLE DB engine (System.Data.OleDb) over SQLite: the members both programs call,
' working on the file named by DATA SOURCE through Mono.Data.Sqlite, with the Jet SQL they use
' translated. Dates are stored as Julian day numbers, so date - date gives days, as in Jet.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        Empty = 0
        [Integer] = 3
        [Double] = 5
        Currency = 6
        [Date] = 7
        [Boolean] = 11
        [Decimal] = 14
        DBDate = 133
        DBTime = 134
        VarChar = 200
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbException
        Inherits Exception

        Friend Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Db As SqliteConnection
        Private ReadOnly _file As String = String.Empty

        ''' <summary>
        ''' Only the Data Source key is read, and Provider and every other key are ignored, whereas
        ''' System.Data.OleDb throws when no Provider is given.
        ''' </summary>
        Public Sub New(connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim kv() As String = part.Split({"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    _file = kv(1).Trim().Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Db = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = _file, .DateTimeFormat = SQLiteDateFormats.JulianDay, .FailIfMissing = True}.ToString())
        End Sub

        ''' <summary>Fails, as Jet does, for a missing file and for a file that is not a database.</summary>
        Public Sub Open()
            If Not File.Exists(_file) Then Throw New OleDbException(String.Format("Could not find file '{0}'.", _file))
            Dim head(15) As Byte
            Using f As FileStream = File.OpenRead(_file)
                f.Read(head, 0, 16)
            End Using
            If Encoding.ASCII.GetString(head) <> "SQLite format 3" & ChrW(0) Then Throw New OleDbException(String.Format("Unrecognized database format '{0}'.", _file))
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Db.Dispose()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me)
        End Function

        Public Function GetSchema(collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function

        ''' <summary>The Tables collection only: TABLE_NAME and TABLE_TYPE, restricted by table name (slot 2).</summary>
        Public Function GetSchema(collectionName As String, restrictionValues() As String) As DataTable
            ' Any collection name yields the table list here, and the TABLE_TYPE restriction in
            ' slot 3 is ignored, whereas OleDb honours both the collection name and that
            ' restriction.
            Dim name As String = If(restrictionValues IsNot Nothing AndAlso restrictionValues.Length > 2, restrictionValues(2), Nothing)
            Dim t As New DataTable(collectionName)
            t.Columns.Add("TABLE_NAME")
            t.Columns.Add("TABLE_TYPE")
            Using c As New SqliteCommand("SELECT name, CASE WHEN name LIKE 'sqlite!_%' ESCAPE '!' THEN 'SYSTEM TABLE' ELSE 'TABLE' END FROM sqlite_master WHERE type = 'table'", Db),
                  r As SqliteDataReader = c.ExecuteReader()
                While r.Read()
                    If name Is Nothing OrElse name.Equals(r.GetString(0), StringComparison.OrdinalIgnoreCase) Then t.Rows.Add(r.GetString(0), r.GetString(1))
                End While
            End Using
            Return t
        End Function
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend ReadOnly Tx As SqliteTransaction
        Public ReadOnly Property Connection As OleDbConnection

        Friend Sub New(cn As OleDbConnection)
            Connection = cn
            Tx = cn.Db.BeginTransaction()
        End Sub

        Public Sub Commit()
            Tx.Commit()
        End Sub

        ''' <summary>Rolls back when Commit was not called.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Tx.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
        Public Property OleDbType As OleDbType

        ''' <summary>Parameters bind by position, so the name is not kept.</summary>
        Public Sub New(name As String, value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection
        Private ReadOnly _transaction As OleDbTransaction

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            _transaction = transaction
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Prepare(CommandText)
                Return Jet(Function() c.ExecuteNonQuery())
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c As SqliteCommand = Prepare(CommandText)
                Return Jet(Function() c.ExecuteScalar())
            End Using
        End Function

        Public Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = Prepare(CommandText)
            Return New OleDbDataReader(c, Jet(Function() c.ExecuteReader(behavior)))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>The SQLite command for a Jet statement; the ? marks take the parameters in order, and
        ''' extra parameters are ignored. DBDate binds the date only; True is stored as -1, as in Jet.</summary>
        Friend Function Prepare(jetSql As String) As SqliteCommand
            Dim marks As Integer
            Dim c As New SqliteCommand(ToSqlite(jetSql, marks), Connection.Db) With {.CommandTimeout = CommandTimeout}
            If _transaction IsNot Nothing Then c.Transaction = _transaction.Tx
            ' When the statement has more ? marks than parameters, the unbound marks stay NULL in
            ' SQLite, whereas Jet fails with a missing-parameter error.
            For i As Integer = 0 To Math.Min(marks, Parameters.Count) - 1
                Dim v As Object = Parameters.Items(i).Value
                If Parameters.Items(i).OleDbType = OleDbType.DBDate AndAlso TypeOf v Is DateTime Then v = CDate(v).Date
                If TypeOf v Is Boolean Then v = If(CBool(v), -1, 0)
                c.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return c
        End Function

        ''' <summary>Runs SQLite work, raising its errors as OleDbException with Jet's wording where the
        ''' programs test it (missing table, duplicate index).</summary>
        Friend Shared Function Jet(Of T)(work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As SqliteException
                Dim m As Match = Regex.Match(ex.Message, "no such table: (?:\w+\.)?(\w+)")
                If m.Success Then Throw New OleDbException(String.Format("The Microsoft Jet database engine cannot find the input table or query '{0}'.  Make sure it exists and that its name is spelled correctly.", m.Groups(1).Value))
                If ex.Message.Contains("UNIQUE constraint failed") Then Throw New OleDbException("The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship.  Change the data in the field or fields that contain duplicate data, remove the index, or redefine the index to permit duplicate entries and try again.")
                Throw New OleDbException(ex.Message)
            End Try
        End Function

        Friend Shared Function Julian(d As DateTime) As String
            Return (d.ToOADate() + 2415018.5).ToString("R", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Jet SQL to SQLite: quoted literals, [names] and #dates# are set aside first, so the
        ''' rewrites touch only the SQL itself; marks counts the ? parameter marks.</summary>
        Friend Shared Function ToSqlite(sql As String, ByRef marks As Integer) As String
            Dim kept As New List(Of String)
            Dim q As String = Regex.Replace(sql, "'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[[^\]]*\]|#[^#]*#",
                Function(m)
                    Dim v As String = m.Value, body As String = v.Substring(1, v.Length - 2)
                    If v(0) = """"c Then v = "'" & body.Replace("""""", """").Replace("'", "''") & "'"
                    If v(0) = "#"c Then
                        Dim d As DateTime
                        ' The current culture is tried first, so in a culture that writes the day
                        ' first, a literal whose first two fields are both 12 or less is read day
                        ' first here, whereas Jet reads #...# literals month first whatever the
                        ' culture.
                        If Not DateTime.TryParse(body, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then d = DateTime.Parse(body, CultureInfo.InvariantCulture)
                        v = Julian(d)
                    End If
                    kept.Add(v)
                    Return ChrW(1) & (kept.Count - 1) & ChrW(2)
                End Function)
            marks = q.Count(Function(ch) ch = "?"c)
            Const RX As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
            ' LIMIT n stops at exactly n rows, whereas Jet's TOP n also returns rows tied with the
            ' last one on the ORDER BY columns.
            q = Regex.Replace(q, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1", RX)
            q = Regex.Replace(q, "\bNow\s*\(\s*\)", "julianday('now','localtime')", RX)
            q = Regex.Replace(q, "\bDate\s*\(\s*\)", "julianday('now','localtime','start of day')", RX)
            q = Regex.Replace(q, "\bDELETE\s+\*\s*FROM\b", "DELETE FROM", RX)
            q = Regex.Replace(q, "@@IDENTITY\b", "last_insert_rowid()", RX)
            q = Regex.Replace(q, "(?<=\b\d+)(?=(?:AND|OR)\b)", " ", RX)
            Dim u As Match = Regex.Match(q, "^\s*UPDATE\s+(\w+)\s+(?:AS\s+)?(\w+)\s+INNER\s+JOIN\s+(\w+)\s+(?:AS\s+)?(\w+)\s+ON\s+(.+?)\s+SET\s+(.+?)(?:\s+WHERE\s+(.+))?$", RX)
            If u.Success Then
                q = String.Format("UPDATE {0} AS {1} SET {2} FROM {3} AS {4} WHERE ({5})", u.Groups(1), u.Groups(2),
                    Regex.Replace(u.Groups(6).Value, "\b" & u.Groups(2).Value & "\.(\w+)(?=\s*=)", "$1"), u.Groups(3), u.Groups(4), u.Groups(5))
                If u.Groups(7).Success Then q &= " AND (" & u.Groups(7).Value & ")"
            End If
            If Regex.IsMatch(q, "^\s*(CREATE|ALTER)\b", RX) Then
                q = Regex.Replace(q, "\bCOUNTER\b", "INTEGER PRIMARY KEY AUTOINCREMENT", RX)
                q = Regex.Replace(q, "\bYesNo\b(?:\s+DEFAULT\s+(-?\d+))?", Function(m) "YESNO NOT NULL ON CONFLICT REPLACE DEFAULT " & If(m.Groups(1).Success, m.Groups(1).Value, "0"), RX)
                q = Regex.Replace(q, "\bNumber\b", "DOUBLE", RX)
                ' SQLite's NOCASE folds only ASCII letters, so accented and other non-ASCII
                ' letters still compare case-sensitively, unlike Jet's text comparison.
                q = Regex.Replace(q, "\b(?:Text|Memo)\b(?:\s*\(\s*\d+\s*\))?", "$0 COLLATE NOCASE", RX)
            End If
            Return Regex.Replace(q, "\x01(\d+)\x02", Function(m) kept(CInt(m.Groups(1).Value)))
        End Function
    End Class

    ''' <summary>
    ''' Rows are not read through this class, which offers only the schema and Close, whereas
    ''' OleDbDataReader also has Read and the value getters.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _command As SqliteCommand
        Private ReadOnly _reader As SqliteDataReader

        Friend Sub New(command As SqliteCommand, reader As SqliteDataReader)
            _command = command
            _reader = reader
        End Sub

        ''' <summary>ProviderType holds the OleDbType of each column's declared type.</summary>
        Public Function GetSchemaTable() As DataTable
            Dim s As DataTable = _reader.GetSchemaTable()
            For Each r As DataRow In s.Rows
                Dim t As String = r("DataTypeName").ToString().ToUpperInvariant()
                ' A declared type outside this list, such as CURRENCY, maps to VarWChar here,
                ' whereas Jet reports a Currency column as OleDbType.Currency.
                r("ProviderType") = CInt(If(t.StartsWith("DATE"), OleDbType.Date, If(t.StartsWith("INT"), OleDbType.Integer,
                    If(t.StartsWith("DOUBLE") OrElse t = "NUMBER", OleDbType.Double, If(t = "YESNO", OleDbType.Boolean,
                    If(t = "MEMO", OleDbType.LongVarWChar, OleDbType.VarWChar))))))
            Next
            Return s
        End Function

        Public Sub Close()
            _reader.Close()
            _command.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly _select As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            _select = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub

        Public Function Fill(dataSet As DataSet) As Integer
            ' Tables.Add("Table") throws DuplicateNameException when the DataSet already has a
            ' table of that name, whereas OleDbDataAdapter fills rows into the existing table.
            Return Fill(dataSet.Tables.Add("Table"))
        End Function

        ''' <summary>Opens a closed connection for the time of the fill. Columns are typed as Jet types
        ''' them: Long for integers, DateTime for MIN/MAX of a date; duplicate names become alias.name.</summary>
        Public Function Fill(dataTable As DataTable) As Integer
            Dim cn As OleDbConnection = _select.Connection, opened As Boolean = cn.Db.State <> ConnectionState.Open
            If opened Then cn.Open()
            Try
                Using c As SqliteCommand = _select.Prepare(_select.CommandText), r As SqliteDataReader = OleDbCommand.Jet(Function() c.ExecuteReader())
                    Dim names(r.FieldCount - 1) As String, dates As HashSet(Of String) = DateAggregates(cn)
                    For i As Integer = 0 To names.Length - 1
                        names(i) = r.GetName(i)
                    Next
                    If names.Distinct(StringComparer.OrdinalIgnoreCase).Count() < names.Length Then Qualify(c.CommandText, names)
                    For i As Integer = 0 To names.Length - 1
                        Dim t As Type = r.GetFieldType(i)
                        If t Is GetType(Long) Then t = GetType(Integer)
                        If r.GetDataTypeName(i) = String.Empty AndAlso dates.Contains(names(i)) Then t = GetType(DateTime)
                        ' Columns are always added, so when the DataTable already has a column of
                        ' that name, a new one named after it plus its index appears (ID at index
                        ' 0 becomes ID0), whereas OleDbDataAdapter fills the existing column.
                        dataTable.Columns.Add(If(dataTable.Columns.Contains(names(i)), names(i) & i, names(i)), t)
                    Next
                    Dim n As Integer
                    While OleDbCommand.Jet(Function() r.Read())
                        Dim v(names.Length - 1) As Object
                        r.GetValues(v)
                        For i As Integer = 0 To v.Length - 1
                            If TypeOf v(i) Is Double AndAlso dataTable.Columns(i).DataType Is GetType(DateTime) Then v(i) = DateTime.FromOADate(CDbl(v(i)) - 2415018.5)
                        Next
                        dataTable.Rows.Add(v)
                        n += 1
                    End While
                    dataTable.AcceptChanges()
                    Return n
                End Using
            Finally
                If opened Then cn.Close()
            End Try
        End Function

        ''' <summary>Result names of MIN/MAX over a DATETIME column, and the names they are selected as
        ''' further out (X.name AS [label]).</summary>
        Private Function DateAggregates(cn As OleDbConnection) As HashSet(Of String)
            Dim found As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each m As Match In Regex.Matches(_select.CommandText, "\b(?:MIN|MAX)\s*\(\s*(?:\w+\.)?\[?(\w+)\]?\s*\)\s+AS\s+\[?(\w+)\]?", RegexOptions.IgnoreCase)
                Using c As New SqliteCommand("SELECT count(*) FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table' AND p.name = ? COLLATE NOCASE AND p.type LIKE 'DATE%'", cn.Db)
                    c.Parameters.Add(New SqliteParameter With {.Value = m.Groups(1).Value})
                    If CLng(c.ExecuteScalar()) > 0 Then found.Add(m.Groups(2).Value)
                End Using
            Next
            For Each m As Match In Regex.Matches(_select.CommandText, "\w+\.\[?(\w+)\]?\s+AS\s+(?:\[([^\]]+)\]|(\w+))", RegexOptions.IgnoreCase)
                If found.Contains(m.Groups(1).Value) Then found.Add(m.Groups(2).Value & m.Groups(3).Value)
            Next
            Return found
        End Function

        ''' <summary>Jet names duplicate columns of "SELECT * FROM a JOIN b" a.col and b.col: each source's
        ''' share of the columns is counted with SELECT alias.*.</summary>
        Private Sub Qualify(sql As String, names() As String)
            Dim top As String = Regex.Replace(sql, "'(?:[^']|'')*'", "''")
            Dim before As String
            Do
                before = top
                top = Regex.Replace(top, "\([^()]*\)", ChrW(3))
            Loop Until top = before
            Dim from As Match = Regex.Match(top, "^\s*SELECT\s+\*\s+FROM\s+(.*?)(?:\b(?:WHERE|GROUP|ORDER|HAVING|LIMIT)\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not from.Success Then Return
            Dim owner As New List(Of String)
            For Each m As Match In Regex.Matches(from.Groups(1).Value, "(?:^|\bJOIN\b|,)\s*(\x03|\w+)(?:(?:\s+AS)?\s+(?!(?:ON|INNER|LEFT|RIGHT|OUTER|JOIN)\b)(\w+))?", RegexOptions.IgnoreCase)
                Dim [alias] As String = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(1).Value)
                If [alias] = ChrW(3) Then Return
                Try
                    Using c As SqliteCommand = _select.Prepare(Regex.Replace(_select.CommandText, "^\s*SELECT\s+\*", "SELECT " & [alias] & ".*", RegexOptions.IgnoreCase) & " LIMIT 0"),
                          r As SqliteDataReader = c.ExecuteReader()
                        owner.AddRange(Enumerable.Repeat([alias], r.FieldCount))
                    End Using
                Catch ex As SqliteException
                    Return
                End Try
            Next
            If owner.Count <> names.Length Then Return
            Dim dup As List(Of String) = names.GroupBy(Function(x) x, StringComparer.OrdinalIgnoreCase).Where(Function(g) g.Count() > 1).Select(Function(g) g.Key).ToList()
            For i As Integer = 0 To names.Length - 1
                If dup.Contains(names(i), StringComparer.OrdinalIgnoreCase) Then names(i) = owner(i) & "." & names(i)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
