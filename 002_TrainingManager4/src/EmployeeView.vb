' Shows employee records in a grid and switches between five info panels: details, training,
' roles, history and attachments. Before navigating, printing or exporting, each action asks the
' details panel for RequestValidated and branches on the three results it handles. The grid's
' events save column widths, order and visibility. SubReportCallback loads the data for the roles,
' training and training history subreports of the employee report for a given EmployeeID.
Option Strict On


Public Class EmployeeView
#Region "Overrides"
    ''' <summary>
    ''' VB array bounds are inclusive, so InfoPanelsArray(4) has five slots, 0 to 4, one for each
    ''' panel this view owns.
    ''' </summary>
    Protected Overrides Function InfoPanels() As Training_Manager_4.InfoPanelBase()
        Dim InfoPanelsArray(4) As InfoPanelBase
        InfoPanelsArray(0) = EmployeeDetailsInfoPanel1
        InfoPanelsArray(1) = EmployeeTrainingInfoPanel1
        InfoPanelsArray(2) = EmployeeRoleInfoPanel1
        InfoPanelsArray(3) = EmployeeHistoryInfoPanel1
        InfoPanelsArray(4) = AttachmentsInfoPanel1
        Return InfoPanelsArray
    End Function
#End Region

#Region "Fields"
#End Region

#Region "Constructors"
    ''' <summary>
    ''' InitializeComponent creates the designer controls, so the panel fields that InfoPanels
    ''' returns are set only after it runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region "Public Methods"
#End Region

#Region "Private Events"
    ''' <summary>
    ''' One handler serves all five panel buttons. None re-enables the controls and switches to the
    ''' clicked button's panel. OK disables the controls and stays on the current panel. Cancel
    ''' calls RefreshData, which saves pending changes and reloads. Any other result does nothing.
    ''' </summary>
    Private Sub navBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navBtnHistory.Click, navBtnRoles.Click, navBtnAttachments.Click, navBtnTraining.Click, navBtnDetails.Click
        Dim okToClosePanel As DialogResult
        okToClosePanel = GetDetailsInfoPanel().RequestValidated
        Select Case okToClosePanel
            Case DialogResult.None
                EnableDisableControlsAsPerValidation(True)
                ' DirectCast throws InvalidCastException if the sender is not a ToolStripButton.
                ' Every button listed in Handles is used this way.
                ShowPanel(DirectCast(sender, ToolStripButton))
            Case DialogResult.OK
                EnableDisableControlsAsPerValidation(False)
            Case DialogResult.Cancel
                RefreshData()
        End Select
    End Sub
#End Region

