' Runs SQL against an OLE DB data source named by a connection string, opening a fresh connection
' for each call. VerifyFieldInDB relies on VerifyTableInDB to confirm through the provider's
' schema that the table exists before querying it for its columns. ExecuteDataset fills a DataSet
' from a text query with optional positional parameters.
Imports System.Data.OleDb
Imports System.Data


Public Class DataHelper

    Private _connectionString As String
    Friend ReadOnly Property ConnectionString() As String
        Get
            Return _connectionString
        End Get
    End Property

    Friend Sub New(ByVal connectionString As String)
        Me._connectionString = connectionString
    End Sub

    Friend Function VerifyFieldInDB(ByVal tblName As String, ByVal fldName As String) As Boolean
        ' Only the result's column set matters here; TOP 1 limits the read to at most one row.
        Dim sql As String = String.Format("Select TOP 1 * from {0}", tblName), _
            dt_DbStructure As New DataTable

        If VerifyTableInDB(tblName) Then
            Using cn As New OleDbConnection(Me._connectionString)
                cn.Open()

                Using da As New OleDbDataAdapter(sql, cn)
                    da.Fill(dt_DbStructure)
                    Dim fieldIndex As Integer = dt_DbStructure.Columns.IndexOf(fldName)

                    If fieldIndex = -1 Then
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
        Using cn As New OleDbConnection(Me._connectionString)
            ' The Tables schema restriction array holds catalog, schema, table name and table
            ' type; filter(3) declares four slots, and only slot 2 is set, so the lookup matches
            ' on the table name alone.
            Dim filter(3) As String, dt_OleDbSchemaTable As DataTable
            filter(2) = tblName
            cn.Open()
            dt_OleDbSchemaTable = cn.GetSchema("Tables", filter)
            cn.Close()
            If dt_OleDbSchemaTable.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        End Using
    End Function

    Public Function ExecuteDataset(ByVal sql As String) As DataSet
        Return ExecuteDataset(sql, Nothing)
    End Function

    Public Function ExecuteDataset(ByVal sql As String, ByVal params() As OleDbParameter) As DataSet
        Dim _DataSet As New DataSet

        Using cn As New OleDbConnection(Me._connectionString)
            Using cmd As New OleDbCommand(sql, cn)   ' Set the command parameters
                cmd.CommandType = CommandType.Text
                If Not (IsNothing(params)) Then
                    Dim param As OleDbParameter
                    For Each param In params
                        cmd.Parameters.Add(param)
                    Next
                End If
                Dim da As New OleDbDataAdapter(cmd)
                Using (da)
                    da.Fill(_DataSet)
                    ' Detaches the caller's parameter objects from this command; an OleDbParameter
                    ' can belong to only one collection at a time, so this lets the same objects
                    ' be passed to a later call.
                    cmd.Parameters.Clear()
                End Using
            End Using
        End Using
        Return _DataSet
    End Function

End Class
