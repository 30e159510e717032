' Stand-in for the DataDynamics.ActiveReports viewer control and its toolbar. The viewer shows the
' Document's pages one at a time as plain text, with page buttons on a toolbar of 24 tools.
Imports Doc = DataDynamics.ActiveReports.Document

Namespace Global.DataDynamics.ActiveReports.Viewer

    Public Enum ViewType
        Normal
    End Enum

    ' Page view settings; CurrentPage is the index of the page shown.
    Public Class PageView
        Public Property CurrentPage As Integer
        Public Property MultiplePageCols As Integer
        Public Property MultiplePageRows As Integer
        Public Property ViewType As ViewType
    End Class

    Public Class TableOfContentsSettings
        Public Property Enabled As Boolean
        Public Property Text As String
        Public Property Visible As Boolean
        Public Property Width As Integer
    End Class

    Public Class Viewer
        Inherits UserControl

        Private _document As Doc.Document
        Private ReadOnly _pageText As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
        Private ReadOnly _pageNumber As New ToolStripLabel

        Public ReadOnly Property Toolbar As New Global.DataDynamics.ActiveReports.Toolbar.Toolbar
        Public ReadOnly Property ReportViewer As New PageView
        Public ReadOnly Property TableOfContents As New TableOfContentsSettings
        Public Property TabTitleLength As Integer

        Public Sub New()
            Toolbar.Items.Add("|<", Nothing, Sub() ShowPage(0))
            Toolbar.Items.Add("<", Nothing, Sub() ShowPage(ReportViewer.CurrentPage - 1))
            Toolbar.Items.Add(_pageNumber)
            Toolbar.Items.Add(">", Nothing, Sub() ShowPage(ReportViewer.CurrentPage + 1))
            Toolbar.Items.Add(">|", Nothing, Sub() ShowPage(Integer.MaxValue))
            ' Unused slots: the program replaces the tool at index 23 by position.
            While Toolbar.Items.Count < 24
                Toolbar.Items.Add(New ToolStripSeparator With {.Visible = False})
            End While
            Controls.Add(_pageText)
            Controls.Add(Toolbar)
        End Sub

        Public Property Document As Doc.Document
            Get
                Return _document
            End Get
            Set(ByVal value As Doc.Document)
                _document = value
                ShowPage(0)
            End Set
        End Property

        Private Sub ShowPage(ByVal index As Integer)
            Dim pages As List(Of Doc.Page) = If(_document Is Nothing, New List(Of Doc.Page), _document.Pages)
            ReportViewer.CurrentPage = Math.Max(0, Math.Min(index, pages.Count - 1))
            _pageNumber.Text = String.Format("{0} / {1}", Math.Min(ReportViewer.CurrentPage + 1, pages.Count), pages.Count)
            Dim text As New System.Text.StringBuilder
            If pages.Count > 0 Then
                ' Ten characters to the inch.
                For Each line As Doc.Line In pages(ReportViewer.CurrentPage).Lines
                    Dim row As String = ""
                    For Each cell As Doc.Cell In line
                        Dim column As Integer = CInt(cell.X * 10)
                        row = If(row.Length > 0 AndAlso row.Length >= column, row & " ", row.PadRight(column)) & cell.Text
                    Next
                    text.AppendLine(row)
                Next
            End If
            _pageText.Text = text.ToString()
            _pageText.Select(0, 0)
        End Sub
    End Class

End Namespace

Namespace Global.DataDynamics.ActiveReports.Toolbar

    Public Class Toolbar
        Inherits ToolStrip

        Public Sub New()
            MyBase.New()
        End Sub

        Public ReadOnly Property Tools As ToolStripItemCollection
            Get
                Return Items
            End Get
        End Property

        Public ReadOnly Property ToolStrip As ToolStrip
            Get
                Return Me
            End Get
        End Property
    End Class

    ' A tool that hosts a control of the program's on the toolbar.
    Public Class PlaceHolder
        Inherits ToolStripControlHost

        Public Property Id As Integer

        Public Sub New()
            MyBase.New(New Panel)
            AutoSize = False
        End Sub

        ''' <summary>
        ''' The tool keeps whatever Size is set on it, with AutoSize off, whereas
        ''' ToolStripControlHost sizes itself from the hosted control's preferred size.
        ''' </summary>
        Public Overrides Function GetPreferredSize(ByVal constrainingSize As Size) As Size
            Return Size
        End Function

        ''' <summary>
        ''' Setting Control docks the given control inside the hosted Panel and cannot be read back,
        ''' whereas on ToolStripControlHost, Control is read-only and returns the hosted control
        ''' itself.
        ''' </summary>
        Public Shadows WriteOnly Property Control As Control
            Set(ByVal value As Control)
                value.Dock = DockStyle.Fill
                MyBase.Control.Controls.Add(value)
            End Set
        End Property
    End Class

End Namespace
