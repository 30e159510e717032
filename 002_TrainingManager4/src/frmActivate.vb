' Activates, re-checks or deactivates the product through a web call that takes the product key,
' email and lowercased machine name. On load, labels and button text depend on whether Activation
' reports the product as already activated. The Activate button stays disabled until the key is
' non-empty and the email passes the regex. A click locks the inputs, calls Web.ActivateProduct
' and branches on the returned string. The phone link instead closes the dialog with
' ActivateByPhone set for the caller to read.
Imports System.Text.RegularExpressions

Public Class frmActivate

    ''' <summary>
    ''' True only after the phone link was clicked; every other way of closing leaves it False.
    ''' </summary>
    Public ReadOnly Property ActivateByPhone() As Boolean
        Get
            Return _ActivateByPhone
        End Get
    End Property
    Private _ActivateByPhone As Boolean

    Private Sub frmActivate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyGlobals.SetAlternateFont(Me)
        EnableControls()
        ShowMessage(String.Empty, False, False)
        LoadLanguage()
        Me.Text = Language.GetSingleTonInstance.GetDisplayText("000360")
        ' Filling the key raises TextChanged, so EnableControls runs again with the stored key in
        ' place.
        If Activation.IsActivated() Then
            txtProductKey.Text = My.Settings.ProductKey
        End If
    End Sub

    Private Sub LoadLanguage()
        Label2.Text = Language.GetSingleTonInstance.GetDisplayText("000377")
        Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000378")
        ' An activated install hides the phone link by emptying its text and relabels the main
        ' button.
        If Activation.IsActivated() Then
            llActivateByPhone.Text = String.Empty
            btnActivate.Text = Language.GetSingleTonInstance.GetDisplayText("000417")
            Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000426")
        Else
            Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000376")
            llActivateByPhone.Text = Language.GetSingleTonInstance.GetDisplayText("000381")
            btnActivate.Text = Language.GetSingleTonInstance.GetDisplayText("000379")
        End If
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
    End Sub

    Private Sub EnableControls()
        ' The empty check keeps Nothing away from Regex.Match, which throws on a null input.
        Dim validEmail As Boolean = If(String.IsNullOrEmpty(txtEmail.Text) OrElse Not IsValidEmailAddress(txtEmail.Text), False, True)
        btnActivate.Enabled = (validEmail AndAlso Not String.IsNullOrEmpty(txtProductKey.Text))
        btnCancel.Enabled = True
        txtProductKey.Enabled = True
        txtEmail.Enabled = True
    End Sub

    ''' <summary>
    ''' Without a message the wait cursor is never shown. Refresh repaints at once, so the text
    ''' appears before the blocking web call that follows.
    ''' </summary>
    Private Sub ShowMessage(ByVal message As String, ByVal alert As Boolean, ByVal waitCursor As Boolean)
        lblMessage.Text = message

        If String.IsNullOrEmpty(message) Then
            waitCursor = False
        End If

        If alert = True Then
            lblMessage.ForeColor = Color.Red
        Else
            lblMessage.ForeColor = Color.Black
        End If

        If waitCursor Then
            Me.Cursor = Cursors.WaitCursor
        Else
            Me.Cursor = Cursors.Default
        End If

        Me.Refresh()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' The inputs stay locked until a branch that needs them calls EnableControls again.
        Me.btnActivate.Enabled = False
        Me.btnCancel.Enabled = False
        Me.txtProductKey.Enabled = False
        Me.txtEmail.Enabled = False
        Me.ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000380"), False, True)

        Dim result As String = String.Empty

        Try
            ' The last argument is True for a first activation and False when an activated install
            ' is re-checked, each with its own status text.
            If Not Activation.IsActivated() Then
                ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000380"), False, True)
                result = Web.ActivateProduct(Me.txtProductKey.Text, Me.txtEmail.Text, Environment.MachineName.ToLower(), True)
            Else
                ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000418"), False, True)
                result = Web.ActivateProduct(Me.txtProductKey.Text, Me.txtEmail.Text, Environment.MachineName.ToLower(), False)
            End If

            ' Replies are matched case-sensitively; only the invalid-code reply below is
            ' lowercased first.
            If result = "activate" Then
                Activation.Activate(True, Me.txtProductKey.Text, Me.txtEmail.Text, Environment.MachineName.ToLower())
                ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000414"), False, False)
                frmMain.mnuActivate.Text = Language.GetSingleTonInstance.GetDisplayText("000425")
                ' The sleep blocks the UI thread so the success text stays visible before the
                ' dialog closes.
                Threading.Thread.Sleep(1500)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            ElseIf result = "resetdemo" Then
                ' Unlike the activate branch, this one closes without setting DialogResult.
                Activation.ResetDemo(txtEmail.Text)
                ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000415"), False, False)
                Threading.Thread.Sleep(1500)
                Me.Close()
            ElseIf result = "deactivate" Then
                ' Clears the stored activation and restores the not-activated labels, the same
                ' texts as the Else branch of LoadLanguage.
                Activation.Activate(False, Nothing, Nothing, Nothing)
                ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000416"), True, False)
                Me.EnableControls()
                Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000376")
                llActivateByPhone.Text = Language.GetSingleTonInstance.GetDisplayText("000381")
                btnActivate.Text = Language.GetSingleTonInstance.GetDisplayText("000379")
                frmMain.mnuActivate.Text = Language.GetSingleTonInstance.GetDisplayText("000229")
                Threading.Thread.Sleep(1000)
                Me.Hide()

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

                ' These frmMain calls still run after Close, inside this handler.
                frmMain.OpenDatabase(Nothing)
                frmMain.HandlefrmMainShown()
            Else
                ' This one reply becomes localized text; any other reply is shown word for word in
                ' red.
                If result.ToLower = "invalid activation code" Then
                    ShowMessage(Language.GetSingleTonInstance.GetDisplayText("000439"), True, False)
                Else
                    ShowMessage(result, True, False)
                End If
                Me.EnableControls()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception, such as one from the web call, is shown in red and the inputs are
            ' unlocked.
            ShowMessage(ex.Message, True, False)
            Me.EnableControls()
        End Try
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductKey.TextChanged, txtEmail.TextChanged
        EnableControls()
    End Sub

    Public Function IsValidEmailAddress(ByVal emailAddress As String) As Boolean
        Dim regex_str As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

        Dim regexEmailTest As System.Text.RegularExpressions.Match = Regex.Match(emailAddress, regex_str)
        Return regexEmailTest.Success

    End Function

    ''' <summary>
    ''' Closes without setting DialogResult; the caller tells this path apart by ActivateByPhone.
    ''' </summary>
    Private Sub llActivateByPhone_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llActivateByPhone.LinkClicked
        _ActivateByPhone = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No Close call follows; setting DialogResult is what ends a dialog shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel


    End Sub
End Class
