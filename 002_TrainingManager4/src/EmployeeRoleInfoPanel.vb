' Shows the roles assigned to one employee in a list panel and lets the user add, remove and
' reload them. GetDataSource supplies the grid with the roles of the employee in ParentRecordID,
' and SetTitleText builds the heading and button captions from language display text. The add
' button opens a selection dialog over all roles and writes the chosen set back through
' UpdateRoles. The delete button removes one role link after confirmation. Each change then
' updates the grid, either by a refresh or by deleting the row from the view.
Imports System
Imports System.Data

Public Class EmployeeRoleInfoPanel
    Inherits ListInfoPanelBase

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function GetDataSource() As System.Data.DataSet
        ' Both this and the add dialog load roles by ParentRecordID, so the grid and the dialog's
        ' preselection come from the same query.
        Return MyGlobals.Employee.GetRoles(ParentRecordID)
    End Function

    Protected Overrides Sub SetTitleText(ByVal titleText As String)

        Dim defaultHeading As String
        Dim generalHeading As String
        Dim helpMessage As String
        With InfoPanelHeadingControl1
            'Set the Contextmenu and Button labels from the Language Reference Table
            btnNewRole.Text = Language.GetSingleTonInstance.GetDisplayText("000030")
            btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000031")
            btnRefresh.Text = Language.GetSingleTonInstance.GetDisplayText("000032")
            'Set the generated Heading text depending on whether or not the title string was supplied
            defaultHeading = Language.GetSingleTonInstance.GetDisplayText("000091")
            generalHeading = Language.GetSingleTonInstance.GetDisplayText("000039")
            helpMessage = Language.GetSingleTonInstance.GetDisplayText("000093")

            ' A null or empty title falls back to the default heading, and the help context and
            ' tooltip are left unchanged.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = defaultHeading
            Else
                ' Doubling each ampersand keeps the heading label from treating it as a mnemonic
                ' prefix, so a name like "R&D" shows its ampersand.
                .HeadingText = generalHeading & " " & titleText.Replace("&", "&&")
                .HelpContext = "AssociateEmployeesWithRoles"
                .tTip.SetToolTip(.btnHelpSpecific, helpMessage)
            End If

        End With

    End Sub

    Private Sub btnNewRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRole.Click
        Dim employeeID As Integer = ParentRecordID
        ' Zero or a negative ID means no employee is loaded, so the click does nothing.
        If employeeID > 0 Then
            Dim entireRoleList As System.Data.DataSet = MyGlobals.Role.GetListBoxData
            Dim currentRoles As System.Data.DataSet = MyGlobals.Employee.GetRoles(employeeID)
            Dim employeeName As String = ParentDisplayName

            If String.IsNullOrEmpty(employeeName) Then
                ' Used when the parent supplies no display name, so the dialog title never ends in
                ' a blank.
                employeeName = "this employee"
            End If

            Dim titleText As String
            Dim addPrepositionText As String
            Dim removePredposotionText As String
            Dim addPredicateText As String

            addPredicateText = Language.GetSingleTonInstance.GetDisplayText("000145")
            addPrepositionText = Language.GetSingleTonInstance.GetDisplayText("000094")
            titleText = addPredicateText & " " & employeeName
            removePredposotionText = addPrepositionText

            Using AddRelatedRole As New frmAddRelatedItems
                Dim expander As String

                expander = Language.GetSingleTonInstance.GetDisplayText("000011")
                ' RoleName is the column the dialog shows and RoleID is the key it uses to match
                ' the full list against the employee's current roles.
                AddRelatedRole.LoadDialog(entireRoleList, currentRoles, _
                                          "RoleName", "RoleID", titleText, _
                                            removePredposotionText, expander)
                If AddRelatedRole.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        ' RevisedData replaces the employee's role set, and the grid is reloaded
                        ' only after that update succeeds.
                        CType(Me.GetViewData, Employee).UpdateRoles(employeeID, AddRelatedRole.RevisedData)

                        'Refresh the grid
                        RefreshContents()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If


            End Using

        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        RefreshContents()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim currentDataRow As DataRowView = CurrentRowView
        If Not IsNothing(currentDataRow) Then
            Try
                ' CInt throws if RoleID is missing or DBNull, and the Catch below reports that in
                ' a message box.
                Dim roleId As Integer = CInt(currentDataRow("RoleID"))
                Dim roleName As String = currentDataRow("RoleName").ToString()
                Dim employeeName As String = ParentDisplayName
                If String.IsNullOrEmpty(employeeName) Then
                    employeeName = "this employee"
                End If
                Dim employeeId As Integer = Me.ParentRecordID
                Dim messageText = String.Empty
                messageText = Language.GetSingleTonInstance.GetDisplayText("000246")

                ' The display text is a format string that receives the employee name as {0} and
                ' the role name as {1}.
                If MsgBox(String.Format(messageText, employeeName, roleName),
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The stored link is deleted before the view row, so if this call throws, the
                    ' row stays visible.
                    MyGlobals.Role.DeleteEmployeeFromRole(roleId, employeeId)

                    Me.CurrentRowView.Delete()

                End If

            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
        End If
    End Sub

    Private Sub gridViewEmployeeRoles_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewEmployeeRoles.Paint

        ' This check runs on every repaint, so Delete stays disabled while the grid has no rows to
        ' act on.
        If (Me.gridViewEmployeeRoles.RowCount = 0) Then
            Me.btnDelete.Enabled = False

        Else
            Me.btnDelete.Enabled = True
        End If
    End Sub

End Class
