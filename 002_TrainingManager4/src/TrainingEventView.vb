''' <summary>
''' A Windows Forms view for training events that builds on an inherited base view and hands it
''' three info panels to switch among. One handler routes the three navigation buttons to ShowPanel,
''' and LoadLanguage fills captions and tooltips from the language singleton. Printing, exporting
''' and refreshing go through the base view's data access, using the grid's current sort for
''' exports. Changes to grid column width, order and visibility are stored through base methods, and
''' hiding a column is followed by a data refresh. The subreport handler supplies employee rows for
''' a training event report.
''' </summary>
Public Class TrainingEventView

    Protected Overrides Function InfoPanels() As InfoPanelBase()
        Return New InfoPanelBase() {TrainingEventDetailsInfoPanel1, TrainingEventEmployeeInfoPanel1, AttachmentsInfoPanel1}
    End Function

    Private Sub navBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtnDetails.Click, navBtnAttachments.Click, navBtnEmployees.Click
        ' One handler serves all three navigation buttons, and the sender is cast to
        ' ToolStripButton, so it must only be raised by toolstrip buttons.
        ShowPanel(CType(sender, ToolStripButton))
    End Sub

    Friend Overrides Sub LoadLanguage()
        ' Each text is read by key from the language singleton on every call, so calling this
        ' again re-reads every caption and tooltip.
        btnNew.Text = Language.GetSingleTonInstance().GetDisplayText("000056")
        btnDelete.Text = Language.GetSingleTonInstance().GetDisplayText("000057")
        PrintToolStripButton.Text = Language.GetSingleTonInstance().GetDisplayText("000004")
        btnExportList.Text = Language.GetSingleTonInstance().GetDisplayText("000005")
        btnExportList.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000374")
        btnResetColOrder.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000006")
        btnResetColWidth.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000007")
        btnRefresh.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000008")
        navBtnDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000009")
        navBtnEmployees.Text = Language.GetSingleTonInstance().GetDisplayText("000001")
        navBtnAttachments.Text = Language.GetSingleTonInstance().GetDisplayText("000013")
        btnPreviewList.Text = Language.GetSingleTonInstance().GetDisplayText("000014")
        btnPrintTrainingEventDetailsAll.Text = Language.GetSingleTonInstance().GetDisplayText("000015")
        btnPrintTrainingEventDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000016")

    End Sub

    Friend Overrides Sub PrintDetails(ByVal currentRecordOnly As Boolean)
        Dim reporter As ReportingInterface

        ' The two branches differ only in ReportType; both pass this view as ViewBase.
        If currentRecordOnly Then
            reporter = New ReportingInterface( _
            Utilities.ReportType.CurrentRecord, _
            Utilities.CatagoryType.TrainingEvent, _
            Utilities.ReportFilename.TrainingEventDetails, CType(Me, ViewBase))
        Else
            reporter = New ReportingInterface( _
            Utilities.ReportType.All, _
            Utilities.CatagoryType.TrainingEvent, _
            Utilities.ReportFilename.TrainingEventDetails, CType(Me, ViewBase))
        End If
        reporter.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        reporter.Dispose()

    End Sub

    Friend Overrides Sub ExportList()
        Dim dsDataSource As DataSet
        Dim statusMessage As String
        Dim filterString As String = String.Empty

        saveFileDialog.FileName = "TrainingEventList.xls"
        ' A cancelled save dialog returns before the main form is disabled, so there is nothing to
        ' undo.
        If saveFileDialog.ShowDialog <> DialogResult.OK Then
            Return
        End If

        frmMain.Enabled = False
        Try
        statusMessage = String.Empty
        statusMessage = Language.GetSingleTonInstance().GetDisplayText("000250")
        frmMain.StatusLabel.Text = statusMessage
        ' DoEvents lets the status label repaint before the data fetch that follows.
        Application.DoEvents()
        frmMain.Cursor = Cursors.WaitCursor
        dsDataSource = Nothing
        ' The export uses the grid's current sort column and order; with no sorted column,
        ' GetSortColumn passes an empty string.
        dsDataSource = GetViewDataSource(GetSortColumn(), gridViewTrainingEvent.SortOrder)
        ' When there is no data, the early return still runs the Finally below, which undoes
        ' every UI change made above.
        If IsNothing(dsDataSource) OrElse dsDataSource.Tables.Count = 0 OrElse dsDataSource.Tables(0).Rows.Count = 0 Then
            statusMessage = String.Empty
            statusMessage = Language.GetSingleTonInstance().GetDisplayText("000241")
            MsgBox(statusMessage, MsgBoxStyle.Information)
            Return

        End If

        ' The table is renamed to match the name passed as the first argument of ExportList.
        dsDataSource.Tables(0).TableName = "TrainingEvent"
        ' The column order follows the grid's visible fields, and the full field list is passed
        ' alongside it.
        Me.GetViewDataBase.Reports.ExportList("TrainingEvent", dsDataSource, ReturnColumnOrder(gridViewTrainingEvent, GetViewDataBase.GetVisibleViewFields), CreateListFromDictionary(Me.GetViewDataBase.GetAllFields()), saveFileDialog.FileName)
        Finally
            frmMain.Enabled = True

            ' This status text is set in every case: on success, on the no-data return and on an
            ' exception.
            frmMain.StatusLabel.Text = Language.GetSingleTonInstance().GetDisplayText("000484")
            frmMain.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub SubReportCallback(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        Try
            Dim eventIDparam As Microsoft.Reporting.WinForms.ReportParameterInfo
            Dim currentEventID As Integer
            Dim subreportSource As DataTable


            ' The ID is only parsed when the parameter is typed Float. Otherwise currentEventID
            ' keeps its default of 0.
            eventIDparam = e.Parameters.Item("TrainingEventID")
            If Not IsNothing(eventIDparam) AndAlso eventIDparam.DataType = Microsoft.Reporting.WinForms.ParameterDataType.Float Then
                currentEventID = Integer.Parse(eventIDparam.Values(0))
            End If
            subreportSource = Nothing
            ' Only the "TrainingEventEmployees" subreport gets data. For any other path, no data
            ' source is added.
            Select Case e.ReportPath
                Case "TrainingEventEmployees"
                    subreportSource = CType(Me.GetViewDataBase, TrainingEvent).GetEmployees(currentEventID).Tables(0)
            End Select

            If Not IsNothing(subreportSource) Then
                ' The table is bound under the first data source name that the subreport declares.
                e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(e.DataSourceNames(0), subreportSource))
            End If

        Catch ex As Exception
            ' Any exception is written to trace and not rethrown, so the subreport may be left
            ' without data.
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Sub
    Friend Overrides Function GetSortColumn() As String
        ' Returns the column's Name, not its header text, or an empty string when the grid is
        ' unsorted.
        If Not IsNothing(Me.gridViewTrainingEvent.SortedColumn) Then
            Return Me.gridViewTrainingEvent.SortedColumn.Name
        Else
            Return String.Empty
        End If

    End Function

    Protected Friend Overrides Sub RefreshData()
        ' Pending changes are saved before the base reload, so the reload does not drop unsaved
        ' edits.
        Me.SavePendingChanges()
        MyBase.RefreshData()
   
    End Sub

    Private Sub gridViewTrainingEvent_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewTrainingEvent.ColumnWidthChanged
        ' Widths are stored under ViewIndex, while column order below uses the fixed TrainingEvent
        ' view type.
        Me.StoreNewColumnWidth(Me.ViewIndex, e.Column.Name, e.Column.Width)
    End Sub

    Private Sub gridViewTrainingEvent_ColumnDisplayIndexChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewTrainingEvent.ColumnDisplayIndexChanged
        ' Display-index changes are only stored while ColReorderEnabled is set.
        If ColReorderEnabled Then
            Me.StoreNewColumnOrder(ViewDataBase.ViewTypes.TrainingEvent, e.Column.Name, e.Column.DisplayIndex)
        End If

    End Sub

    Private Sub gridViewTrainingEvent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewTrainingEvent.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
            ' Only a right-click on a column header shows the menu. The column's Name goes into
            ' Tag for tsmiHideCol_Click.
            If hti.Type = DataGridViewHitTestType.ColumnHeader Then
                Me.ContextMenuStrip1.Visible = True
                ' The inner Format pads the localized text with six spaces. The outer Format fills
                ' its {0} with the header text; for example, "Hide {0}" with header "Date" gives "
                ' Hide Date".
                Me.tsmiHideCol.Text = String.Format(String.Format("      {0}", Language.GetSingleTonInstance().GetDisplayText("000522")), gridViewTrainingEvent.Columns(hti.ColumnIndex).HeaderText)
                Me.tsmiHideCol.Tag = gridViewTrainingEvent.Columns(hti.ColumnIndex).Name
                Me.gridViewTrainingEvent.ContextMenuStrip = Me.ContextMenuStrip1
                Me.gridViewTrainingEvent.ContextMenuStrip.Show(Me.gridViewTrainingEvent, New Point(e.X, e.Y))
            Else
                Me.ContextMenuStrip1.Visible = False
            End If

        End If
    End Sub

    Private Sub tsmiHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideCol.Click
        Dim visibleCount As Integer = 0
        ' Counts the visible columns, so the grid is never left with none.
        For i As Integer = 0 To gridViewTrainingEvent.Columns.Count - 1
            If gridViewTrainingEvent.Columns(i).Visible Then
                visibleCount += 1
            End If
        Next

        ' With 3 visible columns the clicked one is hidden and the data refreshed. With only 1
        ' visible, a message is shown instead.
        If visibleCount > 1 Then
            ShowHideColumn(ViewDataBase.ViewTypes.TrainingEvent, CType(sender, ToolStripMenuItem).Tag, True)
            ' RefreshData saves pending changes before the base reload.
            Me.RefreshData()
        Else
            Dim msg As String = String.Empty
            msg = Language.GetSingleTonInstance().GetDisplayText("000243")
            MsgBox(msg, MsgBoxStyle.Information)
        End If
    End Sub
End Class
