''' <summary>
''' Lets the user choose the employees attending a training event. Employees already on the event go
''' into the list box, and employees whose training expires by a chosen date fill the grid. The Add
''' and Remove buttons move people between the two, and selected people are shown in red in the
''' grid. Because that colour is set on grid cells rather than data, it is reapplied after every
''' reload and sort. On OK the event's loaded table is reconciled with the list box and passed back
''' to be saved. The ShowDialog overload does this setup, and the base ShowDialog skips it.
''' </summary>
Public Class frmAddTrainingEventEmployees

#Region "Fields and Properties"

    ''' <summary>
    ''' Event whose employee list is edited here and passed to UpdateEmployees on OK.
    ''' </summary>
    Private _TrainingEventID As Integer
    ''' <summary>
    ''' Training passed to GetExpiringEmployees to choose which employees the grid offers.
    ''' </summary>
    Private _trainingID As Integer

    ''' <summary>
    ''' Replaced with a new binding source each time the grid is reloaded.
    ''' </summary>
    Private _bs As BindingSource

    ''' <summary>
    ''' The event's current employees as loaded in ShowDialog; UpdateSelectedEmployees edits its
    ''' first table in place, and that dataset is what gets saved.
    ''' </summary>
    Private _selectedEmployees As DataSet

    'Keep track when the form has been loaded to prevent 
    'unnecessary events from firing during the form's intialization
    Private _formLoaded As Boolean

#End Region

    ''' <summary>
    ''' The order matters: the expiry date is set before _formLoaded becomes True, so its
    ''' ValueChanged event does not reload the grid early. LoadEmployeeList is then called once
    ''' explicitly. If the employees cannot be loaded, the error is shown and Cancel is returned
    ''' without showing the form.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal TrainingEventID As Integer, ByVal trainingID As Integer, ByVal TrainingEventName As String) As DialogResult

        Me._TrainingEventID = TrainingEventID
        Me._trainingID = trainingID

        Try

            'Load the selected Employees
            _selectedEmployees = MyGlobals.TrainingEvent.GetEmployees(Me._TrainingEventID)

            ' AddEmployee ignores IDs already in the list box, so an employee repeated in the
            ' table appears only once.
            For Each row As DataRow In _selectedEmployees.Tables(0).Rows
                'skip duplicates
                AddEmployee(row)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            Return System.Windows.Forms.DialogResult.Cancel
        End Try

        LoadLanguage()

        ' The default cutoff is three months after today's date, with no time part.
        Me.DateTimeExpiration.Value = Now.Date.AddMonths(3)
        Me._formLoaded = True

        LoadEmployeeList()

        Return MyBase.ShowDialog()

    End Function

    Friend Sub LoadLanguage()
        Me.DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000115")
        Me.DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance.GetDisplayText("000116")
        Me.groupBoxAll.Text = Language.GetSingleTonInstance.GetDisplayText("000001")
        Me.groupBoxSelected.Text = Language.GetSingleTonInstance.GetDisplayText("000106")
        Me.chkFilterByDays.Text = Language.GetSingleTonInstance.GetDisplayText("000117")
        Me.btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
        Me.btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000074")
    End Sub

