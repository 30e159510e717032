''' <summary>
''' Base for panels that list the records related to the view's current record. Each panel holds
''' one DataGridView fed by a BindingSource whose DataMember is "Table"; RefreshContents loads
''' GetDataSource into it. Subclasses override GetDataSource and SetTitleText.
''' </summary>
Public Class ListInfoPanelBase
    Inherits Training_Manager_4.InfoPanelBase

    Private _bindingSource As BindingSource
    Private _dataMember As String

    Protected Friend Overrides Sub RefreshContents()
        SetTitleText(ParentDisplayName)
        Me.Enabled = HaveCurrentRecord
        Dim dgv As DataGridView = GetGridView()
        If IsNothing(dgv) Then Exit Sub

        Dim bs As BindingSource = GetBindingSource()
        ' The grid is bound anew around the change, so it builds columns for the new list (Mono
        ' builds them only on binding) and keeps no current cell from the old one.
        dgv.DataSource = Nothing
        dgv.AutoGenerateColumns = True
        Try
            If HaveCurrentRecord Then
                bs.DataSource = GetDataSource()
                ' An empty list (no current record) cleared the designer's DataMember.
                bs.DataMember = _dataMember
            Else
                bs.DataSource = Nothing
            End If
        Finally
            dgv.DataSource = bs
        End Try
        If Not HaveCurrentRecord Then Exit Sub

        ' Columns take the view's field labels, and key columns (fields not visible) are hidden.
        Dim fields As Dictionary(Of String, FieldInfo) = GetViewData.GetAllFields
        For Each col As DataGridViewColumn In dgv.Columns
            If fields.ContainsKey(col.DataPropertyName) Then
                col.HeaderText = fields(col.DataPropertyName).ToString
                col.Visible = fields(col.DataPropertyName).Visible
            End If
        Next
        If Not RowHighlightVisible Then dgv.ClearSelection()
    End Sub

    ''' <summary>
    ''' Lists change only through their own buttons, so nothing is ever pending.
    ''' </summary>
    Protected Friend Overrides Function SavePendingChanges() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Whether the grid shows its first row selected after a refresh.
    ''' </summary>
    Protected Overridable ReadOnly Property RowHighlightVisible() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The grid's current row, or Nothing when the list is empty.
    ''' </summary>
    Protected ReadOnly Property CurrentRowView() As DataRowView
        Get
            Dim bs As BindingSource = GetBindingSource()
            If IsNothing(bs) Then Return Nothing
            Return TryCast(bs.Current, DataRowView)
        End Get
    End Property

    Private Function GetGridView() As DataGridView
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is DataGridView Then Return DirectCast(ctl, DataGridView)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The panel's BindingSource, found once as the data source of its grid.
    ''' </summary>
    Private Function GetBindingSource() As BindingSource
        If IsNothing(_bindingSource) AndAlso Not IsNothing(GetGridView()) Then
            _bindingSource = TryCast(GetGridView().DataSource, BindingSource)
            If Not IsNothing(_bindingSource) Then _dataMember = _bindingSource.DataMember
        End If
        Return _bindingSource
    End Function

End Class
