''' <summary>
''' Date picker for a date column that may be empty: an unticked box means no date, and Value then
''' returns DBNull. Value accepts a date, Nothing or DBNull, so it can be bound to such a column.
''' </summary>
Public Class DBDateTimePicker
    Inherits System.Windows.Forms.DateTimePicker

    Public Sub New()
        MyBase.New()
        Me.ShowCheckBox = True
    End Sub

    Public Shadows Property Value() As Object
        Get
            If Me.Checked Then Return MyBase.Value
            Return Convert.DBNull
        End Get
        Set(ByVal value As Object)
            Dim wasChecked As Boolean = Me.Checked
            If IsNothing(value) OrElse Convert.IsDBNull(value) Then
                Me.Checked = False
                ' A box ticked later starts from today.
                MyBase.Value = Date.Today
            Else
                MyBase.Value = CDate(value)
                Me.Checked = True
            End If
            If wasChecked <> Me.Checked Then OnValueChanged(EventArgs.Empty)
        End Set
    End Property

    ' Ticking or clearing the box by mouse or key changes Value too, so ValueChanged is raised
    ' where the box alone does not raise it.
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Dim wasChecked As Boolean = Me.Checked
        MyBase.OnMouseDown(e)
        If wasChecked <> Me.Checked Then OnValueChanged(EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Dim wasChecked As Boolean = Me.Checked
        MyBase.OnKeyPress(e)
        If wasChecked <> Me.Checked Then OnValueChanged(EventArgs.Empty)
    End Sub

End Class
