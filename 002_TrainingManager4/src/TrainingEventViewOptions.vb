''' <summary>
''' Filters of the training event list: the built-in queries of TrainingEvent, combined with an
''' optional custom query.
''' </summary>
Public Class TrainingEventViewOptions

    Protected Overrides Function GetViewData() As ViewDataBase
        Return MyGlobals.TrainingEvent
    End Function

    Friend Overrides Sub InitializeQueryMaintenanceControl()
        RefreshOptionsData()
        ' The option data is refreshed before the query combo and the training event data are
        ' handed to the maintenance control.
        QueryMaintenanceControl1.InitializeControl(cmbQueries, GetViewData(), ViewDataBase.ViewTypes.TrainingEvent)
    End Sub

    ''' <summary>
    ''' Reloads the training and query lists, keeping the current choices where they still exist.
    ''' </summary>
    Protected Overrides Sub LoadOptions()
        LoadCombo(cmbTrainings, MyGlobals.Training)
        LoadQueryCombo(cmbQueries, GetViewData())
        ' Runs after the reloads, so the parameter and title use the fresh selections.
        SetViewOptions()
    End Sub

    Protected Overrides Sub SetViewOptions()
        ' Reset on each pass so options without an input keep no earlier parameter. For example,
        ' Upcoming with numDays at 14 gives parameter "14" and a title of the option text plus "
        ' 14".
        m_parameter = String.Empty
        m_viewTitle = GetCheckedOption().Text
        If optionFuture.Checked Then
            m_queryID = TrainingEvent.BuiltInQueries.future
        ElseIf optionUpcoming.Checked Then
            m_queryID = TrainingEvent.BuiltInQueries.upcoming
            m_parameter = numDays.Text
            m_viewTitle &= " " & numDays.Text
        ElseIf optionForTraining.Checked Then
            m_queryID = TrainingEvent.BuiltInQueries.forTraining
            ' An unselected training yields an empty parameter, because Convert.ToString turns
            ' Nothing into an empty string.
            m_parameter = Convert.ToString(cmbTrainings.SelectedValue)
            m_viewTitle &= " " & cmbTrainings.Text
        Else
            m_queryID = TrainingEvent.BuiltInQueries.all
        End If
        m_customqueryID = 0
        If optionCustom.Checked AndAlso cmbQueries.SelectedIndex > -1 Then
            m_customqueryID = CInt(cmbQueries.SelectedValue)
            m_viewTitle &= " - " & cmbQueries.Text
        End If
    End Sub

    Protected Overrides Sub EnableControls()
        ' Each input is enabled only while its option is checked; the maintenance control follows
        ' the custom option.
        numDays.Enabled = optionUpcoming.Checked
        cmbTrainings.Enabled = optionForTraining.Checked
        cmbQueries.Enabled = optionCustom.Checked
        QueryMaintenanceControl1.Enabled = optionCustom.Checked
    End Sub

End Class
