''' <summary>
''' A modal dialog for editing one employee's record for one training: the date qualified, the
''' expiration date and notes. The caller must call LoadDialog before showing it. LoadDialog keeps
''' the caller's row, fills the controls from a freshly fetched detail row when one exists, reads
''' the training's expiration interval, and only then attaches the date-change handlers. While the
''' dialog is open, changing the qualified date fills in or clears the expiration date, and both
''' date changes re-check the warning label. OK saves through MyGlobals.Employee.UpdateTraining and
''' then copies the values back into the caller's row.
''' </summary>
Public Class frmEditEmployeeTraining

#Region " private variables"

    Private _employeeID As Integer
    Private _trainingID As Integer
    Private _tblTrainingEvent As DataTable = Nothing
    ''' <summary>
    ''' The caller's row, kept so that OK can write the saved values back into it. The later
    ''' reassignment of the row parameter does not affect it.
    ''' </summary>
    Private _row As DataRow
    ''' <summary>
    ''' The number of days after qualifying that the training expires. It sets the automatic
    ''' expiration date.
    ''' </summary>
    Private _expirationDays As Integer


#End Region

#Region " Internal Methods "


    ''' <summary>
    ''' Set the labels into the current language
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadLanguage()
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000082")
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000078")
        Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000079")
        lblExpirationDateNotice.Text = Language.GetSingleTonInstance().GetDisplayText("000083")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")
    End Sub

    ''' <summary>
    ''' Load the Edit Training for Employee dialog with all information needed 
    ''' from DataRow object.  Sets the Heading and SubHeading.
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="employeeName"></param>
    ''' <param name="trainingName"></param>
    ''' <remarks></remarks>
    Friend Sub LoadDialog(ByVal row As DataRow, ByVal employeeName As String, ByVal trainingName As String)
        Me.DialogBoxHeadingControl1.HeadingText = String.Format("{0}: {1}", employeeName, trainingName)

        ' The template gets the training name as {0} and the employee name as {1}, the reverse of
        ' the heading order.
        Dim template As String = Language.GetSingleTonInstance().GetDisplayText("000089")
        Me.DialogBoxHeadingControl1.SubHeadingText = String.Format(template, trainingName, employeeName)

        _row = row


        _employeeID = CInt(row("EmployeeID"))
        _trainingID = CInt(row("TrainingID"))
        LoadLanguage()
        Dim detailDataSet As DataSet

        Try
            ' If the lookup returns a row, the local row parameter is replaced, so the controls
            ' show the fetched detail rather than the caller's copy. If there is no row or an
            ' error occurs, the caller's row is used and loading continues after the message.
            detailDataSet = MyGlobals.Employee.GetEmployeeTraining(_employeeID, _trainingID)
            If Not IsNothing(detailDataSet) Then
                If (detailDataSet.Tables.Count > 0) Then
                    If (detailDataSet.Tables(0).Rows.Count > 0) Then
                        row = detailDataSet.Tables(0).Rows(0)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            ' If the lookup fails, the error is shown and _expirationDays stays 0, and any value of
            ' 0 or less turns off the automatic expiration date.
            _expirationDays = MyGlobals.Training.GetTrainingExpirationDays(_trainingID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        DbDateTimePickerDateQualified.Value = row("DateQualified")

        DbDateTimePickerExpirationDate.Value = row("ExpirationDate")

        txtEmployeeTrainingNotes.Text = row("EmployeeTrainingNotes").ToString

        ' The handlers are attached only after the initial values are set. Otherwise loading would
        ' fire them and overwrite the stored expiration date with a computed one.
        AddHandler DbDateTimePickerDateQualified.ValueChanged, AddressOf DbDateTimePickerDateQualified_ValueChanged
        AddHandler DbDateTimePickerExpirationDate.ValueChanged, AddressOf DbDateTimePickerExpirationDate_ValueChanged

        If Convert.IsDBNull(row("DateQualified")) Then       '10-21-08 This will fix the null record
            row("DateQualified") = Now.Date()
        End If

        ' This repeats the handler's enable logic for the loaded value, because the initial
        ' assignment raised no events.
        If Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
            lblExpirationDateNotice.Visible = True
            DbDateTimePickerExpirationDate.Enabled = False
        Else
            lblExpirationDateNotice.Visible = False
            DbDateTimePickerExpirationDate.Enabled = True
        End If
        CheckDateQualified()
    End Sub

#End Region
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dateQualified As Date       '12-15-15 Date object set to nothing
        Dim expirationDate As Date      '12-15-15 Date object set to nothing
        Dim EmployeeTrainingNotes As String     '12-15-15 String object
        Try
            ' Commits any pending binding edits before the picker values are read.
            bsEmployeeTraining.EndEdit()

            ' A picker holding DBNull leaves the local Date at its default value, and
            ' UpdateTraining receives that value.
            If Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
                dateQualified = CDate(DbDateTimePickerDateQualified.Value)
            End If
            If Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) Then
                expirationDate = CDate(DbDateTimePickerExpirationDate.Value)
            End If
            EmployeeTrainingNotes = (txtEmployeeTrainingNotes.Text.Trim)

            ' The database is updated first, so if it throws, the caller's row stays unchanged and
            ' the dialog stays open after the message.
            MyGlobals.Employee.UpdateTraining(_employeeID, _trainingID, dateQualified, expirationDate, EmployeeTrainingNotes)

            ' The picker values are copied as they are, so a cleared date is written back as
            ' DBNull.
            _row.Item("DateQualified") = DbDateTimePickerDateQualified.Value
            _row.Item("ExpirationDate") = DbDateTimePickerExpirationDate.Value
            _row.Item("EmployeeTrainingNotes") = txtEmployeeTrainingNotes.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bsEmployeeTraining.CancelEdit()
        Me.Close()
    End Sub

   
    Private Sub DbDateTimePickerDateQualified_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Convert.IsDBNull(DbDateTimePickerDateQualified.Value) Then
            lblExpirationDateNotice.Visible = True
            DbDateTimePickerExpirationDate.Enabled = False
            ' Clearing the qualified date also clears and locks the expiration date, because the
            ' expiration date cannot be set without one.
            DbDateTimePickerExpirationDate.Value = Convert.DBNull
        Else
            lblExpirationDateNotice.Visible = False
            DbDateTimePickerExpirationDate.Enabled = True

            ' With _expirationDays = 365, the expiration becomes the qualified date plus 365 days,
            ' with the time part dropped by .Date. When the value is 0 or less, the user's
            ' expiration date is left as it is.
            If _expirationDays > 0 Then
                DbDateTimePickerExpirationDate.Value = (CDate(DbDateTimePickerDateQualified.Value).AddDays(_expirationDays)).Date
            End If
        End If
        CheckDateQualified()
    End Sub

    Private Sub DbDateTimePickerExpirationDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckDateQualified()
    End Sub

    Private Sub frmEditEmployeeTraining_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(456, 385)
    End Sub

    Private Sub CheckDateQualified()
        ' When either date is DBNull, the warning keeps whatever visibility it had before.
        If Not Convert.IsDBNull(DbDateTimePickerDateQualified.Value) AndAlso Not Convert.IsDBNull(DbDateTimePickerExpirationDate.Value) Then
            If CDate(Me.DbDateTimePickerDateQualified.Value) > CDate(Me.DbDateTimePickerExpirationDate.Value) Then 'If Date Qualified is greater than expire date, then display warning
                lblDateQualifiedWarning.Visible = True
            Else
                lblDateQualifiedWarning.Visible = False
            End If
        End If
    End Sub
End Class
