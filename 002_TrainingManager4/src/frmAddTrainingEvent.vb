''' <summary>
''' A dialog for choosing a training and naming a new training event, returning DialogResult.OK when
''' confirmed. Initialize fills the training combo from MyGlobals.Training and sets the OK state;
''' the Load handler then focuses the combo and applies localized texts. Each change to the
''' selection or name re-runs EnableControls, and entering an empty name box proposes a name built
''' from the training and date.
''' </summary>
Public Class frmAddTrainingEvent

    Friend Sub Initialize()
        LoadCombo(Me.comboTrainings, MyGlobals.Training)
        EnableControls()
    End Sub
    Private Sub EnableControls()
        ' OK needs both a selected training and a non-empty name.
        btnOK.Enabled = comboTrainings.SelectedIndex > -1 And Not String.IsNullOrEmpty(txtTrainingEventName.Text)
        ' The warning is shown exactly when OK is disabled, so this condition must stay the
        ' inverse of the one above.
        lblNameWarning.Visible = Not (comboTrainings.SelectedIndex > -1 And Not String.IsNullOrEmpty(txtTrainingEventName.Text))
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires on focus and on mouse down, but fills the box only while it is empty, so typed names
    ''' are never overwritten.
    ''' </summary>
    Private Sub txtTrainingEventName_SetAutoText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrainingEventName.GotFocus, txtTrainingEventName.MouseDown
        If String.IsNullOrEmpty(txtTrainingEventName.Text) AndAlso Not String.IsNullOrEmpty(comboTrainings.Text) Then
            Dim autoText As String
            If Not String.IsNullOrEmpty(DateTimePickerTrainingEventDate.Value.Date.ToShortDateString()) Then
                autoText = String.Empty
                autoText = String.Format("{0} - {1}", comboTrainings.Text, DateTimePickerTrainingEventDate.Value.Date.ToShortDateString())
                ' Caps the name at 50 characters: with a 10-character date, 50 - (10 + 6) keeps 34
                ' training characters, plus "..." and " - " (6) and the date, giving exactly 50.
                If autoText.Length > 50 Then
                    autoText = String.Format("{0}... - {1}", comboTrainings.Text.Substring(0, 50 - (DateTimePickerTrainingEventDate.Value.Date.ToShortDateString().Length + 6)), DateTimePickerTrainingEventDate.Value.Date.ToShortDateString())
                End If
                txtTrainingEventName.Text = autoText
            End If
        End If
        txtTrainingEventName.SelectAll()
    End Sub

    Private Sub SomethingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrainingEventName.TextChanged, comboTrainings.SelectedIndexChanged
        EnableControls()
    End Sub

    Private Sub frmAddTrainingEvent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comboTrainings.Focus()
        LoadLanguage()
    End Sub

    Friend Sub LoadLanguage()
        ' Every caption comes from the Language singleton by text id, so texts follow the active
        ' language.
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000109")
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000110")
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000076")
        Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000111")
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000112")
        Label4.Text = Language.GetSingleTonInstance().GetDisplayText("000113")
        lblNameWarning.Text = Language.GetSingleTonInstance().GetDisplayText("000114")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")
    End Sub

End Class
