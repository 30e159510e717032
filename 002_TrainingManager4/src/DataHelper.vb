' Wraps OLE DB access to a database file named by a connection string: reading scalars, rows and
' datasets, running updates, inserting with identity retrieval, and building parameterized INSERT
' and UPDATE commands from a DataRow. Most helpers open a fresh connection for each call through
' ConnectionStatus, which checks that the database file still exists and restarts the application
' if it does not. ExecuteDataRow feeds on ExecuteDatatable, which feeds on ExecuteDataset. The
' command builders filter columns through GetSchemaTable, whose per-table column metadata is
' cached until ResetSchemaTables replaces the cache.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Public Class DataHelper

#Region " Private Members "

	Private _connectionString As String
	''' <summary>
	''' Cache of column metadata keyed by lower-cased table name; each value has one row per
	''' database column and a primary key on ColumnName.
	''' </summary>
	Private _schemaTables As New Dictionary(Of String, DataTable)

	''' <summary>
	''' The helpers that build connections read this property rather than the field, so a missing
	''' database file is caught before any Open. When the file named in the connection string is
	''' absent, it shows a message, clears and saves the stored DatabasePath, restarts and exits, so
	''' the Return is reached only when the file exists. VerifyDatabaseFile and VerifyTableInDB read
	''' _connectionString directly and skip this check.
	''' </summary>
	Private ReadOnly Property ConnectionStatus() As String
		Get
			Dim connInfo As New ConnectionInfo()
			Dim dblocation As String = connInfo.GetFileNameFromConnectionString(_connectionString)
			If Not File.Exists(dblocation) Then
				MessageBox.Show(Language.GetSingleTonInstance.GetDisplayText("000483"), Language.GetSingleTonInstance.GetDisplayText("000482"), MessageBoxButtons.OK)

				My.Settings.DatabasePath = String.Empty
				My.Settings.Save()
				Application.Restart()
				Environment.Exit(0)
				End
			End If

			Return _connectionString
		End Get
	End Property

#End Region

#Region " Constructors "

	Friend Sub New(ByVal connectionString As String)
		_connectionString = connectionString
	End Sub

#End Region

	Friend ReadOnly Property ConnectionString() As String
		Get
			Return _connectionString
		End Get
	End Property

#Region " Database Functions "

	''' <summary>
	''' Returns True or throws; it never returns False. The thrown message puts the provider's error
	''' text after two CRLFs.
	''' </summary>
	Friend Shared Function VerifyCanConnect(ByVal connectionString As String) As Boolean
		Using cn As New OleDbConnection(connectionString)
			Try
				cn.Open()
			Catch ex As Exception
				Throw New Exception(String.Format("Unable to Connect using the provided connection string.{0}{0}{1}", vbCrLf, ex.Message))
			End Try
			cn.Close()
		End Using
		Return True
	End Function

	''' <summary>
	''' Any failure, such as a missing table or a non-numeric or null value, is caught and yields 0.
	''' An empty tblConfig also gives 0, because CInt(Nothing) is 0.
	''' </summary>
	Friend Function GetDBVersion() As Integer
		Dim str As String = "Select DBVersion from tblConfig"
		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using mycommand As New OleDbCommand(str, myConnection)
				Try
					myConnection.Open()
					Dim i As Integer = CInt(mycommand.ExecuteScalar())
					Return i
				Catch ex As Exception
					Return 0
				End Try
			End Using
		End Using


	End Function

	Friend Sub SetDBVersion(ByVal Version As Integer)
		' Has no WHERE clause, so every row of tblConfig is updated. Errors go to a message box
		' and are not passed to the caller.
		Dim str As String = String.Format("Update tblConfig set DBVersion = {0}", Version)
		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using mycommand As New OleDbCommand(str, myConnection)
				Try
					myConnection.Open()
					mycommand.ExecuteNonQuery()

				Catch ex As Exception
					MsgBox(ex.Message)
				End Try
			End Using
		End Using

	End Sub

	Friend Sub UpdateDBVersion(ByVal Version As Integer)


	End Sub

	''' <summary>
	''' Checks that the table exists first, then reads at most one row only to get its column list.
	''' IndexOf returns -1 when fldName is not among the columns.
	''' </summary>
	Friend Function VerifyDatabaseFile(ByVal tblName As String, ByVal fldName As String) As Boolean
		'* added on 4-25-11
		'* Added so App will verify that database has all required fields 
		'* before taking any valuable information.
		Dim str As String = String.Format("Select TOP 1 * from {0}", tblName)
		Dim temp As New DataTable

		If VerifyTableInDB(tblName) Then

			Using myConnection As New OleDbConnection(_connectionString)
				myConnection.Open()
				Using myAdapter As New OleDbDataAdapter(str, myConnection)
					myAdapter.Fill(temp)

					Dim i As Integer = temp.Columns.IndexOf(fldName)

					If i = -1 Then
						Return False
					Else
						Return True
					End If

				End Using
			End Using

		Else
			Return False
		End If

	End Function

	Friend Function VerifyTableInDB(ByVal tblName As String) As Boolean
		'* added on 4-25-11
		'* Added so App will verify that database has all required fields 
		'* before taking any valuable information.

		Using myConnection As New OleDbConnection(_connectionString)
			Dim myDataTable As DataTable
			' New String(3) gives four slots, matching the OLE DB Tables restrictions (catalog,
			' schema, table name, table type). Only slot 2 is set, so results are filtered by name
			' alone, whatever the table type.
			Dim aRestrictions As String() = New String(3) {}
			aRestrictions(2) = tblName


			myConnection.Open()
			myDataTable = myConnection.GetSchema("Tables", aRestrictions)
			myConnection.Close()

			If myDataTable.Rows.Count = 0 Then
				Return False
			Else
				Return True
			End If

		End Using

	End Function

	''' <summary>
	''' Replacing the dictionary drops every cached schema, so the next GetSchemaTable call reads
	''' fresh metadata.
	''' </summary>
	Friend Sub ResetSchemaTables()
		_schemaTables = New Dictionary(Of String, DataTable)
	End Sub

	''' <summary>
	''' On a cache miss it runs SELECT * with KeyInfo and keeps only reader.GetSchemaTable, which
	''' describes the columns without reading rows. The primary key on ColumnName lets
	''' IsValidTableColumn use Rows.Find. Lower-casing the key means "tblClass" and "TBLCLASS" share
	''' one entry.
	''' </summary>
	Public Function GetSchemaTable(ByVal tableName As String) As DataTable
		'get from the schema table first
		If Not _schemaTables.ContainsKey(tableName.ToLower) Then
			Dim schema As DataTable = Nothing
			Using connection As New OleDbConnection(ConnectionStatus)
				Using command As New OleDbCommand(String.Format("SELECT * from {0}", tableName), connection)
					connection.Open()
					Using reader As OleDbDataReader = command.ExecuteReader(CommandBehavior.KeyInfo)
						schema = reader.GetSchemaTable
						reader.Close()
					End Using
				End Using
				connection.Close()
			End Using
			With schema
				.PrimaryKey = New DataColumn() {schema.Columns("ColumnName")}
				_schemaTables.Add(tableName.ToLower, schema)
			End With
		End If

		Return _schemaTables(tableName.ToLower)

	End Function

	''' <summary>
	''' Returns False when the column is not found. If no schema is returned, the function falls
	''' through to the default value, False.
	''' </summary>
	Private Function IsValidTableColumn(ByVal tableName As String, ByVal columnName As String) As Boolean

		Dim schema As DataTable = GetSchemaTable(tableName)

		If Not IsNothing(schema) Then
			Return Not IsNothing(schema.Rows.Find(columnName))
		End If

	End Function

	''' <summary>
	''' Execute a scalar query.
	''' </summary>
	''' <param name="sql"></param>
	''' <param name="params"></param>
	''' <returns>The first column of the first row.</returns>
	Public Function ExecuteScalar(ByVal sql As String, ByVal params() As OleDbParameter) As Object
		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using myCommand As New OleDbCommand(sql, myConnection)
				If Not IsNothing(params) Then
					For Each p As OleDbParameter In params
						myCommand.Parameters.Add(p)
					Next
				End If
				' CommandTimeout is in seconds, so 2000 allows a query to run for a little over
				' half an hour.
				myCommand.CommandTimeout = 2000
				myConnection.Open()
				Dim rtn As Object = myCommand.ExecuteScalar
				myConnection.Close()
				' Clearing detaches the caller's parameter objects, because an OleDbParameter can
				' belong to only one command's collection at a time, and callers may reuse them.
				myCommand.Parameters.Clear()

				Return rtn
			End Using
		End Using
	End Function

	''' <summary>
	''' Execute a scalar query.
	''' </summary>
	''' <param name="sql"></param>
	''' <returns>The first column of the first row.</returns>
	Public Function ExecuteScalar(ByVal sql As String) As Object
		Return ExecuteScalar(sql, Nothing)
	End Function

	''' <summary>
	''' Execute a query and return the result set as a <see cref="DataRow"/>.
	''' </summary>
	''' <returns>The first row in the result set or Nothing if no rows.</returns>
	''' <param name="sql">The SQL query to be executed.</param>
	Public Function ExecuteDataRow(ByVal sql As String) As DataRow
		' Returns Nothing both when the query yields no table and when the first table has no
		' rows.
		Dim table As DataTable = ExecuteDatatable(sql)
		If Not IsNothing(table) AndAlso table.Rows.Count > 0 Then
			Return table.Rows(0)
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Execute a query and return the result set as a <see cref="DataTable"/>.
	''' </summary>
	''' <param name="sql">The SQL query to be executed.</param>
	''' <returns>The first table in the result set.</returns>
	Public Function ExecuteDatatable(ByVal sql As String) As DataTable
		Dim fields As DataSet = ExecuteDataset(sql)
		If Not IsNothing(fields) AndAlso fields.Tables.Count > 0 Then
			Return fields.Tables(0)
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Execute a query and return the result set as a <see cref="DataSet"/>.
	''' </summary>
	''' <param name="sql">The SQL query to be executed.</param>
	''' <returns>The result set of the query.</returns>
	Public Function ExecuteDataset(ByVal sql As String) As DataSet
		Return ExecuteDataset(sql, Nothing)
	End Function

	''' <summary>
	''' Execute a query and return the result set as a <see cref="DataSet"/>.
	''' </summary>
	''' <param name="sql">The SQL query to be executed.</param>
	''' <param name="params">Any parameters used in the <paramref name="sql"/> string.</param>
	''' <returns>The result set of the query.</returns>
	Public Function ExecuteDataset(ByVal sql As String, ByVal params() As OleDbParameter) As DataSet
		' The adapter opens and closes the connection itself, which is why no Open call appears.
		' Fill puts the results in tables of the new DataSet, the first named "Table".
		Dim fields As New DataSet
		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using mycommand As New OleDbCommand(sql, myConnection)
				mycommand.CommandType = System.Data.CommandType.Text
				If Not IsNothing(params) Then
					For Each p As OleDbParameter In params
						mycommand.Parameters.Add(p)
					Next
				End If

				Using myAdapter As New OleDbDataAdapter(mycommand)
					myAdapter.Fill(fields)
					mycommand.Parameters.Clear()
				End Using

				Return fields
			End Using
		End Using
	End Function

	Public Function ExecuteNonQuery(ByVal trans As OleDbTransaction, ByVal cmdType As CommandType, ByVal commandText As String) As Integer
		' Uses the transaction's connection, so the caller must already have opened it and is
		' responsible for commit or rollback.
		Using myCommand As New OleDbCommand(commandText, trans.Connection, trans)
			myCommand.CommandType = cmdType
			myCommand.CommandTimeout = 2000
			Dim rtn As Integer = myCommand.ExecuteNonQuery
			Return rtn
		End Using
	End Function

	''' <summary>
	''' Runs every statement on one connection inside one transaction and returns the sum of
	''' affected rows; for example, statements affecting 2, 0 and 5 rows return 7. If a statement
	''' throws, Commit is never reached and disposing the uncommitted transaction rolls it back.
	''' </summary>
	Public Function ExecuteNonQuery(ByVal sqlList As List(Of String)) As Integer
		Dim rtn As Integer

		Using cn As New OleDbConnection(ConnectionStatus)
			cn.Open()

			Using tran As OleDbTransaction = cn.BeginTransaction()
				For Each s As String In sqlList
					rtn += ExecuteNonQuery(tran, CommandType.Text, s)
				Next

				tran.Commit()
			End Using

			cn.Close()
		End Using

		Return rtn
	End Function

	Public Function ExecuteNonQuery(ByVal sql As String) As Integer

		Dim rtn As Integer

		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using mycommand As New OleDbCommand(sql, myConnection)
				mycommand.CommandType = System.Data.CommandType.Text
				mycommand.CommandTimeout = 2000
				myConnection.Open()
				rtn = mycommand.ExecuteNonQuery
				myConnection.Close()
				Return rtn
			End Using
		End Using

	End Function

	''' <summary>
	''' Called with no parameters, the ParamArray is an empty array and the loop adds nothing.
	''' </summary>
	Public Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray params() As OleDbParameter) As Integer
		Dim rtn As Integer
		Using myConnection As New OleDbConnection(ConnectionStatus)
			Using mycommand As New OleDbCommand(sql, myConnection)
				mycommand.CommandType = System.Data.CommandType.Text

				For Each p As OleDbParameter In params
					mycommand.Parameters.Add(p)
				Next

				mycommand.CommandTimeout = 2000

				myConnection.Open()
				rtn = mycommand.ExecuteNonQuery
				myConnection.Close()
				mycommand.Parameters.Clear()

				Return rtn
			End Using
		End Using

	End Function

	''' <summary>
	''' Rebinds the caller's command to a new connection and opens it. After the Using block ends,
	''' the command still refers to that disposed connection.
	''' </summary>
	Public Function ExecuteNonQuery(ByVal cmd As OleDbCommand) As Integer
		Dim rtn As Integer
		Using cn As New OleDbConnection(ConnectionStatus)
			cmd.Connection = cn
			cn.Open()
			rtn = cmd.ExecuteNonQuery
			cn.Close()
			Return rtn
		End Using

	End Function

	'* added on 7-07-10
	'* added because of class and course insert statements
	Public Function ExecuteInsertQuery(ByVal cmd As OleDbCommand) As Integer

		' Returns the new identity value, or 0 when the insert affects no rows. SELECT @@IDENTITY
		' is per connection, so it must run on the same open connection as the insert.
		Dim rtn As Integer = 0
		Using myConnection As New OleDbConnection(ConnectionStatus)
			cmd.Connection = myConnection
			myConnection.Open()

			rtn = cmd.ExecuteNonQuery()

			If rtn > 0 Then
				cmd = New OleDbCommand("SELECT @@IDENTITY", myConnection)
				rtn = CInt(cmd.ExecuteScalar)
			End If
			myConnection.Close()
			Return rtn
		End Using

	End Function

	Public Function ExecuteInsertQuery(ByVal sql As String, ByVal ParamArray params() As OleDbParameter) As Integer
		' Builds the command and hands it to the overload above, which supplies the connection and
		' the identity lookup.
		Using cmd As New OleDbCommand()
			cmd.CommandType = System.Data.CommandType.Text
			cmd.CommandText = sql
			cmd.CommandTimeout = 2000

			If Not IsNothing(params) Then
				For Each p As OleDbParameter In params
					cmd.Parameters.Add(p)
				Next
			End If

			Return ExecuteInsertQuery(cmd)

		End Using
	End Function

	''' <summary>
	''' Adds a column only when it is not AutoIncrement, its value is not DBNull and the database
	''' table has it according to the cached schema. The "?" placeholders are positional, so each
	''' parameter is added in the same pass as its column. For example, a row with auto ID, Name="A"
	''' and null Notes gives "INSERT INTO t (Name) VALUES (?)". Returns Nothing when no column
	''' qualifies.
	''' </summary>
	Public Function GetInsertCommand(ByVal row As System.Data.DataRow, ByVal tableName As String) As System.Data.OleDb.OleDbCommand

		' Create the insert command.
		Dim cols As StringBuilder = New StringBuilder()
		Dim vals As StringBuilder = New StringBuilder()
		Dim rtn As OleDbCommand = New OleDbCommand()
		If String.IsNullOrEmpty(tableName) Then
			' An empty or missing tableName falls back to the DataTable's own name.
			tableName = row.Table.TableName
		End If

		For Each col As DataColumn In row.Table.Columns
			If Not col.AutoIncrement AndAlso
			   Not Convert.IsDBNull(row(col.ColumnName)) AndAlso
			   Me.IsValidTableColumn(tableName, col.ColumnName) Then

				If cols.Length > 0 Then
					cols.Append(", ")
					vals.Append(", ")
				End If

				cols.Append(col.ColumnName)
				vals.Append("?")

				Dim newParam As OleDbParameter = New OleDbParameter(col.ColumnName, row(col.ColumnName))
				If col.DataType.ToString() = "System.DateTime" Then
					newParam.OleDbType = OleDbType.DBDate
				End If

				rtn.Parameters.Add(newParam)
			End If
		Next

		If rtn.Parameters.Count = 0 Then
			Return Nothing
		End If

		cols.Insert(0, String.Format("INSERT INTO {0} (", tableName))
		cols.AppendFormat(") VALUES ({0})", vals.ToString)
		rtn.CommandText = cols.ToString()

		Return rtn
	End Function

	''' <summary>
	''' The column at ordinal 0 is treated as the key: it is left out of SET, and its parameter is
	''' added last to match the final "?" in WHERE. Unlike inserts, DBNull values are kept, so
	''' columns can be set to null. For example, columns ID, Name and Date give "UPDATE t SET
	''' Name=?, Date=? WHERE ID=?" with parameters in the order Name, Date, ID.
	''' </summary>
	Public Function GetUpdateCommand(ByVal row As System.Data.DataRow, ByVal tableName As String) As OleDbCommand

		Dim columns As New StringBuilder()
		Dim rtn As New OleDbCommand()

		Dim pkName As String = Nothing
		Dim pkValue As String = Nothing
		If String.IsNullOrEmpty(tableName) Then
			tableName = row.Table.TableName
		End If

		For Each col As DataColumn In row.Table.Columns
			Dim colName As String = col.ColumnName

			' Skip any columns that are not part of the table.
			' I actually ran into a situation where this was
			' the case (2/12/2009), and I'm not sure how the
			' data driver got into this state. This appears
			' to correct it.
			If Not Me.IsValidTableColumn(tableName, colName) Then
				Continue For
			End If

			If col.Ordinal = 0 Then
				pkName = colName
			ElseIf Not col.AutoIncrement Then
				If columns.Length > 0 Then
					columns.Append(", ")
				End If

				columns.Append(String.Format("{0}=?", colName))

				Dim newParam As OleDbParameter = New OleDbParameter(col.ColumnName, row(col.ColumnName))
				' DateTime columns are sent as DBDate, matching the insert builder.
				If col.DataType.ToString() = "System.DateTime" Then
					newParam.OleDbType = OleDbType.DBDate
				End If
				rtn.Parameters.Add(newParam)
			End If
		Next

		columns.Insert(0, String.Format("UPDATE {0} SET ", tableName))
		columns.AppendFormat(" WHERE {0}=?", pkName)
		rtn.CommandText = columns.ToString()

		Dim keyParam As OleDbParameter = New OleDbParameter(pkName, row(pkName))
		rtn.Parameters.Add(keyParam)

		Return rtn
	End Function

