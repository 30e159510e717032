' Keeps two folder paths and persists them in the tblSettings row with SettingsID 0. GetSettings
' creates an instance and fills it from the first row of the table. Save writes both values back
' with a parameterised UPDATE and falls back to an INSERT when no row was changed, so the row is
' created on first save.
Imports System.Data.OleDb

Public Class Settings
    ''' <summary>
    ''' Built from the constructor's connection string; only Save uses it.
    ''' </summary>
    Dim _dataHelper As DataHelper
    'setting variables
    Private _ReportsPath As String
    Private _AttachmentsPath As String
    Public Sub New(connectionString As String)
        _dataHelper = New DataHelper(connectionString)
    End Sub
    Public Property ReportsPath() As String
        Get
            Return _ReportsPath
        End Get
        Set(ByVal value As String)
            _ReportsPath = value
        End Set
    End Property
    Public Property AttachmentsPath() As String
        Get
            Return _AttachmentsPath
        End Get
        Set(value As String)
            _AttachmentsPath = value
        End Set
    End Property
    Public Sub Save()
        Dim query As String = "UPDATE tblSettings SET AttachmentsPath=?, ReportsPath=? WHERE SettingsID=0"

        'query parameters
        Dim params As List(Of OleDbParameter) = New List(Of OleDbParameter)
        params.Add(DataHelper.GetParameter("AttachmentsPath", AttachmentsPath, True))
        params.Add(DataHelper.GetParameter("ReportsPath", ReportsPath, True))

        'if no records updated - the settings record is not there add it.
        If _dataHelper.ExecuteNonQuery(query, params.ToArray) = 0 Then
            query = "INSERT INTO tblSettings (SettingsID, AttachmentsPath,ReportsPath) VALUES (0,?,?)"
            _dataHelper.ExecuteInsertQuery(query, params.ToArray)
        End If
    End Sub
    Public Shared Function GetSettings(connectionString As String) As Settings
        Dim settings As New Settings(connectionString)
        Dim dataHelper As New DataHelper(connectionString)

        Dim query As String = "SELECT * from tblSettings"

        Dim dt As DataTable = dataHelper.ExecuteDatatable(query)
        ' With no rows, both paths stay Nothing. Only the first row is read, whatever its
        ' SettingsID, and ToString turns a DBNull value into an empty string.
        If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
            settings.AttachmentsPath = dt.Rows(0)("AttachmentsPath").ToString
            settings.ReportsPath = dt.Rows(0)("ReportsPath").ToString
        End If

        Return settings
    End Function
End Class
