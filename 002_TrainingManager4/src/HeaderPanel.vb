''' <summary>
''' Panel that paints HeadingText in bold white over its stretched background image.
''' </summary>
Public Class HeaderPanel
    Inherits System.Windows.Forms.Panel

    Private _headingText As String

    Public Sub New()
        MyBase.New()
        Me.BackColor = Color.FromArgb(59, 97, 156)
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Double buffering keeps the stretched image and the text from flickering when the heading
        ' changes.
        Me.DoubleBuffered = True
    End Sub

    Public Property HeadingText() As String
        Get
            Return _headingText
        End Get
        Set(ByVal value As String)
            _headingText = value
            ' Invalidate makes the new heading appear at once, because the text is drawn only in
            ' OnPaint.
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The bold copy of the font is disposed after each paint.
        Using f As New Font(Me.Font, FontStyle.Bold)
            TextRenderer.DrawText(e.Graphics, _headingText, f, Me.DisplayRectangle, Color.White, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Using
    End Sub

End Class
