' Keeps the option values stored per field in tblFieldOptionValues through its own DataHelper
' built from a connection string, binding field ID and value as positional ? parameters.
Option Explicit On 
Option Strict On

Imports Microsoft.VisualBasic

Public Class Keywords
  Private _dataHelper As DataHelper
  Friend Sub New(ByVal connectionString As String)
    _dataHelper = New DataHelper(connectionString)
  End Sub

  Public Function InsertKeyword(ByVal fieldID As Integer, ByVal optionValue As String) As Integer
    Dim strSQL As String = "INSERT INTO tblFieldOptionValues (FieldID,OptionValue) VALUES (?,?)"
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("FieldID", fieldID))
    parameters.Add(DataHelper.GetParameter("OptionValue", optionValue, False))
    Return _dataHelper.ExecuteInsertQuery(strSQL, parameters.ToArray)
  End Function

  Public Function DeleteKeyword(ByVal fieldID As Integer, ByVal optionValue As String) As Integer
    Dim strSQL As String = "DELETE FROM tblFieldOptionValues WHERE FieldID=? and OptionValue=?"
    Dim parameters As New List(Of OleDb.OleDbParameter)
    parameters.Add(DataHelper.GetParameter("FieldID", fieldID))
    parameters.Add(DataHelper.GetParameter("OptionValue", optionValue, False))
    Return _dataHelper.ExecuteNonQuery(strSQL, parameters.ToArray)
  End Function

  Public Function GetKeywords(ByVal fieldID As Integer) As DataTable
    Dim sql As String = String.Format("SELECT FieldID, OptionValue FROM tblFieldOptionValues WHERE FieldID={0}", fieldID)
    Return _dataHelper.ExecuteDatatable(sql)
  End Function

  ''' <summary>
  ''' Handle insert/deletes of keywords based on Actions of user. Calls will only occur when selecting Insert/Delete of a keyword 
  ''' not while changing the keyword
  ''' </summary>
  Public Function SaveChanges(ByVal tbl As DataTable) As Integer
    Dim count As Integer = 0
    ' Only Added and Deleted rows reach the database, one statement each; modified rows are
    ' skipped.
    For Each rw As DataRow In tbl.Rows
      If Not IsNothing(rw) Then
        Select Case rw.RowState
          Case DataRowState.Added
            InsertKeyword(CInt(rw("FieldID")), rw("OptionValue").ToString())
            count += 1
          Case DataRowState.Deleted
            ' A deleted row exposes only its Original version, so its key values are read from
            ' there.
            DeleteKeyword(CInt(rw("FieldID", DataRowVersion.Original)), rw("OptionValue", DataRowVersion.Original).ToString)
            count += 1
        End Select
      End If
    Next
    ' AcceptChanges clears every row state, including modified rows that were not saved, so a
    ' second call sends nothing.
    tbl.AcceptChanges()
    ' The count is the number of statements issued, not the number of rows affected.
    Return count
  End Function


End Class
