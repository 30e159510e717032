''' <summary>
''' Heading control whose HeadingText reads and writes the label's text directly, while HelpContext
''' is only stored until the help button is clicked, when it is passed to
''' HelpManager.HelpContentsSpecific. On load, the tooltip title is set to the language singleton's
''' display text for a fixed key.
''' </summary>
Public Class InfoPanelHeadingControl

    Public Property HeadingText() As String
        Get
            Return lblHeading.Text
        End Get
        Set(ByVal value As String)
            lblHeading.Text = value
        End Set
    End Property

    Private _HelpContext As String
    Public Property HelpContext() As String
        Get
            Return _HelpContext
        End Get
        Set(ByVal value As String)
            _HelpContext = value
        End Set
    End Property

    Private Sub btnHelpSpecific_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpSpecific.Click
        HelpManager.HelpContentsSpecific(HelpContext)
    End Sub

    Private Sub InfoPanelHeadingControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tTip.ToolTipTitle = Language.GetSingleTonInstance.GetDisplayText("000509")
    End Sub

End Class
