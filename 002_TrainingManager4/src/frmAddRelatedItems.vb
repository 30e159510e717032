''' <summary>
''' A dialog that lets the user move items between an "all" list and a "selected" list and then
''' hands back the selection as a set of row changes. LoadDialog must be called first. It keys both
''' tables on the value column and keeps a copy of the original selection in _selectedData. It also
''' hides already-selected items from the all list and binds each list box directly to its table.
''' The add and remove buttons move DataRows between the two bound tables through MoveRows. Reading
''' RevisedData afterwards compares the saved copy with the selected list and marks rows Deleted or
''' Added in the copy.
''' </summary>
Public Class frmAddRelatedItems

    ''' <summary>
    ''' Name of the key column, stored by LoadDialog and used by MoveRows and RevisedData to read
    ''' each row's id as an Integer.
    ''' </summary>
    Private _valuemember As String
    ''' <summary>
    ''' Snapshot of the selection taken before any edits; the selected list box is bound to the
    ''' caller's own table, not to this copy.
    ''' </summary>
    Private _selectedData As DataSet

    Friend ReadOnly Property RevisedData() As DataSet
        Get
            Try
                Dim selectedTable As DataTable = _selectedData.Tables(0)
                Dim listBoxTable As DataTable = CType(ListBoxSelected.DataSource, DataTable)

                Dim i As Integer

                For i = 0 To selectedTable.Rows.Count - 1
                    'make sure that each selected table row exists in the table
                    Dim id As Integer = CInt(selectedTable.Rows(i).Item(_valuemember))

                    ' Rows.Find relies on the primary key set in LoadDialog, and Delete only marks
                    ' the row, so the index loop keeps its positions; with a saved set of {2,5}
                    ' and a list now showing {2,7}, row 5 is marked Deleted.
                    If IsNothing(listBoxTable.Rows.Find(id)) Then
                        selectedTable.Rows(i).Delete()
                    End If
                Next

                Dim n As Integer
                'for each row in listbox table, make sure it exists in the selected table
                For n = 0 To listBoxTable.Rows.Count - 1
                    Dim id As Integer = CInt(listBoxTable.Rows(n).Item(_valuemember))
                    Dim row As DataRow

                    If IsNothing(selectedTable.Rows.Find(id)) Then
                        'if the row is not in the table, import it
                        row = listBoxTable.Rows(n)
                        ' SetAdded needs an Unchanged row, which holds because MoveRows accepts
                        ' changes; ImportRow keeps that state, so row 7 arrives as Added and row 2
                        ' stays Unchanged, leaving only the differences flagged.
                        row.SetAdded()
                        selectedTable.ImportRow(row)
                    End If

                Next

            Catch ex As Exception
                ' On an error the message is shown and the copy is returned as far as it was
                ' reconciled.
                MsgBox(ex.Message)
            End Try
            Return _selectedData

        End Get

    End Property


    Friend Sub LoadDialog(ByVal allData As DataSet, ByVal selectedData As DataSet, _
                          ByVal displayMember As String, ByVal valueMember As String, _
                          ByVal headingText As String, ByVal subHeadingText As String, ByVal friendlyDataName As String)
        Try
            'set dialog text properties
            DialogBoxHeadingControl1.HeadingText = headingText
            DialogBoxHeadingControl1.SubHeadingText = subHeadingText
            btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000074")
            btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")

            'set the groupbox text
            Dim allText As String = Language.GetSingleTonInstance.GetDisplayText("000236")
            Dim selectedText As String = Language.GetSingleTonInstance.GetDisplayText("000235")
            groupBoxAll.Text = allText & " " & friendlyDataName
            groupBoxSelected.Text = selectedText & " " & friendlyDataName

            Dim allTable As DataTable = allData.Tables(0)
            Dim selectedTable As DataTable = selectedData.Tables(0)

            'set primary keys for both tables
            SetPrimaryKey(allTable, valueMember)
            ' Keys are needed for the Rows.Find calls here and in RevisedData; Copy below carries
            ' the key along with the schema.
            SetPrimaryKey(selectedTable, valueMember)

            'save selected data for later comparison
            _selectedData = selectedData.Copy


            Dim i As Integer
            'remove duplicates
            For i = 0 To allTable.Rows.Count - 1
                Dim id As Integer = CInt(allTable.Rows(i)(valueMember))
                If Not IsNothing(selectedTable.Rows.Find(id)) Then
                    ' Removes ids that are already selected from the all list, so all {1,2,3} with
                    ' selected {2} shows {1,3}; the AcceptChanges after the loop then drops the
                    ' marked rows.
                    allTable.Rows(i).Delete()
                End If
            Next

            allData.AcceptChanges()

            'bind data and assign values
            _valuemember = valueMember
            ListBoxAll.DataSource = allData.Tables(0)
            ListBoxAll.DisplayMember = displayMember
            ListBoxAll.ValueMember = valueMember

            ListBoxSelected.DataSource = selectedData.Tables(0)
            ListBoxSelected.DisplayMember = displayMember
            ListBoxSelected.ValueMember = valueMember

            ' Both selections are cleared so nothing moves until the user picks an item.
            ListBoxSelected.SelectedIndex = -1
            ListBoxAll.SelectedIndex = -1

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub SetPrimaryKey(ByVal tbl As DataTable, ByVal columnName As String)
        Dim column(0) As DataColumn
        column(0) = tbl.Columns(columnName)
        tbl.PrimaryKey = column
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons; sender decides the direction and whether everything or
    ''' only the selected items move.
    ''' </summary>
    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click, btnAdd.Click, btnRemove.Click, btnRemoveAll.Click

        Try
            If sender Is btnAddAll Then
                MoveRows(Me.ListBoxAll, Me.ListBoxSelected, True)
            ElseIf sender Is btnAdd Then
                MoveRows(Me.ListBoxAll, Me.ListBoxSelected, False)
            ElseIf sender Is btnRemove Then
                MoveRows(Me.ListBoxSelected, Me.ListBoxAll, False)
            ElseIf sender Is btnRemoveAll Then
                MoveRows(Me.ListBoxSelected, Me.ListBoxAll, True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MoveRows(ByVal source As ListBox, ByVal target As ListBox, ByVal moveAll As Boolean)
        Dim sourceTable As DataTable = CType(source.DataSource, DataTable)
        Dim targetTable As DataTable = CType(target.DataSource, DataTable)
        ' Ids are gathered first and rows deleted afterwards, because deleting rows while
        ' enumerating the bound Items or SelectedItems would change those collections.
        Dim movedIDs As New List(Of Integer)

        'if copying all, move the underlying table for the source list
        If moveAll Then
            For Each row As DataRowView In source.Items
                targetTable.ImportRow(row.Row)
                movedIDs.Add(CInt(row.Row.Item(_valuemember)))
            Next


        Else
            'otherwise only move the selected items. this is trickier since we can move several elements at once
            For Each row As DataRowView In source.SelectedItems
                targetTable.ImportRow(row.Row)
                movedIDs.Add(CInt(row.Row.Item(_valuemember)))
            Next

        End If

        'now delete the moved rows from the source table
        For Each row As DataRow In sourceTable.Rows
            If movedIDs.Contains(CInt(row.Item(_valuemember))) Then
                ' Delete on an Unchanged row only marks it, so the For Each over Rows is not
                ' disturbed; the AcceptChanges calls below then remove the marked source rows and
                ' leave the imported target rows Unchanged, which RevisedData's SetAdded requires.
                row.Delete()
            End If

        Next

        sourceTable.AcceptChanges()
        targetTable.AcceptChanges()

        source.SelectedIndex = -1
        target.SelectedIndex = -1

    End Sub


    Private Sub ListBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxAll.GotFocus, ListBoxSelected.GotFocus

        ' Clears the other list so selected items show in only one list at a time.
        If sender Is ListBoxAll Then
            ListBoxSelected.SelectedIndex = -1
        Else
            ListBoxAll.SelectedIndex = -1
        End If

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmAddRelatedItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Forces the form to this fixed size each time it loads.
        Me.Size = New Size(577, 406)
    End Sub
End Class
