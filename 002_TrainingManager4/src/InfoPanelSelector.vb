''' <summary>
''' Tool strip that collapses and expands its parent panel. A right-aligned image button toggles a
''' collapsed flag. On collapse it saves the parent's height and shrinks the parent to the strip's
''' own height, so only the strip stays visible. The next click restores the saved height, and
''' RefreshView swaps the button image to match the flag. The nested renderer paints gradient
''' backgrounds for the other buttons and skips the toggle button by its name.
''' </summary>
Public Class InfoPanelSelector
    Inherits System.Windows.Forms.ToolStrip

    Friend WithEvents btnShowHide As ToolStripButton

    Sub New()
        MyBase.New()
        Me.GripStyle = ToolStripGripStyle.Hidden
        Me.Renderer = New CustomToolstripRenderer()
        btnShowHide = New ToolStripButton()
        ' The renderer matches this exact name to leave the toggle button unpainted, so renaming
        ' it here needs the same change in OnRenderButtonBackground.
        btnShowHide.Name = "ExpandCollapseButton"
        Me.Items.Add(btnShowHide)
        btnShowHide.Alignment = ToolStripItemAlignment.Right
        btnShowHide.DisplayStyle = ToolStripItemDisplayStyle.Image
        RefreshView()
    End Sub

    Private _collapsed As Boolean = False
    ''' <summary>
    ''' Holds the parent's height from the moment of collapsing and is only meaningful while
    ''' collapsed.
    ''' </summary>
    Private _parentHeight As Integer

    Private Sub RefreshView()
        If _collapsed Then
            btnShowHide.Image = My.Resources.Expand
        Else
            btnShowHide.Image = My.Resources.Collapse
        End If
    End Sub

    Private Function ParentPanel() As Panel
        If Not IsNothing(Me.Parent) Then
            ' The parent control is converted to Panel here, so the strip is expected to sit
            ' directly inside a Panel.
            Return Me.Parent
        Else
            Return Nothing
        End If
    End Function

    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        ' With no parent the click does nothing, so the flag and the image stay unchanged.
        If Not IsNothing(ParentPanel()) Then
            _collapsed = Not _collapsed
            If _collapsed Then
                ' Example: a 200-pixel parent with a 25-pixel strip saves 200 and shrinks to 25,
                ' and the next click sets 200 back. Any height change made to the parent while it
                ' is collapsed is overwritten on expand.
                _parentHeight = ParentPanel.Height
                ParentPanel.Height = Me.Height
            Else
                ParentPanel.Height = _parentHeight
            End If

            RefreshView()
        End If
    End Sub

    Public Class CustomToolstripRenderer
        Inherits ToolStripProfessionalRenderer

        Private _startColor As Color = Color.White
        Private _endColor As Color = Color.FromArgb(168, 186, 212)
        Private _lines As Integer = 6
        Private _drawendline As Boolean = True

        Sub New()
            Me.RoundedEdges = False
        End Sub

        Protected Overrides Sub OnRenderButtonBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)

            ' The toggle button gets no painted background or border, only its image.
            If e.Item.Name = "ExpandCollapseButton" Then
                Exit Sub
            End If

            Dim rect As New Rectangle(Point.Empty, e.Item.Size)
            Dim g As Graphics = e.Graphics
            Dim topColor As Color = Color.FromArgb(203, 225, 252)
            Dim bottomColor As Color = Color.FromArgb(125, 165, 224)

            Dim button As ToolStripButton = DirectCast(e.Item, ToolStripButton)
            ' Pressed or checked takes priority over hover when choosing the gradient, and the
            ' default blue gradient applies otherwise.
            If button.Pressed OrElse button.Checked Then
                topColor = Color.FromArgb(254, 128, 62)
                bottomColor = Color.FromArgb(255, 223, 154)
            ElseIf button.Selected Then
                topColor = Color.FromArgb(255, 255, 222)
                bottomColor = Color.FromArgb(255, 203, 136)
            End If

            Using b As New Drawing2D.LinearGradientBrush(rect, topColor, bottomColor, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(b, rect)
            End Using

            g.DrawLine(SystemPens.ControlDarkDark, rect.X, rect.Y, rect.Width - 1, rect.Y)
            g.DrawLine(SystemPens.ControlDarkDark, rect.X, rect.Height - 1, rect.X + rect.Width - 1, rect.Height - 1)
            ' Only a button near the strip's left edge draws a left border; every button draws a
            ' right border, so neighbours share one divider line instead of a doubled one.
            If button.Bounds.X < 10 Then
                g.DrawLine(SystemPens.ControlDarkDark, rect.X, rect.Y, rect.X, rect.Height - 1)
            End If
            g.DrawLine(SystemPens.ControlDarkDark, rect.X + rect.Width - 1, rect.Y, rect.X + rect.Width - 1, rect.Height - 1)

        End Sub

    End Class

End Class
