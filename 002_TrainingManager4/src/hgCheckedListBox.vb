Namespace NordavoGroup
    ''' <summary>
    ''' Checked list of report fields. The report dialog binds it to a DataTable of fields through
    ''' DataSource, DisplayMember and ValueMember, and reads back the checked DataRowViews.
    ''' </summary>
    Public Class hgCheckedListBox
        Inherits CheckedListBox

        ''' <summary>
        ''' The selection stays on the bound list's current row when the display column is set. The
        ''' dialog's ItemCheck handlers read SelectedItem while the list is checked during loading.
        ''' </summary>
        Protected Overrides Sub OnDisplayMemberChanged(ByVal e As EventArgs)
            MyBase.OnDisplayMemberChanged(e)
            If DataManager IsNot Nothing AndAlso SelectedIndex = -1 Then SelectedIndex = DataManager.Position
        End Sub
    End Class
End Namespace
