' Stand-in for the DataDynamics.ActiveReports engine: the report, its sections and controls, and
' the OLE DB data source, with only the members the program calls. It is not a renderer. Run walks
' the data source row by row and builds a Document of text pages: each section gives lines of
' cells (label texts and bound field values, OutputFormat applied), subreports inlined.
' LoadLayout reads a plain XML layout of this stand-in's own:
'   <Report>
'     <OleDBDataSource SQL="... <%ParentField%> ..."/>          (optional)
'     <PageHeader|GroupHeader|Detail|GroupFooter|PageFooter Name="..." [DataField="group field"]>
'       <Label|TextBox|CheckBox|Picture|Shape|SubReport Name Tag Text DataField OutputFormat
'              Left Top Width Height Visible ReportName Summary Filter/>
'     </...>
'   </Report>
' Summary is a DataTable.Compute aggregate over the rows of the group, e.g. "Count(EmployeeID)",
' with an optional DataTable filter in which {0} is the time of the run.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Doc = DataDynamics.ActiveReports.Document

Namespace Global.DataDynamics.ActiveReports

    Public Enum NewPage
        None
    End Enum
    Public Enum TextAlignment
        Left
    End Enum
    Public Enum TextJustify
        Left
    End Enum
    Public Enum VerticalTextAlignment
        Top
    End Enum
    Public Enum SizeModes
        Stretch
        Zoom
    End Enum
    Public Enum PictureAlignment
        TopLeft
    End Enum
    Public Enum ShapeType
        Rectangle
    End Enum

    Public Class PageSettings
        Public Property Orientation As Doc.PageOrientation
    End Class

    Public Class ActiveReport
        Public Property PrintWidth As Single
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property MaxPages As Integer = Integer.MaxValue
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property Document As New Doc.Document("")

        Public ReadOnly Property CurrentPage As Doc.Page
            Get
                Return Document.Pages.LastOrDefault()
            End Get
        End Property

        Public Sub LoadLayout(ByVal reader As XmlReader)
            Dim root As XElement = XElement.Load(reader)
            Sections.Clear()
            For Each el As XElement In root.Elements()
                If el.Name.LocalName = "OleDBDataSource" Then
                    DataSource = SetProperties(New DataSources.OleDBDataSource, el)
                    Continue For
                End If
                Dim s As Section = CType(SetProperties(NewOf(el), el), Section)
                For Each c As XElement In el.Elements()
                    s.Controls.Add(CType(SetProperties(NewOf(c), c), ARControl))
                Next
                Sections.Add(s)
            Next
        End Sub

        Private Shared Function NewOf(ByVal el As XElement) As Object
            Return Activator.CreateInstance(GetType(ActiveReport).Assembly.GetType("DataDynamics.ActiveReports." & el.Name.LocalName, True))
        End Function

        Private Shared Function SetProperties(ByVal target As Object, ByVal el As XElement) As Object
            For Each a As XAttribute In el.Attributes()
                Dim p As PropertyInfo = target.GetType().GetProperty(a.Name.LocalName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                p.SetValue(target, Convert.ChangeType(a.Value, p.PropertyType, CultureInfo.InvariantCulture), Nothing)
            Next
            Return target
        End Function

        Public Sub Run()
            Run(True)
        End Sub

        Public Sub Run(ByVal syncDocument As Boolean)
            Dim body As List(Of Doc.Line) = Render(Nothing)
            Dim header As List(Of Doc.Line) = Sections.OfType(Of PageHeader).SelectMany(Function(s) s.Lines(Nothing, Nothing)).ToList()
            Dim footer As List(Of Doc.Line) = Sections.OfType(Of PageFooter).SelectMany(Function(s) s.Lines(Nothing, Nothing)).ToList()
            ' Lines of 1/6 inch on the page less 1-inch margins.
            Dim pageInches As Double = If(PageSettings.Orientation = Doc.PageOrientation.Landscape, 8.5, 11)
            Dim perPage As Integer = Math.Max(1, CInt((pageInches - 2) * 6) - header.Count - footer.Count)
            Document.Pages.Clear()
            Dim i As Integer = 0
            Do
                Dim page As New Doc.Page With {.Orientation = PageSettings.Orientation}
                page.Lines.AddRange(header)
                page.Lines.AddRange(body.Skip(i).Take(perPage))
                page.Lines.AddRange(footer)
                Document.Pages.Add(page)
                i += perPage
            Loop While i < body.Count AndAlso Document.Pages.Count < MaxPages
        End Sub

        ' The group header, detail and group footer lines for every row; a subreport passes the
        ' row of its parent report.
        Friend Function Render(ByVal parent As DataRow) As List(Of Doc.Line)
            Dim rows As List(Of DataRow) = GetRows(parent)
            Dim groupHeader As GroupHeader = Sections.OfType(Of GroupHeader).FirstOrDefault()
            Dim groupFooter As GroupFooter = Sections.OfType(Of GroupFooter).FirstOrDefault()
            Dim lines As New List(Of Doc.Line)
            Dim group As New List(Of DataRow)
            If rows.Count = 0 AndAlso groupHeader IsNot Nothing Then lines.AddRange(groupHeader.Lines(Nothing, group))
            For i As Integer = 0 To rows.Count - 1
                If groupHeader IsNot Nothing AndAlso (i = 0 OrElse Not String.IsNullOrEmpty(groupHeader.DataField) AndAlso
                        Not Equals(FieldValue(rows(i), groupHeader.DataField), FieldValue(rows(i - 1), groupHeader.DataField))) Then
                    If i > 0 AndAlso groupFooter IsNot Nothing Then lines.AddRange(groupFooter.Lines(rows(i - 1), group))
                    group = New List(Of DataRow)
                    lines.AddRange(groupHeader.Lines(rows(i), group))
                End If
                group.Add(rows(i))
                For Each s As Detail In Sections.OfType(Of Detail)()
                    lines.AddRange(s.Lines(rows(i), group))
                Next
            Next
            If groupFooter IsNot Nothing Then lines.AddRange(groupFooter.Lines(rows.LastOrDefault(), group))
            Return lines
        End Function

        Private Function GetRows(ByVal parent As DataRow) As List(Of DataRow)
            Dim table As DataTable = Nothing
            If TypeOf DataSource Is DataSet Then
                Dim ds As DataSet = CType(DataSource, DataSet)
                table = If(ds.Tables.Contains(DataMember), ds.Tables(DataMember), ds.Tables(0))
            ElseIf TypeOf DataSource Is DataSources.OleDBDataSource Then
                table = CType(DataSource, DataSources.OleDBDataSource).Fill(parent)
            End If
            If table Is Nothing Then Return New List(Of DataRow) From {Nothing}
            Return table.Rows.Cast(Of DataRow).ToList()
        End Function

        Friend Shared Function FieldValue(ByVal row As DataRow, ByVal field As String) As Object
            ' This stub evaluates only this one "=" expression; any other field missing from the
            ' row gives Nothing and so an empty cell. ActiveReports evaluates other DataField
            ' expressions that begin with "=".
            If field = "=System.DateTime.Now" Then Return DateTime.Now
            If row Is Nothing OrElse Not row.Table.Columns.Contains(field) Then Return Nothing
            Return row(field)
        End Function
    End Class

    Public Class SectionCollection
        Inherits List(Of Section)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Section
            Get
                Return Find(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class ControlCollection
        Inherits List(Of ARControl)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ARControl
            Get
                Return Find(Function(c) c.Name = name)
            End Get
        End Property
    End Class

    Public MustInherit Class Section
        Public Property Name As String = ""
        ''' <summary>
        ''' Height, CanGrow and CanShrink are kept but never read in this stub, whereas
        ''' ActiveReports sizes each section by them. Here a section takes one text line per
        ''' distinct control top.
        ''' </summary>
        Public Property Height As Single
        Public Property CanGrow As Boolean
        Public Property CanShrink As Boolean
        Public ReadOnly Property Controls As New ControlCollection

        ' One line per distinct control top, cells left to right; a subreport adds its own lines.
        Friend Function Lines(ByVal row As DataRow, ByVal group As List(Of DataRow)) As List(Of Doc.Line)
            Dim byTop As New SortedDictionary(Of Single, List(Of Doc.Line))
            For Each c As ARControl In Controls.Where(Function(x) x.Visible).OrderBy(Function(x) x.Left)
                Dim block As List(Of Doc.Line) = Nothing
                If Not byTop.TryGetValue(c.Location.Y, block) Then
                    block = New List(Of Doc.Line) From {New Doc.Line}
                    byTop.Add(c.Location.Y, block)
                End If
                If TypeOf c Is SubReport Then
                    Dim report As ActiveReport = CType(c, SubReport).Report
                    If report Is Nothing Then Continue For
                    For Each subLine As Doc.Line In report.Render(row)
                        Dim line As New Doc.Line
                        line.AddRange(subLine.Select(Function(cell) New Doc.Cell(c.Left + cell.X, cell.Width, cell.Text)))
                        block.Add(line)
                    Next
                Else
                    Dim text As String = c.CellText(row, group)
                    If text IsNot Nothing Then block(0).Add(New Doc.Cell(c.Left, c.Width, text))
                End If
            Next
            Return byTop.Values.SelectMany(Function(b) b).Where(Function(l) l.Count > 0).ToList()
        End Function
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
        ''' <summary>
        ''' NewPage is stored but ignored, so a group never starts a page in this stub.
        ''' ActiveReports breaks the page before or after the group as set.
        ''' </summary>
        Public Property NewPage As NewPage
        ''' <summary>
        ''' DataField is Friend in this stub and is set only from the layout XML, whereas
        ''' GroupHeader.DataField is public in ActiveReports.
        ''' </summary>
        Friend Property DataField As String
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public MustInherit Class ARControl
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Location As PointF
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True

        Public Property Left As Single
            Get
                Return Location.X
            End Get
            Set(ByVal value As Single)
                Location = New PointF(value, Location.Y)
            End Set
        End Property

        Friend Property Top As Single
            Get
                Return Location.Y
            End Get
            Set(ByVal value As Single)
                Location = New PointF(Location.X, value)
            End Set
        End Property

        ' The text this control puts on the page, or Nothing for none.
        Friend Overridable Function CellText(ByVal row As DataRow, ByVal group As List(Of DataRow)) As String
            Return Nothing
        End Function
    End Class

    Public Class Label
        Inherits ARControl
        Public Property Text As String = ""
        Public Property Style As String
        ''' <summary>
        ''' Style, Font, colours and Alignment are kept but never affect the output in this stub,
        ''' whereas ActiveReports draws the label with them.
        ''' </summary>
        Public Property Font As Font
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Alignment As TextAlignment

        Friend Overrides Function CellText(ByVal row As DataRow, ByVal group As List(Of DataRow)) As String
            Return Text
        End Function
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Property Text As String = ""
        Public Property DataField As String = ""
        Public Property OutputFormat As String
        Public Property Style As String
        Public Property WordWrap As Boolean
        Public Property MultiLine As Boolean
        Public Property CanGrow As Boolean
        Public Property CanShrink As Boolean
        Public Property CharacterSpacing As Single
        Public Property LineSpacing As Single
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property TextJustify As TextJustify
        Public Property VerticalAlignment As VerticalTextAlignment
        Friend Property Summary As String
        Friend Property Filter As String

        Friend Overrides Function CellText(ByVal row As DataRow, ByVal group As List(Of DataRow)) As String
            Dim value As Object
            If Not String.IsNullOrEmpty(Summary) Then
                value = If(group.Count = 0, 0, group.CopyToDataTable().Compute(Summary, String.Format(CultureInfo.InvariantCulture, If(Filter, ""), DateTime.Now)))
            ElseIf String.IsNullOrEmpty(DataField) Then
                Return Text
            Else
                value = ActiveReport.FieldValue(row, DataField)
            End If
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If Not String.IsNullOrEmpty(OutputFormat) AndAlso TypeOf value Is IFormattable Then Return CType(value, IFormattable).ToString(OutputFormat, Nothing)
            Return value.ToString()
        End Function
    End Class

    Public Class CheckBox
        Inherits ARControl
        Public Property DataField As String = ""
        Public Property Style As String

        Friend Overrides Function CellText(ByVal row As DataRow, ByVal group As List(Of DataRow)) As String
            Dim value As Object = ActiveReport.FieldValue(row, DataField)
            Return If(value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value), "[x]", "[ ]")
        End Function
    End Class

    ''' <summary>
    ''' Pictures, and the shapes below, give no cell, so they never appear in this stub's Document.
    ''' ActiveReports draws them on the page.
    ''' </summary>
    Public Class Picture
        Inherits ARControl
        Public Property Image As Image
        Public Property SizeMode As SizeModes
        Public Property PictureAlignment As PictureAlignment
    End Class

    Public Class Shape
        Inherits ARControl
        Public Property BackColor As Color
        Public Property LineColor As Color
        Public Property RoundingRadius As Single
        Public Property Style As ShapeType
    End Class

    Public Class SubReport
        Inherits ARControl
        Public Property ReportName As String = ""
        Public Property Report As ActiveReport
    End Class

End Namespace

Namespace Global.DataDynamics.ActiveReports.DataSources

    Public Class OleDBDataSource
        Public Property ConnectionString As String
        Public Property SQL As String

        ' Runs SQL with each <%Field%> replaced by that field of the parent report's row.
        Friend Function Fill(ByVal parent As DataRow) As DataTable
            Dim query As String = Regex.Replace(SQL, "<%(\w+)%>", Function(m) Convert.ToString(parent(m.Groups(1).Value), CultureInfo.InvariantCulture))
            Dim table As New DataTable
            Using cn As New OleDbConnection(ConnectionString)
                cn.Open()
                Using adapter As New OleDbDataAdapter(query, cn)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function
    End Class

End Namespace

Namespace Global.DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum

    Public Class Document
        Friend ReadOnly Pages As New List(Of Page)

        Public Sub New(ByVal name As String)
        End Sub
    End Class

    Public Class Page
        Public Property Orientation As PageOrientation
        Friend ReadOnly Lines As New List(Of Line)
    End Class

    Friend Class Line
        Inherits List(Of Cell)
    End Class

    ' A piece of text at X inches from the left margin, Width inches wide (0: not set).
    Friend Class Cell
        Friend ReadOnly X As Single
        Friend ReadOnly Width As Single
        Friend ReadOnly Text As String

        Friend Sub New(ByVal x As Single, ByVal width As Single, ByVal text As String)
            Me.X = x
            Me.Width = width
            Me.Text = Regex.Replace(text, "[\t\r\n]+", " ")
        End Sub
    End Class

End Namespace
