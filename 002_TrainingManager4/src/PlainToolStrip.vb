''' <summary>
''' Tool strip drawn flat, with the grip hidden and a renderer that adds a bottom hairline.
''' </summary>
Public Class PlainToolStrip
    Inherits System.Windows.Forms.ToolStrip

#Region " Constructors "

    Public Sub New()

        MyBase.New()
        Me.GripStyle = ToolStripGripStyle.Hidden
        Me.Renderer = New CustomToolstripRenderer()

    End Sub

#End Region

    Public Class CustomToolstripRenderer
        Inherits System.Windows.Forms.ToolStripProfessionalRenderer

#Region " Constructors "

        Public Sub New()
            MyBase.New()

            ' The toolstrip is rendered with rounded edges at the top so
            ' no control will touch the toolstrip corners and appear jagged.
            ' However, this disrupts the hairline lines we are trying to establish.
            ' Therefore, we override the border to remove it.
            Me.RoundedEdges = False

        End Sub

#End Region

#Region " Overrides "

        ' Draws a hairline along the bottom edge of the toolstrip.
        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)

            ' The base border is drawn first so the hairline paints over it.
            MyBase.OnRenderToolStripBorder(e)

            Using bottomline As New Pen(Color.FromArgb(198, 195, 198), 1)
                ' Height - 1 is the last pixel row, so a line at Height would fall outside the
                ' strip.
                e.Graphics.DrawLine(bottomline, 0, e.ToolStrip.Height - 1, e.ToolStrip.Width, e.ToolStrip.Height - 1)
            End Using

        End Sub

#End Region

    End Class
End Class
