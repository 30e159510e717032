''' <summary>
''' A user control that works as a stacked navigation bar. Each button in stackStrip carries a
''' NavPanelView in its Tag, which links a view category to a heading and to a view-options control
''' hosted in MainOptionsPanel. A click first asks the parent form's current details panel about
''' pending validation, and only then calls SetView. SetView raises NavGroupChanging with a ByRef
''' success flag, switches only when a handler sets that flag True, and then raises NavGroupChanged.
''' StackRenderer paints the strip's top band and the button gradients. The code assumes its
''' grandparent is frmMain and that every strip item is a ToolStripButton whose Tag is a
''' NavPanelView.
''' </summary>
Public Class NavBar

    Inherits System.Windows.Forms.UserControl




#Region " StackRenderer Class "




    ''' <summary>
    ''' Professional renderer that replaces the grip and border with a seven-pixel gradient band and
    ''' fills buttons with vertical gradients whose colors follow the pressed, checked and hovered
    ''' state.
    ''' </summary>
    Friend Class StackRenderer
        Inherits ToolStripProfessionalRenderer

        ''' <summary>
        ''' Shared by every renderer instance and decoded once from the Base64 text below by the
        ''' shared constructor.
        ''' </summary>
        Private Shared titleBarGripBmp As Bitmap
        Private Shared titleBarGripEnc As String = "Qk16AQAAAAAAADYAAAAoAAAAIwAAAAMAAAABABgAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAAuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5uGMyuGMy+/n5+/n5ANj+RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5wm8/RzIomHRh+/n5ANj+RzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMzHtMRzIoRzIozHtMANj+"

        ''' <summary>
        ''' Turns the Base64 text into bytes and builds the Bitmap from a memory stream, which is
        ''' left open because a Bitmap loaded from a stream needs that stream for its lifetime.
        ''' </summary>
        Private Shared Function DeserializeFromBase64(ByVal data As String) As Bitmap
            Dim ms As New IO.MemoryStream(Convert.FromBase64String(data))
            Return New Bitmap(ms)
        End Function


        ' Create the color set to mimic the Windows XP title bar...
        Shared titlebarColor1 As Color = Color.FromArgb(89, 135, 214)
        ''' <summary>
        ''' These colors continue from titlebarColor1, one per pixel row of the band; each step
        ''' lowers red by about 13, green by about 12 and blue by 10, so the band darkens from top
        ''' to bottom.
        ''' </summary>
        Shared titlebarColor2 As Color = Color.FromArgb(76, 123, 204)
        Shared titlebarColor3 As Color = Color.FromArgb(63, 111, 194)
        Shared titlebarColor4 As Color = Color.FromArgb(50, 99, 184)
        Shared titlebarColor5 As Color = Color.FromArgb(38, 88, 174)
        Shared titlebarColor6 As Color = Color.FromArgb(25, 76, 164)
        Shared titlebarColor7 As Color = Color.FromArgb(12, 64, 154)
        Shared borderColor As Color = Color.FromArgb(0, 0, 128)

        ''' <summary>
        ''' Runs once before the class is first used, so the grip image exists before any
        ''' DrawTitleBar call.
        ''' </summary>
        Shared Sub New()
            titleBarGripBmp = DeserializeFromBase64(titleBarGripEnc)
        End Sub

        ''' <summary>
        ''' Draws one-pixel lines at rect.Y through rect.Y + 6, each with its own pen, then centres
        ''' the grip image one pixel below the top; rect.Height is not read, so callers pass 7 to
        ''' match the seven lines.
        ''' </summary>
        Private Sub DrawTitleBar(ByVal g As Graphics, ByVal rect As Rectangle)

            ' Render a Windows XP-like gray and blue gradient
            Dim i As Image = titleBarGripBmp

            Using p1 As New Pen(titlebarColor1), p2 As New Pen(titlebarColor2), _
                p3 As New Pen(titlebarColor3), p4 As New Pen(titlebarColor4), _
                p5 As New Pen(titlebarColor5), p6 As New Pen(titlebarColor6), _
                p7 As New Pen(titlebarColor7)
            g.DrawLine(p1, rect.X, _
                rect.Y, rect.X + rect.Width, rect.Y)
            g.DrawLine(p2, rect.X, rect.Y + 1, _
                rect.X + rect.Width, rect.Y + 1)
            g.DrawLine(p3, rect.X, rect.Y + 2, _
                rect.X + rect.Width, rect.Y + 2)
            g.DrawLine(p4, rect.X, rect.Y + 3, _
                rect.X + rect.Width, rect.Y + 3)
            g.DrawLine(p5, rect.X, rect.Y + 4, _
                rect.X + rect.Width, rect.Y + 4)
            g.DrawLine(p6, rect.X, rect.Y + 5, _
                rect.X + rect.Width, rect.Y + 5)
            g.DrawLine(p7, rect.X, rect.Y + 6, _
                rect.X + rect.Width, rect.Y + 6)
            End Using
            ' Centring is computed in floating point and rounded by CInt: for example, a
            ' 201-pixel-wide strip and a 36-pixel image give 100.5 − 18 = 82.5, which CInt rounds
            ' to even, 82.
            g.DrawImage(i, New Point(CInt(rect.X + (rect.Width / 2 - i.Width / 2)), rect.Y + 1))
        End Sub
        Public Sub New()
            ' Keeps the strip's corners square so the band reaches both edges.
            Me.RoundedEdges = False
        End Sub

        Protected Overrides Sub OnRenderGrip(ByVal e As System.Windows.Forms.ToolStripGripRenderEventArgs)
            ' The grip and the border both paint the same band across the strip's top seven
            ' pixels, so the top looks identical whichever one the base class triggers.
            Me.DrawTitleBar(e.Graphics, New Rectangle(0, 0, e.ToolStrip.Width, 7))
        End Sub

        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
            Me.DrawTitleBar(e.Graphics, New Rectangle(0, 0, e.ToolStrip.Width, 7))
        End Sub
        Protected Overrides Sub OnRenderButtonBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)
            Dim g As Graphics = e.Graphics
            ' Bounds are in item coordinates, starting at the origin.
            Dim bounds As New Rectangle(Point.Empty, e.Item.Size)
            Dim start As Color = Color.FromArgb(203, 225, 252)
            Dim [end] As Color = Color.FromArgb(125, 165, 224)
            Dim b As ToolStripButton = CType(e.Item, ToolStripButton)

            ' Pressed or checked takes priority over hover, since Selected is only checked when
            ' neither applies.
            If b.Pressed OrElse b.Checked Then
                start = Color.FromArgb(254, 128, 62)
                [end] = Color.FromArgb(255, 223, 154)
            ElseIf b.Selected Then
                start = Color.FromArgb(255, 255, 222)
                [end] = Color.FromArgb(255, 203, 136)
            End If

            Dim brush As New Drawing2D.LinearGradientBrush(bounds, start, [end], Drawing2D.LinearGradientMode.Vertical)
            Try
                g.FillRectangle(brush, bounds)
            Finally
                brush.Dispose()
            End Try

            ' A pen rectangle spans Width + 1 by Height + 1, so its right and bottom edges fall
            ' outside the item; the lines below redraw the top and left edges inside the item.
            e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, bounds)

            g.DrawLine(SystemPens.ControlDarkDark, bounds.X, bounds.Y, bounds.Width - 1, bounds.Y)
            g.DrawLine(SystemPens.ControlDarkDark, bounds.X, bounds.Y, bounds.X, bounds.Height - 1)
            Dim nextButton As ToolStripButton
            ' Probes the owner strip one pixel below this button; when nothing is there (the last
            ' button in the stack), a bottom edge is drawn inside bounds, otherwise the next
            ' button's top line acts as the separator.
            nextButton = CType(b.Owner.GetItemAt(b.Bounds.X, b.Bounds.Bottom + 1), ToolStripButton)


            If nextButton Is Nothing Then
                g.DrawLine(SystemPens.ControlDarkDark, bounds.X, bounds.Height - 1, bounds.X + bounds.Width - 1, bounds.Height - 1)
            End If

        End Sub

    End Class
#End Region

#Region " NavPanelView class "

    ''' <summary>
    ''' Holds one button's category, heading and options control; instances are stored in the
    ''' button's Tag and read back by getViewInfo.
    ''' </summary>
    Friend Class NavPanelView
        Private _category As ViewDataBase.ViewTypes
        Private _toolkey As String
        Private _navOptions As ViewOptionsBase
        Private _headingText As String
        Friend Sub New(ByVal cat As ViewDataBase.ViewTypes, ByVal heading As String, ByVal toolkey As String, ByVal options As ViewOptionsBase)
            _category = cat
            _toolkey = toolkey
            _navOptions = options
            _headingText = heading
        End Sub

        Friend ReadOnly Property HeadingText() As String
            Get
                Return _headingText
            End Get
        End Property
        Friend ReadOnly Property Category() As ViewDataBase.ViewTypes
            Get
                Return _category
            End Get
        End Property
        Friend ReadOnly Property ViewOptions() As ViewOptionsBase
            Get
                Return _navOptions
            End Get
        End Property

    End Class

#End Region

    ''' <summary>
    ''' Raised after a successful switch in SetView.
    ''' </summary>
    Friend Event NavGroupChanged As NavGroupChangedEventHandler
    ''' <summary>
    ''' Raised before a switch; handlers allow it by setting success to True.
    ''' </summary>
    Friend Event NavGroupChanging As NavGroupChangingEventHandler
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Language data is loaded first, because every display-text lookup below depends on it.
        Language.GetSingleTonInstance.LoadLanguage()

        Me.EmployeeStackButton.Text = Language.GetSingleTonInstance.GetDisplayText("000001")
        Me.trainingStackButton.Text = Language.GetSingleTonInstance.GetDisplayText("000041")
        Me.RoleStackButton.Text = Language.GetSingleTonInstance.GetDisplayText("000011")
        Me.TrainingTrainingEventStackButton.Text = Language.GetSingleTonInstance.GetDisplayText("000062")
        Me.StatusStackButton.Text = Language.GetSingleTonInstance.GetDisplayText("000063")
        Dim Employee_HeaderText As String = Language.GetSingleTonInstance.GetDisplayText("000001")
        Dim Training_HeaderText As String = Language.GetSingleTonInstance.GetDisplayText("000041")
        Dim Role_HeaderText As String = Language.GetSingleTonInstance.GetDisplayText("000011")
        Dim TrainingEvent_HeaderText As String = Language.GetSingleTonInstance.GetDisplayText("000062")
        Dim Status_HeaderText As String = Language.GetSingleTonInstance.GetDisplayText("000063")
        stackStrip.Renderer = New StackRenderer

        ' Each button's heading uses the same display-text key as its caption.
        Me.EmployeeStackButton.Tag = New NavPanelView(ViewDataBase.ViewTypes.Employee, Employee_HeaderText, String.Empty, ViewOptionsEmployee1)

        Me.trainingStackButton.Tag = New NavPanelView(ViewDataBase.ViewTypes.Training, Training_HeaderText, String.Empty, ViewOptionsTraining1)
        Me.RoleStackButton.Tag = New NavPanelView(ViewDataBase.ViewTypes.Role, Role_HeaderText, String.Empty, ViewOptionsRole1)
        Me.TrainingTrainingEventStackButton.Tag = New NavPanelView(ViewDataBase.ViewTypes.TrainingEvent, TrainingEvent_HeaderText, String.Empty, ViewOptionsTrainingEvent1)
        Me.StatusStackButton.Tag = New NavPanelView(ViewDataBase.ViewTypes.TrainingStatus, Status_HeaderText, String.Empty, ViewOptionsStatus1)

        ' Every control in MainOptionsPanel must be a ViewOptionsBase, since the loop casts each
        ' one.
        For Each ctrl As ViewOptionsBase In MainOptionsPanel.Controls
            ctrl.Dock = DockStyle.Fill
        Next


        ' Checking the button directly does not go through SetView, so neither navigation event is
        ' raised during construction.
        Me.EmployeeStackButton.Checked = True
    End Sub
    ''' <summary>
    ''' Linear search that skips items without a NavPanelView tag and returns Nothing when no button
    ''' has the category.
    ''' </summary>
    Friend Function GetViewOptionsControl(ByVal viewIndex As ViewDataBase.ViewTypes) As ViewOptionsBase
        For Each item As ToolStripItem In Me.stackStrip.Items
            If TypeOf item.Tag Is NavPanelView Then
                If (CType(item.Tag, NavPanelView)).Category = viewIndex Then
                    Return CType(item.Tag, NavPanelView).ViewOptions
                End If
            End If
        Next
        Return Nothing
    End Function
    Private Function getViewInfo(ByVal b As ToolStripButton) As NavPanelView
        Return CType(b.Tag, NavPanelView)
    End Function
    ''' <summary>
    ''' Returns the first checked button, or Nothing when none is checked, so SelectedNavGroup
    ''' relies on a button being checked.
    ''' </summary>
    Private ReadOnly Property SelectedButton() As ToolStripButton
        Get
            For Each b As ToolStripButton In Me.stackStrip.Items
                If b.Checked Then
                    Return b
                End If
            Next
            Return Nothing
        End Get
    End Property
    Friend ReadOnly Property SelectedNavGroup() As ViewDataBase.ViewTypes
        Get
            Return getViewInfo(SelectedButton).Category
        End Get
    End Property
    ''' <summary>
    ''' With no details panel, the view switches at once. Otherwise the panel's RequestValidated
    ''' result decides: None enables the controls and switches, OK disables the current view's
    ''' controls and stays, and Cancel reloads the current view's data and stays; other results do
    ''' nothing.
    ''' </summary>
    Private Sub stackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmployeeStackButton.Click, trainingStackButton.Click, RoleStackButton.Click, TrainingTrainingEventStackButton.Click, StatusStackButton.Click
        Dim sb As ToolStripButton = CType(sender, ToolStripButton)

        If CType(Me.Parent.Parent, frmMain).CurrentView.GetDetailsInfoPanel1 Is Nothing Then
            EnableDisableControls(True)
            Me.SetView(getViewInfo(sb).Category)
        Else

            Select Case (DirectCast(Parent.Parent, frmMain).CurrentView.GetDetailsInfoPanel1.BackupInfoPanel.RequestValidated)

                Case DialogResult.None
                    EnableDisableControls(True)
                    Me.SetView(getViewInfo(sb).Category)
                Case DialogResult.OK
                    EnableDisableControls(False)
                Case DialogResult.Cancel
                    CType(Me.Parent.Parent, frmMain).CurrentView.RefreshData()
            End Select

        End If

    End Sub
    Private Sub EnableDisableControls(ByVal isenable As Boolean)
        ' Delegates to the current view of the frmMain two levels up the parent chain.
        CType(Me.Parent.Parent, frmMain).CurrentView.EnableDisableControlsAsPerValidation(isenable)
    End Sub
    ''' <summary>
    ''' Toggles Enabled on every button's options control without changing which one is visible.
    ''' </summary>
    Public Sub EnableDisableViewOptions(ByVal isenable As Boolean)
        For Each b As ToolStripButton In Me.stackStrip.Items

            Dim p As NavPanelView = getViewInfo(b)
            p.ViewOptions.Enabled = isenable


        Next
    End Sub
    Friend Sub SetView(ByVal cat As ViewDataBase.ViewTypes)
        ' Starts as False, so with no handler, or none that sets the flag, the view does not
        ' change.
        Dim success As Boolean = False
        RaiseEvent NavGroupChanging(Me, New System.EventArgs, success)
        If success Then
            ' Every options control is hidden first, so only the matching one ends up visible.
            For Each b As ToolStripButton In Me.stackStrip.Items

                Dim p As NavPanelView = getViewInfo(b)

                p.ViewOptions.Visible = False


            Next


            For Each b As ToolStripButton In Me.stackStrip.Items
                Dim p As NavPanelView = getViewInfo(b)
                ' If two buttons share a category, both are checked and the later one's heading
                ' wins; if none match, every button is unchecked and every panel hidden, yet
                ' NavGroupChanged is still raised.
                If p.Category = cat Then
                    HeaderToolStrip1.HeadingText = p.HeadingText
                    b.Checked = True
                    p.ViewOptions.BringToFront()
                    p.ViewOptions.Visible = True
                    p.ViewOptions.Enabled = True
                Else
                    b.Checked = False
                End If
            Next

            ' The sender and arguments are both Nothing, so handlers must read state from the
            ' control itself, such as SelectedNavGroup.
            RaiseEvent NavGroupChanged(Nothing, Nothing)
        End If
    End Sub
    Private Sub NavBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the tooltip on the employee button only.
        EmployeeStackButton.ToolTipText = String.Empty


    End Sub

    Friend Delegate Sub NavGroupChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Handlers receive success ByRef, which lets them accept or block the switch that SetView is
    ''' about to make.
    ''' </summary>
    Friend Delegate Sub NavGroupChangingEventHandler(ByVal sender As Object, ByVal e As EventArgs, ByRef success As Boolean)
End Class
