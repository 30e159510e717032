''' <summary>
''' Shows a localized activation prompt with the remaining demo days and reports the choice through
''' DialogResult: OK to activate, Yes to keep using the demo.
''' </summary>
Public Class frmActivationRequired

    Private Sub frmActivationRequired_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetAlternateFont(Me)

		SetAlternateFont(Label1, 24.0F)
		SetAlternateFont(Label2, 18.0F)
		SetAlternateFont(Label3, 8.25F)

		With PictureBox1
			.Size = New Size(151, 130)
		End With
		With Me
			.Size = New Size(558, 199)
		End With

        lblDaysRemaining.Text = String.Format(lblDaysRemaining.Text, DemoDays())
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000342")
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000385")
        Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000386")
        btnActivate.Text = Language.GetSingleTonInstance().GetDisplayText("000392")
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000393")
        ' Formats the localized template with the same DemoDays() value and replaces the text set
        ' above.
        lblDaysRemaining.Text = String.Format(Language.GetSingleTonInstance().GetDisplayText("000394"), DemoDays())
        ' With zero or negative days left, the cancel button gets a different caption.
        If DemoDays() < 1 Then btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000395")
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only more than one remaining day yields Yes. With exactly 1 day or fewer, the form
        ' closes without Yes, so a modal caller sees Cancel.
        If DemoDays() > 1 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        End If
        Me.Close()
    End Sub
End Class
