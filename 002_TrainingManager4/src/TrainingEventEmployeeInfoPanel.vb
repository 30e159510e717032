' Lists the employees attached to one training event, loading rows by the parent record ID and
' labelling the heading and buttons with localized text. Adding employees reads the training ID
' from the parent binding source's current row, opens a dialog, and reloads the list only when it
' returns OK.
Option Strict On
Option Explicit On
Option Infer Off

Public Class TrainingEventEmployeeInfoPanel
    Inherits ListInfoPanelBase

    ' Functions to implement ListInfoPanelBase
    Protected Overrides Function GetDataSource() As System.Data.DataSet
        Return MyGlobals.TrainingEvent.GetEmployees(ParentRecordID)
    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        Dim headingTextFormat As String
        Dim noRecordsText As String
        With InfoPanelHeadingControl1
            Me.btnAddEmployee.Text = Language.GetSingleTonInstance.GetDisplayText("000061")
            Me.btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")
            noRecordsText = Language.GetSingleTonInstance.GetDisplayText("000133")
            headingTextFormat = Language.GetSingleTonInstance.GetDisplayText("000064")

            ' A null or empty title shows only the no-records text, without the heading prefix.
            If String.IsNullOrEmpty(titleText) = True Then
                .HeadingText = noRecordsText
            Else
                ' Ampersands are doubled, so a title of "A & B" becomes "A && B", which WinForms
                ' text shows as one literal & rather than a mnemonic marker.
                .HeadingText = headingTextFormat & " " & titleText.Replace("&", "&&")
            End If
        End With
    End Sub

    Private Sub btnAddEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEmployee.Click
        Dim trainingEventID As Integer = ParentRecordID
        ' An ID of zero or less opens no dialog.
        If trainingEventID > 0 Then
            Try
                Dim drv As DataRow
                drv = CType(Me.ParentBindingSource.Current, DataRowView).Row
                If Not IsNothing(drv) Then
                    ' A null TrainingID in the current row skips the dialog without any message.
                    If Not IsDBNull(drv("TrainingID")) Then
                        Dim trainingID As Integer = CInt(drv("TrainingID"))
                        Using frm As New frmAddTrainingEventEmployees
                            If frm.ShowDialog(trainingEventID, trainingID, ParentDisplayName) = DialogResult.OK Then
                                Me.RefreshContents()
                            End If
                        End Using
                    End If
                End If
            Catch ex As Exception
                ' A failed cast or a missing current item ends up here as a message box instead of
                ' propagating.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshContents()
    End Sub
End Class