#Region "Populate EmployeeList methods"

    ''' <summary>
    ''' Rebuilds the grid's data source and columns from scratch; an error from the query is shown
    ''' and the grid is left as it was.
    ''' </summary>
    Private Sub LoadEmployeeList()

        'Don't let this get called unless the whole form is ready
        If Not _formLoaded Then
            Exit Sub
        End If

        'load Employees
        Dim ds As DataSet = Nothing
        Try
            ' The third argument is the negation of the filter check box, so it is True when date
            ' filtering is off.
            ds = MyGlobals.TrainingEvent.GetExpiringEmployees(Me._trainingID, Me.DateTimeExpiration.Value.Date, Not chkFilterByDays.Checked)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If Not IsNothing(ds) Then
            Me.DataGridViewEmployees.AutoGenerateColumns = False

            _bs = New BindingSource(ds, ds.Tables(0).TableName)
            Me.DataGridViewEmployees.DataSource = _bs
            ' Columns are recreated by hand because auto-generation is off. Their order is relied
            ' on elsewhere: cell 0 holds the hidden ID that GetIndexOfRowWithID reads, and cells 1
            ' and 2 are the ones coloured red.
            Me.DataGridViewEmployees.Columns.Clear()

            Dim dgvc As DataGridViewColumn
            dgvc = New DataGridViewTextBoxColumn
            dgvc.Name = "EmployeeID"
            dgvc.DataPropertyName = "EmployeeID"
            dgvc.Visible = False
            Me.DataGridViewEmployees.Columns.Add(dgvc)

            dgvc = New DataGridViewTextBoxColumn
            dgvc.Name = "EmployeeName"
            dgvc.DataPropertyName = "EmployeeName"
            ' The name and date columns split the grid width 65/35, so a 400-pixel grid gives 260
            ' and 140.
            dgvc.Width = Me.DataGridViewEmployees.Width * 0.65
            ' When the grid's second child control is visible, the name column gives up 17 pixels.
            If (Me.DataGridViewEmployees.Controls.Item(1).Visible) Then
                dgvc.Width -= 17
            End If

            Me.DataGridViewEmployees.Columns.Add(dgvc)

            dgvc = New DataGridViewTextBoxColumn
            dgvc.Name = "ExpirationDate"
            dgvc.DataPropertyName = "ExpirationDate"
            dgvc.Width = Me.DataGridViewEmployees.Width * 0.35
            Me.DataGridViewEmployees.Columns.Add(dgvc)

            MyGlobals.SetupGridView(Me.DataGridViewEmployees, MyGlobals.TrainingEvent.GetAllFields())
            ' The rebuilt rows have default colours, so the red marking for employees in the list
            ' box is applied again.
            ColorizeSelections()
        End If

    End Sub

    ''' <summary>
    ''' Handles both the check box and the date picker, so changing either one requeries the grid.
    ''' </summary>
    Private Sub chkFilterByDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterByDays.CheckedChanged, DateTimeExpiration.ValueChanged
        LoadEmployeeList()
        EnableControls()
    End Sub

    ''' <summary>
    ''' The date picker can only be changed while filtering by date is on.
    ''' </summary>
    Private Sub EnableControls()
        Me.DateTimeExpiration.Enabled = chkFilterByDays.Checked
    End Sub


    ''' <summary>
    ''' Scans the list box for the row's ID and adds a new entry only when none matches; CInt throws
    ''' if the row's EmployeeID is null.
    ''' </summary>
    Private Sub AddEmployee(ByVal row As DataRow)
        For Each item As EmployeeInfo In ListBoxSelected.Items
            If item.EmployeeID = CInt(row.Item("EmployeeID")) Then
                Return
            End If
        Next


        ListBoxSelected.Items.Add(New EmployeeInfo(row.Item("EmployeeID"), row.Item("EmployeeName").ToString))
    End Sub

#End Region

#Region "Selection Buttons"

    ''' <summary>
    ''' Each selected grid row is added to the list box and its name and date cells turn red.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim row As DataRow
        For index As Integer = 0 To DataGridViewEmployees.SelectedRows.Count - 1
            row = CType(DataGridViewEmployees.SelectedRows(index).DataBoundItem, DataRowView).Row
            AddEmployee(row)
            DataGridViewEmployees.SelectedRows(index).Cells(1).Style.ForeColor = Color.Red
            DataGridViewEmployees.SelectedRows(index).Cells(2).Style.ForeColor = Color.Red
        Next
    End Sub

    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        For Each DataGridRow As DataGridViewRow In DataGridViewEmployees.Rows
            ' Rows with no bound item, such as a new-row placeholder, are skipped.
            If Not IsNothing(DataGridRow.DataBoundItem) Then
                Dim row As DataRow = CType(DataGridRow.DataBoundItem, DataRowView).Row
                AddEmployee(row)
                DataGridRow.Cells(1).Style.ForeColor = Color.Red
                DataGridRow.Cells(2).Style.ForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores the grid colour of the removed employee if that employee is in the grid, then
    ''' removes them from the list.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim i As Integer = ListBoxSelected.SelectedIndex
        Dim rowIndex As Integer = 0
        Try
            If Me.ListBoxSelected.Items.Count > 0 AndAlso Me.ListBoxSelected.SelectedIndex > -1 Then
                rowIndex = GetIndexOfRowWithID(DataGridViewEmployees, CType(ListBoxSelected.SelectedItem, EmployeeInfo).EmployeeID)
                If rowIndex > -1 Then
                    DataGridViewEmployees.Rows(rowIndex).Cells(1).Style.ForeColor = Color.FromArgb(47, 97, 156)
                    DataGridViewEmployees.Rows(rowIndex).Cells(2).Style.ForeColor = Color.FromArgb(47, 97, 156)
                End If
                If Me.ListBoxSelected.SelectedIndex > -1 Then
                    Me.ListBoxSelected.Items.RemoveAt(Me.ListBoxSelected.SelectedIndex)
                End If
                ' Keeps the selection at the same position, or moves it back one if the last item
                ' was removed. With three items, removing index 2 selects index 1; removing the
                ' only item sets the index to -1, which clears the selection.
                If Not ListBoxSelected.Items.Count <= i Then
                    ListBoxSelected.SelectedIndex = i
                Else
                    ListBoxSelected.SelectedIndex = (i - 1)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the list and returns every grid row's name and date cells to the normal blue.
    ''' </summary>
    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        ListBoxSelected.Items.Clear()
        For Each row As DataGridViewRow In DataGridViewEmployees.Rows
            row.Cells(1).Style.ForeColor = Color.FromArgb(47, 97, 156)
            row.Cells(2).Style.ForeColor = Color.FromArgb(47, 97, 156)
        Next
    End Sub

