''' <summary>
''' Passes the heading text straight through to the embedded header panel, storing nothing itself.
''' </summary>
Public Class ViewHeadingControl
    Public Property HeadingText() As String
        Set(ByVal value As String)
            HeaderPanel1.HeadingText = value
        End Set

        Get
            Return HeaderPanel1.HeadingText
        End Get

    End Property
End Class
