''' <summary>
''' Title strip of a view and of the nav bar: HeadingText is drawn in bold white over the stretched
''' background image, and buttons (such as Help) can still be added to it.
''' </summary>
Public Class HeaderToolStrip
    Inherits System.Windows.Forms.ToolStrip

    Private _headingText As String

    Public Sub New()
        MyBase.New()
        Me.GripStyle = ToolStripGripStyle.Hidden
        Me.BackColor = Color.FromArgb(59, 97, 156)
        Me.Renderer = New HeaderRenderer()
    End Sub

    Public Property HeadingText() As String
        Get
            Return _headingText
        End Get
        Set(ByVal value As String)
            _headingText = value
            Me.Invalidate()
        End Set
    End Property

    Private Class HeaderRenderer
        Inherits ToolStripProfessionalRenderer

        Sub New()
            Me.RoundedEdges = False
        End Sub

        Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
            Dim ts As HeaderToolStrip = DirectCast(e.ToolStrip, HeaderToolStrip)
            Dim rect As New Rectangle(Point.Empty, ts.Size)
            Using b As New SolidBrush(ts.BackColor)
                e.Graphics.FillRectangle(b, rect)
            End Using
            If Not IsNothing(ts.BackgroundImage) Then e.Graphics.DrawImage(ts.BackgroundImage, rect)
            rect.X += 4
            Using f As New Font(ts.Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, ts.HeadingText, f, rect, Color.White, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End Using
        End Sub

        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        End Sub

    End Class

End Class
