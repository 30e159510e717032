''' <summary>
''' Filters of the training status list: the built-in queries of TrainingStatus, combined with an
''' optional custom query. Both role queries take the one role list.
''' </summary>
Public Class StatusViewOptions

    Protected Overrides Function GetViewData() As ViewDataBase
        Return MyGlobals.TrainingStatus
    End Function

    Friend Overrides Sub InitializeQueryMaintenanceControl()
        RefreshOptionsData()
        ' The maintenance control is initialised only after the option data is refreshed.
        QueryMaintenanceControl1.InitializeControl(cmbQueries, GetViewData(), ViewDataBase.ViewTypes.TrainingStatus)
    End Sub

    ''' <summary>
    ''' Reloads the role and query lists, keeping the current choices where they still exist.
    ''' </summary>
    Protected Overrides Sub LoadOptions()
        LoadCombo(cmbRoles, MyGlobals.Role)
        LoadQueryCombo(cmbQueries, GetViewData())
        ' SetViewOptions runs last, so it reads the reloaded role and query combos.
        SetViewOptions()
    End Sub

    Protected Overrides Sub SetViewOptions()
        m_parameter = String.Empty
        m_viewTitle = GetCheckedOption().Text
        If optionExpired.Checked Then
            m_queryID = TrainingStatus.BuiltInQueries.WithExpiredCertifications
        ElseIf optionExpiring.Checked Then
            m_queryID = TrainingStatus.BuiltInQueries.WithExpiringCertifications
            m_parameter = numDays.Text
            m_viewTitle &= " " & numDays.Text
        ElseIf optionTrainingInRoles.Checked Then
            ' The in-roles and not-in-roles queries take no parameter and add nothing to the
            ' title.
            m_queryID = TrainingStatus.BuiltInQueries.TrainingInRoles
        ElseIf optionTrainingNotInRoles.Checked Then
            m_queryID = TrainingStatus.BuiltInQueries.TrainingNotInRoles
        ElseIf optionEmployeeInRole.Checked OrElse optionTrainingForRole.Checked Then
            ' Both role queries share cmbRoles, and If picks the query id by which of the two is
            ' checked. For example, Training For Role with role id 7 gives TrainingForRole and
            ' parameter "7".
            m_queryID = If(optionEmployeeInRole.Checked, TrainingStatus.BuiltInQueries.EmployeeInRole, TrainingStatus.BuiltInQueries.TrainingForRole)
            ' With no role selected, the parameter is an empty string.
            m_parameter = Convert.ToString(cmbRoles.SelectedValue)
            m_viewTitle &= " " & cmbRoles.Text
        Else
            m_queryID = TrainingStatus.BuiltInQueries.All
        End If
        m_customqueryID = 0
        ' Set only when the custom option is checked and a query is selected; otherwise the id
        ' stays 0 from the line above.
        If optionCustom.Checked AndAlso cmbQueries.SelectedIndex > -1 Then
            m_customqueryID = CInt(cmbQueries.SelectedValue)
            m_viewTitle &= " - " & cmbQueries.Text
        End If
    End Sub

    Protected Overrides Sub EnableControls()
        numDays.Enabled = optionExpiring.Checked
        ' The role list is enabled for either role option, matching the shared branch in
        ' SetViewOptions.
        cmbRoles.Enabled = optionEmployeeInRole.Checked OrElse optionTrainingForRole.Checked
        cmbQueries.Enabled = optionCustom.Checked
        QueryMaintenanceControl1.Enabled = optionCustom.Checked
    End Sub

End Class
