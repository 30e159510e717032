''' <summary>
''' Training status grid view that fills in the base view's hooks and keeps no state of its own.
''' Printing builds a data set from the current view or a fresh query and runs the training
''' expiration report on it. Exporting writes the rows to a chosen file in the grid's column order.
''' Every data request is sorted by TrainingName first. Column width, order and visibility changes
''' made in the grid are stored through base helpers, and hiding a column refreshes the view so the
''' stored layout is reapplied.
''' </summary>
Public Class StatusView

#Region " Functions meant to be overrides, but aren't "
    'The base has a virtual function for the following but it makes since to have it for this view
    Protected Overrides Function InfoPanels() As InfoPanelBase()
        'No Info Panels for this form - just empty array here
        Return New InfoPanelBase() {}
    End Function

    ''' <summary>
    ''' Builds the report data and runs the expiration report; currentView picks between the data
    ''' the view already shows and a fresh query through the view's data base, and both use the same
    ''' sort.
    ''' </summary>
    Friend Overrides Sub PrintDetails(ByVal currentView As Boolean)
        EnableDisableControlsAsPerValidation(True)

        Dim sortColumn As String = String.Empty
        Dim sortOrder As System.Windows.Forms.SortOrder = Me.gridViewStatus.SortOrder
        ' An unsorted DataGridView reports None, so Ascending is substituted to hand the data
        ' source a concrete direction.
        If sortOrder = System.Windows.Forms.SortOrder.None Then
            sortOrder = System.Windows.Forms.SortOrder.Ascending
        End If

        If Not IsNothing(Me.gridViewStatus.SortedColumn) Then
            sortColumn = Me.gridViewStatus.SortedColumn.Name
        End If

        Dim dsEmployee As DataSet = Nothing
        Dim sortingOrder As Utilities.SortingType = Utilities.SortingType.Asc

        If currentView Then
            dsEmployee = Me.GetViewDataSource(Me.GetSortColumn, sortOrder)
        Else
            Dim viewebase As ViewDataBase
            viewebase = Me.GetViewDataBase
            dsEmployee = viewebase.GetQueriedData(0, 0, Nothing, Me.GetSortColumn, sortOrder)
        End If

        ' A missing data set, one with no tables, or an empty first table all end here with a
        ' message, before the report is started.
        If IsNothing(dsEmployee) OrElse dsEmployee.Tables.Count = 0 OrElse dsEmployee.Tables(0).Rows.Count = 0 Then
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000437"), MsgBoxStyle.Information) 'No records found
            Exit Sub
        End If
        ' The table is renamed to the current view type's name before it is handed to the report.
        dsEmployee.Tables(0).TableName = GetViewDataBase.ViewType.ToString

        Dim reportname As String = String.Empty
        reportname = "Training Status"

        ' The field list passed along is built from every field of the view, not only the visible
        ' ones.
        GetViewDataBase.Reports.RunTrainingExpirationReport("TrainingStatusExpiration.rpx", dsEmployee, CreateListFromDictionary(Me.GetViewDataBase.GetAllFields()))
    End Sub

    Friend Overrides Sub LoadLanguage()

        Me.PrintToolStripButton.Text = Language.GetSingleTonInstance.GetDisplayText("000004") '"Print"
        Me.btnExportList.Text = Language.GetSingleTonInstance.GetDisplayText("000005") '"Export List"
        Me.btnExportList.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000374") ' "Export the current layout"
        Me.btnResetColOrder.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000006") '"Reset Column Order"
        Me.btnResetColWidth.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000007") '"Reset All Column Widths"
        Me.btnRefresh.ToolTipText = Language.GetSingleTonInstance.GetDisplayText("000008") '"Refresh/Reset Layout"
        Me.btnPreviewList.Text = Language.GetSingleTonInstance.GetDisplayText("000014") '"Preview List"
        Me.btnPreviewTrainingExpiration.Text = Language.GetSingleTonInstance.GetDisplayText("000066") '"Preview details - Training Expiration" 
        Me.btnPreviewTrainingExpirationAll.Text = Language.GetSingleTonInstance.GetDisplayText("000542")
    End Sub

    Friend Overrides Sub ExportList()
        Dim sortColumn As String = String.Empty
        saveFileDialog.FileName = "TrainingStatusList.xls"
        ' Cancelling returns before the main form is disabled, so nothing needs restoring.
        If saveFileDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        ' Every exit after this point re-enables the main form and resets its cursor and status
        ' text in the Finally below.
        frmMain.Enabled = False
        Try

        Dim Msg As String = String.Empty
        Msg = Language.GetSingleTonInstance.GetDisplayText("000250")
        frmMain.StatusLabel.Text = Msg
        ' Lets the status label repaint before the data request runs.
        Application.DoEvents()
        frmMain.Cursor = Cursors.WaitCursor
        Dim dsEmployees As DataSet = Nothing
        ' Unlike PrintDetails, the grid's sort order is passed as is, so None is passed through
        ' when the grid is unsorted.
        dsEmployees = Me.GetViewDataSource(Me.GetSortColumn, Me.gridViewStatus.SortOrder)

        If IsNothing(dsEmployees) OrElse dsEmployees.Tables.Count = 0 OrElse dsEmployees.Tables(0).Rows.Count = 0 Then
            Msg = String.Empty
            Msg = Language.GetSingleTonInstance.GetDisplayText("000241")
            MsgBox(Msg, MsgBoxStyle.Information)
            Exit Sub
        End If

        dsEmployees.Tables(0).TableName = "TrainingStatus"
        ' Column order comes from ReturnColumnOrder over the grid and the visible fields, so the
        ' file follows the layout the user arranged.
        GetViewDataBase.Reports.ExportList("TrainingStatus", dsEmployees, ReturnColumnOrder(gridViewStatus, GetViewDataBase.GetVisibleViewFields(), ViewDataBase.ViewTypes.TrainingStatus), CreateListFromDictionary(Me.GetViewDataBase.GetAllFields()), saveFileDialog.FileName)
        Finally
            frmMain.Enabled = True
            frmMain.StatusLabel.Text = Language.GetSingleTonInstance.GetDisplayText("000484") '"Done..."
            frmMain.Cursor = Cursors.Default
        End Try
    End Sub

    Friend Overrides Sub PrintTrainingExpiration(ByVal system As Integer)
        ' Opens a modal reporting dialog for the training status category, passing this view in;
        ' the system argument is not read here.
        Dim objRepListOfRecord As ReportingInterface = New ReportingInterface(Utilities.ReportType.All, Utilities.CatagoryType.TrainingStatus, Utilities.ReportFilename.ListOfDetailedReport, Me, Windows.Forms.FormStartPosition.CenterParent)
        objRepListOfRecord.ShowDialog()
    End Sub

    ''' <summary>
    ''' TrainingName is always the first sort key; for example, a grid sorted on a column named
    ''' Status yields "TrainingName, Status", and an unsorted grid yields "TrainingName".
    ''' </summary>
    Friend Overrides Function GetSortColumn() As String
        If Not IsNothing(Me.gridViewStatus.SortedColumn) Then
            Return "TrainingName, " + Me.gridViewStatus.SortedColumn.Name
        Else
            Return "TrainingName"
        End If
    End Function
#End Region

    ''' <summary>
    ''' Scrollbars are turned off while the base class reloads the grid and set back to both
    ''' afterwards.
    ''' </summary>
    Protected Friend Overrides Sub RefreshData()

        Me.gridViewStatus.ScrollBars = ScrollBars.None
        'do not set the datasource to this grid - the base class RefreshData does the work
        MyBase.RefreshData()
        If Me.gridViewStatus.Columns.Count > 0 Then

        End If
        Me.gridViewStatus.ScrollBars = ScrollBars.Both
    End Sub

    Private Sub gridViewStatus_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewStatus.ColumnWidthChanged
        ' Widths are stored under this view's ViewIndex, keyed by column name.
        StoreNewColumnWidth(Me.ViewIndex, e.Column.Name, e.Column.Width)
    End Sub

    Private Sub gridViewStatus_ColumnDisplayIndexChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewStatus.ColumnDisplayIndexChanged
        ' Order changes are saved only while the global reorder flag is on; otherwise display
        ' index changes are not persisted.
        If MyGlobals.ColReorderEnabled Then
            StoreNewColumnOrder(ViewDataBase.ViewTypes.TrainingStatus, e.Column.Name, e.Column.DisplayIndex)
        End If
    End Sub

    Private Sub gridViewStatus_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewStatus.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
            ' Only a right click on a column header shows the menu; the Tag stores the column name
            ' for tsmiHideCol_Click to read.
            If ht.Type = DataGridViewHitTestType.ColumnHeader Then
                Me.ContextMenuStrip1.Visible = True
                ' The inner Format puts leading spaces before the localized text, and the outer
                ' Format then fills any {0} in that text with the column's header text.
                Me.tsmiHideCol.Text = String.Format(String.Format("      {0}", Language.GetSingleTonInstance.GetDisplayText("000522")), Me.gridViewStatus.Columns(ht.ColumnIndex).HeaderText)
                Me.tsmiHideCol.Tag = Me.gridViewStatus.Columns(ht.ColumnIndex).Name
                Me.gridViewStatus.ContextMenuStrip = Me.ContextMenuStrip1
                Me.gridViewStatus.ContextMenuStrip.Show(Me.gridViewStatus, New Point(e.X, e.Y))
            Else
                ' A right click anywhere other than a header hides the menu.
                Me.ContextMenuStrip1.Visible = False
            End If
        End If
    End Sub

    Private Sub tsmiHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideCol.Click
        Dim NoOfVisibileColumns As Integer = 0
        ' Counts columns that are visible right now so the last visible one can never be hidden.
        For i As Integer = 0 To Me.gridViewStatus.Columns.Count - 1
            If Me.gridViewStatus.Columns(i).Visible Then
                NoOfVisibileColumns += 1
            End If
        Next

        ' With two visible columns, hiding one leaves one; with just one visible, the message is
        ' shown instead.
        If NoOfVisibileColumns > 1 Then
            ' The column name comes from the menu item's Tag set on right click, and RefreshData
            ' then reloads the grid with that column hidden.
            ShowHideColumn(ViewDataBase.ViewTypes.TrainingStatus, CStr(CType(sender, ToolStripMenuItem).Tag), True)
            'Set the Columns' visibility to false
            RefreshData()
        Else

            Dim msg As String = String.Empty
            msg = Language.GetSingleTonInstance.GetDisplayText("000243")
            MsgBox(msg, MsgBoxStyle.Information) 'At least 1 column must be visible
        End If
    End Sub

End Class
