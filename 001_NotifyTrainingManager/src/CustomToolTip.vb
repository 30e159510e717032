''' <summary>
''' Notification form that shows given text in a pale yellow box at the bottom-right of the primary
''' screen's working area; NotificationToolTip hands out one shared instance and sets its text
''' before the caller shows it.
''' </summary>
Public Class CustomToolTip

    Private Shared ctt As CustomToolTip

    Private Sub CustomToolTip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtToolNotificationTips.Location = New Point(0, 0)
        Me.Height = Me.txtToolNotificationTips.Height : Me.Width = Me.txtToolNotificationTips.Width
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000005")
        MyToolTip.ToolTipTitle = Language.GetSingleTonInstance.GetDisplayText("000006")
        StartPosition = FormStartPosition.Manual

        ' Leaves a 5-pixel margin from the working-area edge: with a 1920-wide area and a 300-wide
        ' form, col = 1615.
        Dim col As Integer = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5
        Dim row As Integer = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5
        Me.Bounds = New System.Drawing.Rectangle(col, row, Me.Width, Me.Height)

        txtToolNotificationTips.BackColor = Color.FromArgb(247, 254, 207)
        txtToolNotificationTips.SelectionStart = 0
    End Sub

#Region " Business Functionalities "
    Public Shared Function NotificationToolTip(ByVal notificationContentTobeDisplayed As String) As CustomToolTip
        ' A disposed form cannot be shown again, so a closed instance is replaced rather than
        ' reused.
        If ctt Is Nothing Then
            ctt = New CustomToolTip
        ElseIf ctt.IsDisposed Then
            ctt = New CustomToolTip
        End If
        ctt.txtToolNotificationTips.Text = notificationContentTobeDisplayed

        Return ctt
    End Function
#End Region

End Class
