''' <summary>
''' Shows and edits one employee record, adding saving, navigation captions and field checks to its
''' base info panel. Once the base class has added its custom controls, the panel finds the name and
''' email text boxes and hooks validators to their Validating events. Saving first runs
''' ValidateChildren, so any validator that sets e.Cancel stops the save. A successful save then
''' asks the enclosing EmployeeView to reload its data.
''' </summary>
Public Class EmployeeDetailsInfoPanel
#Region "Member Variables"
#End Region
#Region "Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region
#Region "Event Handlers"

    Private Sub SaveToolButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripButton.Click

        ' The Validating handlers run inside ValidateChildren, so SaveChanges is reached only when
        ' every field passes. The grandparent is cast to EmployeeView, so this panel expects to
        ' sit two levels inside one.
        If Me.ValidateChildren() AndAlso SaveChanges() AndAlso (Not Me.Parent Is Nothing And Not Me.Parent.Parent Is Nothing) Then

            CType(Me.Parent.Parent, EmployeeView).RefreshData()

        End If


    End Sub

    Protected Overrides Sub SetTitleText(titleText As String)
        With InfoPanelHeadingControl1
            ' Toolstrip label

            SaveToolStripButton.Text = Language.GetSingleTonInstance.GetDisplayText("000023")

            BindingNavigatorMoveFirstItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000024")
            BindingNavigatorMovePreviousItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000025")
            BindingNavigatorMoveNextItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000026")
            BindingNavigatorMoveLastItem1.Text = Language.GetSingleTonInstance.GetDisplayText("000027")
            Dim heading As String = Language.GetSingleTonInstance.GetDisplayText("000091")
            Dim textbox As String = Language.GetSingleTonInstance.GetDisplayText("000028")
            Dim helpToolTip As String = Language.GetSingleTonInstance.GetDisplayText("000090")
            ' An empty title gives the plain heading. Otherwise the heading is the prefix plus the
            ' title, and only then are the help context and help tooltip set.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = heading
            Else
                ' Ampersands are doubled so the title shows them literally: "Smith & Co" becomes
                ' "Smith && Co" and displays as "Smith & Co".
                .HeadingText = textbox & " " & titleText.Replace("&", "&&")
                .HelpContext = "AddANewEmployee"
                .tTip.SetToolTip(.btnHelpSpecific, helpToolTip)
            End If

        End With
    End Sub

    Private Sub TableLayoutPanel1_Click(sender As System.Object, e As System.EventArgs) Handles TableLayoutPanel1.Click
        ' Moving focus off the current text box lets its Validating handler run when the user
        ' clicks an empty part of the layout.
        Me.TableLayoutPanel1.Focus()
    End Sub
    Protected Overrides Sub CustomControlsAddComplete()
        MyBase.CustomControlsAddComplete()

        ' Controls are looked up by name, and a control that is not found simply gets no
        ' validator.
        Dim txtEmployeeName As TextBox = CType(Helpers.FindControl(Me, "txtEmployeeName"), TextBox)
        If (Not IsNothing(txtEmployeeName)) Then
            AddHandler txtEmployeeName.Validating, AddressOf ValidateUniqueEmployee
        End If

        Dim txtEmail As TextBox = CType(Helpers.FindControl(Me, "txtEmployeeEmail"), TextBox)
        If (Not IsNothing(txtEmail)) Then
            AddHandler txtEmail.Validating, AddressOf ValidateEmailAddress
        End If

    End Sub

    Friend Function ValidateUniqueEmployee(sender As Object, e As System.ComponentModel.CancelEventArgs) As Boolean
        ' With no current record there is nothing to check, and the name passes.
        If Not IsNothing(Me.ParentBindingSource.Current) Then

            If String.IsNullOrEmpty(DirectCast(sender, TextBox).Text) Then
                ShowFieldMessage(sender, Language.GetSingleTonInstance.GetDisplayText("000480"))
                e.Cancel = True
                Return False
            End If
            'check if unique employee name exists in db
            Dim dh As New DataHelper(MyGlobals.ConnectionString)
            Dim changedName As String
            Dim params As New List(Of System.Data.OleDb.OleDbParameter)
            Dim id As Integer = GetView().CurrentRecordID
            changedName = String.Empty
            If Not IsDBNull(id) Then

                'editing record
                params.Add(DataHelper.GetParameter("EmployeeName", DirectCast(sender, TextBox).Text, False))
                params.Add(DataHelper.GetParameter("EmployeeId", id, False))
                ' Excluding the current EmployeeId lets a record keep its own name. The positional
                ' ? placeholders take the parameters in the order they were added.
                changedName = dh.ExecuteScalar("Select EmployeeName from tblEmployee Where EmployeeName = ? And EmployeeId <> ?", params.ToArray())
            Else
                'adding record
                params.Add(DataHelper.GetParameter("EmployeeName", DirectCast(sender, TextBox).Text, False))
                changedName = dh.ExecuteScalar("Select EmployeeName from tblEmployee Where EmployeeName = ?", params.ToArray())
            End If
            ' Any returned name means another employee already uses it, so the field is rejected
            ' and keeps focus.
            If Not String.IsNullOrEmpty(changedName) Then
                ShowFieldMessage(sender, String.Format(Language.GetSingleTonInstance.GetDisplayText("000479"), DirectCast(sender, TextBox).Text))
                e.Cancel = True
                Return False
            End If

        End If


    End Function
    Friend Function ValidateEmailAddress(sender As Object, e As System.ComponentModel.CancelEventArgs) As Boolean
        'check validity of email address

        If Not IsNothing(Me.ParentBindingSource.CurrencyManager) Then
            ' A blank email is allowed, and only a non-empty one must pass EmailAddressCheck.
            If Not String.IsNullOrEmpty(DirectCast(sender, TextBox).Text) Then
                If Not MyGlobals.EmailAddressCheck(DirectCast(sender, TextBox).Text) Then
                    ShowFieldMessage(sender, Language.GetSingleTonInstance.GetDisplayText("000477"))
                    e.Cancel = True
                    Return False
                End If
            End If
        End If
    End Function
#End Region
End Class
