' Customizes a base view for roles: it hands the base class its four info panels, sets localized
' captions, and answers print, export and refresh requests for the role grid. Export data comes
' from GetViewDataSource, sorted the same way as gridViewRoles. Changes to column width, order and
' visibility are passed to the base store methods. Hiding a column goes through a header context
' menu whose item carries the column name in its Tag, and the grid is then reloaded through
' RefreshData, which saves pending changes first.
Imports Microsoft.Reporting.WinForms

Public Class RoleView

    Protected Overrides Function InfoPanels() As InfoPanelBase()
        'add all info panels here
        Dim panels(3) As InfoPanelBase
        ' Dim panels(3) gives an upper bound of 3, so there are four slots, and each is filled
        ' here so the base never receives a Nothing entry.
        panels(0) = RoleDetailsInfoPanel1
        panels(1) = RoleEmployeesInfoPanel1
        panels(2) = RoleTrainingInfoPanel1
        panels(3) = AttachmentsInfoPanel1

        Return panels
    End Function

    Private Sub navBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navBtnTraining.Click, navBtnEmployees.Click, navBtnDetails.Click, navBtnAttachments.Click
        ' All four navigation buttons share this handler, and the clicked button itself is passed
        ' to ShowPanel; a sender that is not a ToolStripButton would raise InvalidCastException.
        ShowPanel(CType(CType(sender, ToolStripButton), ToolStripItem))
    End Sub

    Friend Overrides Sub LoadLanguage()

        ' Each caption and tooltip is fetched by code from the Language singleton, so text follows
        ' the active language whenever this override runs.
        btnNew.Text = Language.GetSingleTonInstance().GetDisplayText("000050")
        btnDelete.Text = Language.GetSingleTonInstance().GetDisplayText("000051")
        PrintToolStripButton.Text = Language.GetSingleTonInstance().GetDisplayText("000004")
        btnExportList.Text = Language.GetSingleTonInstance().GetDisplayText("000005")
        btnExportList.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000374")
        btnResetColOrder.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000006")
        btnResetColWidth.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000007")
        btnRefresh.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000008")

        'Info panel selector
        navBtnDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000009")
        navBtnEmployees.Text = Language.GetSingleTonInstance().GetDisplayText("000001")
        navBtnTraining.Text = Language.GetSingleTonInstance().GetDisplayText("000010")
        navBtnAttachments.Text = Language.GetSingleTonInstance().GetDisplayText("000013")

        'Print
        btnPreviewList.Text = Language.GetSingleTonInstance().GetDisplayText("000014")
        btnPrintRoleDetailsAll.Text = Language.GetSingleTonInstance().GetDisplayText("000015")
        btnPrintRoleDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000016")
    End Sub

    'Print role details
    Friend Overrides Sub PrintDetails(ByVal currentRecordOnly As Boolean)
        Dim reportInterface As ReportingInterface 'container for the print dialog box
        ' Only the report scope differs between the two branches; the category and report file
        ' stay the same, and this view is passed along to the dialog.
        If currentRecordOnly = True Then
            reportInterface = New ReportingInterface(Utilities.ReportType.CurrentRecord, Utilities.CatagoryType.Role, Utilities.ReportFilename.RoleDetails, Me)
        Else
            reportInterface = New ReportingInterface(Utilities.ReportType.All, Utilities.CatagoryType.Role, Utilities.ReportFilename.RoleDetails, Me)
        End If
        reportInterface.ShowDialog() 'show dialog box
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        reportInterface.Dispose()
    End Sub

    Friend Overrides Sub ExportList()
        Dim strmsg As String = String.Empty
        saveFileDialog.FileName = "RoleList.xls"
        Dim result As DialogResult = saveFileDialog.ShowDialog()
        ' A cancelled save exits before the main form is disabled, so nothing needs restoring.
        If result <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The main form stays disabled until the export ends. The Finally below re-enables it and
        ' resets the cursor on every exit path.
        frmMain.Enabled = False
        Try
        Dim strstatus As String = String.Empty
        strstatus = Language.GetSingleTonInstance().GetDisplayText("000250")
        frmMain.StatusLabel.Text = strstatus
        ' DoEvents lets the status label repaint before the blocking export starts.
        Application.DoEvents()
        frmMain.Cursor = Cursors.WaitCursor

        Dim ds As DataSet
        ds = Nothing
        ds = Me.GetViewDataSource(GetSortColumn, gridViewRoles.SortOrder)
        ' A result that is Nothing, has no tables, or has zero rows only shows a message, and Exit
        ' Sub inside the Try still runs the Finally block.
        If IsNothing(ds) OrElse (ds.Tables.Count = 0) OrElse (ds.Tables(0).Rows.Count = 0) Then
            strmsg = String.Empty
            strmsg = Language.GetSingleTonInstance().GetDisplayText("000241")
            MsgBox(strmsg, MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The table is renamed to match the "Role" name passed to ExportList.
        ds.Tables(0).TableName = "Role"
        ' The column order follows the grid's current arrangement of the visible view fields, the
        ' full field list is converted from the dictionary, and the user's chosen path is the
        ' target.
        GetViewDataBase.Reports.ExportList("Role", ds, ReturnColumnOrder(gridViewRoles, GetViewDataBase.GetVisibleViewFields), CreateListFromDictionary(Me.GetViewDataBase.GetAllFields), saveFileDialog.FileName)
        Finally
        frmMain.Enabled = True
        frmMain.StatusLabel.Text = Language.GetSingleTonInstance().GetDisplayText("000484")
        frmMain.Cursor = Cursors.Default
        End Try
    End Sub
    'Call subreports for the dashboard and single record detail
    Private Sub SubReportCallback(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Try
            Dim EmployeeID As Integer
            ' The value is read into EmployeeID even though the parameter is named RoleID. If the
            ' parameter is Nothing or not typed Integer, EmployeeID keeps its default of 0, and 0
            ' is what gets queried.
            Dim RoleIDparam As ReportParameterInfo = e.Parameters.Item("RoleID")
            If (Not IsNothing(RoleIDparam) AndAlso RoleIDparam.DataType = ParameterDataType.Integer) Then
                EmployeeID = Integer.Parse(RoleIDparam.Values(0))
            End If

            Dim newTable As DataTable = Nothing
            'add matching data tables for each subreport
            Select Case e.ReportPath
                Case "RoleEmployees"
                    newTable = CType(Me.GetViewDataBase, Role).GetEmployees(EmployeeID).Tables(0)
                Case "RoleTraining"
                    newTable = CType(Me.GetViewDataBase, Role).GetTrainings(EmployeeID).Tables(0)
            End Select

            If Not IsNothing(newTable) Then
                ' The first table is bound under the subreport's first declared data-source name.
                e.DataSources.Add(New ReportDataSource(e.DataSourceNames(0), CType(newTable, DataTable)))
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Friend Overrides Function GetSortColumn() As String
        ' Returns an empty string when the grid is unsorted; ExportList passes this value on as
        ' the sort column.
        If Not IsNothing(gridViewRoles.SortedColumn) Then Return gridViewRoles.SortedColumn.Name Else Return String.Empty
    End Function

    'Refresh the view and reload data
    Protected Friend Overrides Sub RefreshData()
        ' Pending edits are saved before the base reload so that refreshing does not discard them.
        SavePendingChanges()
        MyBase.RefreshData()
    End Sub

    'Store new column width
    Private Sub gridViewRoles_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewRoles.ColumnWidthChanged
        ' The width is stored under this view's ViewIndex, while order and visibility changes
        ' below use ViewTypes.Role.
        StoreNewColumnWidth(Me.ViewIndex, e.Column.Name, e.Column.Width)
    End Sub

    'Store new column display index
    Private Sub gridViewRoles_ColumnDisplayIndexChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewRoles.ColumnDisplayIndexChanged
        ' While MyGlobals.ColReorderEnabled is False, display-index changes are not persisted.
        If Not MyGlobals.ColReorderEnabled Then Exit Sub
        StoreNewColumnOrder(ViewDataBase.ViewTypes.Role, e.Column.Name, e.Column.DisplayIndex)
    End Sub

    Private Sub gridViewRoles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewRoles.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.ColumnHeader Then
                'Show the context menu for the column header
                Me.ContextMenuStrip1.Visible = True
                ' The inner Format prepends six spaces to the localized text, and the outer Format
                ' fills any {0} in that text with the header caption.
                Me.tsmiHideCol.Text = String.Format(String.Format("      {0}", Language.GetSingleTonInstance().GetDisplayText("000522")), gridViewRoles.Columns.Item(ht.ColumnIndex).HeaderText)
                ' The column Name stored in Tag is what tsmiHideCol_Click later hides.
                Me.tsmiHideCol.Tag = gridViewRoles.Columns.Item(ht.ColumnIndex).Name
                gridViewRoles.ContextMenuStrip = Me.ContextMenuStrip1
                Me.gridViewRoles.ContextMenuStrip.Show(gridViewRoles, New System.Drawing.Point(e.X, e.Y))
            Else    'Hide the context menu
                Me.ContextMenuStrip1.Visible = False
            End If
        End If
    End Sub

    Private Sub tsmiHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideCol.Click
        'Check how many columns have been left shown.  At least 1 column must remain shown.
        Dim j As Integer = 0
        Dim nVisibleColumns As Integer = 0
        ' Visible columns are counted first. With two visible, hiding proceeds and leaves one;
        ' with one visible, the message is shown instead.
        For j = 0 To gridViewRoles.Columns.Count - 1 Step 1
            If gridViewRoles.Columns.Item(j).Visible = True Then nVisibleColumns += 1
        Next
        If nVisibleColumns > 1 Then
            'Hide the column in the view file and the grid
            ShowHideColumn(ViewDataBase.ViewTypes.Role, CStr(CType(sender, ToolStripMenuItem).Tag), True)
            RefreshData()
        Else
            Dim strmsg As String = String.Empty
            strmsg = Language.GetSingleTonInstance().GetDisplayText("000251")
            MsgBox(strmsg, MsgBoxStyle.Information)
        End If
    End Sub
End Class
