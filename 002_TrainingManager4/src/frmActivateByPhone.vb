Imports System.Security.Cryptography

Public Class frmActivateByPhone

#Region "Form"

    ''' <summary>
    ''' Fills every label and button with localized text, then shows the lowercase machine name for
    ''' the user to read out. It also clears lblMessage, which only btnActivate_Click sets on a
    ''' failed attempt.
    ''' </summary>
    Private Sub frmActivateByPhone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the form's font to the alternate font, if necessary
        MyGlobals.SetAlternateFont(Me)
        MyGlobals.SetAlternateFont(linkMachineName, 8.25!)

        'Set Multi-Language Text
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000381")
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000520")
        lblInfoMessage.Text = Language.GetSingleTonInstance().GetDisplayText("000519")
        lblProductKey.Text = Language.GetSingleTonInstance().GetDisplayText("000377")
        lblEmailAddress.Text = Language.GetSingleTonInstance().GetDisplayText("000378")
        lblActivationCode.Text = Language.GetSingleTonInstance().GetDisplayText("000518")
        lblMachineName.Text = Language.GetSingleTonInstance().GetDisplayText("000521")

        btnActivate.Text = Language.GetSingleTonInstance().GetDisplayText("000379")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")

        ' Lowercasing here does not change the expected code, because the hash input is lowercased
        ' as a whole anyway.
        linkMachineName.Text = My.Computer.Name.ToLower
        lblMessage.Text = String.Empty

    End Sub

#End Region

#Region "Buttons"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The expected code is built by joining product key, email and machine name, lowercasing the
    ''' result, UTF-8 encoding it and hashing it with SHA-256. The first 5 hash bytes become 8
    ''' base64 characters, the last being '=' padding, and that string is lowercased. The typed code
    ''' must equal it. Empty fields still hash, so they are not rejected before the comparison.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click


        ' validate activation code
        If (txtActivationCode.Text = ValidateActivationCode(txtProductKey.Text, txtEmail.Text, My.Computer.Name)) Then
            ' code is valid, activate program
            Activation.Activate(True, txtProductKey.Text, txtEmail.Text, linkMachineName.Text.ToLower)
            MsgBox(Language.GetSingleTonInstance().GetDisplayText("000438"), MsgBoxStyle.Information)
            ' Closes only after Activate has run and the success box has been dismissed.
            Me.Close()
        Else
            ' On a mismatch the form stays open with the entered values kept, so the user can
            ' correct the code and retry.
            lblMessage.Text = Language.GetSingleTonInstance().GetDisplayText("000439")
        End If

    End Sub

    ''' <summary>
    ''' Computes the expected activation code
    ''' </summary>
    Private Function ValidateActivationCode(ProductKey As String, email As String, MachineName As String) As String

        ' use secure hash algorithum
        Dim algo As HashAlgorithm = New SHA256Managed()

        ' return the first 5 bytes of the hash, base64-encoded
        Return Convert.ToBase64String(algo.ComputeHash(System.Text.Encoding.UTF8.GetBytes((ProductKey + email + MachineName).ToLower)), 0, 5).ToLower()

    End Function

#End Region

End Class
