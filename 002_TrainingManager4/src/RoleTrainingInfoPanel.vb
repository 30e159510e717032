''' <summary>
''' Lists the trainings a role requires and lets the user add or remove them. GetDataSource supplies
''' the role's trainings, and SetTitleText sets the captions and heading from coded display texts
''' when the panel refreshes. Adding opens frmAddRelatedItems with the training list and the role's
''' current trainings, saves the revised set through Role and reloads. Removing asks for
''' confirmation, deletes the link and then drops the row from the bound list. The Delete button
''' tracks the grid's row count on every paint.
''' </summary>
Public Class RoleTrainingInfoPanel

    Protected Overrides Function GetDataSource() As DataSet
        Return MyGlobals.Role.GetTrainings(Me.ParentRecordID)
    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.btnAddTraining.Text = Language.GetSingleTonInstance.GetDisplayText("000020")
            Me.btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000022")
            Me.btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000102")
            Else
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000038") & " " & titleText.Replace("&", "&&")
            End If
        End With
    End Sub

    Private Sub btnAddTraining_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTraining.Click
        Dim roleID As Integer = Me.ParentRecordID
        ' A ParentRecordID of zero or less means no role is current, so no dialog opens.
        If roleID > 0 Then
            Dim title As String = Language.GetSingleTonInstance.GetDisplayText("000038") & " " & ParentDisplayName
            Using dlg As New frmAddRelatedItems
                ' The dialog gets the training list and the role's present trainings, named by
                ' their TrainingName and TrainingID columns.
                dlg.LoadDialog(MyGlobals.Training.GetListBoxData(), MyGlobals.Role.GetTrainings(roleID), "TrainingName", "TrainingID", title, _
                               "Select the training this role requires", Language.GetSingleTonInstance.GetDisplayText("000010"))
                If dlg.ShowDialog() = DialogResult.OK Then
                    Try
                        ' Training added to the role is also given to the role's employees.
                        DirectCast(GetViewData(), Role).UpdateTrainings(roleID, dlg.RevisedData)
                        ' The whole list is reloaded after the update; on an exception only the
                        ' message is shown, and the list stays as it was.
                        Me.RefreshContents()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End Using
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim rowView As DataRowView = Me.CurrentRowView
        If Not IsNothing(rowView) Then
            Try
                Dim trainingID As Integer = CInt(rowView("TrainingID"))
                ' Text "000276" takes the removed item as {0} and the role name as {1}.
                If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000276"), rowView("TrainingName").ToString, ParentDisplayName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    MyGlobals.Role.DeleteTrainingFromRole(Me.ParentRecordID, trainingID)
                    ' The row is dropped from the bound list without a reload; if the delete call
                    ' throws, the catch below skips this step.
                    rowView.Delete()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshContents()
    End Sub

    Private Sub gridViewRoleTraining_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewRoleTraining.Paint
        Me.btnDelete.Enabled = (Me.gridViewRoleTraining.RowCount > 0)
    End Sub

End Class
