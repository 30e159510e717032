' Shows the about dialog, filling its captions on load from the language singleton's display
' texts. It adds the registered user and product key only when activation reports the product as
' activated. The database path is shown shortened, or as a "None" placeholder, which the link
' handler checks before opening Explorer. Other link and mouse handlers open further dialogs
' modally.
Imports System.Reflection

Public NotInheritable Class frmAbout
#Region "Form Events"
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetAlternateFont(Me)
        Dim strayTitle As String
        Dim tString As String

        If My.Application.Info.Title <> "" Then
            strayTitle = Language.GetSingleTonInstance.GetDisplayText("000342")
        Else
            strayTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = Language.GetSingleTonInstance.GetDisplayText("000410")
        LabelProductName.Text = Language.GetSingleTonInstance.GetDisplayText("000360")
        LabelVersion.Text = String.Format(Language.GetSingleTonInstance.GetDisplayText("000413") & " {0}", My.Application.Info.Version.ToString)
        LabelCopyright.Text = Language.GetSingleTonInstance.GetDisplayText("000384")
        LabelCompanyName.Text = Language.GetSingleTonInstance.GetDisplayText("000412")
        TextBoxDescription.Text = Language.GetSingleTonInstance.GetDisplayText("000382")
        lblActivation.Text = Language.GetSingleTonInstance.GetDisplayText("000387")
        ' When activated, the registered-user line replaces the localized activation caption set
        ' just above.
        If Activation.IsActivated Then
            lblActivation.Text = String.Format("Registered to {0}", Activation.RegisteredUser)
        End If
        If Activation.IsActivated() Then
            txtProductKey.Visible = True
            txtProductKey.Text = My.Settings.ProductKey
        Else
            txtProductKey.Visible = False
        End If
        llblVersionLog.Text = Language.GetSingleTonInstance.GetDisplayText("000388")

        lblDatabaseLocation.Text = Language.GetSingleTonInstance.GetDisplayText("000389")
        OKButton.Text = Language.GetSingleTonInstance.GetDisplayText("000074")
        llblDatabaseLocation.Text = Language.GetSingleTonInstance.GetDisplayText("000390")
        ' Paths over 80 characters keep their first 78 plus "...". A 100-character path shows as
        ' 81 characters, while one of 79 or 80 is left whole.
        tString = My.Settings.DatabasePath
        If Not String.IsNullOrEmpty(tString) Then
            If tString.Length > 80 Then
                tString = String.Format("{0}...", tString.Substring(0, 78))
            End If
        Else
            ' The click handler below compares the link text against this exact word to tell that
            ' no database path is set.
            tString = "None"
        End If
        llblDatabaseLocation.Text = tString
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
    Private Sub llblVersionLog_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblVersionLog.LinkClicked
        frmVersionLog.ShowDialog()
    End Sub

    Private Sub LogoPictureBox_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles LogoPictureBox.MouseDoubleClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' ModifierKeys holds only Shift, Control and Alt, so the equality needs all three
                ' held together during a right double-click.
                If Control.ModifierKeys = (Keys.Shift Or Keys.Control Or Keys.Alt) Then
                    Dim eeForm As New frmEasterEgg
                    eeForm.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Any failure while opening the dialog reports the exception message with two line
            ' breaks after it.
            MsgBox(String.Format("{0}{1}{1}Make sure you have flash installed", ex.Message, vbCrLf))
        End Try
    End Sub

    Private Sub llblDatabaseLocation_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblDatabaseLocation.LinkClicked
        If llblDatabaseLocation.Text = "None" Then Exit Sub
        Try
            ' Explorer opens the folder containing the database file rather than the file itself.
            ' If the path has no parent folder or is invalid, the exception is caught below and
            ' the path is shown in a localized error message.
            Process.Start("Explorer.exe", System.IO.Directory.GetParent(My.Settings.DatabasePath).FullName)
        Catch ex As Exception
            MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000459"), My.Settings.DatabasePath), MsgBoxStyle.Critical, "Cannot locate folder")
        End Try
    End Sub
#End Region

End Class
