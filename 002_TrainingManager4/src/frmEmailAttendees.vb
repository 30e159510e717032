''' <summary>
''' A dialog that takes a training event's details and ID and lets the user email everyone enrolled
''' in that event. The constructor fills read-only text boxes and labels, loads the attendees'
''' addresses into _Attendees, and shows how many were found. btnOK sends one message straight
''' through the configured SMTP server, with all attendees in its To list. btnAlternateEmail instead
''' builds a mailto: URI and hands it to the default mail program. Both paths fill the same subject
''' and body templates from the text boxes and field labels, and both close the form only when they
''' succeed.
''' </summary>
Public Class frmEmailAttendees

#Region "Members"

    ''' <summary>
    ''' Used only to build the attendee query in the constructor.
    ''' </summary>
    Private _TrainingEventID As Int32
    ''' <summary>
    ''' Column 0 is EmployeeEmail and column 1 is EmployeeName; both send paths read only column 0.
    ''' </summary>
    Private _Attendees As DataTable

#End Region

#Region "Events"

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Try
            'send throuh SMTP server
            If String.IsNullOrEmpty(My.Settings.SMTPServer) Then
                Dim MsgboxMessage As String = Language.GetSingleTonInstance().GetDisplayText("000267")
                Dim MsgBoxCaption As String = Language.GetSingleTonInstance().GetDisplayText("000268")
                MsgBox(MsgboxMessage, MsgBoxStyle.Information, MsgBoxCaption)
                Return
            End If

            'prepare email
            Using client As New Net.Mail.SmtpClient(My.Settings.SMTPServer)
            Using mmsg As New Net.Mail.MailMessage


            'Add the valid recipients
            For Each thisrow As DataRow In _Attendees.Rows
                ' IsDBNull is tested first because CType of DBNull to String would throw before
                ' the empty check could run.
                If Not IsDBNull(thisrow(0)) AndAlso Not String.IsNullOrEmpty(CType(thisrow(0), String)) Then
                    ' MailAddressCollection.Add throws FormatException on a malformed address,
                    ' which jumps to the Catch below and cancels the whole send, not just that
                    ' recipient.
                    mmsg.To.Add(CType(thisrow(0), String))
                End If
            Next

            If String.IsNullOrEmpty(My.Settings.EmailFromAddress) Then
                'NO From address was set by the user
                MsgBox(Language.GetSingleTonInstance().GetDisplayText("000465"), MsgBoxStyle.Information, Language.GetSingleTonInstance().GetDisplayText("000466"))
                ' Returning here still disposes the message and client, because the Using blocks
                ' close on exit.
                Return
            End If

            'Add sender addresses and subject
            mmsg.From = New System.Net.Mail.MailAddress(My.Settings.EmailFromAddress)
            Dim Template As String = String.Empty
            Template = Language.GetSingleTonInstance().GetDisplayText("000269")
            ' The subject template receives {0} as the training name and {1} as the event date.
            mmsg.Subject = String.Format(Template, txtTrainingName.Text, txtTrainingEventDate.Text)

            Template = String.Empty
            Template = Language.GetSingleTonInstance().GetDisplayText("000270")
            ' Body placeholders are {0} for a line break, {1} to {5} for the five text box values,
            ' and {6} to {10} for the matching field labels, in the same order.
            mmsg.Body = String.Format(Template, _
            vbCrLf, _
            txtTrainingName.Text, _
            txtTrainingEventName.Text, _
            txtTrainingEventLocation.Text, _
            txtTrainingEventDate.Text, _
            txtTrainingEventNotes.Text, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingName").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventName").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventLocation").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventDate").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventNotes").FieldLabel)

            ' The wait cursor is set only after validation passes, just before the blocking Send;
            ' the Finally block restores it on every exit path.
            Me.Cursor = Cursors.WaitCursor

            'Send the message
            client.Send(mmsg)

            ' Reached only if Send returned without throwing, so a failed send leaves the dialog
            ' open for another try.
            Me.Close()
            End Using
            End Using
        Catch ex As Exception
            Dim Template As String = String.Empty
            Template = Language.GetSingleTonInstance().GetDisplayText("000271")

            ' SmtpClient.Send throws with this text when the To list is empty, for example when
            ' every row was skipped above, and that case gets an information message instead of
            ' the raw error.
            If ex.Message.Contains("A recipient must be specified.") Then
                MsgBox(String.Format(Template, vbCrLf, Language.GetSingleTonInstance().GetDisplayText("000464")), MsgBoxStyle.Information)

            Else
                MsgBox(String.Format(Template, vbCrLf, ex.Message), MsgBoxStyle.Critical)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub btnAlternateEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnAlternateEmail.Click
        ' Builds a semicolon-separated list: rows "a@x" and "b@y" give "a@x;b@y;", and the
        ' trailing semicolon is then removed.
        Dim RecipientsStringSB As New Text.StringBuilder
        For Each thisrow As DataRow In _Attendees.Rows
            If Not thisrow.IsNull(0) Then
                RecipientsStringSB.Append(String.Format("{0};", CType(thisrow(0), String)))
            End If
        Next

        ' Without this guard an empty list would call Remove(-1, 1) and throw.
        If RecipientsStringSB.Length > 0 Then
            RecipientsStringSB.Remove(RecipientsStringSB.Length - 1, 1)
        End If

        Try
            Dim Template As String = String.Empty
            Template = Language.GetSingleTonInstance().GetDisplayText("000269")

            Dim MsgBody As String = Language.GetSingleTonInstance().GetDisplayText("000270")

            ' Each text box value is percent-encoded with Uri.EscapeDataString, and the line break
            ' placeholder is "%0D%0A" (CR LF), so the body keeps its line breaks inside the URI;
            ' the default mailto handler opens the message for the user to send.
            Process.Start( _
            String.Format("mailto:{0}?subject={1}&body={2}", _
            RecipientsStringSB.ToString(), _
            String.Format(Template, Uri.EscapeDataString(txtTrainingName.Text), Uri.EscapeDataString(txtTrainingEventDate.Text)), _
            String.Format(MsgBody, _
            "%0D%0A", _
            Uri.EscapeDataString(txtTrainingName.Text), _
            Uri.EscapeDataString(txtTrainingEventName.Text), _
            Uri.EscapeDataString(txtTrainingEventLocation.Text), _
            Uri.EscapeDataString(txtTrainingEventDate.Text), _
            Uri.EscapeDataString(txtTrainingEventNotes.Text), _
            MyGlobals.TrainingEvent.GetAllFields("TrainingName").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventName").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventLocation").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventDate").FieldLabel, _
            MyGlobals.TrainingEvent.GetAllFields("TrainingEventNotes").FieldLabel)))
            ' Closes only after a handler was started; if none is registered, Process.Start throws
            ' and the Catch reports it instead.
            Me.Close()
        Catch ex As Exception
            'Could not start application
            Dim Template As String = String.Empty
            Template = Language.GetSingleTonInstance().GetDisplayText("000272")

            MsgBox(String.Format(Template, vbCrLf, ex.Message), MsgBoxStyle.Critical)
        End Try

    End Sub


#End Region

#Region "Constructor"
    ''' <summary>
    ''' LoadLanguage must run after InitializeComponent, because it sets text on the controls that
    ''' call creates.
    ''' </summary>
    Public Sub New(ByVal TrainingName As String, ByVal TrainingEventName As String, ByVal Location As String, ByVal TrainingEventDate As String, ByVal Notes As String, ByVal EventID As Int32)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadLanguage()

        Me._TrainingEventID = EventID
        Me.txtTrainingName.Text = TrainingName
        Me.txtTrainingEventName.Text = TrainingEventName
        Me.txtTrainingEventLocation.Text = Location
        Me.txtTrainingEventDate.Text = TrainingEventDate
        Me.txtTrainingEventNotes.Text = Notes

        ' Labels come from the event's field definitions, so they match the labels that both
        ' templates receive at send time.
        Me.lblTrainingName.Text = MyGlobals.TrainingEvent.GetAllFields("TrainingName").FieldLabel
        Me.lblTrainingEventName.Text = MyGlobals.TrainingEvent.GetAllFields("TrainingEventName").FieldLabel
        Me.lblTrainingEventLocation.Text = MyGlobals.TrainingEvent.GetAllFields("TrainingEventLocation").FieldLabel
        Me.lblTrainingEventDate.Text = MyGlobals.TrainingEvent.GetAllFields("TrainingEventDate").FieldLabel
        Me.lblTrainingEventNotes.Text = MyGlobals.TrainingEvent.GetAllFields("TrainingEventNotes").FieldLabel

        'find the recipients
        _Attendees = MyGlobals.TrainingEvent.DataHelper.ExecuteDatatable("SELECT EmployeeEmail, EmployeeName FROM tblEmployee WHERE EmployeeID IN (SELECT EmployeeID FROM tblTrainingEventEmployee Where TrainingEventID = " & _TrainingEventID & ") AND EmployeeEmail IS NOT NULL AND EmployeeEmail > ''")
        Dim Tmax As Int32 = _Attendees.Rows.Count
        For i = _Attendees.Rows.Count - 1 To 0 Step -1
            Dim strow As DataRow = _Attendees.Rows(i)
            Dim EmailAddress As String = String.Empty
            If Not strow.IsNull("EmployeeEmail") Then
                EmailAddress = CStr(_Attendees.Rows(i)(0))
            End If

        Next
        Dim Template As String = String.Empty
        Template = Language.GetSingleTonInstance().GetDisplayText("000273")
        ' The count is the number of rows the query returned, which counts only attendees whose
        ' email is not null and not empty.
        Me.lblValidRecipients.Text = String.Format(Template, _Attendees.Rows.Count)

        Template = String.Empty
        Template = Language.GetSingleTonInstance().GetDisplayText("000274")

    End Sub



#End Region

#Region "Methods"
    ''' <summary>
    ''' Sets the fixed heading and button captions from display text; the field-dependent labels are
    ''' set separately in the constructor.
    ''' </summary>
    Friend Sub LoadLanguage()
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000123")
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000124")

        Label6.Text = Language.GetSingleTonInstance().GetDisplayText("000128")
        btnAlternateEmail.Text = Language.GetSingleTonInstance().GetDisplayText("000130")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")

    End Sub
#End Region


    Private Sub frmEmailAttendees_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Fixes the form at this size on every load, whatever size the designer set.
        Me.Size = New System.Drawing.Size(489, 346)
    End Sub
End Class