#End Region

#Region "Save"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saving happens only when the event's employees were loaded; the form closes either way
        ' with an OK result.
        If Not IsNothing(Me._selectedEmployees) Then
            UpdateSelectedEmployees()

            MyGlobals.TrainingEvent.UpdateEmployees(Me._TrainingEventID, Me._selectedEmployees)
        End If

        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Makes the loaded table match the list box: rows whose ID is not listed are deleted, and
    ''' listed IDs not found in the table are added.
    ''' </summary>
    Private Sub UpdateSelectedEmployees()
        Dim dt As DataTable = Me._selectedEmployees.Tables(0)

        'Delete Removed employees from the dataset before saving
        Dim primaryKey(0) As DataColumn
        primaryKey(0) = dt.Columns("EmployeeID")
        ' EmployeeID becomes the primary key so that Rows.Find can be used below; this throws if
        ' the table holds duplicate IDs.
        dt.PrimaryKey = primaryKey

        Dim i As Integer
        Dim employeeId As Integer
        Dim removeEmployeeFromDataTable As Boolean

        For i = 0 To dt.Rows.Count - 1
            employeeId = CType(dt.Rows(i)("EmployeeID"), Integer)
            removeEmployeeFromDataTable = True   'Assume it must be removed

            For Each item As EmployeeInfo In Me.ListBoxSelected.Items
                If item.EmployeeID = employeeId Then
                    'Found it, don't remove it
                    removeEmployeeFromDataTable = False
                End If
            Next

            If removeEmployeeFromDataTable Then
                ' Each row's ID is read before any delete call on that row.
                dt.Rows(i).Delete()
            End If
        Next

        'Now if we have a list of employee IDs, add any other employees in the list box
        'into the dataset
        For Each item As EmployeeInfo In Me.ListBoxSelected.Items
            Dim row As System.Data.DataRow
            row = dt.Rows.Find(item.EmployeeID)
            If IsNothing(row) Then
                'Row doesn't exist in the dataset, add it
                row = dt.NewRow()
                ' New rows get only their EmployeeID; every other column keeps its default.
                row.Item("EmployeeID") = item.EmployeeID

                dt.Rows.Add(row)
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Linear search of the grid's hidden ID cell, returning the first matching row index or -1.
    ''' </summary>
    Private Function GetIndexOfRowWithID(ByVal dataGrid As DataGridView, ByVal id As Integer) As Integer

        For index As Integer = 0 To dataGrid.Rows.Count - 1
            If (dataGrid.Rows(index).Cells(0).Value = id) Then
                Return index
            End If
        Next
        Return -1

    End Function

    Private Sub DataGridViewEmployees_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEmployees.MouseEnter
        Dim dataGridUnderCursor As DataGridView = sender
        ' The grid takes focus as soon as the pointer enters it.
        dataGridUnderCursor.Focus()
    End Sub

    Private Sub frmAddTrainingEventEmployees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColorizeSelections()
    End Sub

    ''' <summary>
    ''' After a sort, the red marking is applied again.
    ''' </summary>
    Private Sub DataGridViewEmployees_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEmployees.Sorted
        ColorizeSelections()
    End Sub

    ''' <summary>
    ''' Colours the name and date cells red for each listed employee found in the grid; each item
    ''' searches the grid up to four times.
    ''' </summary>
    Private Sub ColorizeSelections()
        For Each item As EmployeeInfo In ListBoxSelected.Items
            If GetIndexOfRowWithID(Me.DataGridViewEmployees, item.EmployeeID) <> -1 Then
                Me.DataGridViewEmployees.Rows(GetIndexOfRowWithID(Me.DataGridViewEmployees, item.EmployeeID)).Cells(1).Style.ForeColor = Color.Red
            End If
            If GetIndexOfRowWithID(Me.DataGridViewEmployees, item.EmployeeID) <> -1 Then
                Me.DataGridViewEmployees.Rows(GetIndexOfRowWithID(Me.DataGridViewEmployees, item.EmployeeID)).Cells(2).Style.ForeColor = Color.Red
            End If
        Next
    End Sub

End Class
