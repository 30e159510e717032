Imports System.IO
Imports Training_Manager_4

''' <summary>Event attendees, completion and e-mail; attachments.</summary>
Public Class Main_RecordEvents
    Inherits RecordsTest

    ''' <summary>
    ''' Seeds the base rows and gives Ann's First Aid an expiry ten days away and Bob's one in 2099.
    ''' The add-attendees dialog's day filter then lists Ann and hides Bob until the filter is
    ''' unticked. Last, it starts the program and opens the training event view, whose first record
    ''' is the Refresher event.
    ''' </summary>
    Private Function ShowEvents() As TrainingEventView
        Rows()
        ' The parameter name "a" only labels the value; the value is bound to the single "?"
        ' placeholder.
        D.ExecuteNonQuery("UPDATE tblEmployeeTraining SET ExpirationDate = ? WHERE EmployeeID = 1 AND TrainingID = 1", DataHelper.GetParameter("a", Today.AddDays(10)))
        D.ExecuteNonQuery("UPDATE tblEmployeeTraining SET ExpirationDate = ? WHERE EmployeeID = 2", DataHelper.GetParameter("b", #1/1/2099#))
        P.Start()
        ' The menu click goes through Modal.Answer, so a dialog the view change might open cannot
        ' block the test.
        P.Click("mnuViewTrainingEvent")
        Return P.Main.TrainingEventView1
    End Function

    ''' <summary>
    ''' GetItemText returns the text the list box shows for each item (its display member), not the
    ''' item's ToString, so bound rows come out as names.
    ''' </summary>
    Private Shared Function Names(list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(i) list.GetItemText(i)).ToArray()
    End Function

    <Fact>
    Public Sub Attendees_FilterByDays_Add_AddAll_Remove_RemoveAll()
        Dim v = ShowEvents()
        Dim tab = v.TrainingEventEmployeeInfoPanel1
        ' From Rows, Bob is the only booked attendee of event 1, so the tab lists just him.
        Press(v.navBtnEmployees)
        Assert.Equal({"Bob Jones"}, Column(tab, "EmployeeName"))
        Dim seen As New List(Of String)
        ' Each call to listed() records one snapshot, written as "grid names|selected names". The
        ' four snapshots checked below trace the dialog's state after each step.
        Press(tab.btnAddEmployee, Work(Of frmAddTrainingEventEmployees)(Sub(d)
                                                                            Dim g = d.DataGridViewEmployees
                                                                            Dim listed = Sub() seen.Add(String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("EmployeeName").Value)) & "|" & String.Join(",", Names(d.ListBoxSelected)))
                                                                            listed()
                                                                            ' Remove All empties the selected list. Bob still
                                                                            ' does not appear in the grid, because his 2099
                                                                            ' expiry keeps him outside the day filter.
                                                                            d.btnRemoveAll.PerformClick()
                                                                            ' Row 0 is Ann, the only row the filter shows, so
                                                                            ' the snapshot after Add reads "Ann Smith|Ann
                                                                            ' Smith".
                                                                            g.Rows(0).Selected = True
                                                                            d.btnAdd.PerformClick()
                                                                            listed()
                                                                            ' Unticking the filter lists Bob as well, and Add
                                                                            ' All then moves both names into the selected list.
                                                                            d.chkFilterByDays.Checked = False
                                                                            d.btnAddAll.PerformClick()
                                                                            listed()
                                                                            ' Index 1 is Bob, because the selected list reads
                                                                            ' "Ann Smith,Bob Jones".
                                                                            d.ListBoxSelected.SelectedIndex = 1
                                                                            d.btnRemove.PerformClick()
                                                                            listed()
                                                                            d.btnOK.PerformClick()
                                                                        End Sub))
        Assert.Equal({"Ann Smith|Bob Jones", "Ann Smith|Ann Smith", "Ann Smith,Bob Jones|Ann Smith,Bob Jones", "Ann Smith,Bob Jones|Ann Smith"}, seen)
        ' The saved bookings for event 1 follow the dialog: Ann (ID 1) is added and Bob's original
        ' booking is gone.
        Assert.Equal("1", Q("SELECT GROUP_CONCAT(EmployeeID) FROM tblTrainingEventEmployee WHERE TrainingEventID = 1"))
        Assert.Equal({"Ann Smith"}, Column(tab, "EmployeeName"))
    End Sub

    <Fact>
    Public Sub RecordEventCompleted_AttendeesQualified()
        Dim v = ShowEvents()
        ' Select All ticks every booked attendee, which is only Bob here, so only his First Aid
        ' row receives the qualified date and the comment.
        Press(v.TrainingEventDetailsInfoPanel1.btnEdit, Work(Of frmEditTrainingEvent)(Sub(d)
                                                            d.DateTimePickerQualified.Value = #5/1/2025#
                                                            d.txtComments.Text = "passed"
                                                            d.btnSelectAll.PerformClick()
                                                            d.btnOK.PerformClick()
                                                        End Sub))
        ' The expiry comes from First Aid's 365 days: 1 May 2025 plus 365 days is 1 May 2026,
        ' since no 29 February falls in between.
        Dim row = D.ExecuteDataRow("SELECT DateQualified, ExpirationDate, EmployeeTrainingNotes FROM tblEmployeeTraining WHERE EmployeeID = 2 AND TrainingID = 1")
        Assert.Equal({#5/1/2025#, #5/1/2026#, "passed"}, row.ItemArray)
        ' Recording completion writes one history row per qualified attendee, here Bob's alone.
        Assert.Equal("2", Q("SELECT GROUP_CONCAT(EmployeeID) FROM tblEmployeeTrainingHistory"))
        ' Ann is not booked, so her qualified date stays NULL, and Q turns that into "".
        Assert.Equal("", Q("SELECT DateQualified FROM tblEmployeeTraining WHERE EmployeeID = 1 AND TrainingID = 1"))
    End Sub

    <Fact>
    Public Sub EmailAttendees_NoServer000267_NoSender000465_Sent_MailProgramGetsDraft()
        Dim v = ShowEvents()
        ' Booking Ann (ID 1), who has an e-mail address, next to Bob, who has none, gives one
        ' valid recipient; the label checked below is formatted with 1.
        D.ExecuteNonQuery("INSERT INTO tblTrainingEventEmployee VALUES (1,1)")
        Using smtp As New Smtp
            Dim recipients As String = Nothing
            ' OK is pressed three times: first with no SMTP server, then with no sender address,
            ' then with both set. The two DialogResult.OK answers close the two messages, so seen
            ' holds the dialog itself plus those two texts.
            Dim seen = Press(v.TrainingEventDetailsInfoPanel1.btnEmailAttendees,
                             Work(Of frmEmailAttendees)(Sub(d)
                                 recipients = d.lblValidRecipients.Text
                                 P.S.SMTPServer = ""
                                 d.btnOK.PerformClick()
                                 P.S.SMTPServer = smtp.Host
                                 P.S.EmailFromAddress = ""
                                 d.btnOK.PerformClick()
                                 P.S.EmailFromAddress = "tm@example.org"
                                 d.btnOK.PerformClick()
                             End Sub), DialogResult.OK, DialogResult.OK)
            Assert.Equal(String.Format(Text("000273"), 1), recipients)
            Assert.Contains(Text("000267"), seen(1))
            Assert.Contains(Text("000465"), seen(2))
            Assert.Equal(3, seen.Count)
            Dim mail = smtp.WaitFor("ann@example.org")
            Assert.Contains("From: tm@example.org", mail)
            ' The subject is message 000269 formatted with the training name and the event date in
            ' short-date form.
            Assert.Contains("Subject: " & String.Format(Text("000269"), "First Aid", #4/1/2030#.ToShortDateString()), mail)
        End Using
        ' The second pass uses the alternate e-mail button. Main_Startup.Opened captures what that
        ' button opens, which is checked to be a mailto link.
        Dim draft = Main_Startup.Opened(Sub() Press(v.TrainingEventDetailsInfoPanel1.btnEmailAttendees, Work(Of frmEmailAttendees)(Sub(d)
                                                                                                                          d.txtTrainingEventNotes.Text = "boots & gloves"
                                                                                                                          d.btnAlternateEmail.PerformClick()
                                                                                                                      End Sub)))
        ' In the mailto link the subject's parts are escaped: the space in "First Aid" becomes
        ' %20, and the date is escaped with Uri.EscapeDataString.
        Assert.StartsWith("mailto:ann@example.org?subject=" & String.Format(Text("000269"), "First%20Aid", Uri.EscapeDataString(#4/1/2030#.ToShortDateString())), draft)
        ' The notes travel in the link body, escaped so that the space and "&" become %20 and %26.
        Assert.Contains("boots%20%26%20gloves", draft)
    End Sub

    <Fact>
    Public Sub AttachmentsListedAgainAfterAFilterWithNoEvents()
        Rows()
        ' ViewID 3 with ParentRecordID 1 ties the attachment to event 1, the Refresher event.
        D.ExecuteNonQuery("INSERT INTO tblAttachments(ViewID,ParentRecordID,FileName,RelativePath) VALUES (3,1,'plan.txt','plan.txt')")
        P.Start()
        P.Click("mnuViewTrainingEvent")
        Dim v = P.Main.TrainingEventView1, options = P.Main.NavBar1.ViewOptionsTrainingEvent1
        Press(v.navBtnAttachments)
        ' Each filter change runs inside Modal.Answer in case it opens a dialog. As the test's
        ' name states, the Upcoming filter leaves no events listed; All then brings the event
        ' back, and its attachment must be listed again.
        Modal.Answer(Sub() options.optionUpcoming.Checked = True)
        Modal.Answer(Sub() options.optionAll.Checked = True)
        Assert.Equal({"plan.txt"}, Column(v.AttachmentsInfoPanel1, "FileName"))
    End Sub

    <Fact>
    Public Sub AddOpenDeleteAttachment()
        ' A GUID-named temporary folder holds the source file; the Finally block deletes it even
        ' when an assertion fails.
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "att_" & Guid.NewGuid().ToString("N"))).FullName
        Try
            ' No attachment folder is set, so the default one holds the copies.
            Dim store = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "TrainingManager", "Attachments")
            Rows()
            P.Start()
            Dim source = Path.Combine(dir, "notes.txt")
            File.WriteAllText(source, "notes")
            Dim v = P.Main.EmployeeView1, tab = v.AttachmentsInfoPanel1
            Press(v.navBtnAttachments)
            ' The source path is passed as the answer to the dialog the Add button opens.
            Press(tab.btnAdd, source)
            Dim copy = Path.Combine(store, "Employee", "1", "notes.txt")
            Assert.True(File.Exists(copy))
            ' ViewID 0 is the employee view, and RelativePath is stored relative to the attachment
            ' store, not as a full path.
            Assert.Equal("0,1,notes.txt," & Path.Combine("Employee", "1", "notes.txt"), String.Join(",", D.ExecuteDataRow("SELECT ViewID,ParentRecordID,FileName,RelativePath FROM tblAttachments").ItemArray))
            Assert.Equal({"notes.txt"}, Column(tab, "FileName"))

            ' Viewing an existing copy opens no dialog, and what gets opened is the copy's path.
            Assert.Equal(copy, Main_Startup.Opened(Sub() Assert.Empty(Press(tab.btnView))))
            ' With the copy moved away, View shows a "does not exist" message, answered with OK.
            ' The copy is then moved back so that Delete has a file to remove.
            File.Move(copy, copy & ".away")
            Assert.Contains("The attachment at " & copy & " does not exist", Press(tab.btnView, DialogResult.OK).Single())
            File.Move(copy & ".away", copy)

            ' The confirmation is answered Yes. Carriage returns are stripped so the check matches
            ' whether the message breaks lines with CRLF or LF.
            Assert.Contains(String.Format(Text("000525"), vbLf, "notes.txt"), Press(tab.btnDelete, DialogResult.Yes).Single().Replace(vbCr, ""))
            Assert.Equal("0", Q("SELECT COUNT(*) FROM tblAttachments"))
            Assert.Empty(Column(tab, "FileName"))
            ' Deleting the attachment removes the record, the list entry and the stored copy.
            Assert.False(File.Exists(copy))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
