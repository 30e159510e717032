''' <summary>
''' Lists an employee's training history and lets the user delete entries. GetDataSource supplies
''' the rows for the current record, and SetTitleText sets the button captions and heading from
''' display texts looked up by code; both run when the panel refreshes. A delete asks for
''' confirmation and removes the entry through Employee. The row is dropped from the bound list only
''' after that succeeds, and the Delete button follows the grid's row count each time the grid
''' paints.
''' </summary>
Public Class EmployeeHistoryInfoPanel

    Protected Overrides Function GetDataSource() As DataSet
        Return MyGlobals.Employee.GetTrainingHistory(Me.ParentRecordID)
    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000022")
            Me.btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000091")
            Else
                ' With an empty title a fixed text is used; otherwise the name follows, with each
                ' & doubled so WinForms shows it literally rather than reading it as an access-key
                ' marker.
                .HeadingText = Language.GetSingleTonInstance.GetDisplayText("000012") & ": " & titleText.Replace("&", "&&")
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim rowView As DataRowView = Me.CurrentRowView
        If Not IsNothing(rowView) Then
            Try
                Dim historyID As Integer = CInt(rowView("EmployeeTrainingHistoryID"))
                Dim trainingName As String = rowView("TrainingName").ToString
                ' Text "000248" takes the employee name as {0} and the training name as {1}.
                If MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000248"), Me.ParentDisplayName, trainingName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' The row leaves the grid only when the delete reports success; a failure
                    ' leaves it in place, and any exception's message is shown instead.
                    If MyGlobals.Employee.DeleteTrainingHistory(historyID) Then
                        rowView.Delete()
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshContents()
    End Sub

    Private Sub gridViewEmployeeHistory_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewEmployeeHistory.Paint
        Me.btnDelete.Enabled = (Me.gridViewEmployeeHistory.RowCount > 0)
    End Sub

End Class
