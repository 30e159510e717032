''' <summary>
''' Shows one employee's training records, loaded through MyGlobals.Employee.GetTraining for the
''' panel's ParentRecordID, and lets the user add, edit, delete or refresh them. Adding and editing
''' open modal dialogs for the current parent employee or the selected row. Only a successful add
''' (OK) reloads the whole list. Deleting checks whether the training is required, asks for
''' confirmation, and removes the row from the view only after the back-end delete succeeds. Every
''' paint of the grid enables or disables Edit and Delete according to whether it has rows.
''' </summary>
Public Class EmployeeTrainingInfoPanel

    Protected Overrides Function GetDataSource() As DataSet
        Return MyGlobals.Employee.GetTraining(Me.ParentRecordID)

    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim empID As Integer = Me.ParentRecordID
        ' A zero or negative ID means there is no parent employee, so no dialog opens.
        If empID > 0 Then
            Using frm As New frmAddEmployeeTraining
                frm.LoadDialog(empID, Me.ParentDisplayName)
                ' The list reloads only when the dialog returns OK; cancelling leaves the grid as
                ' it was.
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.RefreshContents()
                End If

            End Using

        End If

    End Sub
    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.btnAdd.Text = Language.GetSingleTonInstance.GetDisplayText("000020")
            Me.btnEdit.Text = Language.GetSingleTonInstance.GetDisplayText("000021")
            Me.btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000022")
            Me.btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032") 'Refresh Screen
            Dim msgNoPanelTranslation As String = Language.GetSingleTonInstance.GetDisplayText("000091")
            Dim headingText As String = Language.GetSingleTonInstance.GetDisplayText("000038")
            Dim toolTipText As String = Language.GetSingleTonInstance.GetDisplayText("000095")
            ' An empty title shows the no-translation message and leaves the help context and
            ' tooltip unset.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = msgNoPanelTranslation
            Else
                ' Ampersands are doubled so a title such as "Health & Safety" keeps its ampersand
                ' instead of it being read as an access-key marker.
                .HeadingText = headingText & " " & titleText.Replace("&", "&&")
                .HelpContext = "EditATrainingInstanceRecord"
                .tTip.SetToolTip(.btnHelpSpecific, toolTipText)
            End If

        End With
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim rowView As DataRowView = Me.CurrentRowView

        If Not IsNothing(rowView) Then
            Try
                Dim trainingId As Integer = CInt(rowView("TrainingID"))
                Dim empID As Integer = Me.ParentRecordID
                Dim empName As String = Me.ParentDisplayName
                Dim trainingName As String = rowView.Row.Item("TrainingName").ToString
                ' This fallback keeps the confirmation prompt readable when the row has no
                ' training name.
                If String.IsNullOrEmpty(trainingName) Then trainingName = "this training"

                ' Training that is still required cannot be deleted, so the method returns before
                ' asking for confirmation. A line break is passed as the format argument of the
                ' message.
                If MyGlobals.Employee.IsTrainingRequired(empID, trainingId) Then
                    Dim msg As String = String.Empty
                    msg = Language.GetSingleTonInstance().GetDisplayText("000247")
                    MsgBox(String.Format(msg, vbCrLf), MsgBoxStyle.Information)
                    Return
                End If

                If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000248"), _
                empName, _
                trainingName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' The row leaves the view only if the back-end delete returns True; otherwise
                    ' the grid is left unchanged.
                    If MyGlobals.Employee.DeleteEmployeeTraining(empID, trainingId) Then
                        rowView.Delete()

                    End If

                End If

            Catch ex As Exception
                ' Any failure, including CInt on a null TrainingID, is reported in a message box
                ' rather than propagated.
                MsgBox(ex.Message)

            End Try

        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshContents()

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.EditRecord()
    End Sub

    Private Sub gridViewEmployeeTraining_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewEmployeeTraining.CellDoubleClick
        ' A row index of -1 is the header row, so double-clicking a column header does not open
        ' the editor.
        If e.RowIndex >= 0 Then
            EditRecord()

        End If

    End Sub
    Private Sub EditRecord()
        Dim rowView As DataRowView = Me.CurrentRowView
        If Not IsNothing(rowView) Then
            Dim trainingName As String = rowView.Row.Item("TrainingName").ToString
            Using frm As New frmEditEmployeeTraining
                frm.LoadDialog(rowView.Row, Me.ParentDisplayName, trainingName)
                Dim result As DialogResult = frm.ShowDialog()
            End Using

        End If
    End Sub

    Private Sub gridViewEmployeeTraining_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewEmployeeTraining.Paint
        ' Because this runs on every repaint, the button state follows the row count after adds,
        ' deletes and refreshes.
        If Me.gridViewEmployeeTraining.RowCount = 0 Then
            Me.btnEdit.Enabled = False
            Me.btnDelete.Enabled = False
        Else
            Me.btnEdit.Enabled = True
            Me.btnDelete.Enabled = True
        End If

    End Sub

End Class
