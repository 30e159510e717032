''' <summary>
''' Lets the user pick courses an employee has not yet taken, give each one a qualified date, an
''' expiry date and notes, and save every checked course. Initialize loads the untaken courses into
''' a table, adds columns for the user's input, and binds both the checked list and the detail
''' controls to bsTraining, so choosing a list item moves bsTraining and the panel shows that row. A
''' new qualified date derives the expiry from the course's ExpiresInDays, and a change to either
''' date re-checks the ordering warning. SaveChanges walks the checked items and calls AddTraining
''' once per course.
''' </summary>
Public Class AddEmployeeTrainingControl

    Private Sub DbDateTimePickerDateQualified_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbDateTimePickerDateQualified.ValueChanged

        ' With no current row the null-conditional yields Nothing, so only an empty picker matches
        ' here.
        If Object.Equals(DbDateTimePickerDateQualified.Value, TryCast(bsTraining.Current, DataRowView)?("DateQualified")) Then
            ' The course's own date, shown as the course is selected: its saved expiry stays. The
            ' expiry box writes each change to the course (Mono's currency manager takes no box's
            ' value when the edit ends), so only a date the user gives sets it.
        ElseIf Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
            ' Clearing the qualified date clears the expiry as well, so no expiry is left without
            ' a qualified date.
            DbDateTimePickerExpirationDate.Value = Convert.DBNull
        Else
            ' For example, a qualified date of 10 Jan with ExpiresInDays 30 gives an expiry of 9
            ' Feb; zero days leaves the expiry as it was.
            Dim expirationDays As Integer = GetTrainingExpirationDays()
            If expirationDays > 0 Then
                DbDateTimePickerExpirationDate.Value = CDate(DbDateTimePickerDateQualified.Value).AddDays(expirationDays)
            End If
        End If
        CheckDateQualified()
    End Sub

    ''' <summary>
    ''' Falls off the end and returns 0 when there is no binding source, no current row or a DBNull
    ''' ExpiresInDays; callers read 0 as "no automatic expiry".
    ''' </summary>
    Private Function GetTrainingExpirationDays() As Integer

        If IsNothing(bsTraining) = False Then
            If IsNothing(bsTraining.Current) = False Then
                Dim expirationDaysObj As Object = DirectCast(bsTraining.Current, DataRowView).Row("ExpiresInDays")
                If Convert.IsDBNull(expirationDaysObj) = False Then
                    Return CInt(expirationDaysObj)
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' set up the language for the control
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadLanguage()
        ' Every caption comes from the Language singleton by key, so texts change there, not here.
        Label4.Text = Language.GetSingleTonInstance.GetDisplayText("000028")
        lblQualified.Text = Language.GetSingleTonInstance.GetDisplayText("000084")
        lblExpires.Text = Language.GetSingleTonInstance.GetDisplayText("000085")
        Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000086")
        groupBoxAll.Text = Language.GetSingleTonInstance.GetDisplayText("000010")
        cbApplyDateToAll.Text = Language.GetSingleTonInstance.GetDisplayText("000096")
        cbToggleAll.Text = Language.GetSingleTonInstance.GetDisplayText("000510")
    End Sub

    ''' <summary>
    ''' initialize the DBDateTimePicker Control
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Initialize(ByVal employeeID As Integer)

        LoadLanguage()

        ' A stored ID of 0 means the control has not loaded yet; later calls only reload captions
        ' and refresh the panel.
        If _employeeID = 0 Then
            'we only want to initialize once for every employee
            _employeeID = employeeID
            DbDateTimePickerDateQualified.Value = Nothing
            DbDateTimePickerExpirationDate.Value = Nothing

            Try
                _dsTrainingNotTaken = MyGlobals.Employee.GetTrainingNotTaken(_employeeID)

                Dim tb As DataTable = _dsTrainingNotTaken.Tables(0)

                'create new columns and add data
                Dim myDataColumn As DataColumn
                ' These columns hold the user's input per course; being typed as Date, an empty
                ' cell is DBNull, which the pickers and SaveChanges test for.
                myDataColumn = New DataColumn("DateQualified", GetType(Date))
                tb.Columns.Add(myDataColumn)
                myDataColumn = New DataColumn("ExpirationDate", GetType(Date))
                tb.Columns.Add(myDataColumn)
                myDataColumn = New DataColumn("EmployeeTrainingNotes", GetType(String))
                tb.Columns.Add(myDataColumn)

                'set the values for the checked list box
                Me.CheckedListBoxTraining.DataSource = tb.DataSet.Tables(0)
                Me.CheckedListBoxTraining.DisplayMember = "TrainingName"
                Me.CheckedListBoxTraining.ValueMember = "TrainingId"

                bsTraining.DataSource = tb

                lblSelectedTraining.DataBindings.Add(New Binding("Text", bsTraining, "TrainingName"))
                DbDateTimePickerDateQualified.DataBindings.Add(New Binding("Value", bsTraining, "DateQualified"))
                DbDateTimePickerExpirationDate.DataBindings.Add(New Binding("Value", bsTraining, "ExpirationDate", False, DataSourceUpdateMode.OnPropertyChanged))
                txtComments.DataBindings.Add(New Binding("Text", bsTraining, "EmployeeTrainingNotes"))
                ' Selecting the first item raises SelectedIndexChanged, which positions bsTraining
                ' on that row.
                If CheckedListBoxTraining.Items.Count > 0 Then
                    CheckedListBoxTraining.SelectedIndex = 0
                End If

            Catch ex As Exception
                ' The ID is already stored, so a failed load is not retried on the next call.
                MsgBox(ex.Message)
            End Try
        End If
        EnableControls()

    End Sub

    Private _employeeID As Integer
    Private _dsTrainingNotTaken As DataSet = Nothing

    Private Sub CheckedListBoxTraining_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxTraining.ItemCheck
        ' ItemCheck fires before the check state changes, so the new state is taken from the event
        ' rather than from GetItemChecked.
        EnableControls(Convert.ToBoolean(e.NewValue))
        'the following 2 statements need to be executed to refresh the DbDateTime controls
        DbDateTimePickerDateQualified.DataBindings.Clear()
        DbDateTimePickerExpirationDate.DataBindings.Clear()
        DbDateTimePickerDateQualified.DataBindings.Add(New Binding("Value", bsTraining, "DateQualified"))
        DbDateTimePickerExpirationDate.DataBindings.Add(New Binding("Value", bsTraining, "ExpirationDate", False, DataSourceUpdateMode.OnPropertyChanged))
    End Sub

    Private Sub CheckedListBoxTraining_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBoxTraining.SelectedIndexChanged
        If bsTraining.Count > 0 Then
            ' Find matches the row by TrainingId, so the detail controls follow the list
            ' selection.
            bsTraining.Position = bsTraining.Find("TrainingId", CheckedListBoxTraining.SelectedValue)
        End If
        EnableControls()
    End Sub

    Private Sub EnableControls()
        ' An empty course list leaves no current row, so the panel is hidden.
        PanelDetails.Visible = Not IsNothing(bsTraining.Current)
        Dim selectedIdx As Integer = CheckedListBoxTraining.SelectedIndex
        ' The -1 check keeps GetItemChecked from being called with no selection; only a checked,
        ' selected course can be edited.
        PanelDetails.Enabled = selectedIdx > -1 AndAlso CheckedListBoxTraining.GetItemChecked(selectedIdx)
    End Sub

    ''' <summary>
    ''' Used by ItemCheck, where the item's new checked state is not yet visible to GetItemChecked.
    ''' </summary>
    Private Sub EnableControls(ByVal enableDisable As Boolean)
        PanelDetails.Visible = Not IsNothing(bsTraining.Current)
        PanelDetails.Enabled = enableDisable
    End Sub

    Friend Sub SaveChanges()
        Try
            Dim dr As DataRow
            Dim trainingId As Integer

            ' Checked indices are used directly as table rows, e.g. items 0 and 2 checked save
            ' rows 0 and 2.
            For Each rowIndex As Integer In CheckedListBoxTraining.CheckedIndices
                dr = CType(bsTraining.DataSource, DataTable).Rows(rowIndex)
                trainingId = CInt(dr("TrainingID"))

                ' An empty cell leaves the default Date value, and that is what AddTraining
                ' receives.
                Dim expirationDate As Date = Nothing
                If Convert.IsDBNull(dr("ExpirationDate")) = False Then
                    expirationDate = CDate(dr("ExpirationDate"))
                End If

                Dim dateQualified As Date = Nothing
                If Convert.IsDBNull(dr("DateQualified")) = False Then
                    dateQualified = CDate(dr("DateQualified"))
                End If

                ' A DBNull note becomes an empty string through ToString.
                Dim Notes As String = dr("EmployeeTrainingNotes").ToString

                'override data with what comes from the form controls
                If cbApplyDateToAll.Checked Then
                    dateQualified = Nothing
                    If Convert.IsDBNull(DbDateTimePickerDateQualified.Value) = False Then
                        dateQualified = CDate(DbDateTimePickerDateQualified.Value)
                    End If
                    expirationDate = Nothing
                    If Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) = False Then
                        expirationDate = CDate(DbDateTimePickerExpirationDate.Value)
                    End If
                End If

                MyGlobals.Employee.AddTraining(_employeeID, trainingId, dateQualified, expirationDate, Notes)

            Next

        Catch ex As Exception
            ' A failure ends the loop, and the AddTraining calls already made are not undone here.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cbToggleAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbToggleAll.CheckedChanged
        If cbToggleAll.Checked = True Then
            ' Each SetItemChecked raises ItemCheck, so the pickers are rebound once per item.
            For idx As Integer = 0 To CheckedListBoxTraining.Items.Count - 1
                CheckedListBoxTraining.SetItemChecked(idx, True)
            Next
        Else
            For idx As Integer = 0 To CheckedListBoxTraining.Items.Count - 1
                CheckedListBoxTraining.SetItemChecked(idx, False)
            Next
        End If

    End Sub

    Private Sub cbApplyDateToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbApplyDateToAll.CheckedChanged
        If cbApplyDateToAll.Checked Then
            ' Red labels show that these two dates will be saved for every checked course.
            lblQualified.ForeColor = Color.Red
            lblExpires.ForeColor = Color.Red
        Else
            lblQualified.ForeColor = SystemColors.ControlText
            lblExpires.ForeColor = SystemColors.ControlText
        End If
    End Sub

    Private Sub CheckDateQualified()
        ' If either date is empty the warning keeps whatever visibility it had.
        If Convert.IsDBNull(DbDateTimePickerDateQualified.Value) = False AndAlso Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) = False Then
            If CDate(DbDateTimePickerDateQualified.Value) > CDate(DbDateTimePickerExpirationDate.Value) Then
                lblDateQualifiedWarning.Visible = True
            Else
                lblDateQualifiedWarning.Visible = False
            End If
        End If
    End Sub

    Private Sub DbDateTimePickerExpirationDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbDateTimePickerExpirationDate.ValueChanged
        ' Covers both user edits and the expiry derived from the qualified date.
        CheckDateQualified()
    End Sub
End Class
