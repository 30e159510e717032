' Stand-in for the DataDynamics.ActiveReports exports. XlsExport writes the Document's lines as
' tab-separated rows (one cell per column); PdfExport writes a plain PDF in one font (Helvetica,
' 9 points), one PDF page per Document page, each cell at its place on the line.
Imports System.IO
Imports System.Text
Imports Doc = DataDynamics.ActiveReports.Document

Namespace Global.DataDynamics.ActiveReports.Export.Xls

    Public Class XlsExport
        Public Sub Export(ByVal document As Doc.Document, ByVal filePath As String)
            ' Each Document line becomes one tab-separated text row, so cell widths, fonts and
            ' page breaks are dropped, whereas the ActiveReports XlsExport writes a binary Excel
            ' workbook.
            Dim rows = document.Pages.SelectMany(Function(p) p.Lines).Select(Function(l) String.Join(vbTab, l.Select(Function(c) c.Text)))
            File.WriteAllLines(filePath, rows, New UTF8Encoding(True))
        End Sub
    End Class

End Namespace

Namespace Global.DataDynamics.ActiveReports.Export.Pdf

    Public Class PdfExport
        Public Sub Export(ByVal document As Doc.Document, ByVal filePath As String)
            Dim objects As New List(Of String)
            Dim kids As New StringBuilder
            objects.Add("<</Type/Catalog/Pages 2 0 R>>")
            objects.Add(Nothing)
            objects.Add("<</Type/Font/Subtype/Type1/BaseFont/Helvetica/Encoding/WinAnsiEncoding>>")
            For Each page As Doc.Page In document.Pages
                Dim landscape As Boolean = page.Orientation = Doc.PageOrientation.Landscape
                Dim height As Integer = If(landscape, 612, 792)
                Dim content As New StringBuilder("BT /F1 9 Tf" & vbLf)
                Dim y As Integer = height - 72
                For Each line As Doc.Line In page.Lines
                    For Each cell As Doc.Cell In line
                        ' About 16 characters to the inch at 9 points.
                        Dim text As String = If(cell.Width > 0 AndAlso cell.Text.Length > cell.Width * 16, cell.Text.Substring(0, CInt(cell.Width * 16)), cell.Text)
                        content.AppendFormat("1 0 0 1 {0} {1} Tm ({2}) Tj" & vbLf, CInt(72 + cell.X * 72), y, text.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)"))
                    Next
                    y -= 12
                Next
                content.Append("ET")
                kids.AppendFormat("{0} 0 R ", objects.Count + 1)
                objects.Add(String.Format("<</Type/Page/Parent 2 0 R/MediaBox[0 0 {0} {1}]/Resources<</Font<</F1 3 0 R>>>>/Contents {2} 0 R>>", If(landscape, 792, 612), height, objects.Count + 2))
                objects.Add(String.Format("<</Length {0}>>" & vbLf & "stream" & vbLf & "{1}" & vbLf & "endstream", content.Length, content))
            Next
            objects(1) = String.Format("<</Type/Pages/Kids[{0}]/Count {1}>>", kids, document.Pages.Count)

            ' Every character is written as one byte, so string lengths are byte offsets.
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i As Integer = 0 To objects.Count - 1
                offsets.Add(pdf.Length)
                pdf.AppendFormat("{0} 0 obj" & vbLf & "{1}" & vbLf & "endobj" & vbLf, i + 1, objects(i))
            Next
            Dim xref As Integer = pdf.Length
            pdf.AppendFormat("xref" & vbLf & "0 {0}" & vbLf & "0000000000 65535 f " & vbLf, objects.Count + 1)
            For Each offset As Integer In offsets
                pdf.AppendFormat("{0:D10} 00000 n " & vbLf, offset)
            Next
            pdf.AppendFormat("trailer" & vbLf & "<</Size {0}/Root 1 0 R>>" & vbLf & "startxref" & vbLf & "{1}" & vbLf & "%%EOF" & vbLf, objects.Count + 1, xref)
            File.WriteAllBytes(filePath, pdf.ToString().Select(Function(ch) If(AscW(ch) < 256, CByte(AscW(ch)), CByte(63))).ToArray())
        End Sub
    End Class

End Namespace
