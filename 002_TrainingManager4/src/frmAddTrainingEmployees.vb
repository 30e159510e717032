' Shows the employees who lack one training, lets the user tick some of them and edit each one's
' dates and notes, and on OK adds the training for every ticked employee. LoadDialog must run
' first. It reads the training's expiry period and name, fills the checked list in the same order
' as the fetched table's rows, and binds the detail controls to that table through
' bsEmployeeTraining. Because a list index equals a row index, selecting an item moves the binding
' position, and SaveChanges reads the row at each ticked index. The date pickers derive the expiry
' from the qualified date and flag a qualified date that falls after the expiry.
Imports System.Data
Public Class frmAddTrainingEmployees
    Private _trainingID As Integer
    ''' <summary>
    ''' Serves as both the binding source's data and the input to SaveChanges, so edits made in the
    ''' detail controls land in these rows before they are saved.
    ''' </summary>
    Private _tblEmployeesWithoutTraining As DataTable
    ''' <summary>
    ''' Stays 0 when the lookup fails or the training has no period, and then no expiry is derived
    ''' from the qualified date.
    ''' </summary>
    Private _trainingExpirationDays As Integer
    Private _trainingName As String

    Friend Sub LoadDialog(ByVal trainingID As Integer)
        _trainingID = trainingID
        LoadLanguage()
        Try
            ' A failure here is reported but loading continues, so the dialog still opens without
            ' automatic expiry dates.
            _trainingExpirationDays = MyGlobals.Training.GetTrainingExpirationDays(_trainingID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        _trainingName = MyGlobals.Training.GetTrainingName(_trainingID)
        ' The designer's heading is kept when the name comes back empty.
        If Not String.IsNullOrEmpty(_trainingName) Then DialogBoxHeadingControl1.HeadingText = _trainingName

        Dim dataset As DataSet = Nothing
        Try
            dataset = MyGlobals.Training.GetEmployeesWithoutTraining(_trainingID)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Leaves the list empty and the detail controls unbound.
            Exit Sub
        End Try
        If Not IsNothing(dataset) Then
            _tblEmployeesWithoutTraining = dataset.Tables(0)
        End If
      
        ' Items are added in row order, so item i names row i. The selection handler and
        ' SaveChanges both depend on this.
        For i As Integer = 0 To _tblEmployeesWithoutTraining.Rows.Count - 1
            CheckedListBoxEmployees.Items.Add(_tblEmployeesWithoutTraining.Rows(i).Item("EmployeeName").ToString())
        Next

        Me.bsEmployeeTraining.DataSource = _tblEmployeesWithoutTraining

        ' These bindings follow bsEmployeeTraining.Current, so changing Position shows that
        ' employee's row.
        lblSelectedEmployee.DataBindings.Add(New System.Windows.Forms.Binding _
            ("Text", Me.bsEmployeeTraining, "EmployeeName"))
        txtEmployeeTrainingNotes.DataBindings.Add(New System.Windows.Forms.Binding _
            ("Text", Me.bsEmployeeTraining, "EmployeeTrainingNotes"))
        DbDateTimePickerDateQualified.DataBindings.Add(New System.Windows.Forms.Binding _
            ("Value", Me.bsEmployeeTraining, "DateQualified"))
        ' The other bindings use the default update mode and write back when their control
        ' validates.
        DbDateTimePickerExpirationDate.DataBindings.Add(New System.Windows.Forms.Binding _
            ("Value", Me.bsEmployeeTraining, "ExpirationDate", False, DataSourceUpdateMode.OnPropertyChanged))

        If (CheckedListBoxEmployees.Items.Count > 0) Then
            ' Setting the index raises SelectedIndexChanged, which positions the binding source
            ' and sets the panel state for the first employee.
            CheckedListBoxEmployees.SelectedIndex = 0
        End If

    End Sub

    Friend Sub LoadLanguage()
        ' Each caption is looked up by a fixed key. The selected-employee label's text is later
        ' replaced by its binding.
        groupBoxAll.Text = Language.GetSingleTonInstance().GetDisplayText("000001")

        cbApplyDateToAll.Text = Language.GetSingleTonInstance().GetDisplayText("000096")
        Label4.Text = Language.GetSingleTonInstance.GetDisplayText("000028")
        lblSelectedEmployee.Text = Language.GetSingleTonInstance.GetDisplayText("000106")
        lblQualified.Text = Language.GetSingleTonInstance.GetDisplayText("000084")
        lblExpires.Text = Language.GetSingleTonInstance.GetDisplayText("000085")
        Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000086")

        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
        btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000074")

        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance.GetDisplayText("000097")

        cbToggleAll.Text = Language.GetSingleTonInstance.GetDisplayText("000510")
    End Sub

    Private Sub EnableControls()
        ' Details are shown only while the binding source has a current row. They are editable
        ' only when the selected employee is ticked, so dates and notes are edited just for
        ' employees who will be saved.
        PanelDetails.Visible = Not IsNothing(bsEmployeeTraining.Current)

        Dim selectedIndex As Integer = CheckedListBoxEmployees.SelectedIndex

        PanelDetails.Enabled = (selectedIndex > -1) AndAlso _
                               CheckedListBoxEmployees.GetItemChecked(selectedIndex)
    End Sub

    Private Sub EnableControls(ByVal enableDisable As Boolean)
        ' Used from ItemCheck, where the item's checked state has not yet changed, so the caller
        ' passes the new state.
        PanelDetails.Visible = Not IsNothing(bsEmployeeTraining.Current)
        PanelDetails.Enabled = enableDisable
    End Sub

    Private Sub CheckedListBoxEmployees_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxEmployees.ItemCheck
        ' NewValue is converted to Boolean: Unchecked gives False, and Checked or Indeterminate
        ' give True.
        EnableControls(e.NewValue)
    End Sub

    Private Sub CheckedListBoxEmployees_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBoxEmployees.MouseEnter
        CheckedListBoxEmployees.Focus()
    End Sub

    Private Sub CheckedListBoxTraining_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBoxEmployees.SelectedIndexChanged
        ' The guard skips an empty source. Otherwise the list index is used directly as the row
        ' position.
        If bsEmployeeTraining.Count > 0 Then
            bsEmployeeTraining.Position = CheckedListBoxEmployees.SelectedIndex
        End If
        EnableControls()
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A failed save keeps the dialog open so the user can retry.
        If Not SaveChanges() Then Return
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False when adding the training failed for a ticked employee.
    ''' </summary>
    Private Function SaveChanges() As Boolean
        'for each of the items (rows) checked, insert EmployeeTraining  
        'record into the database/dataset/bindingSourceEmployeeTraining 
        Dim updateNotes As String
        ' Records the items already added, so a later failure can untick them.
        Dim savedIndices As New List(Of Integer)
        Try
            For Each itemIndex As Integer In CheckedListBoxEmployees.CheckedIndices
                Dim dr As DataRow = _tblEmployeesWithoutTraining.Rows(itemIndex)
                Dim employeeID As Integer = dr.Item("EmployeeID")
                ' A DBNull column leaves Date's default value, and that value is passed on to
                ' AddTraining.
                Dim expirationDate As Date = Nothing
                If Not Convert.IsDBNull(dr.Item("ExpirationDate")) Then
                    expirationDate = dr.Item("ExpirationDate")
                End If
                Dim dateQualified As Date = Nothing
                If Not Convert.IsDBNull(dr.Item("DateQualified")) Then
                    dateQualified = dr.Item("DateQualified")
                End If
                updateNotes = dr.Item("EmployeeTrainingNotes").ToString()
                'if dialog checkbox checked, set date for all
                If cbApplyDateToAll.Checked Then
                    dateQualified = Nothing
                    If Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
                        dateQualified = DbDateTimePickerDateQualified.Value
                    End If
                    expirationDate = Nothing
                    If Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) Then
                        expirationDate = DbDateTimePickerExpirationDate.Value
                    End If
                End If
                ' Runs once per employee. A failure stops the loop, and the employees before it
                ' stay added.
                MyGlobals.Employee.AddTraining(employeeID, _trainingID, dateQualified, expirationDate, updateNotes)
                savedIndices.Add(itemIndex)
            Next itemIndex
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Saved employees are unticked so that pressing OK again only adds the rest.
            For Each savedIndex As Integer In savedIndices
                CheckedListBoxEmployees.SetItemChecked(savedIndex, False)
            Next
            Return False
        End Try
        Return True
    End Function

    Private Sub DbDateTimePickerDateQualified_ValueChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles DbDateTimePickerDateQualified.ValueChanged
        If Object.Equals(DbDateTimePickerDateQualified.Value, TryCast(bsEmployeeTraining.Current, DataRowView)?("DateQualified")) Then
            ' The employee's own date, shown as the employee is selected: the saved expiry stays.
            ' The expiry box writes each change to the employee's row (Mono's currency manager
            ' takes no box's value when the edit ends), so only a date the user gives sets it.
        ElseIf Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
            ' Clearing the qualified date also clears the expiry.
            DbDateTimePickerExpirationDate.Value = DBNull.Value
        Else
            ' With a 365-day period, a qualified date D gives an expiry of D plus 365 days. A
            ' period of 0 leaves the expiry as it was.
            If _trainingExpirationDays > 0 Then
                DbDateTimePickerExpirationDate.Value = CDate(DbDateTimePickerDateQualified.Value) _
                .AddDays(_trainingExpirationDays)
            End If
        End If

        ' Rechecked here because the expiry may have just been changed.
        CheckDateQualified()

    End Sub

    Private Sub cbApplyDateToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbApplyDateToAll.CheckedChanged
        If cbApplyDateToAll.Checked Then
            ' Red labels mark that the picker dates will be applied to every ticked employee.
            lblQualified.ForeColor = Drawing.Color.Red
            lblExpires.ForeColor = Drawing.Color.Red
        Else
            lblQualified.ForeColor = Drawing.SystemColors.ControlText
            lblExpires.ForeColor = Drawing.SystemColors.ControlText
        End If
    End Sub

    Private Sub cbToggleAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbToggleAll.CheckedChanged
        Dim iLoop1, iLoop2 As Integer
        If cbToggleAll.Checked Then
            ' Each SetItemChecked raises ItemCheck, so the panel state ends up following the last
            ' item changed.
            For iLoop1 = 0 To CheckedListBoxEmployees.Items.Count - 1
                CheckedListBoxEmployees.SetItemChecked(iLoop1, True)
            Next
        Else
            For iLoop2 = 0 To CheckedListBoxEmployees.Items.Count - 1
                CheckedListBoxEmployees.SetItemChecked(iLoop2, False)
            Next
        End If
    End Sub

    Private Sub frmAddTrainingEmployees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixes the size at load, overriding the designer size.
        Me.Size = New Size(500, 410)
    End Sub

    Private Sub CheckDateQualified()
        ' The warning is updated only when both dates are set. If either date is DBNull, the label
        ' keeps its previous visibility.
        If (Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value)) AndAlso _
            (Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value)) Then
            ' For example, a qualified date one day after the expiry shows the warning, and equal
            ' dates hide it.
            If CDate(DbDateTimePickerDateQualified.Value) > CDate(DbDateTimePickerExpirationDate.Value) Then
                lblDateQualifiedWarning.Visible = True
            Else
                lblDateQualifiedWarning.Visible = False
            End If
        End If
    End Sub

    Private Sub DbDateTimePickerExpirationDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbDateTimePickerExpirationDate.ValueChanged
        ' Editing the expiry directly revalidates it against the qualified date.
        CheckDateQualified()
    End Sub

End Class
