''' <summary>
''' Lists the attachments of the parent record for the current Category in a grid, and lets the user
''' add, open, delete and reload them. GetDataSource fetches the list from GetViewData.Attachments,
''' and each successful add or delete calls RefreshContents so the grid shows the store's new state.
''' Both view and delete take the selected row from bsAttachments through GetCurrentRow, and an
''' AttachmentID of 0 means nothing is selected. Errors from the store or the file system are caught
''' and shown in a message box instead of being passed on.
''' </summary>
Public Class AttachmentsInfoPanel

    Inherits ListInfoPanelBase

    Protected Overrides Function GetDataSource() As System.Data.DataSet

        Return GetViewData.Attachments.GetAttachmentList(ParentRecordID, Category)

    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)

        With InfoPanelHeadingControl1

            btnAdd.Text = Language.GetSingleTonInstance.GetDisplayText("000034")
            btnView.Text = Language.GetSingleTonInstance.GetDisplayText("000036")
            btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000035")
            btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")

            Dim defaultHeading As String = Language.GetSingleTonInstance.GetDisplayText("000169")
            Dim headingFormat As String = Language.GetSingleTonInstance.GetDisplayText("000037")
            Dim helpText As String = Language.GetSingleTonInstance.GetDisplayText("000170")

            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = defaultHeading
            Else
                ' Each ampersand is doubled so the heading shows it literally rather than as a
                ' mnemonic prefix, so a title of "R&D" appears as "R&D" and not as an underlined
                ' D.
                .HeadingText = headingFormat & " " & titleText.Replace("&", "&&")
                .HelpContext = "AddAnAttachment"
                .tTip.SetToolTip(.btnHelpSpecific, helpText)
            End If

        End With

    End Sub

    Private Sub btnAddAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim fileName As String = String.Empty

        ' A ParentRecordID of 0 means there is no parent record to attach to, so the file dialog
        ' is never opened.
        If ParentRecordID = 0 Then Exit Sub

        Using op As New OpenFileDialog()

            If op.ShowDialog() = DialogResult.OK Then
                fileName = op.FileName
            End If

        End Using

        ' The name stays empty when the dialog is cancelled, so nothing is stored.
        If Not String.IsNullOrEmpty(fileName) Then
            Try
                GetViewData.Attachments.AddAttachment(ParentRecordID, Category, fileName)
                RefreshContents()
            Catch ex As System.Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Sub btnDeleteAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim attachmentID As Integer
        Dim fileName As String = String.Empty

        If Not IsNothing(GetCurrentRow()) Then
            attachmentID = CInt(GetCurrentRow().Item("AttachmentID"))
            fileName = GetCurrentRow().Item("FileName").ToString
        End If

        ' attachmentID keeps its default of 0 when no row is current, so deletion is skipped.
        If attachmentID > 0 Then
            ' The vbCrLf and the file name go into the localized format as arguments 0 and 1.
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox(String.Format(String.Format("{0}", Language.GetSingleTonInstance.GetDisplayText("000525")), vbCrLf, fileName), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Try
                    GetViewData.Attachments.DeleteAttachment(attachmentID)
                    RefreshContents()
                Catch ex As System.Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub btnViewAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        If CurrentAttachmentID() > 0 Then
            Dim absPath As String = Nothing
            Try
                absPath = GetViewData.Attachments.GetAbsolutePath(CurrentAttachmentID())

                If String.IsNullOrEmpty(absPath) Then
                    Throw New Exception("Invalid Attachment record")
                End If

                ' The stored path can point to a file that no longer exists, so the code checks
                ' first and raises a clearer message instead of letting Process.Start fail.
                If Not IO.File.Exists(absPath) Then
                    Throw New Exception(String.Format("The attachment at {1} does not exist{0}{0}Please verify that your Attachment Path option is properly set.", vbCrLf, absPath))
                End If

                ' Opens the file in the program the shell associates with its type.
                Process.Start(absPath)
            Catch ex As System.Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Function GetCurrentRow() As System.Data.DataRowView

        ' Current is Nothing when the binding source has no rows, and the cast then also gives
        ' Nothing.
        Return CType(bsAttachments.Current, System.Data.DataRowView)

    End Function

    Private Function CurrentAttachmentID() As Integer

        ' With no current row the function ends without a Return and yields 0, which callers treat
        ' as no selection.
        If Not IsNothing(GetCurrentRow()) Then
            Return CInt(GetCurrentRow().Item("AttachmentID"))
        End If

    End Function

    Private Sub gridViewAttachments_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewAttachments.CellDoubleClick

        ' Header cells report an index of -1, so a double-click on a header does not open
        ' anything.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            btnViewAttachment_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshContents()
    End Sub


    Private Sub gridViewAttachments_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewAttachments.Paint

        ' The button states are recalculated on every paint, so they follow the row count after
        ' each reload without a separate update.
        If gridViewAttachments.RowCount = 0 Then
            btnDelete.Enabled = False
            btnView.Enabled = False
        Else
            btnDelete.Enabled = True
            btnView.Enabled = True
        End If

    End Sub
End Class
