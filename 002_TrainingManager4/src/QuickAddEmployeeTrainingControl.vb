Public Class QuickAddEmployeeTrainingControl

    Private _employeeID As Int32

    ''' <summary>
    ''' Must run before SaveChanges, or _employeeID stays 0 and the training is added for ID 0.
    ''' </summary>
    Friend Sub Initialize(ByVal employeeID As Int32)
        _employeeID = employeeID

        DbDateTimePickerDateQualified.Value = Nothing
        DbDateTimePickerExpirationDate.Value = Nothing

        Me.txtTrainingName.Focus()

        Call Me.LoadLanguage()
    End Sub

    Friend Sub LoadLanguage()
        Me.Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000076")
        Me.Label4.Text = Language.GetSingleTonInstance.GetDisplayText("000077")
        Me.Label5.Text = Language.GetSingleTonInstance.GetDisplayText("000078")
        Me.Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000079")

    End Sub

    Friend Sub SaveChanges()
        ' Nothing on a DateTime is DateTime.MinValue, so an empty picker reaches AddTraining as
        ' MinValue, not as a null.
        Dim expirationDate As DateTime = Nothing
        If Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) Then
            expirationDate = CDate(DbDateTimePickerExpirationDate.Value)
        End If

        Dim dateQualified As DateTime = Nothing
        If Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
            dateQualified = CDate(DbDateTimePickerDateQualified.Value)
        End If

        Dim notes As String = Me.txtEmployeeTrainingNotes.Text
        Dim trainingName As String = Me.txtTrainingName.Text
        ' Only an empty name is rejected; a name of only spaces passes. The throw comes before
        ' AddTraining, so nothing is saved and the caller must catch it to show the message.
        If String.IsNullOrEmpty(trainingName) Then
            Dim msg = String.Empty
            msg = Language.GetSingleTonInstance.GetDisplayText("000244")
            Throw New Exception(msg)
        End If
        MyGlobals.Employee.AddTraining(Me._employeeID, trainingName, dateQualified, expirationDate, notes)

    End Sub

    'Checks Date Qualified to make sure it is not greater than the Expiration date. If it is, then have a display a warning message on the screen.
    Private Sub CheckDateQualified()
        ' If either date is DBNull, the warning keeps whatever visibility it last had.
        If Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value) AndAlso _
            Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) Then
            ' Strictly greater, so equal dates do not show the warning.
            If CDate(DbDateTimePickerDateQualified.Value) > CDate(DbDateTimePickerExpirationDate.Value) Then
                Me.lblDateQualifiedWarning.Visible = True
            Else
                Me.lblDateQualifiedWarning.Visible = False
            End If
        End If
    End Sub
    'When user selects a new Date Qualified, Check to make sure the Date Qualified is not greater than the Expiration Date.
    Private Sub DbDateTimePickerDateQualified_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbDateTimePickerDateQualified.ValueChanged
        CheckDateQualified()
    End Sub
    'When user selects a new Expiration Date, Check to make sure the Date Qualified is not greater than the Expiration Date.
    Private Sub DbDateTimePickerExpirationDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbDateTimePickerExpirationDate.ValueChanged
        CheckDateQualified()
    End Sub
End Class
