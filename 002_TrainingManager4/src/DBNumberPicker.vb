''' <summary>
''' Number box for a numeric column that may be empty: empty text means no value, and Value and
''' Text then return DBNull. Both accept a number, Nothing or DBNull, so either can be bound.
''' </summary>
Public Class DBNumberPicker
    Inherits System.Windows.Forms.NumericUpDown

    Public Shadows Property Value() As Object
        Get
            If String.IsNullOrEmpty(MyBase.Text) Then Return Convert.DBNull
            Return MyBase.Value
        End Get
        Set(ByVal value As Object)
            If IsNothing(value) OrElse Convert.IsDBNull(value) Then
                MyBase.Text = String.Empty
            Else
                MyBase.Value = CDec(value)
                ' The text is redrawn even when the number is unchanged, e.g. after an empty row.
                Me.UserEdit = False
                Me.UpdateEditText()
            End If
        End Set
    End Property

    Public Shadows Property Text() As Object
        Get
            Return Me.Value
        End Get
        Set(ByVal value As Object)
            If Convert.ToString(value) = String.Empty Then value = Nothing
            Me.Value = value
        End Set
    End Property

    ' An emptied box stays empty; the last number is not written back into it.
    Protected Overrides Sub ValidateEditText()
        If Not String.IsNullOrEmpty(MyBase.Text) Then MyBase.ValidateEditText()
    End Sub

    Protected Overrides Sub UpdateEditText()
        If Not (Me.UserEdit AndAlso String.IsNullOrEmpty(MyBase.Text)) Then MyBase.UpdateEditText()
    End Sub

End Class
