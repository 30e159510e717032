''' <summary>
''' Lets the user view and change the application's stored options through a dialog whose captions
''' all come from the Language lookup. On load, the controls are filled from My.Settings. Save
''' writes them back only after any non-empty database path passes a version check. The two
''' day-count boxes accept only digits and control keys, which keeps the Integer conversions at save
''' time mostly safe from letters. Errors in load, save and browse are routed to
''' LogAndDisplayDetailedErrorDestiption rather than thrown.
''' </summary>
Public Class Options

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000005")

        Me.Text = Language.GetSingleTonInstance.GetDisplayText("000024")
        chkbRunAtStartUp.Text = Language.GetSingleTonInstance.GetDisplayText("000025")
        lblEmployeeTrainingExpiresInXDays.Text = Language.GetSingleTonInstance.GetDisplayText("000026")
        lblTrainingEventScheduledForYDays.Text = Language.GetSingleTonInstance.GetDisplayText("000027")
        lblBrowseDB.Text = Language.GetSingleTonInstance.GetDisplayText("000028")
        btnSave.Text = Language.GetSingleTonInstance.GetDisplayText("000029")
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000002")
        Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000030")
        Label4.Text = Language.GetSingleTonInstance.GetDisplayText("000030")
        ' If reading any setting throws, the remaining fields are left as designed and the form
        ' still opens after the error is shown.
        Try
            With My.Settings
                chkbRunAtStartUp.Checked = .RunOnOSStartUp
                txtEmployeeTrainingExpiresInXDays.Text = CStr(.EmployeeTrainingExpiresInXDays)
                txtTrainingEventScheduledForYDays.Text = CStr(.TrainingEventScheduledForYDays)
                txtBrowseDB.Text = .DBFilePath
            End With

            ' Enabled is only displayed here as a coloured label; this dialog never changes it.
            If My.Settings.Enabled = True Then
                Me.lblEnabled.ForeColor = Color.Blue
                Me.lblEnabled.Text = Language.GetSingleTonInstance.GetDisplayText("000038")
            Else
                Me.lblEnabled.ForeColor = Color.Red
                Me.lblEnabled.Text = Language.GetSingleTonInstance.GetDisplayText("000039")
            End If
        Catch ex As Exception
            LogAndDisplayDetailedErrorDestiption(ex)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' An empty path skips the version check entirely, so saving with a cleared path stores
            ' an empty DBFilePath.
            If Not String.IsNullOrEmpty(txtBrowseDB.Text) Then
                Dim connObj As New ConnectionInfo(txtBrowseDB.Text)

                Dim dbVersion As DbVersionType = NotifyTrainingManagerBusinessLogic.GetTrainingManagerVersion(connObj)

                ' Any result other than TM4 rejects the file and returns before the With block
                ' below, so no setting is changed or saved.
                If dbVersion <> DbVersionType.TM4 Then
                    MsgBox(Language.GetSingleTonInstance.GetDisplayText("000035"))
                    txtBrowseDB.Text = String.Empty
                    Exit Sub
                End If
            End If

            With My.Settings
                .RunOnOSStartUp = chkbRunAtStartUp.Checked
                ' An empty box or a number too large for Integer (for example "99999999999")
                ' throws here. Control goes to the Catch, and Save is never reached, though
                ' RunOnOSStartUp was already assigned in memory.
                .EmployeeTrainingExpiresInXDays = CType(txtEmployeeTrainingExpiresInXDays.Text, Integer)
                .TrainingEventScheduledForYDays = CType(txtTrainingEventScheduledForYDays.Text, Integer)
                .DBFilePath = txtBrowseDB.Text
                ' MemoText is reset on every successful save.
                .MemoText = String.Empty
                .Save()
            End With

            MessageBox.Show(Language.GetSingleTonInstance.GetDisplayText("000031"), Language.GetSingleTonInstance.GetDisplayText("000006"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' OK tells the caller that settings were saved; the Cancel button closes without
            ' setting a result.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogAndDisplayDetailedErrorDestiption(ex)
        End Try
    End Sub

    Private Sub btnBrowseDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDB.Click
        Try
            Dim Opendialog As New OpenFileDialog()
            Dim ResultUserDialog As DialogResult

            ' No file filter is set, so any file can be picked; its version is checked only when
            ' Save is clicked.
            ResultUserDialog = Opendialog.ShowDialog

            If ResultUserDialog = Windows.Forms.DialogResult.OK Then
                txtBrowseDB.Text = Opendialog.FileName
            End If

        Catch ex As Exception
            LogAndDisplayDetailedErrorDestiption(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnClearDataBasePath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearDataBasePath.Click
        ' Clearing the path lets Save succeed without a version check.
        Me.txtBrowseDB.Text = String.Empty
    End Sub

    Private Sub txtEmployeeTrainingExpiresInXDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeTrainingExpiresInXDays.KeyPress
        ' Marking the key handled discards anything that is neither a digit nor a control
        ' character such as backspace.
        If Not (Char.IsDigit(e.KeyChar)) And Not (Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTrainingEventScheduledForYDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrainingEventScheduledForYDays.KeyPress
        ' Uses the same digit-or-control rule as the other day-count box, so both values reach the
        ' Integer conversion in btnSave_Click.
        If Not (Char.IsDigit(e.KeyChar)) And Not (Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
End Class
