Imports System.ComponentModel

Partial Public Class TrainingEventDetailsInfoPanel

    Private Sub SaveToolButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' The enclosing view is refreshed only after SaveChanges reports success. The grandparent
        ' is cast to TrainingEventView.
        If Me.ValidateChildren() AndAlso SaveChanges() AndAlso ((Not Me.Parent Is Nothing) _
        And (Not Me.Parent.Parent Is Nothing)) Then
            CType(Me.Parent.Parent, TrainingEventView).RefreshData()
        End If
    End Sub

    ''' <summary>
    ''' This code will create a record.  The actual database save will be executed when the user clicks the
    ''' save button or closes and saves the record
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub AddRecord()

        Dim dlg As frmAddTrainingEvent
        Dim dr As DialogResult

        ''Save any pending changes 
        SavePendingChanges()

        dlg = New frmAddTrainingEvent
        Try
            dlg.Initialize()

            ' Only OK goes on; any other result adds no row.
            dr = dlg.ShowDialog(Me.ParentForm)
            If dr = DialogResult.OK Then
                Try
                    'Save any pending changes for this record
                    SavePendingChanges()

                    Try
                        Dim newRecord As DataRowView = CType(ParentBindingSource.AddNew, DataRowView)

                        'The newly created record does not have its RowState set to added.  Therefore, for us to  
                        '     explicilty call save changes key off of row state to save.
                        '   We need to explicitly  set the RowState to DataRowState.Added so the save is done.  
                        If newRecord.Row.RowState = DataRowState.Unchanged Then 'It could be that the RowState is already set to added if the User selected a value that is the default for a control
                            ' SetAdded throws unless the row is Unchanged, so the check also keeps
                            ' a row that is already Added from failing here.
                            newRecord.Row.SetAdded()
                        End If
                        HighlightDefaultTextBox()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return
                    End Try

                    ' AddNew makes the new row Current, so the dialog's values are written onto
                    ' that row.
                    Dim rwEvent As DataRow = DirectCast(ParentBindingSource.Current, DataRowView).Row
                    With rwEvent
                        ' If no training is selected, CInt fails; the outer Catch shows the
                        ' message, and the row stays as AddNew left it.
                        .Item("TrainingID") = CInt(dlg.comboTrainings.SelectedValue)
                        .Item("TrainingEventName") = dlg.txtTrainingEventName.Text
                        .Item("TrainingEventNotes") = dlg.txtTrainingEventNotes.Text
                        .Item("TrainingEventDate") = dlg.DateTimePickerTrainingEventDate.Value
                        ' TrainingName is copied from the combo text so the label in SetTitleText
                        ' and the email dialog can show it without reloading.
                        .Item("TrainingName") = dlg.comboTrainings.Text
                    End With
                    SavePendingChanges()
                    HighlightDefaultTextBox()

                    'Use the currency manager to refresh the bindings
                    ParentBindingSource.CurrencyManager.Refresh()
                    HighlightDefaultTextBox()

                    If (Not Me.Parent Is Nothing) And _
                        (Not Me.Parent.Parent Is Nothing) Then
                        CType(Me.Parent.Parent, TrainingEventView).RefreshData()
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Finally
            If dlg IsNot Nothing Then
                dlg.Dispose()
            End If
        End Try

    End Sub


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim trainingEventID As Integer
        Dim trainingID As Integer
        Dim rwEvent As DataRow

        'Save any pending changes
        SavePendingChanges()

        trainingEventID = ParentRecordID

        ' Nothing opens unless the current record has a positive ID.
        If trainingEventID <= 0 Then Return

        rwEvent = DirectCast(ParentBindingSource.Current, DataRowView).Row

        ' A session with no TrainingID opens no dialog and shows no message.
        If Not Convert.IsDBNull(rwEvent("TrainingID")) Then
            trainingID = CInt(rwEvent("TrainingID"))
            Using diag As New frmEditTrainingEvent
                diag.ShowDialog(trainingEventID, trainingID, ParentDisplayName)
            End Using
        End If
    End Sub

    Private Sub btnEmailAttendees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmailAttendees.Click
        Dim drv As DataRowView
        Dim dlg As frmEmailAttendees
        drv = TryCast(ParentBindingSource.Current, DataRowView)
        If drv Is Nothing Then Return
        ' DBNull fields become empty strings through ToString, and so does a DBNull
        ' TrainingEventDate; CInt needs TrainingEventID to hold a value.
        dlg = New frmEmailAttendees(drv.Row.Item("TrainingName").ToString, drv.Row.Item("TrainingEventName").ToString, drv.Row.Item("TrainingEventLocation").ToString, If(Convert.IsDBNull(drv.Row.Item("TrainingEventDate")), String.Empty, CDate(drv.Row.Item("TrainingEventDate")).ToShortDateString), drv.Row.Item("TrainingEventNotes").ToString, CInt(drv.Row.Item("TrainingEventID")))
        Try
            dlg.ShowDialog()
        Finally
            If dlg IsNot Nothing Then
                dlg.Dispose()
            End If
        End Try

        drv = Nothing

    End Sub

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        Dim displayText As String
        Dim trainingName As String
        Dim row As DataRowView

        With Me.InfoPanelHeadingControl1
            Me.SaveToolStripButton.Text = Language.GetSingleTonInstance.GetDisplayText("000023")
            Me.btnEdit.Text = Language.GetSingleTonInstance.GetDisplayText("000058")
            Me.btnEmailAttendees.Text = Language.GetSingleTonInstance.GetDisplayText("000059")

            Dim defaultDisplayText As String = Language.GetSingleTonInstance.GetDisplayText("000133")
            Dim detailsDisplayText As String = Language.GetSingleTonInstance.GetDisplayText("000028")
            Dim help As String = Language.GetSingleTonInstance.GetDisplayText("000132")

            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = defaultDisplayText
            Else
                ' Doubling & makes a name like "A & B" show the ampersand instead of being read as
                ' a mnemonic prefix.
                .HeadingText = detailsDisplayText & " " & titleText.Replace("&", "&&")
                ' Help context and tooltip are set only when there is a title, so a blank title
                ' leaves the earlier values in place.
                .HelpContext = "ScheduleTraining"
                .tTip.SetToolTip(.btnHelpSpecific, help)
            End If

        End With

        trainingName = String.Empty

        If HaveCurrentRecord AndAlso (TypeOf ParentBindingSource.Current Is DataRowView) Then

            row = CType(ParentBindingSource.Current, DataRowView)

            If Not IsNothing(row.Row) AndAlso row.Row.Table.Columns.Contains("TrainingName") Then
                trainingName = row("TrainingName").ToString
            End If
        End If
        displayText = Language.GetSingleTonInstance.GetDisplayText("000134")

        If Not String.IsNullOrEmpty(trainingName) Then
            ' The localized text receives the name through its {0} placeholder.
            trainingName = String.Format(displayText, trainingName)
        End If

        ' With no current record or no TrainingName, the label is cleared rather than showing the
        ' design-time text.
        Me.lblTrainingName.Text = trainingName

    End Sub

    Private Sub TableLayoutPanel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TableLayoutPanel1.Click
        'So that whatever control was previously active may now lose focus and save
        Me.TableLayoutPanel1.Focus()
    End Sub

#Region " Validations "
    Protected Overrides Sub CustomControlsAddComplete()
        MyBase.CustomControlsAddComplete()
        Dim trainingEventName As TextBox

        trainingEventName = CType(Helpers.FindControl(Me, "txtTrainingEventName"), TextBox)

        If Not IsNothing(trainingEventName) Then
            ' Without a txtTrainingEventName control, no blank-name check is attached.
            AddHandler trainingEventName.Validating, AddressOf ValidateUniqueTrainingEvent
        End If

    End Sub

    ''' <summary>
    ''' New code to not allow something to be added to the control
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function ValidateUniqueTrainingEvent(ByVal sender As Object, ByVal e As CancelEventArgs) As Boolean

        If IsNothing(ParentBindingSource.Current) = False Then
            Dim txt As TextBox = CType(sender, TextBox)
            ' Only an empty name is refused; whitespace passes. Setting e.Cancel keeps focus in
            ' the textbox until a name is entered.
            If String.IsNullOrEmpty(txt.Text) = True Then

                'The Training Event is blank.  Tell the User to enter a name.
                ShowFieldMessage(sender, Training_Manager_4.Language.GetSingleTonInstance.GetDisplayText("000550"))

                'Cancel the Update
                e.Cancel = True
                Return False
            End If

        End If

    End Function
#End Region

End Class
