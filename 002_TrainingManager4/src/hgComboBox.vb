''' <summary>
''' Combo box control bound to one column of a binding source, with a drop-down list filled from the
''' keyword rows stored for that field. InitBindings must run before the edit button is used,
''' because the button passes the stored field and this control to the keyword maintenance dialog.
''' </summary>
Public Class hgComboBox

    Private _fieldInfo As FieldInfo
    Private _bindingSource As BindingSource
    Private _keywordsTable As DataTable

    ''' <summary>
    ''' InitBindings adds a Text binding on every call, and Windows Forms rejects a second binding
    ''' to the same property, so clear before rebinding.
    ''' </summary>
    Friend Sub ClearBindings()
        ComboBox1.DataBindings.Clear()
    End Sub

    Public Sub InitBindings(ByVal fi As FieldInfo, ByVal bs As BindingSource)
        _fieldInfo = fi
        _bindingSource = bs

        ComboBox1.Enabled = (Not fi.IsReadOnly)
        ' Binding Text rather than the selection lets the column hold values that are absent from
        ' the keyword list.
        ComboBox1.DataBindings.Add(New Binding("Text", bs, fi.ColumnName))
        ComboBox1.Tag = fi
        KeywordsTable = MyGlobals.Employee.Keywords.GetKeywords(fi.FieldID)
    End Sub

    Friend Property KeywordsTable() As DataTable
        Get
            Return _keywordsTable
        End Get
        Set(ByVal value As DataTable)
            _keywordsTable = value

            ' Clearing first makes each assignment replace the list rather than append to it. A
            ' table without an OptionValue column fails in the loop.
            ComboBox1.Items.Clear()
            For Each r As DataRow In _keywordsTable.Rows
                ComboBox1.Items.Add(r.Item("OptionValue").ToString)
            Next
        End Set
    End Property

    Private Sub btnEditItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditItems.Click
        Using MyForm As New frmKeywordMaintenance
            MyForm.InitializeDialog(_fieldInfo, Me)
            MyForm.ShowDialog()
        End Using
    End Sub
End Class
