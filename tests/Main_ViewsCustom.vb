Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Training_Manager_4

''' <summary>Custom fields, their keywords, options and the report logo.</summary>
Public Class Main_ViewsCustom
    Inherits ViewsTest

    ''' <summary>Adds custom employee fields through the program's own code, before it starts.</summary>
    Private Sub Fields(ParamArray fields() As Object)
        ' The fields are added before Start, through a new Employee on the same database, so they
        ' already exist when the program loads.
        Dim employee As New Employee(New ConnectionInfo(P.Db))
        ' Arguments come as label/type pairs, stepped by two; an odd count leaves the last label
        ' without a type and the indexing fails.
        For i = 0 To fields.Length - 1 Step 2
            employee.AddCustomField(CStr(fields(i)), CType(fields(i + 1), Customization.FieldType))
        Next
    End Sub

    Private Function Labels(c As frmCustomization) As String()
        ' Labels in list order; the customize test finds the three built-in fields first.
        Return c.listBoxFields.Items.Cast(Of Training_Manager_4.FieldInfo).Select(Function(f) f.FieldLabel).ToArray()
    End Function

    Private Shared Sub SelectField(c As frmCustomization, label As String)
        ' A label not in the list gives -1 and clears the selection.
        c.listBoxFields.SelectedIndex = c.listBoxFields.Items.Cast(Of Training_Manager_4.FieldInfo).ToList().FindIndex(Function(f) f.FieldLabel = label)
    End Sub

    ''' <summary>Works frmNewCustomColumn: a label and a type, then OK.</summary>
    Private Shared Function NewColumn(label As String, type As Func(Of frmNewCustomColumn, RadioButton)) As Action(Of Form)
        Return Sub(f)
                   Dim n = CType(f, frmNewCustomColumn)
                   n.txtFieldName.Text = label
                   ' The selector picks which type button to check, so one helper serves all six
                   ' types.
                   type(n).Checked = True
                   n.btnOK.PerformClick()
               End Sub
    End Function

    Private Function Columns() As String()
        ' Column names of tblEmployee in table order; the tests expect new custom columns at the
        ' end.
        Return D.ExecuteDataset("SELECT * FROM tblEmployee").Tables(0).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray()
    End Function

    <Fact>
    Public Sub CustomizeView_AddColumnOfEachType_LabelChecks()
        Rows()
        P.Start()
        Dim listed As String() = Nothing
        Dim customize As Action(Of Form) = Sub(f)
                                               Dim c = CType(f, frmCustomization)
                                               listed = Labels(c)
                                               ' Six Add clicks open six new-column dialogs, each
                                               ' answered by the next entry of the Click call
                                               ' below.
                                               For i = 1 To 6
                                                   c.btnAdd.PerformClick()
                                               Next
                                               c.btnOK.PerformClick()
                                           End Sub
        Dim checks As Action(Of Form) = Sub(f)
                                            Dim n = CType(f, frmNewCustomColumn)
                                            ' A name of only special characters and then one of 51
                                            ' characters, one over the 50 allowed, are refused;
                                            ' each OK leaves the dialog open and shows a message
                                            ' answered OK.
                                            n.txtFieldName.Text = " -:"
                                            n.btnOK.PerformClick()
                                            n.txtFieldName.Text = New String("x"c, 51)
                                            n.btnOK.PerformClick()
                                            ' The same dialog is then finished as a text column
                                            ' labeled Badge No.
                                            NewColumn("Badge No", Function(x) x.optionText)(f)
                                        End Sub
        ' The answers are listed in the order the dialogs come up: the customize form, the first
        ' new-column dialog and its two messages, then five more new columns.
        Dim seen = P.Click("mnuCustomize", customize, checks, DialogResult.OK, DialogResult.OK,
                           NewColumn("Hired", Function(x) x.optionDate), NewColumn("Shift", Function(x) x.optionComboBox),
                           NewColumn("Locker", Function(x) x.optionNumeric), NewColumn("Remarks", Function(x) x.optionMemo),
                           NewColumn("Certified", Function(x) x.optionYesNo))
        ' Nine entries: the customize form, six new-column dialogs and two messages.
        Assert.Equal(9, seen.Count)
        Assert.StartsWith("Customize - " & Text("000001"), seen(0))
        ' The title includes message 000001, and the list opens with the built-in labels 000284,
        ' 000339 and 000340.
        Assert.Equal({Text("000284"), Text("000339"), Text("000340")}, listed.Take(3))
        Assert.Contains("Special characters are not allowed as field name.", seen(2))
        Assert.Contains("Field label must not exceed 50 characters.", seen(3))
        ' Column names drop the label's spaces, so Badge No becomes BadgeNo.
        Dim names = {"BadgeNo", "Hired", "Shift", "Locker", "Remarks", "Certified"}
        Assert.Equal(names, Columns().Skip(Columns().Length - 6))
        ' FieldType is stored 0 to 5 in the order Text, Date, ComboBox, Numeric, Memo, YesNo, and
        ' the rows with FieldID above 5 are exactly these six.
        Assert.Equal("Badge No:0 Hired:1 Shift:2 Locker:3 Remarks:4 Certified:5",
                     Q("SELECT group_concat(FieldLabel || ':' || FieldType, ' ') FROM (SELECT * FROM tblFields WHERE ViewID=0 AND FieldID>5 ORDER BY FieldID)"))
        ' Each new column gets a row in view 0 and a hidden one in view 4.
        Assert.Equal("6 6", Q("SELECT COUNT(*) FROM tblColumns WHERE ViewID=0 AND ColumnName IN ('" & String.Join("','", names) & "')") & " " &
                     Q("SELECT COUNT(*) FROM tblColumns WHERE ViewID=4 AND Visible=0 AND ColumnName IN ('" & String.Join("','", names) & "')"))
        Dim g = P.View.GetGridView()
        Assert.Equal({"Badge No", "Hired", "Shift", "Locker", "Remarks", "Certified"}, names.Select(Function(n) g.Columns(n).HeaderText))
        ' The details panel gets a control matching each type: text box, date picker, combo inside
        ' an hgComboBox, number picker, multi-line text and check box.
        Assert.IsType(GetType(TextBox), Field("BadgeNo"))
        Assert.IsType(GetType(DBDateTimePicker), Field("Hired"))
        Assert.IsType(GetType(hgComboBox), Field("Shift").Parent)
        Assert.IsType(GetType(DBNumberPicker), Field("Locker"))
        Assert.True(CType(Field("Remarks"), TextBox).Multiline)
        Assert.IsType(GetType(hgCheckBox), Field("Certified"))
        ' An existing employee reads False in the new yes/no column.
        Assert.Equal("False", Q("SELECT Certified FROM tblEmployee WHERE EmployeeID=1"))

        P.Click("mnuViewStatus")
        ' The customize menu is not offered in the status view.
        Assert.False(P.Item("mnuCustomize").Available)
    End Sub

    <Fact>
    Public Sub CustomColumnNames_ReservedDigitFirstTakenAndRepeated_OnTrainingView()
        Rows()
        P.Start()
        P.Click("mnuViewTraining")
        ' Date is a reserved word, 2nd Shift starts with a digit and repeats, and Training Name
        ' matches an existing column.
        Dim labels = {"Date", "2nd Shift", "2nd Shift", "Training Name"}
        Dim addAll As Action(Of Form) = Sub(f)
                                            For Each l In labels
                                                CType(f, frmCustomization).btnAdd.PerformClick()
                                            Next
                                            CType(f, frmCustomization).btnOK.PerformClick()
                                        End Sub
        ' Five entries: the customize form and four new-column dialogs, all for text columns.
        Assert.Equal(5, P.Click("mnuCustomize", {addAll}.Concat(labels.Select(Function(l) NewColumn(l, Function(x) x.optionText))).ToArray()).Count)
        ' Worked naming: a clash appends 1, giving Date1 and TrainingName1, a leading digit gets
        ' the prefix pre, and the repeat of pre2ndShift becomes pre2ndShift1.
        Dim names = {"Date1", "pre2ndShift", "pre2ndShift1", "TrainingName1"}
        ' Reverse, Take, Reverse gives the last four columns in table order.
        Assert.Equal(names, D.ExecuteDataset("SELECT * FROM tblTraining").Tables(0).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Reverse().Take(4).Reverse())
        ' The header texts keep the labels as typed.
        Assert.Equal(labels, names.Select(Function(n) P.View.GetGridView().Columns(n).HeaderText))
        Assert.Equal("4", Q("SELECT COUNT(*) FROM tblColumns WHERE ViewID=4 AND ColumnName IN ('" & String.Join("','", names) & "')"))
        ' Another display language gets the same cleaned, unique name.
        P.S("ResourceFile") = "de-DE"
        Dim addOne As Action(Of Form) = Sub(f)
                                            CType(f, frmCustomization).btnAdd.PerformClick()
                                            CType(f, frmCustomization).btnOK.PerformClick()
                                        End Sub
        ' The same label under the de-DE resource file gives pre2ndShift11: pre2ndShift and
        ' pre2ndShift1 are both taken and each clash appends another 1.
        P.Click("mnuCustomize", addOne, NewColumn("2nd Shift", Function(x) x.optionText))
        Assert.Equal("pre2ndShift11", D.ExecuteDataset("SELECT * FROM tblTraining").Tables(0).Columns.Cast(Of DataColumn).Last().ColumnName)
    End Sub

    <Fact>
    Public Sub RemoveAndRelabelCustomColumn()
        Rows()
        ' A text and a numeric custom field exist before the program starts.
        Fields("Badge", Customization.FieldType.Text, "Locker", Customization.FieldType.Numeric)
        P.Start()
        Dim work As Action(Of Form) = Sub(f)
                                          Dim c = CType(f, frmCustomization)
                                          SelectField(c, Text("000284"))
                                          ' A built-in field cannot be removed, so Remove is
                                          ' disabled while it is selected.
                                          Assert.False(c.btnRemove.Enabled)
                                          SelectField(c, "Badge")
                                          c.txtFieldLabel.Text = "Badge Number"
                                          c.btnRename.PerformClick()
                                          SelectField(c, "Locker")
                                          ' Remove asks for confirmation, answered Yes in the
                                          ' Click call.
                                          c.btnRemove.PerformClick()
                                          c.btnOK.PerformClick()
                                      End Sub
        Dim seen = P.Click("mnuCustomize", work, DialogResult.Yes)
        Assert.Contains("Remove the field 'Locker' and all of its data?", seen(1))
        Assert.Equal("Badge Number", Q("SELECT FieldLabel FROM tblFields WHERE ColumnName='Badge'"))
        ' Removal clears the field from tblFields, tblColumns, tblEmployee, the grid and the
        ' details panel's bindings, while the renamed label shows as the header.
        Assert.Equal("0 0", Q("SELECT COUNT(*) FROM tblFields WHERE ColumnName='Locker'") & " " & Q("SELECT COUNT(*) FROM tblColumns WHERE ColumnName='Locker'"))
        Assert.DoesNotContain("Locker", Columns())
        Dim g = P.View.GetGridView()
        Assert.Equal("Badge Number", g.Columns("Badge").HeaderText)
        Assert.False(g.Columns.Contains("Locker"))
        Assert.DoesNotContain(Modal.AllControls(P.View.GetDetailsInfoPanel1()), Function(c) c.DataBindings.Cast(Of Binding).Any(Function(b) b.BindingMemberInfo.BindingField = "Locker"))
    End Sub

    <Fact>
    Public Sub Keywords_AddModifyDelete513_Duplicate462()
        Rows()
        Fields("Shift", Customization.FieldType.ComboBox)
        P.Start()
        Dim combo = CType(Field("Shift").Parent, hgComboBox)
        ' Selects the listed word; FindStringExact ignores case, and a word not found gives -1 and
        ' clears the selection.
        Dim pick = Sub(k As frmKeywordMaintenance, value As String) k.ListBoxKeywords.SelectedIndex = k.ListBoxKeywords.FindStringExact(value)
        Dim work As Action(Of Form) = Sub(f)
                                          Dim k = CType(f, frmKeywordMaintenance)
                                          ' day after Day is refused with message 000462, so
                                          ' keywords are compared without case.
                                          For Each word In {"Day", "Night", "day"}
                                              k.txtNewKeyword.Text = word
                                              k.btnAdd.PerformClick()
                                          Next
                                          pick(k, "Night")
                                          ' Changing Night to DAY is refused the same way;
                                          ' changing Night to Late then succeeds.
                                          k.txtModifyDelete.Text = "DAY"
                                          k.btnModify.PerformClick()
                                          pick(k, "Night")
                                          k.txtModifyDelete.Text = "Late"
                                          k.btnModify.PerformClick()
                                          pick(k, "Day")
                                          ' Deleting Day asks with message 000513, answered Yes.
                                          k.btnDelete.PerformClick()
                                          ' Cancel closes the dialog, yet the stored options keep
                                          ' every change, so each button saves at once.
                                          k.btnCancel.PerformClick()
                                      End Sub
        Dim seen = Press(combo.btnEditItems, work, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
        Assert.Equal(4, seen.Count)
        Assert.Contains(Text("000462"), seen(1))
        Assert.Contains(Text("000462"), seen(2))
        Assert.Contains(Text("000513"), seen(3))
        ' Only Late remains, both stored and in the combo.
        Assert.Equal("Late", Q("SELECT group_concat(OptionValue) FROM tblFieldOptionValues"))
        Assert.Equal({"Late"}, combo.ComboBox1.Items.Cast(Of String))
    End Sub

    ''' <summary>Answers a folder browser: selects path (under the home folder, which Mono's tree shows) and OK.</summary>
    Private Shared Function Folder(path As String) As Action(Of Form)
        Return Sub(f)
                   Dim tree = Modal.AllControls(f).OfType(Of TreeView).Single()
                   ' SelectedPath is set through reflection on the tree's runtime type, since it
                   ' is not a TreeView member.
                   tree.GetType().GetProperty("SelectedPath").SetValue(tree, path)
                   ' The form's accept button stands for OK.
                   f.AcceptButton.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Options_FoldersSmtpSender444Tooltips_Kept()
        ' Both folders go under the personal folder with GUID names, so runs do not clash.
        Dim home = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim att = Directory.CreateDirectory(Path.Combine(home, "att" & Guid.NewGuid().ToString("N"))).FullName
        Dim rep = Directory.CreateDirectory(Path.Combine(home, "rep" & Guid.NewGuid().ToString("N"))).FullName
        P.Start()
        Dim tips = P.S.ToolTips
        Dim work As Action(Of Form) = Sub(f)
                                          Dim o = CType(f, frmOptions)
                                          o.btnBrowseAttachments.PerformClick()
                                          o.btnBrowseReports.PerformClick()
                                          o.txtSMTPServer.Text = "smtp.example.org"
                                          ' The first OK with hr@example is refused with message
                                          ' 000444, answered OK, and the dialog stays open; the
                                          ' second OK saves.
                                          o.txtEmailFromAddress.Text = "hr@example"
                                          o.cbToolTips.Checked = Not tips
                                          o.btnOK.PerformClick()
                                          o.txtEmailFromAddress.Text = "hr@example.org"
                                          o.btnOK.PerformClick()
                                      End Sub
        ' Answers in order: options form, attachments folder browser, reports folder browser, then
        ' the message.
        Dim seen = P.Click("mnuOptions", work, Folder(att), Folder(rep), DialogResult.OK)
        Assert.Equal(4, seen.Count)
        Assert.Contains(Text("000444"), seen(3))
        ' The paths are stored in tblSettings row 0, and the other values show in the settings
        ' object.
        Assert.Equal(att & "|" & rep, Q("SELECT AttachmentsPath || '|' || ReportsPath FROM tblSettings WHERE SettingsID=0"))
        Assert.Equal({"smtp.example.org", "hr@example.org", CStr(Not tips)}, {P.S.SMTPServer, P.S.EmailFromAddress, CStr(P.S.ToolTips)})
        Dim shown As String = Nothing
        ' Reopening only reads the shown paths and sets DialogResult to Cancel, which closes the
        ' dialog without saving.
        P.Click("mnuOptions", CType(Sub(f)
                                        shown = CType(f, frmOptions).txtAttachmentsPath.Text & "|" & CType(f, frmOptions).txtReportsPath.Text
                                        f.DialogResult = DialogResult.Cancel
                                    End Sub, Action(Of Form)))
        Assert.Equal(att & "|" & rep, shown)
        ' Both folders are still empty, so Directory.Delete can remove them.
        Directory.Delete(att)
        Directory.Delete(rep)
    End Sub

    <Fact>
    Public Sub SetAndClearReportLogo()
        ' A 400 by 100 PNG under a unique temp name.
        Dim image = Path.Combine(Path.GetTempPath(), "logo" & Guid.NewGuid().ToString("N") & ".png")
        Using b As New Bitmap(400, 100)
            b.Save(image, Imaging.ImageFormat.Png)
        End Using
        ' Expected copy: the Logos folder under My Documents, with the same file name.
        Dim logo = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "TrainingManager4", "Logos", Path.GetFileName(image))
        P.Start()
        Dim afterBrowse As New List(Of String)
        Dim work As Action(Of Form) = Sub(f)
                                          Dim o = CType(f, frmOptions)
                                          o.btnBrowseLogoPath.PerformClick()
                                          ' Recorded after each browse: the text box, the stored
                                          ' setting, whether the copy exists and its size; the
                                          ' dialog is then cancelled.
                                          Dim state = o.txtLogoPath.Text & "|" & P.S.LogoPath & "|" & File.Exists(logo)
                                          If File.Exists(logo) Then
                                              Using b As New Bitmap(logo)
                                                  state &= "|" & b.Size.ToString()
                                              End Using
                                          End If
                                          afterBrowse.Add(state)
                                          o.btnCancel.PerformClick()
                                      End Sub
        ' The string answer is the file chosen in the browse dialog.
        P.Click("mnuOptions", work, image)
        ' The source is deleted, so the later checks see only the copy.
        File.Delete(image)
        ' A file that is no image, then the stored logo itself, keep the logo.
        Dim broken = Path.ChangeExtension(image, ".gif")
        File.WriteAllText(broken, "no image")
        ' A .gif holding plain text is refused with a message answered OK, and the state stays as
        ' after the first browse.
        P.Click("mnuOptions", work, broken, DialogResult.OK)
        File.Delete(broken)
        ' The copy is 200 by 80 whatever the source's 400 by 100, and the setting already points
        ' at it despite Cancel.
        Assert.Equal(logo & "|" & logo & "|True|{Width=200, Height=80}", afterBrowse(1))
        P.Click("mnuOptions", work, logo)
        ' Browsing the stored copy itself also leaves all three records the same.
        Assert.Equal(Enumerable.Repeat(afterBrowse(1), 3), afterBrowse)
        Dim seen = P.Click("mnuOptions", Sub(f)
                                             CType(f, frmOptions).btnClearLogoPath.PerformClick()
                                             CType(f, frmOptions).btnCancel.PerformClick()
                                         End Sub, DialogResult.Yes)
        ' Clearing asks to delete the file by name; Yes deletes the copy and empties the setting,
        ' even though the dialog is then cancelled.
        Assert.Contains("Are you sure you want to delete '" & Path.GetFileName(image) & "'?", seen(1))
        Assert.False(File.Exists(logo))
        Assert.Equal("", P.S.LogoPath)
    End Sub

End Class
