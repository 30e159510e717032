Imports Microsoft.Reporting.WinForms
Imports DataDynamics.ActiveReports.Viewer

Imports DataDynamics.ActiveReports.Document

Public Class frmReport
    ''' <summary>
    ''' Set on first activation so the viewer refresh below runs once, not every time the window
    ''' regains focus.
    ''' </summary>
    Private _activated As Boolean
    Private Sub frmReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If _activated = False Then
            _activated = True
            Viewer1.Refresh()
        End If
    End Sub
    Private Sub ReportViewer1_ReportError(ByVal sender As System.Object, ByVal e As Microsoft.Reporting.WinForms.ReportErrorEventArgs)
        MsgBox(e.Exception.Message)
    End Sub
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Language.GetSingleTonInstance().GetDisplayText("000461")
    End Sub

    ''' <summary>
    ''' Replaces one built-in toolbar tool with a strip holding the Export and Email dropdowns.
    ''' </summary>
    Private Sub Viewer1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Viewer1.Load
        Dim v As Viewer = CType(sender, Viewer)
        ' Index 23 is a position in the viewer's default toolbar, and the placeholder added below
        ' reuses Id 23. A different toolbar layout changes which tool is removed.
        v.Toolbar.Tools.RemoveAt(23)

        ' Add the Email and Save option to the top toolbar
        Dim placeholder As New DataDynamics.ActiveReports.Toolbar.PlaceHolder()

        ' because we want this to go on the left we must use
        ' a container for our toolstrip
        Dim tsContainer As New ToolStripContainer
        Dim tsSections As New ToolStrip
        ' Because we will be adding our images at run time in code
        ' we will not use the standard property editor for the tool strip
        ' items.  This makes it easier to add the images by simply
        ' using your project resources objects.
        ' Public Export Dropdown
        Dim exportToolDropDown As New ToolStripDropDownButton
        exportToolDropDown.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        exportToolDropDown.Text = Language.GetSingleTonInstance().GetDisplayText("000499")
        exportToolDropDown.Image = My.Resources.Attachment

        ' Email Export Dropdown
        Dim emailToolDropDown As New ToolStripDropDownButton
        emailToolDropDown.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        emailToolDropDown.Text = Language.GetSingleTonInstance().GetDisplayText("000339")
        emailToolDropDown.Image = My.Resources.ContactUs
        ' Export PDF
        Dim exportPDFMenu As New ToolStripMenuItem
        exportPDFMenu.Text = "PDF"
        exportPDFMenu.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        exportPDFMenu.Image = My.Resources.PDF
        AddHandler exportPDFMenu.Click, AddressOf ExportPDF

        ' Export XLS
        Dim exportXLSMenu As New ToolStripMenuItem
        exportXLSMenu.Text = "Excel"
        exportXLSMenu.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        exportXLSMenu.Image = My.Resources.ExportList
        AddHandler exportXLSMenu.Click, AddressOf ExportXLS

        ' Email PDF
        Dim emailPDFMenu As New ToolStripMenuItem
        emailPDFMenu.Text = "PDF"
        emailPDFMenu.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        emailPDFMenu.Image = My.Resources.PDF
        AddHandler emailPDFMenu.Click, AddressOf EmailPDF

        ' Email XLS
        Dim emailXLSMenu As New ToolStripMenuItem
        emailXLSMenu.Text = "Excel"
        emailXLSMenu.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        emailXLSMenu.Image = My.Resources.ExportList
        AddHandler emailXLSMenu.Click, AddressOf EmailXLS

        ' Create the drop down overflow menus
        exportToolDropDown.DropDownItems.Add(exportPDFMenu)
        exportToolDropDown.DropDownItems.Add(exportXLSMenu)
        emailToolDropDown.DropDownItems.Add(emailPDFMenu)

        emailToolDropDown.DropDownItems.Add(emailXLSMenu)
        tsSections.Items.Add(exportToolDropDown)
        ' Emailing is offered only when an SMTP server is configured, and the send dialog uses the
        ' same setting.
        If Not String.IsNullOrEmpty(My.Settings.SMTPServer) Then
            tsSections.Items.Add(emailToolDropDown)
        End If

        tsContainer.ContentPanel.Controls.Add(tsSections)
        ' Add the toobar buttons to the toolbar and set the
        ' size to the total width of the buttons plus 11
        placeholder.Control = tsContainer
        placeholder.Id = 23
        v.Toolbar.Tools.Add(placeholder)

        ' Set after the placeholder is added. With dropdowns 90 and 75 pixels wide, the
        ' placeholder is 176 by 22.
        placeholder.Size = New Size(emailToolDropDown.Width + exportToolDropDown.Width + 11, 22)

        ' With AutoSize left on, the strip would size itself and not keep the fixed 26-pixel
        ' height.
        v.Toolbar.ToolStrip.AutoSize = False
        v.Toolbar.ToolStrip.Height = 26
    End Sub
    Private Sub ExportPDF()
        ' We will save to the desktop, override to save where needed
        Dim SFD As New SaveFileDialog()
        SFD.Filter = "PDF (*.pdf)|*.pdf"
        ' The name has the form text_yyyy.MM.dd.pdf, so exports on the same day suggest the same
        ' name.
        SFD.FileName = String.Format("{0}_{1}.pdf", Language.GetSingleTonInstance().GetDisplayText("000498"), GetTimeStamp())
        SFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Me.DialogResult = SFD.ShowDialog()
        If Me.DialogResult = DialogResult.OK Then
            Dim myPDFExport As New DataDynamics.ActiveReports.Export.Pdf.PdfExport
            myPDFExport.Export(Viewer1.Document, SFD.FileName)
        End If
        SFD.Dispose()

    End Sub
    Private Sub ExportXLS()
        ' We will save to the desktop, override to save where needed
        Dim SFD As New SaveFileDialog()
        SFD.Filter = "XLS (*.xls)|*.xls"
        SFD.FileName = String.Format("{0}_{1}.xls", Language.GetSingleTonInstance().GetDisplayText("000498"), GetTimeStamp())
        SFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Me.DialogResult = SFD.ShowDialog()
        If Me.DialogResult = DialogResult.OK Then
            Dim myXLSExport As New DataDynamics.ActiveReports.Export.Xls.XlsExport
            myXLSExport.Export(Viewer1.Document, SFD.FileName)
        End If
        SFD.Dispose()

    End Sub
    Private Sub EmailPDF()
        Dim Name As String = String.Format("{0}_{1}.pdf", Language.GetSingleTonInstance().GetDisplayText("000498"), GetTimeStamp())
        ' Written to the temp folder under a per-day name, so email exports on the same day reuse
        ' the same path.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Name)
        Dim myPDFExport As New DataDynamics.ActiveReports.Export.Pdf.PdfExport
        myPDFExport.Export(Viewer1.Document, Path)
        EmailAttachment(Path, Name)
    End Sub
    Private Sub EmailXLS()
        Dim Name As String = String.Format("{0}_{1}.xls", Language.GetSingleTonInstance().GetDisplayText("000498"), GetTimeStamp())
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Name)
        Dim myXLSExport As New DataDynamics.ActiveReports.Export.Xls.XlsExport
        myXLSExport.Export(Viewer1.Document, Path)
        EmailAttachment(Path, Name)
    End Sub
    ''' <summary>
    ''' The email dialog takes over the temp file and deletes it on Cancel and after a send attempt.
    ''' </summary>
    Private Sub EmailAttachment(ByVal filePath As String, ByVal fileName As String)
        Dim myEmail As New frmSendEmail
        myEmail.AddAttachment(filePath, fileName)
        myEmail.ShowDialog()
        myEmail.Dispose()
    End Sub
    ''' <summary>
    ''' Returns year.month.day with month and day padded to two digits. For example, month 3 and day
    ''' 7 give "03" and "07".
    ''' </summary>
    Private Function GetTimeStamp() As String
        Dim sb As New Text.StringBuilder
        ' Build the time stamp
        sb.Append(DateTime.Now.Year.ToString)
        sb.Append(".")
        sb.Append(IIf(DateTime.Now.Month < 10, "0" & DateTime.Now.Month.ToString, DateTime.Now.Month.ToString))
        sb.Append(".")
        sb.Append(IIf(DateTime.Now.Day < 10, "0" & DateTime.Now.Day.ToString, DateTime.Now.Day.ToString))
        Return sb.ToString
    End Function

End Class