#Region "Protected Methods"
    ''' <summary>
    ''' Each caption or tooltip comes from the Language singleton, looked up by a six-digit text ID.
    ''' Refresh, reset order and reset width get only tooltips.
    ''' </summary>
    Friend Overrides Sub LoadLanguage()
        'TOOLBAR
        btnNew.Text = Language.GetSingleTonInstance.GetDisplayText("000002")
        btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000003")
        PrintToolStripButton.Text = Language.GetSingleTonInstance.GetDisplayText("000004")
        btnExportList.Text = Language.GetSingleTonInstance.GetDisplayText("000005")
        btnExportList.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000374")
        btnResetColOrder.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000006")
        btnResetColWidth.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000007")
        btnRefresh.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000008")
        'PANEL SELECTOR
        navBtnDetails.Text = Language.GetSingleTonInstance.GetDisplayText("000009")
        navBtnTraining.Text = Language.GetSingleTonInstance.GetDisplayText("000010")
        navBtnRoles.Text = Language.GetSingleTonInstance.GetDisplayText("000011")
        navBtnHistory.Text = Language.GetSingleTonInstance.GetDisplayText("000012")
        navBtnAttachments.Text = Language.GetSingleTonInstance.GetDisplayText("000013")
        'MENU ITEMS
        btnPreviewList.Text = Language.GetSingleTonInstance.GetDisplayText("000014")
        btnPrintEmployeeDetailsAll.Text = Language.GetSingleTonInstance.GetDisplayText("000015")
        btnPrintEmployeeDetails.Text = Language.GetSingleTonInstance.GetDisplayText("000016")
    End Sub
    ''' <summary>
    ''' Uses the same validation gate as panel navigation. currentRecordOnly picks
    ''' ReportType.CurrentRecord or ReportType.All, and both use the Employee category and the
    ''' EmployeeDetails report file.
    ''' </summary>
    Friend Overrides Sub PrintDetails(ByVal currentRecordOnly As Boolean)
        Dim okToClosePanel As DialogResult
        okToClosePanel = GetDetailsInfoPanel().RequestValidated
        Select Case okToClosePanel
            Case DialogResult.None
                EnableDisableControlsAsPerValidation(True)
                Dim rpt As ReportingInterface
                If currentRecordOnly = True Then
                    rpt = New ReportingInterface(Utilities.ReportType.CurrentRecord, Utilities.CatagoryType.Employee, Utilities.ReportFilename.EmployeeDetails, Me)
                Else
                    rpt = New ReportingInterface(Utilities.ReportType.All, Utilities.CatagoryType.Employee, Utilities.ReportFilename.EmployeeDetails, Me)
                End If
                rpt.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                rpt.Dispose()
            Case DialogResult.OK
                EnableDisableControlsAsPerValidation(False)
            Case DialogResult.Cancel
                RefreshData()
        End Select
    End Sub
    ''' <summary>
    ''' Uses the same validation gate, then asks for a save path. If the dialog is cancelled, the
    ''' method returns before the main form is disabled, so nothing needs restoring.
    ''' </summary>
    Friend Overrides Sub ExportList()
        Dim okToClosePanel As DialogResult
        okToClosePanel = GetDetailsInfoPanel().RequestValidated
        Select Case okToClosePanel
            Case DialogResult.None
                EnableDisableControlsAsPerValidation(True)
                Dim ds As DataSet, sortCol As String
                Dim msg As String = String.Empty
                saveFileDialog.FileName = "EmployeeList.xls"
                'Get filename & save location
                If Not saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                'Set app status to display user is busy
                frmMain.Enabled = False
                ' The main form stays disabled for the whole query and export. Only the Finally
                ' block turns it back on.
                Try
                msg = String.Empty
                msg = Language.GetSingleTonInstance.GetDisplayText("000250")
                frmMain.StatusLabel.Text = msg
                ' DoEvents lets the busy status text repaint before the data query blocks the UI
                ' thread.
                Windows.Forms.Application.DoEvents()
                frmMain.Cursor = Cursors.WaitCursor
                'Get the data
                ds = Nothing
                ' The export follows the grid's current sort. GetSortColumn gives an empty string
                ' when no column is sorted.
                ds = GetViewDataSource(GetSortColumn, gridViewEmployees.SortOrder)
                ' Every exit after this point, this early one too, re-enables the main form and
                ' resets the status and cursor in the Finally below.
                If IsNothing(ds) OrElse ds.Tables.Count = 0 OrElse _
                        ds.Tables(0).Rows.Count = 0 Then
                    ' A missing DataSet, one with no tables, or a first table with no rows all end
                    ' here, with an information message and no file written.
                    msg = String.Empty
                    msg = Language.GetSingleTonInstance.GetDisplayText("000241")
                    MsgBox(msg, MsgBoxStyle.Information)
                    Exit Sub
                End If
                'Add a table name
                ds.Tables(0).TableName = "Employee"

                ' The table was renamed to Employee just before, to match the name passed here.
                ' Columns follow the grid's on-screen order of the visible fields, and the full
                ' field list is passed alongside.
                GetViewDataBase.Reports.ExportList("Employee", ds, ReturnColumnOrder(gridViewEmployees, GetViewDataBase.GetVisibleViewFields), CreateListFromDictionary(GetViewDataBase.GetAllFields), saveFileDialog.FileName)
                Finally
                'Return application state to standard status
                frmMain.Enabled = True
                ' Runs after success, after an exception, and after the early exit for empty data.
                frmMain.StatusLabel.Text = Language.GetSingleTonInstance.GetDisplayText("000484")
                frmMain.Cursor = Cursors.Default
                End Try
            Case DialogResult.OK
                EnableDisableControlsAsPerValidation(False)
            Case DialogResult.Cancel
                RefreshData()
        End Select
    End Sub
    ''' <summary>
    ''' If the EmployeeID parameter is missing or not an Integer, ID stays 0 and the query runs with
    ''' 0. A ReportPath other than the three names adds no data source. Any exception is caught and
    ''' ignored, so the subreport is then left without data.
    ''' </summary>
    Private Sub SubReportCallback(ByVal sender As System.Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        Dim ID As Integer
        Try
            Dim idParams As Microsoft.Reporting.WinForms.ReportParameterInfo = e.Parameters("EmployeeID")
            If Not IsNothing(idParams) AndAlso idParams.DataType = Microsoft.Reporting.WinForms.ParameterDataType.[Integer] Then
                ' Only the first value of a multi-value parameter is used.
                ID = Integer.Parse(idParams.Values(0))
            End If

            Dim dt As DataTable = Nothing
            Select Case e.ReportPath
                Case "EmployeeRoles"
                    dt = DirectCast(GetViewDataBase, Employee).GetRoles(ID).Tables(0)
                Case "EmployeeTraining"
                    dt = DirectCast(GetViewDataBase, Employee).GetTraining(ID).Tables(0)
                Case "EmployeeTrainingHistory"
                    dt = DirectCast(GetViewDataBase, Employee).GetTrainingHistory(ID).Tables(0)
            End Select

            If Not IsNothing(dt) Then
                ' The table is bound under the first data source name that the subreport declares.
                e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(e.DataSourceNames(0), dt))
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub
    ''' <summary>
    ''' Returns the name of the grid's sorted column, or String.Empty when the grid is unsorted.
    ''' </summary>
    Friend Overrides Function GetSortColumn() As String
        If Not IsNothing(gridViewEmployees.SortedColumn) Then
            Return gridViewEmployees.SortedColumn.Name
        Else
            Return String.Empty
        End If
    End Function
    Protected Friend Overrides Sub RefreshData()
        ' Saving comes before the base refresh, so the data the refresh loads includes those
        ' pending edits.
        SavePendingChanges()
        MyBase.RefreshData()
    End Sub
#End Region

#Region "Private Events"
    Private Sub gridViewEmployees_ColumnDividerDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnDividerDoubleClickEventArgs) Handles gridViewEmployees.ColumnDividerDoubleClick
        ' Double-clicking any column divider resets the whole grid layout, not just that column.
        ResetGridLayout()
    End Sub
    Private Sub gridViewEmployees_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewEmployees.ColumnWidthChanged
        ' Each width change is stored at once, keyed by ViewIndex and column name.
        StoreNewColumnWidth(ViewIndex, e.Column.Name, e.Column.Width)
    End Sub
    Private Sub gridViewEmployees_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewEmployees.ColumnDisplayIndexChanged
        ' Display index changes are stored only while ColReorderEnabled is True. They are keyed by
        ' the Employee view type.
        If ColReorderEnabled = True Then
            StoreNewColumnOrder(ViewDataBase.ViewTypes.Employee, e.Column.Name, e.Column.DisplayIndex)
        End If
    End Sub
    Private Sub gridViewEmployees_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewEmployees.MouseUp
        ' A right click on a column header opens the hide-column menu at the pointer. The menu
        ' item's Tag holds that column's name for tsmiHideCol_Click. A right click anywhere else
        ' hides the menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = DirectCast(sender, Windows.Forms.DataGridView).HitTest(e.X, e.Y)
            Select Case hti.Type
                Case DataGridViewHitTestType.ColumnHeader
                    ContextMenuStrip1.Visible = True
                    ' The inner Format puts six spaces before the localized text. The outer Format
                    ' then fills that text's {0} with the header. For example, "Hide {0}" and the
                    ' header "Surname" give "      Hide Surname".
                    tsmiHideCol.Text = String.Format(String.Format("      {0}", Training_Manager_4.Language.GetSingleTonInstance.GetDisplayText("000522")), gridViewEmployees.Columns(hti.ColumnIndex).HeaderText)
                    tsmiHideCol.Tag = gridViewEmployees.Columns(hti.ColumnIndex).Name
                    gridViewEmployees.ContextMenuStrip = ContextMenuStrip1
                    gridViewEmployees.ContextMenuStrip.Show(gridViewEmployees, New Point(e.X, e.Y))
                Case Else
                    ContextMenuStrip1.Visible = False
            End Select
        End If
    End Sub
    Private Sub tsmiHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideCol.Click
        'Find out how many cols are visible, and only do the hide if > 1
        Dim visCount As Integer = 0
        Dim i As Integer
        For i = 0 To gridViewEmployees.Columns.Count - 1
            If gridViewEmployees.Columns(i).Visible = True Then
                visCount = visCount + 1
            End If
        Next
        ' The grid must keep at least one visible column. The column named in the menu item's Tag
        ' is hidden, then RefreshData rebuilds the grid with the new visibility.
        If visCount > 1 Then
            ShowHideColumn(ViewDataBase.ViewTypes.Employee, CStr(DirectCast(sender, ToolStripMenuItem).Tag), True)
            RefreshData()
        Else
            Dim msg As String = String.Empty
            msg = Language.GetSingleTonInstance.GetDisplayText("000243")
            MsgBox(msg, MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub gridViewEmployees_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridViewEmployees.Sorted

    End Sub
#End Region

End Class
