' Shows the employees linked to one parent role and lets the user add, remove or reload them.
' Captions come from the shared language lookup, and the grid is filled from the role's employee
' DataSet keyed by ParentRecordID. Adding opens a two-list picker, saves the revised list and
' reloads the grid. Removing asks for confirmation, deletes the link in the store, then drops the
' row from the grid.
Imports System.Windows.Forms

Public Class RoleEmployeesInfoPanel


    Protected Overrides Sub SetTitleText(ByVal titleText As String)
        With Me.InfoPanelHeadingControl1
            Me.btnAddEmployee.Text = Language.GetSingleTonInstance().GetDisplayText("000052")
            Me.btnDelete.Text = Language.GetSingleTonInstance().GetDisplayText("000053")
            Me.btnRefresh.Text = Language.GetSingleTonInstance().GetDisplayText("000032")

            Dim None_Selected As String = Language.GetSingleTonInstance().GetDisplayText("000102")
            Dim Employees_for_Role As String = Language.GetSingleTonInstance().GetDisplayText("000047")
            Dim help_text As String = Language.GetSingleTonInstance().GetDisplayText("000093")

            ' An empty or Nothing title means no role is selected, so only the placeholder heading
            ' is set and the help settings are left unchanged.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = None_Selected
            Else
                ' Ampersands in the role name are doubled so WinForms shows them literally rather
                ' than treating them as mnemonic markers.
                .HeadingText = Employees_for_Role & " " & titleText.Replace("&", "&&")
                .HelpContext = "AssociateEmployeesWithRoles"
                .tTip.SetToolTip(.btnHelpSpecific, help_text)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The delete handler reads the EmployeeID and EmployeeName columns from this set's rows.
    ''' </summary>
    Protected Overrides Function GetDataSource() As System.Data.DataSet

        Return MyGlobals.Role.GetEmployees(Me.ParentRecordID)

    End Function
    Private Sub btnAddEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEmployee.Click
        Dim roleID As Integer = Me.ParentRecordID

        ' A role ID of zero or less means no saved role is selected, so the click does nothing.
        If roleID > 0 Then
            Dim LeftPanelData As System.Data.DataSet = MyGlobals.Employee.GetListBoxData()
            Dim RightPanelData As System.Data.DataSet = MyGlobals.Role.GetEmployees(roleID)

            Dim RoleName As String = ParentDisplayName
            If String.IsNullOrEmpty(RoleName) Then
                RoleName = "(unspecified)"
            End If
            Dim RoleEmployees As String = Language.GetSingleTonInstance().GetDisplayText("000237")
            Dim Employees As String = Language.GetSingleTonInstance().GetDisplayText("000101")
            Dim Title As String = RoleEmployees & " " & RoleName
            Dim LeftLabel As String = Employees
            Using dlg As New frmAddRelatedItems
                Dim RightLabel As String = Language.GetSingleTonInstance().GetDisplayText("000001")

                ' EmployeeName and EmployeeID are passed as the display and key column names; the
                ' left list holds every employee and the right list the role's current ones.
                dlg.LoadDialog(LeftPanelData, RightPanelData, "EmployeeName", "EmployeeID", Title, LeftLabel, RightLabel)
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Try
                        ' The revised list is saved only on OK, then the grid is reloaded; any
                        ' failure just shows its message.
                        DirectCast(GetViewData(), Role).UpdateEmployees(roleID, dlg.RevisedData)
                        Me.RefreshContents()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End Using
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshContents()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim selectedRowView As System.Data.DataRowView = Me.CurrentRowView
        If Not IsNothing(selectedRowView) Then
            Try
                Dim roleEmployeeID As Integer
                Dim roleEmployeeName As String
                Dim roleID As Integer = Me.ParentRecordID
                roleEmployeeID = CInt(selectedRowView("EmployeeID"))
                roleEmployeeName = selectedRowView("EmployeeName").ToString()
                Dim roleName As String = ParentDisplayName
                ' The translated text is a format string, with {0} taking the employee name and
                ' {1} the role name.
                If MsgBox(String.Format(Language.GetSingleTonInstance().GetDisplayText("000276"), roleEmployeeName, roleName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    MyGlobals.Role.DeleteEmployeeFromRole(roleID, roleEmployeeID)
                    ' The row leaves the grid only after the store delete returns without an
                    ' exception.
                    CurrentRowView.Delete()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub gridViewRoleEmployees_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewRoleEmployees.Paint
        ' This check runs on every paint, so Delete turns off as soon as the grid empties,
        ' including after its last row is deleted.
        If gridViewRoleEmployees.RowCount = 0 Then
            btnDelete.Enabled = False
        Else
            btnDelete.Enabled = True
        End If
    End Sub

    Protected Overrides ReadOnly Property RowHighlightVisible() As Boolean
        Get
            Return True
        End Get
    End Property

End Class
