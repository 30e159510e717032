''' <summary>
''' Edits a role record. After custom controls are added, it attaches an emptiness check to the role
''' name box and sets localized toolbar and heading text. On save, it validates the fields and saves
''' the changes. If both succeed, it asks the grandparent RoleView to reload its data.
''' </summary>
Public Class RoleDetailsInfoPanel
    Inherits DetailsInfoPanelBase

    Private Sub SaveToolButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' The refresh runs only when child validation and SaveChanges both succeed. The DirectCast
        ' expects the grandparent control to be a RoleView.
        If (Me.ValidateChildren() AndAlso SaveChanges() AndAlso Me.Parent Is Nothing = False And Not Me.Parent.Parent Is Nothing) Then
            'Save changes succeeded - refresh
            DirectCast(Me.Parent.Parent, RoleView).RefreshData()
        End If
    End Sub

    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        'Set heading text
        With Me.InfoPanelHeadingControl1
            Me.SaveToolStripButton.Text = Language.GetSingleTonInstance().GetDisplayText("000023")
            Me.BindingNavigatorMoveFirstItem1.Text = Language.GetSingleTonInstance().GetDisplayText("000024")
            Me.BindingNavigatorMovePreviousItem1.Text = Language.GetSingleTonInstance().GetDisplayText("000025")
            Me.BindingNavigatorMoveNextItem1.Text = Language.GetSingleTonInstance().GetDisplayText("000026")
            Me.BindingNavigatorMoveLastItem1.Text = Language.GetSingleTonInstance().GetDisplayText("000027")

            Dim noSelectionText As String = Language.GetSingleTonInstance().GetDisplayText("000102")
            Dim detailsForText As String = Language.GetSingleTonInstance().GetDisplayText("000028")
            Dim typeToolTip As String = Language.GetSingleTonInstance().GetDisplayText("000185")

            ' An empty or Nothing title shows the no-selection heading and leaves the help context
            ' and tooltip as they were.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = noSelectionText
            Else
                ' Doubling ampersands makes a title such as "R&D" display literally instead of as
                ' a mnemonic underline.
                .HeadingText = detailsForText & " " & titleText.Replace("&", "&&")
                .HelpContext = "AddANewRole"
                .tTip.SetToolTip(.btnHelpSpecific, typeToolTip)
            End If
        End With
    End Sub

    Private Sub TableLayoutPanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Click
        ' Clicking blank layout space takes focus from the current field, which lets that field's
        ' Validating handler run.
        Me.TableLayoutPanel1.Focus()
    End Sub

    Protected Overrides Sub CustomControlsAddComplete()
        MyBase.CustomControlsAddComplete()
        Dim txtRoleName As TextBox
        ' The box is found by name. If no such control exists, no check is attached.
        txtRoleName = DirectCast(Helpers.FindControl(Me, "txtRoleName"), TextBox)
        If Not IsNothing(txtRoleName) Then
            AddHandler txtRoleName.Validating, AddressOf ValidateUniqueRole
        End If
    End Sub

    Friend Function ValidateUniqueRole(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) As Boolean
        ' if a field has focus and entered text
        ' see if the current field is valid
        ' if valid - stay put
        ' if invalid - warn user - stay put
        If Not IsNothing(Me.ParentBindingSource.Current) Then
            ' Only empty text is rejected here. Setting Cancel keeps focus in the box until it has
            ' text.
            If String.IsNullOrEmpty(DirectCast(sender, TextBox).Text) Then
                ShowFieldMessage(sender, Language.GetSingleTonInstance().GetDisplayText("000549"))
                e.Cancel = True
                Return False
            End If
        End If
    End Function
End Class
