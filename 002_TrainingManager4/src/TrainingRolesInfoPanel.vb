''' <summary>
''' Lists the roles that require a training and lets the user add or remove them, the same links the
''' role panel edits, seen from the training's side. GetDataSource and SetTitleText supply the
''' training's roles and coded display texts when the panel refreshes. Adding opens
''' frmAddRelatedItems with the role list and the training's current roles, saves the result through
''' Training and reloads. Removing asks for confirmation, deletes the link through Role and then
''' drops the row.
''' </summary>
Public Class TrainingRolesInfoPanel

    Protected Overrides Function GetDataSource() As DataSet
        Return MyGlobals.Training.GetRoles(Me.ParentRecordID)
    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.btnAddRole.Text = Language.GetSingleTonInstance.GetDisplayText("000030")
            Me.btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000031")
            Me.btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000049")
            Else
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000039") & " " & titleText.Replace("&", "&&")
            End If
        End With
    End Sub

    Private Sub btnAddRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRole.Click
        Dim trainingID As Integer = Me.ParentRecordID
        ' No dialog opens when ParentRecordID is zero or less, because that means no training is
        ' current.
        If trainingID > 0 Then
            Dim title As String = Language.GetSingleTonInstance.GetDisplayText("000145") & " " & ParentDisplayName
            Using dlg As New frmAddRelatedItems
                dlg.LoadDialog(MyGlobals.Role.GetListBoxData(), MyGlobals.Training.GetRoles(trainingID), "RoleName", "RoleID", title, _
                               "Select the roles that require this training", Language.GetSingleTonInstance.GetDisplayText("000011"))
                If dlg.ShowDialog() = DialogResult.OK Then
                    Try
                        ' On success the list is reloaded whole; an exception only shows its
                        ' message.
                        DirectCast(GetViewData(), Training).UpdateRoles(trainingID, dlg.RevisedData)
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
                Dim roleID As Integer = CInt(rowView("RoleID"))
                ' Text "000276" takes the removed item as {0} and the role name as {1}.
                If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000276"), ParentDisplayName, rowView("RoleName").ToString), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' This is the same Role call the role panel makes, with the role id first and
                    ' the training id second, so the link is removed the same way from either
                    ' side.
                    MyGlobals.Role.DeleteTrainingFromRole(roleID, Me.ParentRecordID)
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

    Private Sub gridViewTrainingRoles_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewTrainingRoles.Paint
        ' Re-evaluated on every paint, so the button follows the row count after a refresh or a
        ' row delete without any other hook.
        Me.btnDelete.Enabled = (Me.gridViewTrainingRoles.RowCount > 0)
    End Sub

End Class
