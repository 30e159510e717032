''' <summary>
''' Training list view; the designer sets TrainingID as the key field and TrainingName as the
''' display field.
''' </summary>
Public Class TrainingView

#Region "Constructor"
    ''' <summary>
    ''' Initialize the form
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Implemented from the base class to provide a collection of all the InfoPanels on the view
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function InfoPanels() As InfoPanelBase()
        ' panels(3) has an upper bound of 3, so this holds four panels, indexed 0 to 3.
        Dim panels(3) As InfoPanelBase
        panels(0) = TrainingDetailsInfoPanel1
        panels(1) = TrainingEmployeesInfoPanel1
        panels(2) = TrainingRolesInfoPanel1
        panels(3) = AttachmentsInfoPanel1
        Return panels
    End Function

    ''' <summary>
    ''' Shows the InfoPanel that belongs to the clicked navigation button
    ''' </summary>
    Private Sub navBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtnDetails.Click, navBtnEmployees.Click, navBtnRoles.Click, navBtnAttachments.Click
        ' Only the four navigation buttons are wired here, so the cast to ToolStripButton holds
        ' for every sender.
        ShowPanel(CType(sender, ToolStripButton))
    End Sub

    ''' <summary>
    ''' Load language specific strings from language XML file.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadLanguage()

        'Update UI text
        btnNew.Text = Language.GetSingleTonInstance().GetDisplayText("000042")
        btnDelete.Text = Language.GetSingleTonInstance().GetDisplayText("000043")
        PrintToolStripButton.Text = Language.GetSingleTonInstance().GetDisplayText("000004")
        btnExportList.Text = Language.GetSingleTonInstance().GetDisplayText("000005")
        btnExportList.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000374")
        btnResetColOrder.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000006")
        btnResetColWidth.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000007")
        btnRefresh.ToolTipText = Language.GetSingleTonInstance().GetDisplayText("000008")

        navBtnDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000009")
        navBtnEmployees.Text = Language.GetSingleTonInstance().GetDisplayText("000001")
        navBtnRoles.Text = Language.GetSingleTonInstance().GetDisplayText("000011")
        navBtnAttachments.Text = Language.GetSingleTonInstance().GetDisplayText("000013")
        btnPreviewList.Text = Language.GetSingleTonInstance().GetDisplayText("000014")
        btnPrintTrainingDetailsAll.Text = Language.GetSingleTonInstance().GetDisplayText("000015")
        btnPrintTrainingDetails.Text = Language.GetSingleTonInstance().GetDisplayText("000016")
    End Sub


    ''' <summary>
    ''' Prints the details of Training- Training Name, Code, start Date and End Date
    ''' 1. All records
    ''' 2. Current Record
    ''' </summary>
    ''' <param name="currentRecordOnly">Indicates whether to print all or selected record only</param>
    ''' <remarks></remarks>
    Friend Overrides Sub PrintDetails(ByVal currentRecordOnly As Boolean)

        Dim report As ReportingInterface
        If currentRecordOnly Then
            report = New ReportingInterface(Utilities.ReportType.CurrentRecord, Utilities.CatagoryType.Training, Utilities.ReportFilename.TrainingDetails, Me)
        Else
            report = New ReportingInterface(Utilities.ReportType.All, Utilities.CatagoryType.Training, Utilities.ReportFilename.TrainingDetails, Me)
        End If
        report.ShowDialog()
        report.Dispose()
    End Sub

    ''' <summary>
    ''' Export all the information in the current list view to Excel worksheet
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub ExportList()
        Dim sfilePath As String = String.Empty
        saveFileDialog.FileName = "TrainingList.xls"
        If saveFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        ' The main window stays disabled until the export ends. The Finally below re-enables it
        ' and resets the cursor and status text on every exit path.
        frmMain.Enabled = False '[Enable/Disable before starting long operation]
        Try
        Dim errormsg As String = String.Empty
        errormsg = Language.GetSingleTonInstance().GetDisplayText("000250")
        frmMain.StatusLabel.Text = errormsg
        ' Lets the status label repaint before the export blocks the UI thread.
        Application.DoEvents() 'Execute pending events

        frmMain.Cursor = Cursors.WaitCursor
        Dim recordSet As DataSet = Nothing
        ' Uses the grid's current sort column and order, so the export rows follow the on-screen
        ' order. An unsorted grid passes an empty column name.
        recordSet = Me.GetViewDataSource(Me.GetSortColumn(), gridViewTraining.SortOrder)
        'Exit if no data
        If IsNothing(recordSet) OrElse recordSet.Tables.Count = 0 OrElse recordSet.Tables(0).Rows.Count = 0 Then
            errormsg = String.Empty
            errormsg = Language.GetSingleTonInstance.GetDisplayText("000241")
            MsgBox(errormsg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The table is renamed to match the "Training" name passed to ExportList.
        recordSet.Tables(0).TableName = "Training"
        ' Columns follow the grid's display order, limited to visible fields. The full field
        ' dictionary is also passed as a list.
        Me.GetViewDataBase.Reports.ExportList("Training", recordSet, Me.ReturnColumnOrder(Me.gridViewTraining, Me.GetViewDataBase.GetVisibleViewFields), Me.CreateListFromDictionary(Me.GetViewDataBase.GetAllFields), saveFileDialog.FileName)
        Finally
            frmMain.Enabled = True '[Enable/Disable before starting long operation]
            frmMain.StatusLabel.Text = Language.GetSingleTonInstance().GetDisplayText("000484")
            frmMain.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Looks at the report path of the subreport, gets the employees or roles of the training
    ''' and binds the resulting table to the subreport.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SubReportCallback(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        Try
            Dim paramInfo As Microsoft.Reporting.WinForms.ReportParameterInfo = e.Parameters("TrainingID")
            Dim trainingId As Integer
            ' If the parameter is missing or not Integer-typed, trainingId stays 0 and the lookups
            ' below run for ID 0.
            If (Not IsNothing(paramInfo) AndAlso paramInfo.DataType = Microsoft.Reporting.WinForms.ParameterDataType.Integer) Then
                trainingId = Integer.Parse(paramInfo.Values(0))
            End If
            Dim table As DataTable = Nothing
            ' The report path must match exactly. Any other subreport gets no data source.
            Select Case (e.ReportPath)
                Case "TrainingEmployees"
                    table = DirectCast(Me.GetViewDataBase, Training).GetEmployees(trainingId).Tables(0)
                Case "TrainingRoles"
                    table = DirectCast(Me.GetViewDataBase, Training).GetRoles(trainingId).Tables(0)
            End Select

            If (Not IsNothing(table)) Then
                ' Binds to the first data source name the subreport declares.
                e.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(e.DataSourceNames(0), table))
            End If
        Catch ex As Exception
            'Error in binding to report
        End Try
    End Sub

    ''' <summary>
    ''' Checks the sort column and returns the column name on which the data need to be sorted
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Overrides Function GetSortColumn() As String
        If Not IsNothing(gridViewTraining.SortedColumn) Then
            ' Returns the column Name, not its header text.
            Return gridViewTraining.SortedColumn.Name
        End If
        Return String.Empty

    End Function

    ''' <summary>
    ''' Saves the pending changes and refresh the view with data from database
    ''' </summary>
    ''' <remarks></remarks>
    Protected Friend Overrides Sub RefreshData()
        ' Pending edits are saved first because the base refresh reloads from the database.
        Me.SavePendingChanges()
        MyBase.RefreshData()
    End Sub

    Private Sub gridViewTraining_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewTraining.ColumnWidthChanged
        ' Every width change is stored for this view, including changes made by code.
        StoreNewColumnWidth(Me.ViewIndex, e.Column.Name, e.Column.Width)
    End Sub

    Private Sub gridViewTraining_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gridViewTraining.ColumnDisplayIndexChanged
        'When Call to fill grid gets executed a notification is sent to the List box which displays its items based on the order
        'in which the items have been added. Hence the display indexes of the list are being changed. There is a 
        'Possibility of re-interpreting this as a column moved event and if the preference is required to be saved,
        'it will save incorrect order. Hence if column reordering is not enabled then do not save the preferences as 
        'it is a programmatic change and not a user initiated action.
        If MyGlobals.ColReorderEnabled = True Then
            StoreNewColumnOrder(ViewDataBase.ViewTypes.Training, e.Column.Name, e.Column.DisplayIndex)
        End If
    End Sub

    Private Sub gridViewTraining_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewTraining.MouseUp
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' The menu only appears for a right-click on a column header. Other right-clicks hide it.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim hti As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.ColumnHeader Then
                Me.ContextMenuStrip1.Visible = True
                ' The inner Format adds six leading spaces to the localized text. The outer Format
                ' then uses that text as a pattern, with {0} replaced by the column's header text.
                Me.tsmiHideCol.Text = String.Format(String.Format("      {0}", Language.GetSingleTonInstance().GetDisplayText("000522")), gridViewTraining.Columns(hti.ColumnIndex).HeaderText)
                ' Holds the column Name for tsmiHideCol_Click to read back.
                Me.tsmiHideCol.Tag = gridViewTraining.Columns(hti.ColumnIndex).Name
                Me.gridViewTraining.ContextMenuStrip = Me.ContextMenuStrip1
                gridViewTraining.ContextMenuStrip.Show(gridViewTraining, New Point(e.X, e.Y))
            Else
                Me.ContextMenuStrip1.Visible = False
            End If
        End If

    End Sub

    Private Sub tsmiHideCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideCol.Click
        ' Manage Column Visible attribute here
        Dim TotCnts As Integer = 0
        ' Counts visible columns, so the last visible column can never be hidden. For example,
        ' with one visible column TotCnts is 1 and the message is shown.
        For i As Integer = 0 To gridViewTraining.Columns.Count - 1
            If gridViewTraining.Columns(i).Visible = True Then
                TotCnts += 1
            End If
        Next
        If TotCnts > 1 Then

            ' Store in the Settings File
            Me.ShowHideColumn(ViewDataBase.ViewTypes.Training, CStr(CType(sender, ToolStripMenuItem).Tag), True)

            ' Refresh the view
            Me.RefreshData()
        Else
            Dim errormsg As String = String.Empty
            errormsg = Language.GetSingleTonInstance.GetDisplayText("000251")
            MsgBox(errormsg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If

    End Sub

#End Region

End Class
