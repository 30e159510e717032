''' <summary>
''' Shows the employees attached to one training record, identified by ParentRecordID, and lets the
''' user add, edit, remove or reload them. GetDataSource supplies the rows from
''' MyGlobals.Training.GetEmployees. Adding refreshes the list only when its dialog returns OK.
''' Removal first asks the Training view data whether the training is required for that employee: if
''' it is, a message is shown and nothing is deleted; otherwise the user confirms, and the row
''' leaves the view only when the data layer reports success. Repainting the grid enables Edit and
''' Remove only while it has rows.
''' </summary>
Public Class TrainingEmployeesInfoPanel
    Inherits Training_Manager_4.ListInfoPanelBase

#Region "Public Methods"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Private Members"

#End Region

#Region "Overriden Base Methods"

#Region "GetDataSource Method"
    Protected Overrides Function GetDataSource() As System.Data.DataSet

        ' The parent ID is passed as is here, whereas the button handlers act only when it is
        ' greater than zero.
        Return MyGlobals.Training.GetEmployees(Me.ParentRecordID)

    End Function
#End Region

    Protected Overrides Sub SetTitleText(ByVal titleText As String)

        With Me.InfoPanelHeadingControl1
            Me.btnAddEmployee.Text = Language.GetSingleTonInstance().GetDisplayText("000044")

            Me.btnEdit.Text = Language.GetSingleTonInstance().GetDisplayText("000045")
            Me.btnRemoveEmployee.Text = Language.GetSingleTonInstance().GetDisplayText("000046")
            Me.btnRefresh.Text = Language.GetSingleTonInstance().GetDisplayText("000032")

            Dim tS As String = Language.GetSingleTonInstance().GetDisplayText("000049")
            Dim hT As String = Language.GetSingleTonInstance().GetDisplayText("000047")
            ' An empty or null title falls back to the generic heading text.
            If String.IsNullOrEmpty(titleText) Then
                .HeadingText = tS
            Else
                ' Doubling each ampersand makes the heading show it literally instead of as a
                ' mnemonic marker, so a title of "R&D" displays as "R&D" rather than "RD" with an
                ' underlined D.
                .HeadingText = hT + " " + titleText.Replace("&", "&&")
            End If

        End With

    End Sub

#End Region

#Region "UI Events"
    Private Sub btnAddEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEmployee.Click
        Dim prtRecordID As Integer

        prtRecordID = Me.ParentRecordID

        ' A parent ID of zero or less means no training is selected, so no dialog opens.
        If (prtRecordID > 0) Then
            Using f = New frmAddTrainingEmployees
                f.LoadDialog(prtRecordID)

                If (f.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                    Me.RefreshContents()
                End If
            End Using
        End If

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.EditRecord()
    End Sub

    Private Sub gridViewTrainingEmployees_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewTrainingEmployees.CellDoubleClick
        ' RowIndex is -1 for the column header, so double-clicking a header does not open the
        ' editor.
        If (e.RowIndex >= 0) Then
            Me.EditRecord()
        End If
    End Sub


    Private Sub EditRecord()
        Dim empName As String
        Dim rowView As DataRowView
        Dim parentID As Integer

        parentID = Me.ParentRecordID
        rowView = Me.CurrentRowView
        If (Not IsNothing(rowView) AndAlso parentID > 0) Then

            empName = rowView.Row.Item("EmployeeName").ToString

            Using f = New frmEditEmployeeTraining
                Call f.LoadDialog(rowView.Row, empName, Me.ParentDisplayName)

                ' The dialog result is ignored and the list is not refreshed after editing.
                Call f.ShowDialog()

            End Using

        End If
    End Sub


    Private Sub btnRemoveEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEmployee.Click
        Dim parentID As Integer
        Dim employeeName As String
        Dim rowView As DataRowView

        parentID = Me.ParentRecordID
        rowView = Me.CurrentRowView

        If (Not IsNothing(rowView)) Then

            If (parentID > 0) Then

                Try
                    Dim employeeID As Integer
                    Dim parentName As String
                    employeeID = CInt(rowView.Item("EmployeeID"))

                    'Get the Employee name for confirmation
                    employeeName = rowView.Item("EmployeeName").ToString
                    ' This gives the confirmation text a readable name when the row has none.
                    If String.IsNullOrEmpty(employeeName) Then employeeName = "this employee"

                    parentName = Me.ParentDisplayName

                    If DirectCast(Me.GetViewData(), Training).IsTrainingRequired(employeeID, parentID) Then
                        Dim allConfirmMsg As String = String.Empty

                        allConfirmMsg = Language.GetSingleTonInstance().GetDisplayText("000258")

                        ' The text is formatted with a newline as {0}, so that placeholder becomes
                        ' a line break.
                        MsgBox(String.Format(allConfirmMsg, ControlChars.NewLine), MsgBoxStyle.Information)


                    Else

                        ' The prompt receives the employee name as {0} and the training name as
                        ' {1}. Only a Yes answer proceeds to deletion.
                        If (MsgBox(String.Format(Language.GetSingleTonInstance().GetDisplayText("000248"), employeeName, parentName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes) Then

                            If (DirectCast(Me.GetViewData(), Training).DeleteEmployeeTraining(employeeID, parentID)) Then

                                ' This removes the row from the bound view directly, without a
                                ' full reload, and runs only after DeleteEmployeeTraining returns
                                ' True.
                                rowView.Delete()

                            End If
                        End If
                    End If
                Catch ex As System.Exception
                    ' Any failure here, including CInt on an EmployeeID that cannot be converted,
                    ' is shown to the user instead of propagating.
                    MsgBox(ex.Message)
                End Try

            End If
        End If

    End Sub


    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.RefreshContents()
    End Sub

    Private Sub gridViewTrainingEmployees_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridViewTrainingEmployees.Paint
        ' Paint fires on every redraw, so the button state follows the row count after an add,
        ' delete or refresh.
        If Me.gridViewTrainingEmployees.RowCount = 0 Then
            Me.btnEdit.Enabled = False
            Me.btnRemoveEmployee.Enabled = False
        Else
            Me.btnEdit.Enabled = True
            Me.btnRemoveEmployee.Enabled = True
        End If

    End Sub
#End Region

End Class
