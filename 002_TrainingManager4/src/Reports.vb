' Builds ActiveReports documents for the training data and shows them in a frmReport preview
' window, and exports a flat column list to an Excel file. Most entry points load an XML layout
' from the Reports folder beside the executable and rewrite its controls: captions come from the
' Language singleton, widths and positions follow the page orientation, and the logo comes from
' the LogoPath setting. They then add generated caption and value controls, bind data and run the
' report. ShowReport and GenerateTrainingStatusDynamicReport also load the layouts named by
' SubReport controls and give each one its own Jet OLE DB source built from the DatabasePath
' setting. Positions are passed through ByRef Single arguments, so the values a helper leaves
' behind decide where the caller puts the next control. Each method catches its own errors and
' shows them in a message box, and the builder functions still return the partly built report.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.DataSources
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Export
Imports DataDynamics.ActiveReports.Export.Xls
Imports System.Xml
Imports System.Text
Imports System.Windows.Forms.DataGridView
Imports System.IO
Imports System.Windows.Forms.CheckedListBox
Public Class Reports
    Private _connectionString As String


    Friend Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' Writes a flat table to an Excel file at Path, with one column per non-null entry of fields.
    ''' Each column is a header label holding FieldLabel and a detail text box bound to ColumnName,
    ''' and the columns are laid out left to right, each 2 inches wide. The report is bound to the
    ''' first table of ds. A failure while running or exporting is shown in a message box and never
    ''' reaches the caller.
    ''' </summary>
    Friend Sub ExportList(ByVal SystemName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal fieldLabels As List(Of FieldInfo), ByVal Path As String)
        Dim xdoc As DataDynamics.ActiveReports.ActiveReport
        Dim oExcel As New XlsExport
        Dim oHeaderSection As New GroupHeader
        Dim oDetailSection As New Detail
        Dim oLabel As Label
        Dim oTextBox As TextBox
        Dim xFootSection As New DataDynamics.ActiveReports.GroupFooter
        Dim currPosition As Single

        xdoc = New DataDynamics.ActiveReports.ActiveReport
        ' The width counts every entry of fields, including Nothing entries that get no column.
        ' With four fields the report is 8 inches wide and the columns sit at x 0, 2, 4 and 6.
        xdoc.PrintWidth = (fields.Count * 2)

        ' The header and detail bands are each one 0.25-inch row high. NewPage.None means the
        ' header forces no page break.
        oHeaderSection.Height = 0.25
        oHeaderSection.NewPage = DataDynamics.ActiveReports.NewPage.None
        oDetailSection.Height = 0.25
        currPosition = 0

        For Each field As FieldInfo In fields

            If field IsNot Nothing Then

                oLabel = New Label
                oTextBox = New TextBox
                oLabel.Text = field.FieldLabel
                oLabel.Width = 2
                oLabel.Left = currPosition
                oLabel.Style = "color: MediumBlue; font-family: Verdana; ddo-char-set: 1"

                oTextBox.DataField = field.ColumnName
                oTextBox.Width = 2
                oTextBox.Left = currPosition
                oTextBox.Style = "font-family: Verdana; ddo-char-set: 1"
                oTextBox.WordWrap = False
                ' Only fields typed as DateTime get a fixed month/day/year format. Every other
                ' value keeps the default rendering for its column type.
                If field.FieldType = Customization.FieldType.DateTime Then
                    oTextBox.OutputFormat = "MM/dd/yyyy"
                End If


                ' The x offset advances only for non-null fields, so a skipped Nothing entry
                ' leaves no empty gap between the columns that follow.
                currPosition += 2
                oHeaderSection.Controls.Add(oLabel)
                oDetailSection.Controls.Add(oTextBox)

            End If
        Next
        ' Sections are added in header, detail, footer order. The footer has no controls.
        xdoc.Sections.Add(oHeaderSection)
        xdoc.Sections.Add(oDetailSection)
        xdoc.Sections.Add(xFootSection)

        ' Only the first table is bound, so ds must hold at least one table. This line sits
        ' outside the Try, so a failure here is not caught by this method.
        xdoc.DataSource = ds
        xdoc.DataMember = ds.Tables(0).TableName
        Try
            xdoc.Run()

            oExcel.Export(xdoc.Document, Path)
        Catch ex As Exception
            ' The localized message is used as a format string, with a line break passed as {0}
            ' and the exception text as {1}.
            MsgBox(String.Format(Language.GetSingleTonInstance().GetDisplayText("000436"), vbNewLine, ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Loads the named layout and resizes it for pageOrientation. It then adds dynamic
    ''' caption/value rows to the Detail1 section and configures every SubReport it finds: layout,
    ''' connection, sort, columns, position and captions. After that it localizes the title and
    ''' page-number controls, swaps in the logo, binds ds and shows the result in a new frmReport.
    ''' The Sub1* arguments serve the subreports handled with Sub1Hide below, and the Sub2*
    ''' arguments serve the others. Any exception aborts the whole build and is shown as a message
    ''' box.
    ''' </summary>
    Friend Sub ShowReport(ByVal reportName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal fieldLabels As List(Of FieldInfo), _
                          ByVal pageOrientation As PageOrientation, ByVal sortType1 As Utilities.SortingType, ByVal sortType2 As Utilities.SortingType, ByVal subRptOrderByQuery1 As String, _
                          ByVal subRptOrderByQuery2 As String, ByVal fieldsTobeDisplayedInReport As List(Of String), ByVal Sub1Hide As Boolean, _
                          ByVal Sub2Hide As Boolean, ByVal Sub1Fields As CheckedItemCollection, ByVal Sub2Fields As CheckedItemCollection, _
                          ByVal Sub1AutoSizeMode As Boolean, ByVal Sub2AutoSizeMode As Boolean)
        Try
            Dim section As Section = Nothing
            Dim ctrl As Object = Nothing
            Dim subreport As DataDynamics.ActiveReports.SubReport
            Dim rptSub As DataDynamics.ActiveReports.ActiveReport = Nothing
            Dim subReportPath As String = String.Empty
            ' Passed ByRef to GenerateDynamicReport by position: 0.06 becomes the x of each field
            ' caption and 1.5 the x of each field value.
            Dim subRptFieldStartXCoordinate As Single = 0.06
            Dim subRptFieldStartYCoordinate As Single = 1.5

            ' These four are passed ByVal to GenerateDynamicSubReport for every subreport, so each
            ' subreport starts from the same values. By argument position they become the caption
            ' x (0.062), the caption y (0.312), the value x (0.062) and the value y (0).
            Dim subRptLblFieldXcoordinates As Single = 0.062
            Dim subRptTextBoxFieldXcoordinates As Single = 0.312
            ' This is the running y offset shared by the dynamic rows and the subreports.
            ' GenerateDynamicReport starts its rows at 0.05 and adds 0.31 per row, and each
            ' visible subreport then adds 0.25 and is moved to the new value. With three rows it
            ' comes back as 0.98, so the first shown subreport lands at 1.23 and the second at
            ' 1.48.
            Dim subRptFieldYCoordinates As Single = 0.05

            Dim subRptFieldYcoordinate As Single = 0.062
            Dim subRptFieldXcoordinate As Single = 0

            ' Gives the folder of the running executable: the path is split on the separator, the
            ' last element (the file name) is dropped and the rest is rejoined. VB string literals
            ' have no escapes, so "\\" appends two backslash characters, and the layout paths
            ' below contain a doubled separator before Reports.
            Dim rptSheet() As String = System.Windows.Forms.Application.ExecutablePath.Split(Path.DirectorySeparatorChar)
            Dim rptLocation As String = String.Join(Path.DirectorySeparatorChar, rptSheet, 0, rptSheet.Length - 1) & "\\"
            Dim rpt As New DataDynamics.ActiveReports.ActiveReport()

            ' The main layout is read from the Reports subfolder. A missing or malformed file
            ' throws, and the outer Catch reports it.
            Using reader As XmlReader = XmlReader.Create(String.Format("{0}Reports\{1}", rptLocation, reportName))
                rpt.LoadLayout(reader)
            End Using

            ' The print width follows the orientation: 6.5 inches for portrait and 9 for
            ' landscape. Any other value keeps the width stored in the layout. The same pair of
            ' widths is reused below for the subreports, the title labels, Field15 and the shapes,
            ' so all of them span the printable line.
            Select Case pageOrientation
                Case PageOrientation.Portrait
                    rpt.PrintWidth = 6.5
                Case PageOrientation.Landscape
                    rpt.PrintWidth = 9
            End Select

            rpt.PageSettings.Orientation = pageOrientation

            ' Every section is scanned. Detail1 gets its generated rows before its own controls
            ' are visited, so the new controls are also tested against the name cases in the loop
            ' below.
            For Each section In rpt.Sections

                If section.Name.Equals("Detail1") Then
                    ' The y offset is passed ByRef, so subRptFieldYCoordinates comes back advanced
                    ' past the last dynamic row. The subreports below are then placed underneath
                    ' those rows.
                    GenerateDynamicReport(ds, fieldLabels, fieldsTobeDisplayedInReport, subRptFieldStartXCoordinate, subRptFieldStartYCoordinate, subRptFieldYCoordinates, section, pageOrientation)
                End If
                For Each ctrl In section.Controls
                    If TypeOf ctrl Is DataDynamics.ActiveReports.SubReport Then
                        subreport = CType(ctrl, DataDynamics.ActiveReports.SubReport) 'Cast the control to SubReport before accessing the ReportName property
                        ' SubReport controls with an empty ReportName are left as they are.
                        ' Otherwise the name is taken as a layout file in the same Reports folder.
                        subReportPath = subreport.ReportName
                        If Not String.IsNullOrEmpty(subreport.ReportName) Then

                            subReportPath = String.Format("{0}Reports\{1}", rptLocation, subReportPath)
                            rptSub = New DataDynamics.ActiveReports.ActiveReport()


                            ' Subreport layouts are read through an XmlTextReader whose
                            ' XmlResolver is cleared, so no external DTD or entity is fetched
                            ' while the layout loads.
                            Using reader As XmlReader = New XmlTextReader(subReportPath) With {.XmlResolver = Nothing}
                                rptSub.LoadLayout(reader)
                            End Using

                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    rptSub.PrintWidth = 6.5
                                    subreport.Width = 6.5
                                Case PageOrientation.Landscape
                                    rptSub.PrintWidth = 9
                                    subreport.Width = 9
                            End Select

                            rptSub.PageSettings.Orientation = pageOrientation
                            ' The loaded layout replaces whatever report the SubReport control
                            ' held. From here on, subreport.Report and rptSub refer to the same
                            ' report.
                            subreport.Report = rptSub

                            Dim rptName As String = subreport.Name
                            ' The subreport layout must carry an OleDBDataSource. With no data
                            ' source the cast yields Nothing and setting ConnectionString throws;
                            ' with another source type the cast throws. Either way the whole
                            ' report is aborted. The connection always points at the Jet database
                            ' named by the DatabasePath setting, whatever the layout had stored.
                            Dim ds1 As OleDBDataSource = CType(subreport.Report.DataSource, OleDBDataSource)
                            ds1.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=False", My.Settings.DatabasePath)
                            ' Each known subreport name is mapped to one of two settings groups.
                            ' Names checked against Sub1Hide use Sub1Fields, Sub1AutoSizeMode,
                            ' subRptOrderByQuery1 and sortType1, and the others use the Sub2
                            ' counterparts. A name not listed here still gets its connection
                            ' string, but keeps the layout's columns, SQL, captions and position.
                            Select Case subreport.Name
                                Case "EmployeeDetailsSubTraining"
                                    ' A hidden subreport is only made invisible. Its SQL is not
                                    ' extended and the running y offset does not advance, so the
                                    ' next visible subreport moves into the position this one
                                    ' would have had.
                                    If Sub1Hide Then
                                        subreport.Visible = False
                                    Else
                                        ' Adds caption and value columns for the checked fields.
                                        ' The four coordinate variables are passed ByVal, so they
                                        ' are unchanged for the next subreport.
                                        GenerateDynamicSubReport(pageOrientation, Sub1Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub1AutoSizeMode, rptSub)
                                        ' The sort is appended to the layout's own SQL as " ORDER
                                        ' BY <column> <direction>", where the direction is the
                                        ' name of sortType1's enum member. This needs layout SQL
                                        ' that does not already end in an ORDER BY clause, and a
                                        ' subRptOrderByQuery1 that the query can sort by.
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery1 & " " & sortType1.ToString
                                        ' Each visible subreport sits 0.25 below the running y
                                        ' value. With the dynamic rows ending at 0.98, this one
                                        ' moves to 1.23 and keeps its own x.
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)

                                        ' The layout must have a GroupHeader1 section holding a
                                        ' Label2 control and a GroupFooter1 section holding a
                                        ' Label1 control. A missing section or control makes the
                                        ' lookup or cast throw and aborts the report.
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000429")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000505")
                                    End If
                                ' Same steps as the previous case, using the second settings
                                ' group. The caption keys here are also used by
                                ' TrainingDetailsSubRole.
                                Case "EmployeeDetailsSubRole"
                                    If Sub2Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub2Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub2AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery2 & " " & sortType2.ToString
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000430")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000506")
                                    End If
                                ' Uses the first settings group. Its caption keys are shared with
                                ' RoleDetailsSubEmployee and TrainingEventDetailsSubEmployee.
                                Case "TrainingDetailsSubEmployee"
                                    If Sub1Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub1Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub1AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery1 & " " & sortType1.ToString
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000431")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000507")
                                    End If
                                ' Uses the second settings group, with the same caption keys as
                                ' EmployeeDetailsSubRole.
                                Case "TrainingDetailsSubRole"
                                    If Sub2Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub2Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub2AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery2 & " " & sortType2.ToString
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000430")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000506")

                                    End If
                                ' Uses the first settings group, with the same caption keys as
                                ' TrainingDetailsSubEmployee.
                                Case "RoleDetailsSubEmployee"
                                    If Sub1Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub1Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub1AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery1 & " " & sortType1.ToString
                                        subRptFieldYCoordinates += 0.25
                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000431")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000507")

                                    End If
                                ' Uses the second settings group, with the same caption keys as
                                ' EmployeeDetailsSubTraining.
                                Case "RoleDetailsSubTraining"
                                    If Sub2Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub2Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub2AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery2 & " " & sortType2.ToString
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000429")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000505")
                                    End If
                                ' Uses the first settings group, with the same caption keys as
                                ' TrainingDetailsSubEmployee.
                                Case "TrainingEventDetailsSubEmployee"
                                    If Sub1Hide Then
                                        subreport.Visible = False
                                    Else
                                        GenerateDynamicSubReport(pageOrientation, Sub1Fields, subRptLblFieldXcoordinates, subRptTextBoxFieldXcoordinates, subRptFieldYcoordinate, subRptFieldXcoordinate, Sub1AutoSizeMode, rptSub)
                                        ds1.SQL = ds1.SQL & " ORDER BY " & subRptOrderByQuery1 & " " & sortType1.ToString
                                        subRptFieldYCoordinates += 0.25

                                        subreport.Location = New PointF(subreport.Location.X, subRptFieldYCoordinates)
                                        CType(rptSub.Sections("GroupHeader1").Controls("Label2"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000431")
                                        CType(rptSub.Sections("GroupFooter1").Controls("Label1"), Label).Text = Language.GetSingleTonInstance().GetDisplayText("000507")
                                    End If
                            End Select

                            ' This pass runs on every subreport that has a layout, hidden ones
                            ' included, and after the generated columns have been added, so it
                            ' sees those columns too.
                            For Each sectionNx As Section In rptSub.Sections
                                For Each control As ARControl In sectionNx.Controls
                                    ' A control with a non-empty Tag gets the FieldLabel of each
                                    ' fieldLabels entry whose ColumnName equals the Tag, ignoring
                                    ' case, so the last match wins. A tagged control must be a
                                    ' TextBox, or the cast throws.
                                    If control.Tag IsNot Nothing AndAlso Not String.IsNullOrEmpty(control.Tag.ToString) Then
                                        For Each field As FieldInfo In fieldLabels
                                            If control.Tag.ToString.ToLower = field.ColumnName.ToLower Then
                                                CType(control, DataDynamics.ActiveReports.TextBox).Text = field.FieldLabel
                                            End If
                                        Next
                                    Else
                                        ' The generated value boxes are untagged and named "txt"
                                        ' plus the column name. A generated ExpirationDate,
                                        ' DateQualified or DateScheduled column therefore also
                                        ' gets the language's date format here.
                                        If control.Name.Equals("txtExpirationDate") Or control.Name.Equals("txtDateQualified") Or control.Name.Equals("txtDateScheduled") Then
                                            CType(control, DataDynamics.ActiveReports.TextBox).OutputFormat = Language.GetSingleTonInstance().DateFormat
                                        End If

                                    End If
                                Next
                            Next
                        End If
                    ElseIf TypeOf ctrl Is DataDynamics.ActiveReports.Picture Then
                        ' Every Picture control of the main layout, in any section, is a candidate
                        ' for the configured logo.
                        Dim objPicture As DataDynamics.ActiveReports.Picture = CType(ctrl, DataDynamics.ActiveReports.Picture)
                        ' The template image stays unless the configured logo file exists.
                        ' The logo is copied into memory, so the file is not held open.
                        If Not String.IsNullOrEmpty(My.Settings.LogoPath) And File.Exists(My.Settings.LogoPath) Then
                            objPicture.Image = LoadLogoImage(My.Settings.LogoPath)
                        End If
                    ElseIf TypeOf ctrl Is DataDynamics.ActiveReports.Label Then
                        ' Labels are recognized by their names in the layout. Label1 always gets
                        ' the same localized caption.
                        Dim lbl As DataDynamics.ActiveReports.Label = CType(ctrl, DataDynamics.ActiveReports.Label)
                        If lbl.Name.Equals("Label1") Then
                            lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000342")
                        ElseIf lbl.Name.Equals("Label2") Then
                            ' Label2 is translated by matching the English title still stored in
                            ' the layout, so that text must contain one of these phrases. A title
                            ' matching none keeps its text but is still resized. "Training Event
                            ' Details" does not contain "Training Details", so the order of the
                            ' tests does not hide the last case.
                            If lbl.Text.Contains("Employee Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000432")
                            ElseIf lbl.Text.Contains("Training Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000433")
                            ElseIf lbl.Text.Contains("Role Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000434")
                            ElseIf lbl.Text.Contains("Training Event Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000435")
                            End If
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    lbl.Width = 6.5
                                Case PageOrientation.Landscape
                                    lbl.Width = 9
                            End Select
                        ElseIf lbl.Name.Equals("Label4") Then
                            ' Label4 gets the same translated title as Label2 would, followed by a
                            ' space and a second localized phrase.
                            If lbl.Text.Contains("Employee Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000432") & " " & Language.GetSingleTonInstance().GetDisplayText("000498")
                            ElseIf lbl.Text.Contains("Training Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000433") & " " & Language.GetSingleTonInstance().GetDisplayText("000498")
                            ElseIf lbl.Text.Contains("Role Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000434") & " " & Language.GetSingleTonInstance().GetDisplayText("000498")
                            ElseIf lbl.Text.Contains("Training Event Details") Then
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000435") & " " & Language.GetSingleTonInstance().GetDisplayText("000498")
                            End If
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    lbl.Width = 6.5
                                Case PageOrientation.Landscape
                                    lbl.Width = 9
                            End Select
                        ElseIf lbl.Name.Equals("LabelPage") Then
                            lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000504")
                            ' The page-number controls move as a group. Each landscape x is about
                            ' 2.5 more than the portrait x, which is the difference between the
                            ' 9-inch and 6.5-inch widths, so LabelPage, txtPageNumber, lblOf and
                            ' txtPageCount keep their spacing against the right side. For example,
                            ' txtPageCount moves from 6.25 to 8.75.
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    lbl.Location = New PointF(4.69, 0.062)
                                Case PageOrientation.Landscape
                                    lbl.Location = New PointF(7.187, 0.062)
                            End Select
                        ElseIf lbl.Name.Equals("lblOf") Then
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    lbl.Location = New PointF(6.13, 0.062)
                                Case PageOrientation.Landscape
                                    lbl.Location = New PointF(8.625, 0.062)
                            End Select

                        End If
                    ElseIf TypeOf ctrl Is DataDynamics.ActiveReports.TextBox Then
                        Dim txtBox As DataDynamics.ActiveReports.TextBox = CType(ctrl, DataDynamics.ActiveReports.TextBox)
                        ' Field15 may grow downward and spans the full printable width, so long
                        ' text wraps over more lines.
                        If txtBox.Name.Equals("Field15") Then
                            txtBox.CanGrow = True
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    txtBox.Width = 6.5
                                Case PageOrientation.Landscape
                                    txtBox.Width = 9
                            End Select
                        ElseIf txtBox.Name.Equals("txtPageCount") Then
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    txtBox.Location = New PointF(6.25, 0.062)
                                Case PageOrientation.Landscape
                                    txtBox.Location = New PointF(8.75, 0.062)
                            End Select
                        ElseIf txtBox.Name.Equals("txtPageNumber") Then
                            Select Case pageOrientation
                                Case PageOrientation.Portrait
                                    txtBox.Location = New PointF(5.88, 0.062)
                                Case PageOrientation.Landscape
                                    txtBox.Location = New PointF(8.375, 0.062)
                            End Select

                        End If
                    ElseIf TypeOf ctrl Is DataDynamics.ActiveReports.Shape Then
                        ' Every Shape in any section of the main layout takes the full print width
                        ' for the orientation.
                        Dim shap As DataDynamics.ActiveReports.Shape = CType(ctrl, DataDynamics.ActiveReports.Shape)
                        Select Case pageOrientation
                            Case PageOrientation.Portrait
                                shap.Width = 6.5
                            Case PageOrientation.Landscape
                                shap.Width = 9
                        End Select
                    End If
                Next
            Next

            ' The main report is bound only after all layout edits. The first table of ds supplies
            ' its rows, so ds must contain at least one table.
            rpt.DataSource = ds
            rpt.DataMember = ds.Tables(0).TableName

            ' A second pass captions the tagged controls of the main report from fields;
            ' fieldLabels was used for the dynamic rows and the subreports. The match ignores
            ' case, a tagged control must be a TextBox, and when several entries match, the last
            ' one wins.
            For Each labelSection As Section In rpt.Sections
                For Each labelControl As ARControl In labelSection.Controls
                    If Not IsNothing(labelControl.Tag) AndAlso Not String.IsNullOrEmpty(labelControl.Tag.ToString) Then
                        For Each field As FieldInfo In fields

                            If labelControl.Tag.ToString.ToLower = field.ColumnName.ToLower Then
                                CType(labelControl, DataDynamics.ActiveReports.TextBox).Text = field.FieldLabel
                            End If
                        Next
                    End If
                Next
            Next

            ' After the report runs, frmReport is sized from the orientation of the page the
            ' report reports: 895 by 800 for portrait and 1130 by 800 for landscape.
            rpt.Run(False)
            Dim rptFrm As New frmReport
            Select Case rpt.CurrentPage.Orientation
                Case PageOrientation.Portrait
                    rptFrm.Width = 895
                    rptFrm.Height = 800
                Case PageOrientation.Landscape
                    rptFrm.Width = 1130
                    rptFrm.Height = 800
            End Select

            rptFrm.Viewer1.Document = rpt.Document
            ' Show opens the window without blocking, so ShowReport returns while the preview
            ' stays open. Each call opens a new window.
            rptFrm.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one caption/value row to oSection for each name in fieldsToBeDisplayedInReport that is
    ''' a column of the first table, in the list's order. Names with no such column add nothing, and
    ''' a name listed twice adds two rows. The caption is a blue TextBox at x lblCoordinates holding
    ''' the FieldLabel of the first fieldLabels entry with that ColumnName; if none matches, its
    ''' Text is never set. The value control sits at x txtCoordinates, and axisToBeIncrement (ByRef)
    ''' carries each row's y.
    ''' </summary>
    Friend Sub GenerateDynamicReport(ByVal ds As DataSet, ByVal fieldLabels As List(Of FieldInfo), ByVal fieldsToBeDisplayedInReport As List(Of String), ByRef lblCoordinates As Single, ByRef txtCoordinates As Single, _
                               ByRef axisToBeIncrement As Single, ByVal oSection As Section, ByVal PageOrientation As PageOrientation)
        Try
            For Each sourceFieldToBeAdded As String In fieldsToBeDisplayedInReport
                For Each dc As System.Data.DataColumn In ds.Tables(0).Columns
                    If sourceFieldToBeAdded.Equals(dc.ColumnName) Then
                        Dim lbl As New DataDynamics.ActiveReports.TextBox
                        For Each field As FieldInfo In fieldLabels
                            If field.ColumnName.Equals(dc.ColumnName) Then
                                lbl.Text = field.FieldLabel
                                Exit For
                            End If
                        Next
                        lbl.Name = "lbl" & dc.ColumnName
                        lbl.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                        lbl.ForeColor = Color.MediumBlue
                        lbl.Location = New PointF(lblCoordinates, axisToBeIncrement)
                        lbl.CharacterSpacing = 0
                        lbl.WordWrap = True
                        lbl.MultiLine = True
                        lbl.CanShrink = False
                        lbl.CanGrow = True
                        ' Caption widths are 1.5 inches in portrait and 2 in landscape. Any other
                        ' orientation leaves the new control's default width.
                        Select Case PageOrientation
                            Case PageOrientation.Portrait
                                lbl.Width = 1.5
                            Case PageOrientation.Landscape
                                lbl.Width = 2
                        End Select

                        oSection.Controls.Add(lbl)

                        ' The column's CLR type name picks the value control. Boolean columns get
                        ' a bound CheckBox with its default width. All other columns get a
                        ' word-wrapping bound TextBox, 5 inches wide in portrait and 7.4 in
                        ' landscape.
                        Select Case dc.DataType.Name
                            Case "Boolean"
                                Dim chk As New DataDynamics.ActiveReports.CheckBox
                                chk.Name = "bool" & dc.ColumnName
                                chk.DataField = dc.ColumnName
                                chk.Location = New PointF(txtCoordinates, axisToBeIncrement)
                                oSection.Controls.Add(chk)
                            Case Else
                                Dim additionalTextBox As New DataDynamics.ActiveReports.TextBox
                                additionalTextBox.Name = "txt" & dc.ColumnName
                                additionalTextBox.DataField = dc.ColumnName
                                additionalTextBox.Font = New Font("Verdana", 10, FontStyle.Regular)
                                additionalTextBox.CharacterSpacing = 0
                                additionalTextBox.TextJustify = DataDynamics.ActiveReports.TextJustify.Left
                                additionalTextBox.VerticalAlignment = DataDynamics.ActiveReports.VerticalTextAlignment.Top
                                additionalTextBox.WordWrap = True
                                additionalTextBox.MultiLine = True
                                additionalTextBox.CanShrink = False
                                additionalTextBox.CanGrow = True
                                ' DateTime columns use the date format of the current language,
                                ' not the fixed month/day/year format used by ExportList.
                                If dc.DataType.Name.Equals("DateTime") Then
                                    additionalTextBox.OutputFormat = Language.GetSingleTonInstance().DateFormat
                                End If
                                additionalTextBox.Location = New PointF(txtCoordinates, axisToBeIncrement)
                                Select Case PageOrientation
                                    Case PageOrientation.Portrait
                                        additionalTextBox.Width = 5
                                    Case PageOrientation.Landscape
                                        additionalTextBox.Width = 7.4
                                End Select

                                oSection.Controls.Add(additionalTextBox)
                        End Select

                        ' Rows are 0.31 apart while the section grows by 0.25 per row. Starting
                        ' from 0.05 with three rows, the next free y is 0.98 and the section has
                        ' grown by 0.75.
                        axisToBeIncrement += 0.31
                        ' The section grows 0.25 for each row added.
                        oSection.Height += 0.25
                        ' Column names in a DataTable are unique, so once the column is found the
                        ' search for this name stops.
                        Exit For
                    End If

                Next
            Next
        Catch ex As Exception
            ' An exception stops adding rows, but rows already added stay in the section. The
            ' ByRef y keeps its advanced value, and the caller continues from it.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the named layout, fills its captions, binds the first table of ds and previews at most
    ''' 100 pages in a fixed 1130 by 800 window. Captions are chosen by the Tag of each Label in the
    ''' sections named PageHeader1, GroupHeader1, GroupFooter1 and PageFooter1, and sections with
    ''' any other name are left as they are. Pictures in PageHeader1 get the configured logo when
    ''' its file exists.
    ''' </summary>
    Friend Sub RunTrainingExpirationReport(ByVal rptName As String, ByVal ds As DataSet, ByVal Fields As List(Of FieldInfo))
        Try
            Dim rptSheet() As String = System.Windows.Forms.Application.ExecutablePath.Split(Path.DirectorySeparatorChar)
            Dim rptLocation As String = String.Join(Path.DirectorySeparatorChar, rptSheet, 0, rptSheet.Length - 1) & "\\"
            Dim rpt As DataDynamics.ActiveReports.ActiveReport
            rpt = New DataDynamics.ActiveReports.ActiveReport
            Using reader As XmlReader = XmlReader.Create(String.Format("{0}Reports\{1}", rptLocation, rptName))
                rpt.LoadLayout(reader)
            End Using

            For Each section As Section In rpt.Sections
                If section.Name.Equals("PageHeader1") Then
                    For Each control As ARControl In section.Controls
                        If TypeOf control Is Picture Then
                            Dim objPicture As DataDynamics.ActiveReports.Picture = CType(control, DataDynamics.ActiveReports.Picture)
                            If Not String.IsNullOrEmpty(My.Settings.LogoPath) And File.Exists(My.Settings.LogoPath) Then
                                objPicture.Image = LoadLogoImage(My.Settings.LogoPath)
                            End If
                        ElseIf TypeOf control Is Label Then
                            ' Tag is an Object, so this comparison is late-bound and needs Option
                            ' Strict Off. A Nothing Tag compares as an empty string, so untagged
                            ' labels fail every test and keep their layout text.
                            If control.Tag = "Title" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000544")
                            End If
                        End If
                    Next
                ElseIf section.Name.Equals("GroupHeader1") Then
                    For Each control As ARControl In section.Controls
                        If TypeOf control Is Label Then
                            If control.Tag = "Status" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000543")
                            ElseIf control.Tag = "Title" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000544")
                            Else
                                ' Any other GroupHeader1 label is treated as a column caption and
                                ' takes the FieldLabel of the first Fields entry matching its tag.
                                ' With no match it keeps its layout text.
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                For Each field As FieldInfo In Fields
                                    ' String.Equals(Object) is true only when the tag is a String
                                    ' with exactly the same characters, so this match is
                                    ' case-sensitive, unlike the Tag matches in ShowReport.
                                    If field.ColumnName.Equals(control.Tag) Then
                                        lbl.Text = field.FieldLabel
                                        Exit For
                                    End If
                                Next
                            End If

                        End If

                    Next
                ElseIf section.Name.Equals("GroupFooter1") Then
                    For Each control As ARControl In section.Controls
                        If TypeOf control Is Label Then
                            If control.Tag = "Expired" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000539")
                            ElseIf control.Tag = "NotExpired" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000540")
                            ElseIf control.Tag = "NonExpiring" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000541")
                            End If

                        End If
                    Next
                ElseIf section.Name.Equals("PageFooter1") Then
                    For Each control As ARControl In section.Controls
                        If TypeOf control Is Label Then
                            If control.Tag = "Title" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000544")
                            ElseIf control.Tag = "TitleExtra" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000545")
                            ElseIf control.Tag = "Page" Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                                lbl.Text = Language.GetSingleTonInstance().GetDisplayText("000504")
                            End If

                        End If
                    Next
                End If
            Next

            ' Binding comes after all caption edits. ds must hold at least one table, whose rows
            ' feed the detail band.
            rpt.DataSource = ds
            rpt.DataMember = ds.Tables(0).TableName
            rpt.MaxPages = 100        ' Don't put too many pages in a preview!  If there are more pages than this
            ' value specifies, a message dialog appears.
            rpt.Run(False)       ' False suppresses 'print progress' messages appearing 
            Dim rptFrm As New frmReport

            ' The window has a fixed landscape size, whatever the orientation stored in the
            ' layout.
            rptFrm.Width = 1130
            rptFrm.Height = 800

            rptFrm.Viewer1.Document = rpt.Document
            rptFrm.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file locked for the life of the image. Drawing it into a new Bitmap
    ''' and disposing the original at the end of the Using block releases the file while the copy
    ''' stays usable. A missing or unreadable file throws to the caller.
    ''' </summary>
    Private Function LoadLogoImage(ByVal path As String) As System.Drawing.Image
        Using img As System.Drawing.Image = System.Drawing.Image.FromFile(path)
            Return New System.Drawing.Bitmap(img)
        End Using
    End Function

    ''' <summary>
    ''' Returns the width in inches of one column when FieldCount equal columns share the page: 1 to
    ''' 4 columns in portrait and 1 to 8 in landscape. Any other count or orientation returns 0.
    ''' Each width is the matching step from GetProperSpacerSizing less about 0.06 inch of gap; for
    ''' example, 4 landscape columns are 2.188 wide on a 2.25 step. The result is an Object holding
    ''' a Double (or an Integer 0), which late binding converts where callers assign it to a Single.
    ''' </summary>
    Private Function GetProperColumnSizing(ByVal FieldCount As Integer, ByVal PageOrientation As PageOrientation) As Object
        Select Case PageOrientation
            Case PageOrientation.Portrait
                Select Case FieldCount
                    Case 1
                        Return 6.44
                    Case 2
                        Return 3.19
                    Case 3
                        Return 2.062
                    Case 4
                        Return 1.562
                End Select
            Case PageOrientation.Landscape
                Select Case FieldCount
                    Case 1
                        Return 8.875
                    Case 2
                        Return 4.438
                    Case 3
                        Return 2.938
                    Case 4
                        Return 2.188
                    Case 5
                        Return 1.687
                    Case 6
                        Return 1.437
                    Case 7
                        Return 1.187
                    Case 8
                        Return 1.062
                End Select
        End Select

        Return 0

    End Function

    ''' <summary>
    ''' Returns the x step between the left edges of neighbouring columns, chosen so that FieldCount
    ''' steps roughly fill the page. For example, portrait 4 × 1.625 = 6.5, and landscape 4 × 2.25 =
    ''' 9 and 8 × 1.125 = 9. A single column never needs a step, so count 1 returns 0, and counts
    ''' outside the table also return 0.
    ''' </summary>
    Private Function GetProperSpacerSizing(ByVal FieldCount As Integer, ByVal PageOrientation As PageOrientation) As Object
        Select Case PageOrientation
            Case PageOrientation.Portrait
                Select Case FieldCount
                    Case 1
                        Return 0
                    Case 2
                        Return 3.25
                    Case 3
                        Return 2.125
                    Case 4
                        Return 1.625
                End Select
            Case PageOrientation.Landscape
                Select Case FieldCount
                    Case 1
                        Return 0
                    Case 2
                        Return 4.5
                    Case 3
                        Return 3
                    Case 4
                        Return 2.25
                    Case 5
                        Return 1.75
                    Case 6
                        Return 1.5
                    Case 7
                        Return 1.25
                    Case 8
                        Return 1.125
                End Select
        End Select

        Return 0

    End Function

    ''' <summary>
    ''' Fills a subreport layout with one column per checked item of FieldList, in the collection's
    ''' order. Each item is read as a DataRowView with ColumnName and FieldLabel columns.
    ''' GroupHeader1 gets a blue caption TextBox per item, and Detail1 gets a bound value TextBox
    ''' per item, both 0.2 inch high and able to grow. GroupFooter1 has its Label1 and TextBox1
    ''' moved for the orientation, and sections with other names are left alone. The coordinates are
    ''' ByVal, so advancing them here never reaches the caller.
    ''' </summary>
    Friend Sub GenerateDynamicSubReport(ByVal PageOrientation As PageOrientation, ByVal FieldList As CheckedItemCollection, ByVal lblXCoordinates As Single, ByVal lblYCoordinates As Single, ByVal txtXCoordinates As Single, ByVal txtYCoordinates As Single, ByVal SubAutoSizeMode As Boolean, ByVal oRpt As DataDynamics.ActiveReports.ActiveReport)
        Try
            For Each section As Section In oRpt.Sections
                Select Case section.Name
                    Case "GroupHeader1"
                        For Each field As DataRowView In FieldList
                            Dim lbl As New TextBox
                            lbl.Name = "lbl" & field("ColumnName")
                            lbl.Text = field("FieldLabel")
                            lbl.Font = New Font("Verdana", 8.25, FontStyle.Regular)
                            lbl.ForeColor = Color.MediumBlue
                            lbl.Location = New PointF(lblXCoordinates, lblYCoordinates)
                            lbl.CharacterSpacing = 0
                            lbl.WordWrap = True
                            lbl.MultiLine = True
                            lbl.CanShrink = False
                            lbl.CanGrow = True
                            lbl.Height = 0.2
                            ' In auto-size mode the columns split the page by FieldList.Count.
                            ' With 3 portrait fields starting at x 0.062, each caption is 2.062
                            ' wide at x 0.062, 2.187 and 4.312. Otherwise a fixed grid is used
                            ' whatever the count: four slots per portrait page (1.562 wide, every
                            ' 1.625) or six per landscape page (1.437 wide, every 1.5).
                            If SubAutoSizeMode Then

                                lbl.Width = GetProperColumnSizing(FieldList.Count, PageOrientation)
                                lblXCoordinates += GetProperSpacerSizing(FieldList.Count, PageOrientation)

                            Else
                                Select Case PageOrientation
                                    Case PageOrientation.Portrait
                                        lbl.Width = GetProperColumnSizing(4, PageOrientation)
                                        lblXCoordinates += GetProperSpacerSizing(4, PageOrientation)
                                    Case PageOrientation.Landscape
                                        lbl.Width = GetProperColumnSizing(6, PageOrientation)
                                        lblXCoordinates += GetProperSpacerSizing(6, PageOrientation)
                                End Select

                            End If


                            section.Controls.Add(lbl)
                        Next
                        ' After the captions are added, every Shape in the group header is
                        ' stretched to the page width for the orientation.
                        For Each Control As ARControl In section.Controls
                            If TypeOf Control Is Shape Then
                                Dim shap As DataDynamics.ActiveReports.Shape = CType(Control, DataDynamics.ActiveReports.Shape)
                                Select Case PageOrientation
                                    Case PageOrientation.Portrait
                                        shap.Width = 6.5
                                    Case PageOrientation.Landscape
                                        shap.Width = 9
                                End Select
                            End If
                        Next

                    ' Value boxes follow the same sizing rules as the captions and start at the
                    ' same x (0.062 from ShowReport), so each value lines up under its caption.
                    Case "Detail1"
                        For Each field As DataRowView In FieldList
                            Dim txt As New TextBox
                            txt.Name = "txt" & field("ColumnName")
                            txt.DataField = field("ColumnName")
                            txt.Font = New Font("Verdana", 10, FontStyle.Regular)
                            txt.Location = New PointF(txtXCoordinates, txtYCoordinates)
                            txt.CharacterSpacing = 0
                            txt.TextJustify = DataDynamics.ActiveReports.TextJustify.Left
                            txt.VerticalAlignment = DataDynamics.ActiveReports.VerticalTextAlignment.Top
                            txt.WordWrap = True
                            txt.MultiLine = True
                            txt.CanShrink = False
                            txt.CanGrow = True
                            txt.Height = 0.2
                            If SubAutoSizeMode Then
                                txt.Width = GetProperColumnSizing(FieldList.Count, PageOrientation)
                                txtXCoordinates += GetProperSpacerSizing(FieldList.Count, PageOrientation)
                            Else
                                Select Case PageOrientation
                                    Case PageOrientation.Portrait
                                        txt.Width = GetProperColumnSizing(4, PageOrientation)
                                        txtXCoordinates += GetProperSpacerSizing(4, PageOrientation)
                                    Case PageOrientation.Landscape
                                        txt.Width = GetProperColumnSizing(6, PageOrientation)
                                        txtXCoordinates += GetProperSpacerSizing(6, PageOrientation)
                                End Select
                            End If
                            section.Controls.Add(txt)
                        Next
                    ' In landscape, Label1 and TextBox1 move 2.437 inches further right (5.125 to
                    ' 7.562 and 4.375 to 6.812). This keeps them at about the same distance from
                    ' the right edge of the wider page.
                    Case "GroupFooter1"
                        For Each Control As ARControl In section.Controls
                            If TypeOf Control Is Label Then
                                Dim lbl As DataDynamics.ActiveReports.Label = CType(Control, DataDynamics.ActiveReports.Label)
                                If lbl.Name.Equals("Label1") Then
                                    Select Case PageOrientation
                                        Case PageOrientation.Portrait
                                            lbl.Location = New PointF(5.125, 0)
                                        Case PageOrientation.Landscape
                                            lbl.Location = New PointF(7.562, 0)
                                    End Select

                                End If


                            ElseIf TypeOf Control Is TextBox Then
                                Dim txt As DataDynamics.ActiveReports.TextBox = CType(Control, DataDynamics.ActiveReports.TextBox)
                                If txt.Name.Equals("TextBox1") Then
                                    Select Case PageOrientation
                                        Case PageOrientation.Portrait
                                            txt.Location = New PointF(4.375, 0)
                                        Case PageOrientation.Landscape
                                            txt.Location = New PointF(6.812, 0)
                                    End Select


                                End If
                            End If
                        Next
                End Select
            Next
        Catch ex As Exception
            ' An exception stops filling this subreport, and the columns added so far stay.
            ' ShowReport then goes on with the next steps for the same subreport.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Generates a report from the columns displayed in the grid and shows it
    ''' </summary>
    ''' <param name="reportName">Report To be generated( template) name</param>
    ''' <param name="ds">Main dataset</param>
    ''' <param name="fields">Fields </param>
    ''' <param name="pageOrientation">Report orientation</param>
     Friend Sub GenerateSubReport(ByVal reportName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal pageOrientation As PageOrientation, ByVal sortType As Utilities.SortingType, ByVal mainReportHeading As String, ByVal fieldsTobeDisplayedInReport As DataGridView)
        Dim rpt As New DataDynamics.ActiveReports.ActiveReport

        ' By argument position, 1 becomes the caption y, the first 0 the value y, and the second 0
        ' the starting x in GenerateDynamicReport. The x is passed ByRef and comes back advanced
        ' past the last column.
        Dim axisFieldListTobeIncremented As Single = 1
        Dim txtCoOrdinates As Single = 0.0
        Dim lblCoOrdinates As Single = 0

        ' The builder catches its own errors, so a report always comes back, possibly with fewer
        ' columns after a failure. It is bound and shown below either way.
        rpt = GenerateDynamicReport(reportName, ds, fields, pageOrientation, sortType, mainReportHeading, axisFieldListTobeIncremented, txtCoOrdinates, lblCoOrdinates, True, fieldsTobeDisplayedInReport)
        Try

            rpt.DataSource = ds
            rpt.DataMember = ds.Tables(0).TableName
            ' Detail rows may grow for wrapped text and shrink when their controls need less
            ' height.
            rpt.Sections("Detail1").CanGrow = True
            rpt.Sections("Detail1").CanShrink = True

            ' The print width is 9 inches for either orientation, matching the landscape column
            ' sizes the builder always uses. Only the paper orientation follows pageOrientation.
            rpt.PrintWidth = 9
            rpt.PageSettings.Orientation = pageOrientation

            rpt.Run(False)
            Dim rptFrm As New frmReport

            Select Case rpt.CurrentPage.Orientation
                Case PageOrientation.Portrait
                    rptFrm.Width = 895
                    rptFrm.Height = 800
                Case PageOrientation.Landscape
                    rptFrm.Width = 1130
                    rptFrm.Height = 800
            End Select

            rptFrm.Viewer1.Document = rpt.Document
            rptFrm.Show()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the training status report through GenerateTrainingStatusDynamicReport, which
    ''' supplies its own database source, and previews it with the viewer's table of contents pane
    ''' shown. Nothing is bound to ds here: the builder uses only its first table's columns to
    ''' decide the layout.
    ''' </summary>
    Friend Sub GenerateTrainingStatusReport(ByVal reportName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal pageOrientation As PageOrientation, ByVal sortType As Utilities.SortingType, ByVal mainReportHeading As String, ByVal fieldsTobeDisplayedInReport As List(Of String))

        ' By argument position, 1.5 becomes the y of the header captions, the first 0 the value y
        ' in the subreport, and the second 0 the starting x. The builder changes these ByRef
        ' variables, and they are not read again here.
        Dim axisFieldListTobeIncremented As Single = 1.5
        Dim txtCoOrdinates As Single = 0.0
        Dim lblCoOrdinates As Single = 0
        Dim rpt As DataDynamics.ActiveReports.ActiveReport = GenerateTrainingStatusDynamicReport(reportName, ds, fields, pageOrientation, sortType, mainReportHeading, axisFieldListTobeIncremented, txtCoOrdinates, lblCoOrdinates, True, fieldsTobeDisplayedInReport)
        Try


            rpt.Sections("Detail1").CanGrow = True
            rpt.Sections("Detail1").CanShrink = True

            rpt.PrintWidth = 9
            rpt.PageSettings.Orientation = pageOrientation

            rpt.Run(False)
            Dim rptFrm As New frmReport

            Select Case rpt.CurrentPage.Orientation
                Case PageOrientation.Portrait
                    rptFrm.Width = 895
                    rptFrm.Height = 800
                Case PageOrientation.Landscape
                    rptFrm.Width = 1130
                    rptFrm.Height = 800
            End Select

            rptFrm.Viewer1.Document = rpt.Document
            ' The table of contents is enabled, shown and given width 200, and its Text is a fixed
            ' string rather than a localized one.
            rptFrm.Viewer1.TableOfContents.Enabled = True
            rptFrm.Viewer1.TableOfContents.Text = "TrainingName"
            rptFrm.Viewer1.TableOfContents.Visible = True
            rptFrm.Viewer1.TableOfContents.Width = 200
            rptFrm.Show()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Create textboxes ( and labels) for the report
    ''' </summary>
    ''' <param name="oSections">Reference to the section of the report</param>
    ''' <param name="dataFieldColName">Field (Data) to be included in the text box</param>
    ''' <param name="controlFont">Font of the complete controls</param>
    ''' <param name="controlForeColor">Forecolor of the control</param>
    ''' <param name="controlLocation">Location of the report field</param>
    ''' <param name="controlMultiLine">Mutiline attribute of the textbox</param>
    ''' <param name="colName">Column Name</param>
    ''' <param name="colText">Text To be filled in the column</param>
    ''' <param name="controlWidth">Width of the control</param>
    ''' <param name="controlWordWrap">Wordwrap feature of the control</param>
    ''' <param name="controlVisibility">Visibility of the control</param>
    Private Sub CreateTextBox(ByVal oSections As Section, ByVal ds As DataSet, ByVal dataFieldColName As String, ByVal controlFont As System.Drawing.Font, ByVal controlForeColor As System.Drawing.Color, ByVal controlLocation As System.Drawing.PointF, ByVal controlMultiLine As Boolean, ByVal colName As String, ByVal colText As String, ByVal controlWidth As Single, ByVal controlWordWrap As Boolean, ByVal controlVisibility As Boolean)
        Dim objTextBox As New DataDynamics.ActiveReports.TextBox
        objTextBox.CanShrink = False
        objTextBox.CharacterSpacing = 0
        objTextBox.DataField = dataFieldColName
        objTextBox.Font = controlFont
        objTextBox.ForeColor = controlForeColor
        objTextBox.LineSpacing = 0
        objTextBox.Location = controlLocation
        objTextBox.MultiLine = controlMultiLine
        objTextBox.Name = colName
        ' Only the current-time expression gets the long date-and-time format. Every other field
        ' keeps its default formatting.
        If dataFieldColName.Equals("=System.DateTime.Now") Then
            objTextBox.OutputFormat = "MMMM dd, yyyy - hh:mm tt"
        Else
            Try
            Catch ex As Exception
            End Try
        End If
        ' Text is set after DataField. For unbound boxes (empty DataField) it is the visible
        ' caption. For bound boxes the field value is shown when the report runs.
        objTextBox.Text = colText
        ' A width of 0 keeps the control's default width. The status report's column captions and
        ' subreport values rely on this.
        If controlWidth <> 0 Then
            objTextBox.Width = controlWidth
        End If
        objTextBox.WordWrap = controlWordWrap
        objTextBox.Visible = controlVisibility
        oSections.Controls.Add(objTextBox)

    End Sub

    ''' <summary>
    ''' Generates dynamic sub report for training status , for every training in the list, list of expired and about to expire employees 
    ''' is calculated and subreport would be generated .
    ''' </summary>
    ''' <param name="reportName">Report (Template) to be applied</param>
    ''' <param name="ds">MainDataset</param>
    ''' <param name="fields">Fields</param>
    ''' <param name="pageOrientation">Report orientation</param>
    ''' <param name="sortType">Sort Type</param>
    ''' <param name="mainReportHeading">Main report heading</param>
    ''' <param name="lblCoOrdinates">Y coordinate of the field labels</param>
    ''' <param name="txtCoOrdinates">Y coordinate of the field values</param>
    ''' <param name="axisTobeIncrement">This coordinate will be used to uniform spreading of the textbox and lables across the page width</param>
    Friend Function GenerateTrainingStatusDynamicReport(ByVal reportName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal pageOrientation As PageOrientation, ByVal sortType As Utilities.SortingType, ByVal mainReportHeading As String, ByRef lblCoOrdinates As Single, ByRef txtCoOrdinates As Single, ByRef axisTobeIncrement As Single, ByVal isRowColDisplay As Boolean, ByVal fieldsTobeDisplayedInReport As List(Of String)) As DataDynamics.ActiveReports.ActiveReport
        Dim oMainreport As New DataDynamics.ActiveReports.ActiveReport
        Try
            Dim subreportPath As String = String.Empty
            Dim isFieldAvailable As Boolean
            Dim fieldLabel As String
            Dim rptSub As DataDynamics.ActiveReports.ActiveReport = Nothing
            Dim rptSheet() As String = System.Windows.Forms.Application.ExecutablePath.Split(Path.DirectorySeparatorChar)
            Dim rptLocation As String = String.Join(Path.DirectorySeparatorChar, rptSheet, 0, rptSheet.Length - 1) & "\\"
            Dim dsSubReport As OleDBDataSource
            Dim sb As StringBuilder

            ' The main layout comes from the same Reports folder as in the other entry points. A
            ' missing file is caught below, and the empty report object is still returned.
            Using reader As XmlReader = XmlReader.Create(String.Format("{0}Reports\{1}", rptLocation, reportName))
                oMainreport.LoadLayout(reader)
            End Using

            ' The logo, titles and rules are added first. The helper also fixes the PageHeader1
            ' height at 1.8 inches.
            GenerateTrainingStatusReportHeaderSectionDetails(oMainreport, mainReportHeading)

            ' The current date and time are placed at (7, 0.2) in the page header and formatted by
            ' the special case in CreateTextBox for this expression.
            CreateTextBox(oMainreport.Sections("PageHeader1"), ds, "=System.DateTime.Now", New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular), System.Drawing.Color.DimGray, New System.Drawing.PointF(7.0!, 0.2!), False, "txtDateTime", "=System.DateTime.Now", 5, False, True)

            ' The TrainingName caption and value at y 1.0 are shown only when TrainingName is one
            ' of the requested fields. The caption text is a fixed English string.
            isFieldAvailable = False
            For Each field As String In fieldsTobeDisplayedInReport
                If field.Equals("TrainingName") Then
                    isFieldAvailable = True
                    Exit For
                End If
            Next
            CreateTextBox(oMainreport.Sections("PageHeader1"), ds, "", New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold), System.Drawing.Color.MediumBlue, New System.Drawing.PointF(0.0!, 1.0!), False, "lblTrainingName", "Training Name", 5, False, isFieldAvailable)
            CreateTextBox(oMainreport.Sections("PageHeader1"), ds, "TrainingName", New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular), System.Drawing.Color.Black, New System.Drawing.PointF(1.5!, 1.0!), False, "txtTrainingName", "TrainingName", 6, False, isFieldAvailable)
            ' A TrainingId box is bound but never shown, since its visibility argument is False.
            CreateTextBox(oMainreport.Sections("PageHeader1"), ds, "TrainingId", New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold), System.Drawing.Color.Black, New System.Drawing.PointF(0.75!, 0.0!), False, "txtTrainingId", "TrainingId", 6, False, False)


            ' Header captions for the other requested columns follow the DataTable's column order,
            ' not the order of the list, and EmployeeId, TrainingName and RoleName are skipped.
            ' Each caption uses the FieldLabel of the first matching fields entry, or the column's
            ' Caption when none matches. Every caption sits at y lblCoOrdinates, which is 1.5 when
            ' called from GenerateTrainingStatusReport.
            For Each dc As System.Data.DataColumn In ds.Tables(0).Columns
                If Not (dc.ColumnName = "EmployeeId" Or dc.ColumnName = "TrainingName" Or dc.ColumnName = "RoleName") Then

                    For Each field As String In fieldsTobeDisplayedInReport

                        If field.Equals(dc.ColumnName) Then
                            isFieldAvailable = False
                            fieldLabel = String.Empty
                            For Each fld As FieldInfo In fields
                                If fld.ColumnName.Equals(dc.ColumnName) Then
                                    fieldLabel = fld.FieldLabel
                                    isFieldAvailable = True
                                    Exit For
                                End If
                            Next
                            If Not isFieldAvailable Then
                                fieldLabel = dc.Caption
                            End If
                            CreateTextBox(oMainreport.Sections("PageHeader1"), ds, "", New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold), System.Drawing.Color.MediumBlue, New System.Drawing.PointF(axisTobeIncrement, lblCoOrdinates), True, "lbl" & dc.ColumnName, fieldLabel, 0, True, True)
                            ' Captions are 1.6 inches apart. Starting from 0, three columns are
                            ' placed at x 0, 1.6 and 3.2.
                            axisTobeIncrement += 1.6
                        End If
                    Next
                End If

            Next

            oMainreport.Sections("Detail1").CanShrink = True

            ' The ByRef coordinates are reset before the subreport is built, so its value boxes
            ' restart at x 0 and step by the same 1.6, each one under its caption. Because they
            ' are ByRef, the caller's variables change too.
            lblCoOrdinates = 1.2
            txtCoOrdinates = 0
            axisTobeIncrement = 0

            ' Every SubReport control with a ReportName, in any section, gets a freshly loaded
            ' layout and a data source of its own.
            For Each section In oMainreport.Sections
                For Each control In section.Controls
                    If TypeOf control Is DataDynamics.ActiveReports.SubReport Then
                        Dim subreport As DataDynamics.ActiveReports.SubReport = CType(control, DataDynamics.ActiveReports.SubReport)
                        subreportPath = subreport.ReportName
                        If Not String.IsNullOrEmpty(subreport.ReportName) Then

                            subreportPath = String.Format("{0}Reports\{1}", rptLocation, subreportPath)
                            rptSub = New DataDynamics.ActiveReports.ActiveReport


                            Using reader As XmlReader = New XmlTextReader(subreportPath) With {.XmlResolver = Nothing}
                                rptSub.LoadLayout(reader)
                            End Using

                            ' Value boxes go into the subreport's Detail1 in the same column order
                            ' and with the same exclusions as the captions, at y txtCoOrdinates
                            ' (0). The Status column is drawn in red and every other column in
                            ' black. The Exit For gives each column at most one box.
                            For Each dc As System.Data.DataColumn In ds.Tables(0).Columns
                                If Not (dc.ColumnName = "EmployeeId" Or dc.ColumnName = "TrainingName" Or dc.ColumnName = "RoleName") Then

                                    For Each field As String In fieldsTobeDisplayedInReport

                                        If field.Equals(dc.ColumnName) Then
                                            CreateTextBox(rptSub.Sections("Detail1"), ds, dc.ColumnName, New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular), If(dc.ColumnName = "Status", Drawing.Color.Red, Drawing.Color.Black), New System.Drawing.PointF(axisTobeIncrement, txtCoOrdinates), True, "txt" & dc.ColumnName, "", 0, True, True)
                                            axisTobeIncrement += 1.6
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                            subreport.Report = rptSub


                            ' The subreport is 9 inches wide and anchored at the top-left of its
                            ' section.
                            subreport.Report.PrintWidth = 9
                            subreport.Width = 9

                            subreport.Location = New System.Drawing.PointF(0, 0)
                            dsSubReport = New OleDBDataSource
                            dsSubReport.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=False", My.Settings.DatabasePath)
                            sb = New StringBuilder

                            ' For one training, the query lists the employees whose InActive flag
                            ' is 0 and whose ExpirationDate is before Now() plus 90 days; in Jet,
                            ' adding a number to a date adds days. Status is text chosen by
                            ' whether ExpirationDate has passed. GROUP BY on every selected column
                            ' merges identical rows.
                            sb.AppendLine("SELECt a1.TrainingName, a1.EmployeeName, a1.EmployeeEmail, a1.DateQualified, a1.ExpirationDate, a1.EmployeeTrainingNotes, " _
                                          & "IIf( ExpirationDate < Now() , 'Expired', 'Not EXpired') AS Status, a1.EmployeeId")

                            sb.AppendLine(" FROM (SELECT tblTraining.TrainingName, tblEmployee.EmployeeName, tblEmployee.EmployeeEmail, " _
                                          & "tblEmployeeTraining.DateQualified, tblEmployeeTraining.ExpirationDate, tblEmployeeTraining.EmployeeTrainingNotes, " _
                                          & "tblEmployee.EmployeeId, tblEmployee.InActive, tblEmployeeTraining.ExpirationDate, tblTraining.TrainingId")
                            sb.AppendLine(" FROM tblEmployee INNER JOIN (tblTraining INNER JOIN tblEmployeeTraining ON tblTraining.TrainingID = " _
                                          & "tblEmployeeTraining.TrainingID) ON tblEmployee.EmployeeID = tblEmployeeTraining.EmployeeID) a1")
                            ' <%TrainingId%> is an ActiveReports parameter placeholder for the
                            ' parent record's TrainingId. The main report's query below selects
                            ' that column.
                            sb.AppendLine(" WHERE a1.InActive = 0 AND " _
                                          & "(ExpirationDate < Now() OR (ExpirationDate < (Now() + 90))) AND a1.TrainingId = <%TrainingId%>")
                            sb.AppendLine(" GROUP BY a1.TrainingName, a1.EmployeeName, a1.EmployeeEmail, a1.DateQualified, " _
                                          & "a1.ExpirationDate, a1.EmployeeTrainingNotes, a1.ExpirationDate, a1.EmployeeId")

                            dsSubReport.SQL = sb.ToString()
                            subreport.Report.DataSource = dsSubReport

                        End If
                    End If
                Next
                ' Page footers are found by section type name rather than section name. The page
                ' caption, number, "of" label and count are lined up at y 0.3, from x 7.2 to 8.
                If section.GetType.Name.Equals("PageFooter") Then
                    For Each control In section.Controls
                        If TypeOf control Is DataDynamics.ActiveReports.TextBox Then
                            Dim txt As DataDynamics.ActiveReports.TextBox = CType(control, DataDynamics.ActiveReports.TextBox)
                            If txt.Name.Equals("txtPageNumber") Then
                                txt.Location = New PointF(7.5, 0.3)
                            ElseIf txt.Name.Equals("txtPageCount") Then
                                txt.Location = New PointF(8, 0.3)
                            End If
                        ElseIf TypeOf control Is DataDynamics.ActiveReports.Label Then
                            Dim lbl As DataDynamics.ActiveReports.Label = CType(control, DataDynamics.ActiveReports.Label)
                            If lbl.Name.Equals("txtPageCaption") Then
                                lbl.Location = New PointF(7.2, 0.3)
                            ElseIf lbl.Name.Equals("txtOf") Then
                                lbl.Location = New PointF(7.8, 0.3)
                            End If

                        End If
                    Next
                End If

            Next
            ' The main report gets its own source of every training's id and name. This replaces
            ' any data source stored in the layout.
            dsSubReport = New OleDBDataSource
            dsSubReport.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=False", My.Settings.DatabasePath)
            sb = New StringBuilder
            sb.AppendLine("select TrainingId, TrainingName from tbltraining")
            dsSubReport.SQL = sb.ToString()
            oMainreport.DataSource = dsSubReport

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        ' The report is returned even after a caught exception, with whatever parts were built
        ' before the failure.
        GenerateTrainingStatusDynamicReport = oMainreport

    End Function

    ''' <summary>
    ''' Adds the fixed page-header artwork of the status report. A 2 × 0.9 logo is stretched into
    ''' the top-left corner: the configured file, or else the small built-in icon. The localized
    ''' name label goes at x 2.25, the heading at x 4, and two red rules 8.9 inches wide at y 0.97
    ''' and 1.7. The 1.8-inch header holds the thinner rule, which ends at 1.71, and the captions
    ''' placed at y 1.5 start between the two rules.
    ''' </summary>
    Private Sub GenerateTrainingStatusReportHeaderSectionDetails(ByVal rptSource As DataDynamics.ActiveReports.ActiveReport, ByVal mainReportHeading As String)

        Dim CompanyLogo As New DataDynamics.ActiveReports.Picture
        With CompanyLogo
            .Location = New System.Drawing.PointF(0, 0)
            .Width = 2
            .Height = 0.9
            .SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            If Not String.IsNullOrEmpty(My.Settings.LogoPath) And File.Exists(My.Settings.LogoPath) Then
                CompanyLogo.Image = LoadLogoImage(My.Settings.LogoPath)
            Else
                CompanyLogo.Image = My.Resources.TrainingManagerIconSmall
            End If

        End With

        Dim CompanyName1 As New DataDynamics.ActiveReports.Label
        With CompanyName1
            .Location = New System.Drawing.PointF(2.25, 0.125)
            .Text = Language.GetSingleTonInstance().GetDisplayText("000342")
            .Font = New System.Drawing.Font("Arial Narrow", 12, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = System.Drawing.Color.Black
            .Height = 0.3
            .Width = 2
        End With

        Dim CompanyName2 As New DataDynamics.ActiveReports.Label
        With CompanyName2
            .Text = mainReportHeading
            .Location = New System.Drawing.PointF(4, 0)
            .Font = New System.Drawing.Font("Arial", 15.75, System.Drawing.FontStyle.Bold)
            .Alignment = DataDynamics.ActiveReports.TextAlignment.Left
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = System.Drawing.Color.Black
            .Height = 0.25
            .Width = 3
        End With

        Dim CompanyShape As New DataDynamics.ActiveReports.Shape
        With CompanyShape
            .Location = New System.Drawing.PointF(0, 0.97)
            .BackColor = Color.FromArgb(255, 0, 0)
            .LineColor = Color.FromArgb(255, 0, 0)
            .RoundingRadius = 10
            .Style = DataDynamics.ActiveReports.ShapeType.Rectangle
            .Width = 8.9
            .Height = 0.03
        End With

        Dim CompanyShape1 As New DataDynamics.ActiveReports.Shape
        With CompanyShape1
            .Location = New System.Drawing.PointF(0, 1.7)
            .BackColor = Color.FromArgb(255, 0, 0)
            .LineColor = Color.FromArgb(255, 0, 0)
            .RoundingRadius = 10
            .Style = DataDynamics.ActiveReports.ShapeType.Rectangle
            .Width = 8.9
            .Height = 0.01
        End With


        ' Add the controls
        rptSource.Sections("PageHeader1").Controls.Add(CompanyLogo)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyName1)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyName2)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyShape)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyShape1)
        rptSource.Sections("PageHeader1").Height = 1.8
    End Sub

    ''' <summary>
    ''' Builds a report from a layout file and the columns shown in a DataGridView, taken in display
    ''' order. Each shown column gets a bold blue caption with its HeaderText in PageHeader1 at y
    ''' lblCoOrdinates. It also gets a bound CheckBox (Boolean columns) or TextBox (all others) in
    ''' Detail1 at y txtCoOrdinates. Both controls sit at x axisTobeIncrement, which advances by one
    ''' column step. At most eight columns are used, and sizes always come from the landscape table,
    ''' whatever pageOrientation is. The caller binds the data.
    ''' </summary>
    Friend Function GenerateDynamicReport(ByVal reportName As String, ByVal ds As DataSet, ByVal fields As List(Of FieldInfo), ByVal pageOrientation As PageOrientation, ByVal sortType As Utilities.SortingType, ByVal mainReportHeading As String, ByRef lblCoOrdinates As Single, ByRef txtCoOrdinates As Single, ByRef axisTobeIncrement As Single, ByVal isRowColDisplay As Boolean, ByVal fieldsTobeDisplayedInReport As DataGridView) As DataDynamics.ActiveReports.ActiveReport
        Dim rptMain As New DataDynamics.ActiveReports.ActiveReport

        Try

            Dim lbl As DataDynamics.ActiveReports.TextBox
            Dim txt As DataDynamics.ActiveReports.TextBox
            Dim chb As DataDynamics.ActiveReports.CheckBox


            Dim rptSheet() As String = System.Windows.Forms.Application.ExecutablePath.Split(Path.DirectorySeparatorChar)
            Dim rptLocation As String = String.Join(Path.DirectorySeparatorChar, rptSheet, 0, rptSheet.Length - 1) & "\\"


            Using reader As XmlReader = XmlReader.Create(String.Format("{0}Reports\{1}", rptLocation, reportName))
                rptMain.LoadLayout(reader)
            End Using

            GenerateReportHeaderSectionDetails(rptMain, mainReportHeading)
            Dim pageFieldCount As Integer
            Dim fieldCount As Integer
            pageFieldCount = 1
            ' fieldCount, capped at 8, picks the row of the size tables. With three shown columns,
            ' each is 2.938 wide and they start at x 0, 3 and 6.
            fieldCount = fieldsTobeDisplayedInReport.DisplayedColumnCount(True)
            If fieldCount > 8 Then
                fieldCount = 8
            End If
            ' The displayed columns in display order (Mono's GetFirstColumn/GetNextColumn return Nothing).
            Dim displayedColumns As List(Of DataGridViewColumn) = fieldsTobeDisplayedInReport.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Displayed).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim dc As DataGridViewColumn = displayedColumns.FirstOrDefault()
            While Not (dc Is Nothing)
                ' pageFieldCount counts the columns visited, so the loop stops after the eighth,
                ' in step with the cap on fieldCount.
                If pageFieldCount > 8 Then Exit While
                If dc.Visible Then
                    lbl = New DataDynamics.ActiveReports.TextBox
                    lbl.Text = dc.HeaderText
                    ' Control names and DataField use the grid column's Name, not its header. Each
                    ' grid column's Name must therefore equal a column name of the bound table.
                    lbl.Name = "lbl" & dc.Name
                    lbl.Font = New Font("Verdana", 8.25, FontStyle.Bold)
                    lbl.ForeColor = Color.MediumBlue
                    lbl.Location = New PointF(axisTobeIncrement, lblCoOrdinates)
                    lbl.CharacterSpacing = 0
                    lbl.LineSpacing = 0
                    lbl.CanShrink = False
                    lbl.CanGrow = True
                    lbl.Width = GetProperColumnSizing(fieldCount, DataDynamics.ActiveReports.Document.PageOrientation.Landscape)
                    rptMain.Sections("PageHeader1").Controls.Add(lbl)
                    txt = New DataDynamics.ActiveReports.TextBox
                    chb = New DataDynamics.ActiveReports.CheckBox

                    ' The grid column's value type picks the control. A Boolean column becomes a
                    ' bordered CheckBox with the same width as a text column.
                    If dc.ValueType.Name = "Boolean" Then
                        chb.Name = "cb" & dc.Name
                        chb.DataField = dc.Name
                        chb.Location = New PointF(axisTobeIncrement, txtCoOrdinates)
                        chb.Style = "border: 4;"
                        chb.Width = GetProperColumnSizing(fieldCount, DataDynamics.ActiveReports.Document.PageOrientation.Landscape)
                        rptMain.Sections("Detail1").Controls.Add(chb)
                    Else


                        txt.Name = "txt" & dc.Name
                        txt.DataField = dc.Name
                        txt.Font = New Font("Verdana", 10, FontStyle.Regular)
                        ' This lookup needs the first table of ds to have a column with the grid
                        ' column's Name. Otherwise the indexer returns Nothing, the access throws,
                        ' and the report keeps only the columns added so far.
                        If ds.Tables(0).Columns(dc.Name).DataType.Name.Equals("DateTime") Then
                            txt.OutputFormat = Language.GetSingleTonInstance().DateFormat
                        End If
                        txt.Location = New PointF(axisTobeIncrement, txtCoOrdinates)
                        txt.CharacterSpacing = 0
                        txt.LineSpacing = 0
                        txt.CanShrink = False
                        txt.Style = "border: 4;"
                        txt.CanGrow = True
                        txt.MultiLine = True
                        txt.WordWrap = True
                        txt.Width = GetProperColumnSizing(fieldCount, DataDynamics.ActiveReports.Document.PageOrientation.Landscape)
                        rptMain.Sections("Detail1").Controls.Add(txt)

                    End If
                    ' The step is added only for visible columns, so skipped columns leave no gap.
                    axisTobeIncrement += GetProperSpacerSizing(fieldCount, DataDynamics.ActiveReports.Document.PageOrientation.Landscape)
                End If
                ' Moves to the next shown column. After the last one, ElementAtOrDefault returns
                ' Nothing and the loop ends.
                dc = displayedColumns.ElementAtOrDefault(displayedColumns.IndexOf(dc) + 1)
                pageFieldCount += 1
            End While

            rptMain.Sections("Detail1").CanShrink = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        GenerateDynamicReport = rptMain
    End Function


    ''' <summary>
    ''' Adds the page header used with GenerateDynamicReport. A 2 × 0.9 logo is zoomed into the
    ''' top-left corner: the configured file, or else the large built-in icon. The localized name
    ''' label goes at x 2.25, the heading at x 4.3, and a single blue rule 12.5 inches wide at y
    ''' 1.2. The 1.278-inch header holds the rule, which ends at 1.24, and the column captions that
    ''' GenerateSubReport places at y 1.
    ''' </summary>
    Private Sub GenerateReportHeaderSectionDetails(ByVal rptSource As DataDynamics.ActiveReports.ActiveReport, ByVal mainReportHeading As String)

        Dim CompanyLogo As New DataDynamics.ActiveReports.Picture
        With CompanyLogo
            .Location = New System.Drawing.PointF(0, 0)
            .Width = 2
            .Height = 0.9
            .SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
            .PictureAlignment = DataDynamics.ActiveReports.PictureAlignment.TopLeft
            If Not String.IsNullOrEmpty(My.Settings.LogoPath) And File.Exists(My.Settings.LogoPath) Then
                CompanyLogo.Image = LoadLogoImage(My.Settings.LogoPath)
            Else
                CompanyLogo.Image = My.Resources.TrainingManagerIconLarge
            End If
        End With

        Dim CompanyName1 As New DataDynamics.ActiveReports.Label
        With CompanyName1
            .Location = New System.Drawing.PointF(2.25, 0.125)
            .Text = Language.GetSingleTonInstance().GetDisplayText("000342")
            .Font = New System.Drawing.Font("Arial Narrow", 12, System.Drawing.FontStyle.Bold)
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = System.Drawing.Color.Black
            .Height = 0.3
            .Width = 2
        End With

        Dim CompanyName2 As New DataDynamics.ActiveReports.Label
        With CompanyName2
            .Text = mainReportHeading
            .Location = New System.Drawing.PointF(4.3, 0)
            .Font = New System.Drawing.Font("Arial", 15.75, System.Drawing.FontStyle.Bold)
            .Alignment = DataDynamics.ActiveReports.TextAlignment.Left
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = System.Drawing.Color.Black
            .Height = 0.25
            .Width = 4
        End With

        Dim CompanyShape As New DataDynamics.ActiveReports.Shape
        With CompanyShape
            .Location = New System.Drawing.PointF(0, 1.2)
            .BackColor = Color.FromArgb(96, 122, 179)
            .LineColor = Color.FromArgb(96, 122, 179)
            .RoundingRadius = 10
            .Style = DataDynamics.ActiveReports.ShapeType.Rectangle
            .Width = 12.5
            .Height = 0.04
        End With

        ' Add the controls
        rptSource.Sections("PageHeader1").Controls.Add(CompanyLogo)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyName1)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyName2)
        rptSource.Sections("PageHeader1").Controls.Add(CompanyShape)
        rptSource.Sections("PageHeader1").Height = 1.278
    End Sub

End Class
