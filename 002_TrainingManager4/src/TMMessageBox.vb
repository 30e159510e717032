Public Class TMMessageBox

   'Constructor
   Public Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.

   End Sub

   Public Sub New(errorMessage As String, caption As String)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Set after InitializeComponent, which would otherwise leave the designer text "Label1".
      lblErrorMessage.Text = errorMessage
      dbhcHeader.lblHeading.Text = caption
      ' Sub heading emptied; only the caption is used.
      dbhcHeader.SubHeadingText = String.Empty

   End Sub

   Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

      Me.Close()

   End Sub

End Class
