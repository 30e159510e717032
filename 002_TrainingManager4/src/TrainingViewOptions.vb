''' <summary>
''' Filters of the training list: the built-in queries of Training, combined with an optional
''' custom query.
''' </summary>
Public Class TrainingViewOptions

    Protected Overrides Function GetViewData() As ViewDataBase
        Return MyGlobals.Training
    End Function

    Friend Overrides Sub InitializeQueryMaintenanceControl()
        RefreshOptionsData()
        ' Option data is refreshed before the maintenance control receives the query combo and the
        ' training view data.
        QueryMaintenanceControl1.InitializeControl(cmbQueries, GetViewData(), ViewDataBase.ViewTypes.Training)
    End Sub

    ''' <summary>
    ''' Reloads the role and query lists, keeping the current choices where they still exist.
    ''' </summary>
    Protected Overrides Sub LoadOptions()
        LoadCombo(cmbRoles, MyGlobals.Role)
        LoadQueryCombo(cmbQueries, GetViewData())
        ' Follows the combo reloads, so the title and parameter reflect the current selections.
        SetViewOptions()
    End Sub

    Protected Overrides Sub SetViewOptions()
        ' The parameter is cleared on each pass, so RequiredByRoles, NotInAnyRoles and
        ' WithExpiredCertifications run with an empty one; only Expiring and For Role set it.
        m_parameter = String.Empty
        m_viewTitle = GetCheckedOption().Text
        If optionRequiredByRoles.Checked Then
            m_queryID = Training.BuiltInQueries.RequiredByRoles
        ElseIf optionNotInAnyRoles.Checked Then
            m_queryID = Training.BuiltInQueries.NotInAnyRoles
        ElseIf optionExpired.Checked Then
            m_queryID = Training.BuiltInQueries.WithExpiredCertifications
        ElseIf optionExpiring.Checked Then
            m_queryID = Training.BuiltInQueries.WithExpiringCertifications
            ' numDays.Text is passed as text. For example, 60 gives parameter "60" and adds " 60"
            ' to the title.
            m_parameter = numDays.Text
            m_viewTitle &= " " & numDays.Text
        ElseIf optionForRole.Checked Then
            m_queryID = Training.BuiltInQueries.ForRole
            ' An empty string when no role is selected, since Convert.ToString maps Nothing to it.
            m_parameter = Convert.ToString(cmbRoles.SelectedValue)
            m_viewTitle &= " " & cmbRoles.Text
        Else
            m_queryID = Training.BuiltInQueries.all
        End If
        ' A custom query is added to whichever built-in id was chosen above, and its name goes
        ' after " - " in the title.
        m_customqueryID = 0
        If optionCustom.Checked AndAlso cmbQueries.SelectedIndex > -1 Then
            m_customqueryID = CInt(cmbQueries.SelectedValue)
            m_viewTitle &= " - " & cmbQueries.Text
        End If
    End Sub

    Protected Overrides Sub EnableControls()
        numDays.Enabled = optionExpiring.Checked
        cmbRoles.Enabled = optionForRole.Checked
        cmbQueries.Enabled = optionCustom.Checked
        QueryMaintenanceControl1.Enabled = optionCustom.Checked
    End Sub

End Class
