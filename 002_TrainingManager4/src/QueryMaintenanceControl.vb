''' <summary>
''' Lets the user add, edit and delete saved queries listed in a combo box whose DataSource is a
''' DataTable with QueryID and QueryName columns. InitializeControl must run before any link is
''' clicked, because it supplies the combo, the view data and the view type. Each link handler first
''' walks up to the main form. In the employee view it asks the details panel to validate and goes
''' ahead only when that returns None. A successful change is mirrored into the bound DataTable, the
''' link states are refreshed through EnableControls, and an event is raised with the query ID.
''' </summary>
Public Class QueryMaintenanceControl
    Private _comboQueries As ComboBox
    Private _viewData As ViewDataBase
    Private _viewType As ViewDataBase.ViewTypes
    ''' <summary>
    ''' Each of the three events is raised only after the bound DataTable has been updated, so
    ''' listeners see the combo in its new state.
    ''' </summary>
    Public Event QueryEdited(ByVal queryID As Integer)
    Public Event QueryDeleted(ByVal queryID As Integer)
    Public Event QueryAdded(ByVal queryID As Integer)

    ''' <summary>
    ''' The combo must already be bound to a DataTable, because the handlers cast its DataSource and
    ''' index its rows by SelectedIndex.
    ''' </summary>
    Friend Sub InitializeControl(ByVal combo As ComboBox, ByVal viewData As ViewDataBase, _
        ByVal viewType As ViewDataBase.ViewTypes)
        _comboQueries = combo
        _viewData = viewData
        _viewType = viewType
        ' Keeps the Edit and Delete links in step with every selection change, including the one
        ' made in code after a query is added.
        AddHandler _comboQueries.SelectedIndexChanged, AddressOf HandleComboChange
        EnableControls()
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Each text comes from the shared language instance by message key, so calling this again
    ''' after a language switch relabels the three links.
    ''' </summary>
    Friend Sub LoadLanguage()
        linkLabelNew.Text = Language.GetSingleTonInstance.GetDisplayText("000232")
        linkLabelEdit.Text = Language.GetSingleTonInstance.GetDisplayText("000233")
        linkLabelDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000234")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLabelDelete.Click

        ' The cast assumes the main form sits exactly six containers above this control; placing
        ' the control at another depth makes the cast fail.
        Dim frmMainForm As frmMain = CType(Parent.Parent.Parent.Parent.Parent.Parent, frmMain)
        Dim tmpResult As DialogResult
        ' Only the employee view runs the validation step; other views go straight to the delete
        ' prompt in the Else branch.
        If frmMainForm.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Employee Then
            tmpResult = frmMainForm.CurrentView.GetDetailsInfoPanel1.BackupInfoPanel.RequestValidated
            ' None lets the action go ahead. OK disables the query controls through the options
            ' container two levels up. Cancel reloads the current view's data, and any other
            ' result does nothing.
            If tmpResult = DialogResult.None Then
                'Enable delete 
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(True)
                ' SelectedIndex is -1 when nothing is chosen, so with an empty list or no
                ' selection the click does nothing.
                If _comboQueries.SelectedIndex > -1 Then
                    Dim queryName As String = _comboQueries.Text
                    Dim queryID As Integer = CType(_comboQueries.SelectedValue, Integer)
                    ' The localized format string gets a line break as argument 0 and the query
                    ' name as argument 1.
                    If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000428"), vbCrLf, queryName), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        _viewData.Query.DeleteCustomQuery(queryID)
                        'delete from datatable from combobox and accept changes
                        Dim queryCombo As DataTable = _comboQueries.DataSource
                        ' The row is removed by the combo's index, which assumes the DataTable
                        ' rows are in the same order as the combo items. AcceptChanges then drops
                        ' the deleted row for good instead of leaving it marked Deleted.
                        queryCombo.Rows(_comboQueries.SelectedIndex).Delete()
                        queryCombo.AcceptChanges()
                        EnableControls()
                        RaiseEvent QueryDeleted(queryID)
                    End If
                End If
            ElseIf tmpResult = DialogResult.OK Then
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(False)
            ElseIf tmpResult = DialogResult.Cancel Then
                frmMainForm.CurrentView().RefreshData()
            End If
        Else
            ' Same prompt, store deletion and table update as the employee branch, without the
            ' validation step.
            If _comboQueries.SelectedIndex > -1 Then
                Dim queryName As String = _comboQueries.Text
                Dim queryID As Integer = CType(_comboQueries.SelectedValue, Integer)
                If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000428"), vbCrLf, queryName), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    _viewData.Query.DeleteCustomQuery(queryID)
                    'delete from datatable from combobox and accept changes
                    Dim queryCombo As DataTable = _comboQueries.DataSource
                    queryCombo.Rows(_comboQueries.SelectedIndex).Delete()
                    queryCombo.AcceptChanges()
                    EnableControls()
                    RaiseEvent QueryDeleted(queryID)
                End If
            End If
        End If

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLabelEdit.Click

        Dim frmMainForm As frmMain = CType(Parent.Parent.Parent.Parent.Parent.Parent, frmMain)
        Dim tmpResult As DialogResult
        If frmMainForm.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Employee Then
            tmpResult = frmMainForm.CurrentView.GetDetailsInfoPanel1.BackupInfoPanel.RequestValidated
            If tmpResult = DialogResult.None Then
                'Enable Edit
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(True)
                If _comboQueries.SelectedIndex > -1 Then
                    Dim selectedQueryID As Integer = CType(_comboQueries.SelectedValue, Integer)
                    'Load the frmQueryDetails form and set its properties
                    Using newQueryForm As New frmQueryDetails
                        newQueryForm.InitializeEdit(_viewData, selectedQueryID)
                        ' Only OK changes anything: the row's name is overwritten with the
                        ' dialog's QueryName and committed, so the table holds no pending edits.
                        ' Cancel refreshes the link states unless the name box still shows the
                        ' placeholder prompt, and Abort leaves everything as it was.
                        Select Case newQueryForm.ShowDialog
                            Case Windows.Forms.DialogResult.OK
                                'Update current indexof datatable and accept changes 
                                Dim currentRow As DataRowView = CType(_comboQueries.SelectedItem, DataRowView)
                                currentRow.Item("QueryName") = newQueryForm.QueryName
                                currentRow.Row.AcceptChanges()
                                'User changed Query.  Update ComboBox
                                EnableControls()
                                RaiseEvent QueryEdited(newQueryForm.QueryID)
                            Case Windows.Forms.DialogResult.Cancel
                                If newQueryForm.txtQueryName.Text.Equals("< Please enter new Query Name>") = True Then
                                    Exit Sub
                                Else
                                    EnableControls()
                                End If
                            Case Windows.Forms.DialogResult.Abort
                        End Select
                    End Using
                End If
            ElseIf tmpResult = DialogResult.OK Then
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(False)
            ElseIf tmpResult = DialogResult.Cancel Then
                frmMainForm.CurrentView().RefreshData()
            End If
        Else
            ' Same edit flow as the employee branch, without the validation step.
            If _comboQueries.SelectedIndex > -1 Then
                Dim selectedQueryID As Integer = CType(_comboQueries.SelectedValue, Integer)
                'Load the frmQueryDetails form and set its properties
                Using newQueryForm As New frmQueryDetails
                    newQueryForm.InitializeEdit(_viewData, selectedQueryID)
                    Select Case newQueryForm.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            'Update current indexof datatable and accept changes 
                            Dim currentRow As DataRowView = CType(_comboQueries.SelectedItem, DataRowView)
                            currentRow.Item("QueryName") = newQueryForm.QueryName
                            currentRow.Row.AcceptChanges()
                            'User changed Query.  Update ComboBox
                            EnableControls()
                            RaiseEvent QueryEdited(newQueryForm.QueryID)
                        Case Windows.Forms.DialogResult.Cancel
                            If newQueryForm.txtQueryName.Text.Equals("< Please enter new Query Name>") = True Then
                                Exit Sub
                            Else
                                EnableControls()
                            End If
                        Case Windows.Forms.DialogResult.Abort
                    End Select
                End Using
            End If

        End If


    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLabelNew.Click
        Dim frmMainForm As frmMain = CType(Parent.Parent.Parent.Parent.Parent.Parent, frmMain)
        Dim tmpResult As DialogResult
        If frmMainForm.ViewIndex = Training_Manager_4.ViewDataBase.ViewTypes.Employee Then
            tmpResult = frmMainForm.CurrentView.GetDetailsInfoPanel1.BackupInfoPanel.RequestValidated
            If tmpResult = DialogResult.None Then
                'Enable New
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(True)
                'Load the frmQueryDetails form and set its properties
                Using newQueryForm As New frmQueryDetails
                    ' New does not need a selection, so it works on an empty list; the dialog is
                    ' given the view type for the new query.
                    newQueryForm.InitializeNew(_viewData, _viewType)
                    Select Case newQueryForm.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            'add item to combobox and set selected index to new one
                            Dim queryCombo As DataTable = _comboQueries.DataSource
                            ' The new row takes its ID from the dialog's QueryID property but its
                            ' name straight from the dialog's text box.
                            Dim newRow As DataRow = queryCombo.NewRow()
                            newRow.Item("QueryID") = newQueryForm.QueryID
                            newRow.Item("QueryName") = newQueryForm.txtQueryName.Text
                            queryCombo.Rows.Add(newRow)
                            queryCombo.AcceptChanges()
                            ' Added rows land at the end, so the last index selects the new one.
                            ' With three existing queries the table grows to four and index 3 is
                            ' selected, which also fires HandleComboChange.
                            _comboQueries.SelectedIndex = queryCombo.Rows.Count - 1
                            EnableControls()
                            RaiseEvent QueryAdded(newQueryForm.QueryID)

                        Case Windows.Forms.DialogResult.Cancel
                            ' If the name box still holds the placeholder text, Cancel exits
                            ' without touching the link states; with any other text they are
                            ' refreshed.
                            If newQueryForm.txtQueryName.Text.Equals("< Please enter new Query Name>") = True Then
                                Exit Sub
                            Else
                                EnableControls()
                            End If
                        Case Windows.Forms.DialogResult.Abort
                    End Select
                End Using
            ElseIf tmpResult = DialogResult.OK Then
                CType(Parent.Parent, ViewOptionsBase).EnableDisableQueryMaintenanceControl(False)
            ElseIf tmpResult = DialogResult.Cancel Then
                frmMainForm.CurrentView().RefreshData()
            End If
        Else
            'Load the frmQueryDetails form and set its properties
            Using newQueryForm As New frmQueryDetails
                ' Same add flow as the employee branch, without the validation step.
                newQueryForm.InitializeNew(_viewData, _viewType)
                Select Case newQueryForm.ShowDialog
                    Case Windows.Forms.DialogResult.OK
                        'add item to combobox and set selected index to new one
                        Dim queryCombo As DataTable = _comboQueries.DataSource
                        Dim newRow As DataRow = queryCombo.NewRow()
                        newRow.Item("QueryID") = newQueryForm.QueryID
                        newRow.Item("QueryName") = newQueryForm.txtQueryName.Text
                        queryCombo.Rows.Add(newRow)
                        queryCombo.AcceptChanges()
                        _comboQueries.SelectedIndex = queryCombo.Rows.Count - 1
                        EnableControls()
                        RaiseEvent QueryAdded(newQueryForm.QueryID)

                    Case Windows.Forms.DialogResult.Cancel
                        If newQueryForm.txtQueryName.Text.Equals("< Please enter new Query Name>") = True Then
                            Exit Sub
                        Else
                            EnableControls()
                        End If
                    Case Windows.Forms.DialogResult.Abort
                End Select
            End Using

        End If


    End Sub

    Private Sub HandleComboChange(ByVal sender As Object, ByVal e As System.EventArgs)
        EnableControls()
    End Sub


    ''' <summary>
    ''' New is always available; Edit and Delete are enabled only while an item is selected.
    ''' </summary>
    Friend Sub EnableControls()
        linkLabelDelete.Enabled = _comboQueries.SelectedIndex > -1
        linkLabelEdit.Enabled = _comboQueries.SelectedIndex > -1
    End Sub
End Class
