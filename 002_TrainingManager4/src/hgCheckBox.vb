''' <summary>
''' Check box for a Yes/No field, bound through YesNo ("True" or "False"), which follows Checked.
''' </summary>
Public Class hgCheckBox
    Inherits System.Windows.Forms.CheckBox

    Public Event YesNoChanged As EventHandler

    Public Property YesNo() As String
        Get
            Return Me.Checked.ToString
        End Get
        Set(ByVal value As String)
            ' An empty value (a null field) counts as No.
            Me.Checked = Not String.IsNullOrEmpty(value) AndAlso CBool(value)
        End Set
    End Property

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        MyBase.OnCheckedChanged(e)
        RaiseEvent YesNoChanged(Me, e)
    End Sub

End Class
