' Stand-in for Microsoft.Reporting.WinForms (Microsoft ReportViewer): only the types named by the
' SubReportCallback and ReportViewer1_ReportError handlers, which nothing connects, so that they
' compile.
Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ParameterDataType
        [Integer]
        Float
    End Enum

    Public Class ReportParameterInfo
        Public Property DataType As ParameterDataType
        Public ReadOnly Property Values As New List(Of String)
    End Class

    Public Class ReportDataSource
        Public Sub New(ByVal name As String, ByVal value As Object)
        End Sub
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property Parameters As New Dictionary(Of String, ReportParameterInfo)
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public ReadOnly Property DataSourceNames As New List(Of String)
    End Class

    Public Class ReportErrorEventArgs
        Inherits EventArgs
        Public Property Exception As Exception
    End Class

End Namespace
