''' <summary>
''' Filters of the role list: the built-in queries of Role, combined with an optional custom
''' query.
''' </summary>
Public Class RoleViewOptions

    Protected Overrides Function GetViewData() As ViewDataBase
        Return MyGlobals.Role
    End Function

    ''' <summary>
    ''' Option data is refreshed first, then the query combo and the role view data are handed to
    ''' the maintenance control.
    ''' </summary>
    Friend Overrides Sub InitializeQueryMaintenanceControl()
        RefreshOptionsData()
        QueryMaintenanceControl1.InitializeControl(cmbQueries, GetViewData(), ViewDataBase.ViewTypes.Role)
    End Sub

    ''' <summary>
    ''' Reloads the training and query lists, keeping the current choices where they still exist.
    ''' </summary>
    Protected Overrides Sub LoadOptions()
        LoadCombo(cmbTrainings, MyGlobals.Training)
        LoadQueryCombo(cmbQueries, GetViewData())
        ' Called after the training and query combos reload, so the parameter and title reflect
        ' the current selections.
        SetViewOptions()
    End Sub

    Protected Overrides Sub SetViewOptions()
        ' The parameter and custom id start empty or zero each time, so only the checked option
        ' sets them. For example, With Training on a training named Safety gives that training's
        ' id as the parameter and adds " Safety" to the title.
        m_parameter = String.Empty
        m_viewTitle = GetCheckedOption().Text
        If optionExpired.Checked Then
            m_queryID = Role.BuiltInQueries.ExpiredTraining
        ElseIf optionExpiring.Checked Then
            m_queryID = Role.BuiltInQueries.ExpiringTraining
            m_parameter = numDays.Text
            m_viewTitle &= " " & numDays.Text
        ElseIf optionWithTraining.Checked Then
            m_queryID = Role.BuiltInQueries.WithTraining
            m_parameter = Convert.ToString(cmbTrainings.SelectedValue)
            m_viewTitle &= " " & cmbTrainings.Text
        Else
            m_queryID = Role.BuiltInQueries.all
        End If
        m_customqueryID = 0
        ' A custom query counts only when its option is checked and an item is selected, so CInt
        ' is not reached with no selection.
        If optionCustom.Checked AndAlso cmbQueries.SelectedIndex > -1 Then
            m_customqueryID = CInt(cmbQueries.SelectedValue)
            m_viewTitle &= " - " & cmbQueries.Text
        End If
    End Sub

    Protected Overrides Sub EnableControls()
        numDays.Enabled = optionExpiring.Checked
        cmbTrainings.Enabled = optionWithTraining.Checked
        cmbQueries.Enabled = optionCustom.Checked
        QueryMaintenanceControl1.Enabled = optionCustom.Checked
    End Sub

End Class