#Region " Parameter Helpers "

	''' <summary>
	''' Comparing with Nothing tests for DateTime's default value (1 January 0001, midnight), which
	''' is sent as a typed Date NULL.
	''' </summary>
	Public Shared Function GetParameter(ByVal name As String, ByVal value As DateTime) As OleDbParameter
		' Special case for date values.
		Dim rtn As New OleDbParameter(name, value)
		rtn.OleDbType = OleDbType.Date
		If value = Nothing Then
			rtn.Value = Convert.DBNull
		End If
		Return rtn
	End Function

	''' <summary>
	''' With setNullIfEmpty, both Nothing and "" become DBNull; otherwise the string is passed
	''' unchanged.
	''' </summary>
	Public Shared Function GetParameter(ByVal name As String, ByVal value As String, ByVal setNullIfEmpty As Boolean) As OleDbParameter
		Dim rtn As New OleDbParameter(name, value)
		If setNullIfEmpty AndAlso String.IsNullOrEmpty(value) Then
			rtn.Value = Convert.DBNull
		End If
		Return rtn
	End Function

	Public Shared Function GetParameter(ByVal name As String, ByVal value As Integer) As OleDbParameter
		Dim rtn As New OleDbParameter(name, value)
		rtn.OleDbType = OleDbType.Integer
		Return rtn
	End Function

	''' <summary>
	''' With setNullIfZero, a value of 0 becomes an Integer-typed NULL; for example, (name, 0, True)
	''' sends NULL, while (name, 0, False) sends 0.
	''' </summary>
	Public Shared Function GetParameter(ByVal name As String, ByVal value As Integer, ByVal setNullIfZero As Boolean) As OleDbParameter
		If setNullIfZero AndAlso value = 0 Then
			Dim rtn As New OleDbParameter(name, Convert.DBNull)
			rtn.OleDbType = OleDbType.Integer
			Return rtn
		End If

		Dim rtn1 As New OleDbParameter(name, value)
		rtn1.OleDbType = OleDbType.Integer
		Return rtn1
	End Function

#End Region

#End Region


	''' <summary>
	''' Keeps only rows whose TABLE_TYPE is exactly "TABLE", which leaves out views and system
	''' tables. CopyToDataTable throws if no row matches. The result is returned in a DataSet as a
	''' table named "Tables".
	''' </summary>
	Public Function GetListOfAllTables() As DataSet
		Dim ds As New DataSet
		Using myConnection As New OleDbConnection(ConnectionStatus)

			myConnection.Open()
			Dim dt As DataTable = myConnection.GetSchema("tables")
			Dim tmpTable As DataTable = (From dr As DataRow In dt
									Where dr("TABLE_TYPE").ToString = "TABLE"
									Select dr).CopyToDataTable

			tmpTable.TableName = "Tables"
			ds.Tables.Add(tmpTable)
			myConnection.Close()

		End Using
		Return ds
	End Function

End Class
