' Shows a dialog that emails a single exported report file. The caller creates the form, calls
' AddAttachment with the file's path and display name, and then shows it. OK builds a message
' using the SMTP server and sender address from My.Settings, sends it, and deletes the file.
' Cancel deletes the file without sending. Labels come from the language display texts, and OK
' stays disabled until the typed address passes the address check.
Imports System.Net.Mail
Imports System.IO

Public Class frmSendEmail
    ''' <summary>
    ''' Pairs the file path, which the send and cancel handlers read, with the name shown in the
    ''' attachment label.
    ''' </summary>
    Private Class ReportAttachment
        Property Path As String
        Property DisplayName As String
    End Class
    ''' <summary>
    ''' Holds at most one entry because AddAttachment clears it first. The handlers read index 0, so
    ''' AddAttachment must be called before either button is clicked.
    ''' </summary>
    Private _Attachments As New List(Of ReportAttachment)

#Region "Properties"
    Private _SMPTHost As String

    Public Property SMTPHost() As String
        Get
            Return _SMPTHost
        End Get
        Set(ByVal value As String)
            _SMPTHost = value
        End Set
    End Property

    Public Property ToAddress() As String
        Get
            Return txtToAddress.Text
        End Get
        Set(ByVal value As String)
            txtToAddress.Text = value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return txtSubject.Text
        End Get
        Set(ByVal value As String)
            txtSubject.Text = value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return txtBody.Text
        End Get
        Set(ByVal value As String)
            txtBody.Text = value
        End Set
    End Property

#End Region

#Region "Methods"
    Public Sub AddAttachment(ByVal Path As String, ByVal DisplayName As String)
        ' In this version we will clear the attachment each time just in case
        ' we had a previous send attempt that failed
        _Attachments.Clear()
        _Attachments.Add(New ReportAttachment With {.Path = Path, .DisplayName = DisplayName})
        Call RefreshAttachmentsList()
    End Sub

    Private Sub RefreshAttachmentsList()
        ' Shows only the first entry, which is the only one the list can hold.
        lblAttachmentFiles.Text = _Attachments(0).DisplayName
    End Sub

#End Region
#Region "Event Handlers"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Deletes the exported file before closing, so a cancelled email leaves no copy
            ' behind.
            IO.File.Delete(_Attachments(0).Path)
            _Attachments.Clear()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim msg As MailMessage
        Dim smtp As SmtpClient

        smtp = New SmtpClient(My.Settings.SMTPServer)
        msg = New MailMessage
        btnOk.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        msg.Subject = txtSubject.Text
        msg.Body = txtBody.Text
        msg.To.Add(txtToAddress.Text)
        ' The message is fully built before the checks below. It is sent only if both the
        ' validation and the non-blank test pass; otherwise the form just closes.
        msg.Attachments.Add(New Attachment(Me._Attachments(0).Path))
        If Validation.EmailValidation(txtToAddress) Then
            If Not String.IsNullOrEmpty(txtToAddress.Text.Trim) Then
                Try
                    msg.From = New MailAddress(My.Settings.EmailFromAddress)
                    smtp.Send(msg)
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    smtp.Dispose()
                    smtp = Nothing
                    ' Disposing the attachment releases its hold on the file, which the delete
                    ' below needs.
                    msg.Attachments(0).Dispose()
                    msg.Attachments.Dispose()
                    msg.Dispose()
                    msg = Nothing
                End Try
                Try
                    ' Runs whether Send succeeded or failed, so the exported file is removed
                    ' either way.
                    IO.File.Delete(_Attachments(0).Path)
                    _Attachments.Clear()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        Me.Close()
    End Sub
#End Region

    Private Sub frmSendEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTo.Text = Language.GetSingleTonInstance().GetDisplayText("000528")
        lblSubject.Text = Language.GetSingleTonInstance().GetDisplayText("000529")
        lblBody.Text = Language.GetSingleTonInstance().GetDisplayText("000530")
        lblAttachments.Text = Language.GetSingleTonInstance().GetDisplayText("000013")
        btnOk.Text = Language.GetSingleTonInstance().GetDisplayText("000531")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")
        ' disable the ok button
        btnOk.Enabled = False
    End Sub
    Private Sub txtToAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToAddress.TextChanged
        ' Re-checked on every text change, so OK follows the current address.
        If MyGlobals.EmailAddressCheck(CType(sender, TextBox).Text) Then
            btnOk.Enabled = True
        Else
            btnOk.Enabled = False
        End If
    End Sub
End Class
