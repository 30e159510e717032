''' <summary>
''' Filters of the employee list: the built-in queries of Employee, combined with an optional
''' custom query.
''' </summary>
Public Class EmployeeViewOptions

    Protected Overrides Function GetViewData() As ViewDataBase
        Return MyGlobals.Employee
    End Function

    ''' <summary>
    ''' Option data is refreshed before the query maintenance control is given the query combo and
    ''' the employee view data.
    ''' </summary>
    Friend Overrides Sub InitializeQueryMaintenanceControl()
        RefreshOptionsData()
        QueryMaintenanceControl1.InitializeControl(cmbQueries, GetViewData(), ViewDataBase.ViewTypes.Employee)
    End Sub

    ''' <summary>
    ''' Reloads the role and query lists, keeping the current choices where they still exist.
    ''' </summary>
    Protected Overrides Sub LoadOptions()
        LoadCombo(cmbRoles, MyGlobals.Role)
        LoadQueryCombo(cmbQueries, GetViewData())
        ' Runs after both combos are reloaded, so the view's parameter and title read the new
        ' selections.
        SetViewOptions()
    End Sub

    Protected Overrides Sub SetViewOptions()
        ' The parameter and custom id are reset on each pass, so an option without an input keeps
        ' no value from the previous choice. For example, Expiring with numDays at 30 gives
        ' parameter "30" and a title of the option's text followed by " 30".
        m_parameter = String.Empty
        m_viewTitle = GetCheckedOption().Text
        If optionExpired.Checked Then
            m_queryID = Employee.BuiltInQueries.ExpiredTraining
        ElseIf optionExpiring.Checked Then
            m_queryID = Employee.BuiltInQueries.ExpiringTraining
            m_parameter = numDays.Text
            m_viewTitle &= " " & numDays.Text
        ElseIf optionInRole.Checked Then
            m_queryID = Employee.BuiltInQueries.InRole
            ' When no role is selected, Convert.ToString gives an empty string.
            m_parameter = Convert.ToString(cmbRoles.SelectedValue)
            m_viewTitle &= " " & cmbRoles.Text
        Else
            m_queryID = Employee.BuiltInQueries.all
        End If
        m_customqueryID = 0
        If optionCustom.Checked AndAlso cmbQueries.SelectedIndex > -1 Then
            m_customqueryID = CInt(cmbQueries.SelectedValue)
            m_viewTitle &= " - " & cmbQueries.Text
        End If
    End Sub

    Protected Overrides Sub EnableControls()
        numDays.Enabled = optionExpiring.Checked
        cmbRoles.Enabled = optionInRole.Checked
        cmbQueries.Enabled = optionCustom.Checked
        QueryMaintenanceControl1.Enabled = optionCustom.Checked
    End Sub

End Class
