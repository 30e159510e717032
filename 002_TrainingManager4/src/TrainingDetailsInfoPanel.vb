''' <summary>
''' Edit panel for one training record: the save button validates the child controls, saves, and
''' then tells the grandparent TrainingView to reload its data. Labels come from the Language
''' lookup, and the heading changes between new and edit mode. After custom controls are added, the
''' training-name textbox gets a Validating handler that rejects an empty name.
''' </summary>
Public Class TrainingDetailsInfoPanel

    Private Sub SaveToolButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' AndAlso short-circuits, so SaveChanges runs only when every Validating handler passes,
        ' and the refresh runs only when SaveChanges returns True.
        If Me.ValidateChildren() AndAlso SaveChanges() Then
            ' Changes were saved
            If Not Me.Parent Is Nothing AndAlso Not Me.Parent.Parent Is Nothing Then
                ' Refresh owning TrainingView's data
                DirectCast(Me.Parent.Parent, TrainingView).RefreshData()
            End If
        End If
    End Sub

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.SaveToolStripButton.Text = Language.GetSingleTonInstance.GetDisplayText("000023")
            Me.BindingNavigatorMoveFirstItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000024")
            Me.BindingNavigatorMovePreviousItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000025")
            Me.BindingNavigatorMoveNextItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000026")
            Me.BindingNavigatorMoveLastItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000027")

            Dim newRec As String = Language.GetSingleTonInstance.GetDisplayText("000049")
            Dim edtRec As String = Language.GetSingleTonInstance.GetDisplayText("000028")
            Dim help As String = Language.GetSingleTonInstance.GetDisplayText("000100")
            ' An empty or Nothing title means a new record, so the help context and tooltip are
            ' left unchanged.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = newRec
            Else
                ' Ampersands are doubled so the heading shows them literally, so "Q&A" displays as
                ' "Q&A" rather than as a mnemonic underline.
                .HeadingText = edtRec & " " & titleText.Replace("&", "&&")
                .HelpContext = "AddANewTraining"
                .tTip.SetToolTip(.btnHelpSpecific, help)
            End If
        End With
    End Sub

    Private Sub TableLayoutPanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Click
        ' Moving focus to the layout panel makes the previously focused field lose focus, which
        ' fires its Validating event.
        Me.TableLayoutPanel1.Focus()
    End Sub
    Protected Overrides Sub CustomControlsAddComplete()
        MyBase.CustomControlsAddComplete()
        Dim trainingNameTextBox As TextBox
        trainingNameTextBox = Helpers.FindControl(Me, "txtTrainingName")
        ' FindControl may find no textbox with that name; in that case no name validation is
        ' attached.
        If Not IsNothing(trainingNameTextBox) Then
            ' Find the training name textbox control and add the handler for validating the name before it loses focus.
            AddHandler trainingNameTextBox.Validating, AddressOf Me.ValidateUniqueTraining
        End If

    End Sub
    Friend Function ValidateUniqueTraining(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) As Boolean
        If Not IsNothing(Me.ParentBindingSource.Current) Then
            ' Only check if something was selected in the list
            If String.IsNullOrEmpty(DirectCast(sender, System.Windows.Forms.TextBox).Text) Then
                ShowFieldMessage(sender, Language.GetSingleTonInstance().GetDisplayText("000547"))
                ' Cancel keeps focus in the textbox and makes ValidateChildren return False, which
                ' stops SaveToolButton_Click before saving.
                e.Cancel = True
                Return False
            End If
        End If
    End Function
End Class
