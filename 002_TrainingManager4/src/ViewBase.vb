' Provides the shared behaviour of a list view: a grid bound to a binding source, a set of info
' panels chosen from a selector toolstrip, and view options that supply query parameters.
' SetViewDB attaches the ViewDataBase and loads the detail layout. RefreshData then pulls a
' DataSet through GetViewDataSource, binds it, applies field labels and visibility, strips key
' columns and replays the stored column configuration before reloading the current panel. Every
' position change on the binding source first asks the details panel to save pending edits, and
' moves back to the last good row when that fails. Subclasses must override InfoPanels, and
' Initialize has to run so that a panel is shown and the grid's DataError handler is attached.
Option Explicit On
Imports System.ComponentModel


Public Class ViewBase
#Region "Private Variables"
    ''' <summary>
    ''' These shared flags are shared by every view instance; TextBox_TextChanged writes
    ''' isEmailValidation and skips its check while isNewColAddOrDelete is True.
    ''' </summary>
    Public Shared isEmailValidation As Boolean = False
    Public Shared isEmployeeNameExist As Boolean = False
    Public Shared isNewColAddOrDelete As Boolean = False
    Private _infoPanelIndex As Integer
    ''' <summary>
    ''' Built once by InfoPanelList and reused afterwards, so the panels keep the key and display
    ''' field names that were set when it was first built.
    ''' </summary>
    Private _infoPanels As List(Of InfoPanelBase)
    Private _parentKeyFieldName As String
    Private _parentDisplayFieldName As String
    Private _viewType As ViewDataBase.ViewTypes
    ''' <summary>
    ''' WithEvents makes the AddingNew, ListChanged and PositionChanged handlers follow whichever
    ''' instance is assigned here, including the new one created by ResetBindingSource.
    ''' </summary>
    Private WithEvents _parentBindingSource As hgExBindingSource
    ''' <summary>
    ''' Filled lazily by ViewGridView on first access.
    ''' </summary>
    Private _gridView As DataGridView
    ''' <summary>
    ''' Set by ShowPanel; LoadCurrentInfoPanel does nothing while it is Nothing.
    ''' </summary>
    Private _currentInfoPanel As InfoPanelBase = Nothing
    ''' <summary>
    ''' WithEvents lets the ViewOptionsChanged event save pending edits and refresh the grid.
    ''' </summary>
    Private WithEvents _viewOptions As ViewOptionsBase
    Private _viewDataBase As ViewDataBase

#End Region

#Region "Special BindingSource for creation"
    ''' <summary>
    ''' Disposes the current binding source, creates an empty one with data member "Table", and
    ''' points the grid at it; ColReorderEnabled is cleared while the grid is rebound and restored
    ''' afterwards, the same pattern RefreshData follows.
    ''' </summary>
    Public Sub ResetBindingSource()
        If Not _parentBindingSource Is Nothing Then
            _parentBindingSource.Dispose()
        End If
        _parentBindingSource = New hgExBindingSource(Nothing, "Table")
        If Not GetGridView() Is Nothing Then
            ColReorderEnabled = False
            GetGridView().DataSource = _parentBindingSource
            ColReorderEnabled = True
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the designer's grid is among Controls when
    ''' ResetBindingSource looks for it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ResetBindingSource()
    End Sub

#End Region

#Region "Utility routines for form access"
    ''' <summary>
    ''' Returns the default frmMain instance rather than the control's actual parent form.
    ''' </summary>
    Protected Function MyForm() As frmMain
        Return frmMain
    End Function

    Protected Sub SetStatus(ByVal message As String)
        MyForm.SetStatus(message)
    End Sub
#End Region

#Region "Initialization"

    ''' <summary>
    ''' Passes every item of the strip to frmMain.InitializeMenuItem; a missing strip is skipped
    ''' because the toolstrip lookups return Nothing when the view has none.
    ''' </summary>
    Private Sub InitializeButtons(ByVal ts As ToolStrip)

        If IsNothing(ts) Then Return
        For Each btn As ToolStripItem In ts.Items
            MyForm.InitializeMenuItem(btn)
        Next
    End Sub

    ''' <summary>
    ''' Reloads the shared Language singleton; overrides can add their own text loading.
    ''' </summary>
    Friend Overridable Sub LoadLanguage()

        Dim lng As Language = Language.GetSingleTonInstance
        lng.LoadLanguage()

    End Sub


    ''' <summary>
    ''' The order matters: language first, then InfoPanelList (which calls the InfoPanels override
    ''' and stamps field names), then the toolstrip buttons. After that, clicking selector item 1
    ''' shows the first panel, because item 0 of the selector is not a panel button. Any DataError
    ''' handler, even the empty one below, stops the grid from showing its default error dialog.
    ''' </summary>
    Friend Overridable Sub Initialize()
        LoadLanguage()
        For Each ip As InfoPanelBase In InfoPanelList()
            ip.Dock = DockStyle.Fill
        Next

        InitializeButtons(GetHeaderToolStrip())
        InitializeButtons(GetPlainToolStrip())
        Dim selector As InfoPanelSelector = PanelSelector
        If Not IsNothing(selector) Then
            selector.Items(1).PerformClick()  ' Correct to items(i.e. 4 at index 3 for employee history) if there are multiple tabs
        End If

        Dim dgv As DataGridView = ViewGridView
        If IsNothing(dgv) = False Then

            AddHandler dgv.DataError, AddressOf GridViewErrorHandler
        End If

    End Sub

#End Region


#Region "Grid View Methods"
    ''' <summary>
    ''' Returns the first DataGridView among direct children only, or Nothing; ViewGridView instead
    ''' caches the last one found.
    ''' </summary>
    Public Function GetGridView() As DataGridView
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is DataGridView Then
                Return CType(ctrl, DataGridView)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Intentionally empty: grid data errors are swallowed without a message.
    ''' </summary>
    Private Sub GridViewErrorHandler(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)

    End Sub

#End Region

End Class


Partial Public Class ViewBase

#Region "Info Panel Methods"

    ''' <summary>
    ''' Searches only one level deep: a selector placed directly inside an InfoPanelContainer that
    ''' is itself a direct child of the view.
    ''' </summary>
    Private ReadOnly Property PanelSelector() As InfoPanelSelector
        Get
            For Each ctrl As Control In Me.Controls
                If TypeOf (ctrl) Is InfoPanelContainer Then
                    For Each child As Control In ctrl.Controls
                        If TypeOf (child) Is InfoPanelSelector Then
                            Return CType(child, InfoPanelSelector)
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Refreshes without first calling SavePendingChanges, unlike the handler for the
    ''' ViewOptionsChanged event.
    ''' </summary>
    Public Sub ViewOptionsChanged()
        Me.RefreshData()
    End Sub

    ''' <summary>
    ''' Subclasses must return the panels in selector-button order; ShowPanel calls this again on
    ''' each switch, so it must hand back the same instances that InfoPanelList cached and docked.
    ''' </summary>
    Protected Overridable Function InfoPanels() As InfoPanelBase()
        Throw New Exception("Must override InfoPanelSequence to define order of infopanels")
    End Function

    ''' <summary>
    ''' On first call, stamps each panel with the view's key field, display field and view type, so
    ''' these properties must already be set; later changes to them do not reach the panels.
    ''' </summary>
    Protected Function InfoPanelList() As List(Of InfoPanelBase)
        If IsNothing(_infoPanels) Then
            _infoPanels = New List(Of InfoPanelBase)
            For Each panel As InfoPanelBase In InfoPanels()
                With panel

                    .ParentKeyFieldName = ViewKeyFieldName
                    .ParentDisplayFieldName = ViewDisplayFieldName
                    .Category = ViewIndex
                End With
                _infoPanels.Add(panel)
            Next
        End If
        Return _infoPanels
    End Function

    ''' <summary>
    ''' Returns the first DetailsInfoPanelBase in panel order, or Nothing if the view has none.
    ''' </summary>
    Protected Function GetDetailsInfoPanel() As DetailsInfoPanelBase
        For Each panel As InfoPanelBase In InfoPanelList()
            If TypeOf (panel) Is DetailsInfoPanelBase Then
                Return CType(panel, DetailsInfoPanelBase)
            End If
        Next
        Return Nothing
    End Function


    Public Function GetDetailsInfoPanel1() As DetailsInfoPanelBase
        GetDetailsInfoPanel1 = GetDetailsInfoPanel()
    End Function

    ''' <summary>
    ''' With no details panel there is nothing to save, so True lets callers go on. A False result
    ''' makes ShowPanel, DeleteRecord, position changes and view-option changes stop.
    ''' </summary>
    Friend Function SavePendingChanges() As Boolean

        Dim detail As DetailsInfoPanelBase = GetDetailsInfoPanel()
        If IsNothing(detail) Then
            Return True
        End If
        Return detail.SavePendingChanges()

    End Function

    ''' <summary>
    ''' Panel index n maps to selector item n + 1 because item 0 is not a panel button; for example
    ''' ShowPanel(0) clicks item 1. The view must have a selector.
    ''' </summary>
    Protected Sub ShowPanel(ByVal panelIndex As Integer)
        Dim selector As InfoPanelSelector = PanelSelector
        Dim btn As ToolStripItem = selector.Items(panelIndex + 1)
        ShowPanel(btn)
    End Sub

    ''' <summary>
    ''' Switches panels only after pending edits are saved. It checks only the given button and maps
    ''' that button's position back to a panel before refreshing that panel.
    ''' </summary>
    Protected Sub ShowPanel(ByVal btn As ToolStripItem)
        If Not Me.SavePendingChanges() Then Exit Sub


        Dim ts As ToolStrip = btn.Owner
        Dim tabList As String() = New String() {"EmployeeDetailsInfoPanel", "EmployeeTrainingInfoPanel", "EmployeeRoleInfoPanel", "EmployeeHistoryInfoPanel", "AttachmentsInfoPanel"}
        For Each item As ToolStripItem In ts.Items
            If TypeOf (item) Is ToolStripButton Then
                Dim button As ToolStripButton = CType(item, ToolStripButton)
                button.Checked = (item Is btn)
                'This code was added to disable left side view option button when click on training tab,empoloyee tab,role tab,history tab and attachment tab(START)
                If Me.ViewIndex <> ViewDataBase.ViewTypes.TrainingStatus Then
                    ' For views other than TrainingStatus, each unchecked button disables every
                    ' sibling control whose name matches the view-prefixed panel names; for
                    ' example, ViewIndex Employee matches "EmployeeDetailsInfoPanel1" and
                    ' "EmployeeRoleInfoPanel1".
                    For Each ctrl As Control In ts.Parent.Controls
                        If button.Checked = False Then
                            Select Case ctrl.Name
                                Case (Me.ViewIndex.ToString() & "DetailsInfoPanel1")
                                    ctrl.Enabled = False
                                Case (Me.ViewIndex.ToString() & "TrainingInfoPanel1")
                                    ctrl.Enabled = False
                                Case (Me.ViewIndex.ToString() & "RoleInfoPanel1")
                                    ctrl.Enabled = False
                                Case (Me.ViewIndex.ToString() & "HistoryInfoPanel1")
                                    ctrl.Enabled = False
                                Case ("AttachmentsInfoPanel1")
                                    ctrl.Enabled = False
                            End Select
                        End If

                    Next
                End If
                ' This code was added to disable left side view option button when click on training tab,empoloyee tab,role tab,history tab and attachment tab(END)

            End If

        Next
        ' Subtracting one undoes the selector offset; for example, the button at item index 3
        ' selects InfoPanels()(2).
        Dim index As Integer = ts.Items.IndexOf(btn) - 1
        Dim panel As InfoPanelBase = CType(InfoPanels().GetValue(index), InfoPanelBase)
        panel.BringToFront()
        _currentInfoPanel = panel
        ' The backup reference is set to the same panel that is now current.
        _currentInfoPanel.BackupInfoPanel = panel

        Me.LoadCurrentInfoPanel()
    End Sub

    Friend Sub LoadCurrentInfoPanel()
        If IsNothing(Me.CurrentInfoPanel) Then
            Exit Sub
        End If
        Me.CurrentInfoPanel.RefreshContents()
    End Sub

    ''' <summary>
    ''' Shows the first panel, then calls AddRecord on the details panel; the view must have a
    ''' details panel or the call fails on Nothing.
    ''' </summary>
    Friend Sub AddRecord()
        ShowPanel(0)
        Dim detail As DetailsInfoPanelBase = Me.GetDetailsInfoPanel
        detail.AddRecord()
    End Sub

    ''' <summary>
    ''' Stops if edits cannot be saved or if CurrentRecordID is 0 (no current row or a null key). It
    ''' confirms with text 000239 formatted with a line break and the view name, then deletes the
    ''' row and persists it through ViewDataBase.Update. Any exception is shown in a message box and
    ''' the row stays as the data layer left it.
    ''' </summary>
    Friend Sub DeleteRecord()
        If Not SavePendingChanges() Then Exit Sub
        If Me.CurrentRecordID = 0 Then
            Exit Sub
        End If
        ShowPanel(0)
        Dim lng As Language = Language.GetSingleTonInstance
        Dim sMsg As String = lng.GetDisplayText("000239")
        Dim sSpecificMsg As String = String.Format(sMsg, vbCrLf, GetViewDataBase.ViewName)
        If (MsgBox(sSpecificMsg, vbYesNo Or vbQuestion) = MsgBoxResult.Yes) Then
            Try
                Dim dr As DataRow = CType(_parentBindingSource.Current, DataRowView).Row
                ' A detached row was never part of the table, so there is nothing to delete or
                ' send to the database.
                If Not IsNothing(dr) AndAlso dr.RowState <> DataRowState.Detached Then
                    ' Captured before Delete because removing the row shifts the binding source's
                    ' position.
                    Dim position As Integer = _parentBindingSource.Position
                    dr.Delete()
                    GetViewDataBase.Update(dr.Table)
                    ' The row that takes the deleted one's place is current, or the new last row
                    ' (Mono's grid moves the position one further).
                    _parentBindingSource.Position = position
                End If
            Catch ex As System.Exception
                MsgBox(ex.Message)

            End Try
        End If
    End Sub


#End Region

#Region "Toolstrip utility methods"
    ''' <summary>
    ''' Returns the first direct child of this type, or Nothing.
    ''' </summary>
    Private Function GetHeaderToolStrip() As HeaderToolStrip
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is HeaderToolStrip Then
                Return CType(ctrl, HeaderToolStrip)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the first direct child of this type, or Nothing.
    ''' </summary>
    Private Function GetPlainToolStrip() As PlainToolStrip
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is PlainToolStrip Then
                Return CType(ctrl, PlainToolStrip)
            End If
        Next
        Return Nothing
    End Function
#End Region

#Region "Build ViewSource"
    ''' <summary>
    ''' Uses no sort column and SortOrder.None.
    ''' </summary>
    Friend Overridable Function GetViewDataSource() As DataSet
        Return GetViewDataSource(String.Empty, SortOrder.None)
    End Function
    ''' <summary>
    ''' Builds the query parameter list from the view options. When GetGuidParameter is 0, only
    ''' GetParameter is passed; otherwise the GUID parameter goes first. For example, a GUID
    ''' parameter of 5 and parameter "A" give {"5", "A"}.
    ''' </summary>
    Friend Overridable Function GetViewDataSource(ByVal sort As String, ByVal sortorder As System.Windows.Forms.SortOrder) As DataSet

        Dim vdb As ViewDataBase = GetViewDataBase()

        Dim pList As New List(Of String)

        If (ViewOptions.GetGuidParameter = 0) Then
            pList.Add(ViewOptions.GetParameter)
            Return vdb.GetQueriedData(ViewOptions.GetQueryID, ViewOptions.GetCustomQueryID, pList, sort, sortorder)
        Else
            pList.Add(ViewOptions.GetGuidParameter.ToString)
            pList.Add(ViewOptions.GetParameter)
            Return vdb.GetQueriedData(ViewOptions.GetQueryID, ViewOptions.GetCustomQueryID, pList, sort, sortorder)
        End If

    End Function
#End Region

#Region "Database Methods"
    Friend Function GetViewDataBase() As ViewDataBase
        Return _viewDataBase
    End Function

    ''' <summary>
    ''' Stores the data layer. When it is not Nothing, it loads the details panel's custom layout,
    ''' and for TrainingStatus it also replaces the binding source with a fresh empty one.
    ''' </summary>
    Friend Sub SetViewDB(ByVal viewDataBase As ViewDataBase)
        _viewDataBase = viewDataBase
        If Not IsNothing(viewDataBase) Then
            Me.LoadCustomLayout()
        End If
        If Not IsNothing(viewDataBase) AndAlso (viewDataBase.ViewType = ViewDataBase.ViewTypes.TrainingStatus) Then
            ResetBindingSource()
        End If


    End Sub

    ''' <summary>
    ''' Re-enables navigation and saves edits, then gives every column the grid width divided by the
    ''' visible column count. For example, a 600-pixel grid with 4 visible columns gives 150, while
    ''' 10 visible give 60, which ResetAllColumnWidth raises to 75. With no visible columns the
    ''' division gives infinity and CInt throws an OverflowException.
    ''' </summary>
    Protected Friend Sub ResetColWidths()
        Me.EnableDisableControlsAsPerValidation(True)
        Me.SavePendingChanges()

        Dim VisCnt As Integer = 0
        For cnt As Integer = 0 To ViewGridView.Columns.Count - 1
            If (ViewGridView.Columns(cnt).Visible) Then VisCnt += 1
        Next

        Dim colMax As Integer = CInt(ViewGridView.Width / VisCnt)

        ResetAllColumnWidth(Me.GetViewDataBase.ViewType, colMax)
        Me.RefreshData()
    End Sub

    ''' <summary>
    ''' Saves edits, resets the stored column order for this view type, then reloads so the grid
    ''' picks it up.
    ''' </summary>
    Protected Friend Sub ResetColOrder()
        Me.SavePendingChanges()

        ResetAllColumnOrder(Me.GetViewDataBase.ViewType)
        Me.RefreshData()
    End Sub

    ''' <summary>
    ''' WithEvents lets the ColumnChanging debug handler follow whichever table RefreshData loaded
    ''' last.
    ''' </summary>
    Private WithEvents dt As DataTable

    ''' <summary>
    ''' Reloads the grid from the query and rebinds it, keeping the selected record where possible.
    ''' It then applies field metadata, removes key columns and replays the stored column layout
    ''' before refreshing the current panel.
    ''' </summary>
    Protected Friend Overridable Sub RefreshData()

        ColReorderEnabled = False

        Me.ViewGridView.AutoGenerateColumns = True

        Dim dsCols As DataSet
        Dim ds As DataSet = Nothing
        ' On a load failure, text 000240 shows the exception message and ds stays Nothing. Binding
        ' is then skipped, but the column cleanup below still runs on the existing columns.
        Try
            ds = GetViewDataSource()
            dt = ds.Tables(0)
        Catch ex As System.Exception
            SetStatus(Nothing)
            Dim sMsg As String = String.Empty

            Dim lng As Language = Language.GetSingleTonInstance
            sMsg = lng.GetDisplayText("000240")

            MsgBox(String.Format(sMsg, vbCrLf, ex.Message))
        End Try

        If Not IsNothing(ds) Then
            Try

                'used to set the text of the heading bar with the view's name.
                Dim hts As HeaderToolStrip = GetHeaderToolStrip()
                If Not IsNothing(hts) Then
                    hts.HeadingText = ViewOptions.ViewTitle
                End If
                ' Read before the data source changes, because rebinding moves Current;
                ' TrainingStatus keeps 0 and skips reselection.
                Dim selectedID As Integer = 0
                If Not Me.ViewIndex = ViewDataBase.ViewTypes.TrainingStatus Then
                    selectedID = Me.CurrentRecordID
                End If

                ViewBindingSource.DataSource = ds
                If Me.ViewIndex <> ViewDataBase.ViewTypes.TrainingStatus Then
                    ' Counts rows until the key matches the saved ID; rows with a null key are
                    ' still counted. If nothing matches, i ends equal to the row count; for
                    ' example, 8 rows with no match give Position 8.
                    Dim i As Integer = 0
                    For Each dr As DataRow In ds.Tables(0).Rows
                        If Not dr Is Nothing And dr.IsNull(ViewKeyFieldName) = False Then
                            If CInt(dr(ViewKeyFieldName)) = selectedID Then
                                Exit For
                            End If
                        End If
                        i += 1
                    Next
                    ViewBindingSource.Position = i
                End If
                If ds.Tables.Count > 0 Then
                    ViewBindingSource.DataMember = ds.Tables(0).TableName
                End If
                ' Binding the grid anew makes it build columns for the list (Mono builds them only then).
                ViewGridView.DataSource = Nothing
                ViewGridView.DataSource = ViewBindingSource


                ' A grid column name may carry a prefix; the text after the first "." is the field
                ' key. For example, "E.LastName" looks up "LastName", and a name without a dot is
                ' used whole because IndexOf returns -1.
                Dim fields As Dictionary(Of String, FieldInfo) = GetViewDataBase.GetAllFields

                With ViewGridView
                    For Each col As DataGridViewColumn In .Columns
                        If fields.ContainsKey(col.Name.Substring(col.Name.IndexOf(".") + 1)) Then


                            Dim fi As FieldInfo = fields(col.Name.Substring(col.Name.IndexOf(".") + 1))

                            Dim isVisible As Boolean = True
                            ' InActive is always hidden in the TrainingStatus view, whatever its
                            ' field setting.
                            If col.Name.Equals("InActive") And ViewIndex = ViewDataBase.ViewTypes.TrainingStatus Then
                                isVisible = False
                            Else
                                isVisible = fi.Visible
                            End If

                            col.Visible = isVisible
                            col.HeaderText = fi.FieldLabel
                        End If
                    Next

                End With
            Catch ex As System.Exception
                MsgBox(ex.Message)

            End Try
        End If

        Dim dgv As DataGridView = ViewGridView
        ' Walks backwards so RemoveAt never shifts a column that has not been visited yet; names
        ' are compared in lower case.
        For collen As Integer = dgv.Columns.Count - 1 To 0 Step -1
            Dim clin As DataGridViewColumn = dgv.Columns(collen)
            If clin.Name.ToLower() = "employeeid" Then
                dgv.Columns.RemoveAt(collen)
            ElseIf clin.Name.ToLower() = "trainingid" Then
                dgv.Columns.RemoveAt(collen)
            ElseIf clin.Name.ToLower() = "roleid" Then
                dgv.Columns.RemoveAt(collen)
            ElseIf clin.Name.ToLower() = "trainingeventid" Then
                dgv.Columns.RemoveAt(collen)
            ElseIf clin.Name.ToLower() = "deleted" Then
                dgv.Columns.RemoveAt(collen)
            End If
        Next

        If dgv.Columns.Count > 0 Then
            ' Applies the stored display index, width and visibility per config row. Each
            ' ColumnName must exist in the grid, because Columns(name) returns Nothing otherwise
            ' and this block has no Try.
            dsCols = GetViewDataBase.GetColumnConfig(CInt(ViewIndex))
            For Each dr As DataRow In dsCols.Tables(0).Rows
                Dim col As DataGridViewColumn = ViewGridView.Columns(CStr(dr("ColumnName")))
                ' Mono sorts a column set to a taken index by grid order, so there each column is sent
                ' to the end in turn (the rows come in display order).
                col.DisplayIndex = If(IsNothing(Type.GetType("Mono.Runtime")), CInt(dr("DisplayIndex")), dgv.Columns.Count + CInt(dr("DisplayIndex")))
                col.Width = CInt(dr("Width"))
                col.Visible = CBool(dr("Visible"))

                ' Makes InActive sortable in the Employee view.
                If col.Name.Equals("InActive") And ViewIndex = ViewDataBase.ViewTypes.Employee Then
                    col.SortMode = DataGridViewColumnSortMode.Automatic

                End If
                col = Nothing
            Next

        End If
        ColReorderEnabled = True
        ' Runs after the grid is rebuilt so the panel reads the reselected current row.
        Me.LoadCurrentInfoPanel()

    End Sub

    ''' <summary>
    ''' Autosizes columns to their content, then clamps visible widths to 50–250 and zeroes hidden
    ''' ones. For example, 30, 120 and 400 become 50, 120 and 250, a total of 420. When the total is
    ''' narrower than the parent, a Fill pass stretches the columns, and switching back to None
    ''' keeps those widths while allowing manual resizing.
    ''' </summary>
    Protected Sub ResetGridLayout()
        Me.ViewGridView.ScrollBars = ScrollBars.None
        Me.ViewGridView.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Dim totalWidth As Integer = 0
        For i As Integer = 0 To Me.ViewGridView.Columns.Count - 1
            If Me.ViewGridView.Columns(i).Visible Then
                If Me.ViewGridView.Columns(i).Width > 250 Then
                    Me.ViewGridView.Columns(i).Width = 250
                ElseIf Me.ViewGridView.Columns(i).Width < 50 Then
                    Me.ViewGridView.Columns(i).Width = 50
                End If
                totalWidth += Me.ViewGridView.Columns(i).Width
            Else
                Me.ViewGridView.Columns(i).Width = 0
            End If
        Next

        If totalWidth < Me.Parent.Width Then
            Me.ViewGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If

        Me.ViewGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Me.ViewGridView.ScrollBars = ScrollBars.Both

    End Sub


    ''' <summary>
    ''' This wrapper and the ones below pass the view type to ViewDataBase as an integer ID.
    ''' </summary>
    Protected Sub StoreNewColumnWidth(ByVal ViewID As ViewDataBase.ViewTypes, ByVal ColName As String, ByVal ColWidth As Integer)
        GetViewDataBase.StoreColumnWidth(CInt(ViewID), ColName, ColWidth)
    End Sub

    ''' <summary>
    ''' Widths below 75 are raised to 75 before being stored.
    ''' </summary>
    Protected Sub ResetAllColumnWidth(ByVal ViewID As ViewDataBase.ViewTypes, ByVal Width As Integer)
        If Width < 75 Then Width = 75
        GetViewDataBase.ResetAllColumnWidth(CInt(ViewID), Width)
    End Sub

    Protected Sub StoreNewColumnOrder(ByVal ViewID As ViewDataBase.ViewTypes, ByVal ColName As String, ByVal NewColIndex As Integer)
        GetViewDataBase.StoreColumnOrder(CInt(ViewID), ColName, NewColIndex)
    End Sub

    Protected Sub ResetAllColumnOrder(ByVal ViewID As ViewDataBase.ViewTypes)
        GetViewDataBase.ResetAllColumnOrder(CInt(ViewID))
    End Sub

    Protected Sub ShowHideColumn(ByVal ViewID As ViewDataBase.ViewTypes, ByVal ColName As String, ByVal Hidden As Boolean)

        GetViewDataBase.ShowHideColumn(CInt(ViewID), ColName, Hidden)
    End Sub

#End Region

#Region "Property Access"

    Protected ReadOnly Property CurrentInfoPanel() As InfoPanelBase
        Get
            Return _currentInfoPanel
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Delegates to the view options' query maintenance setup.
    ''' </summary>
    Friend Sub SetViewOptionsData()
        ViewOptions.InitializeQueryMaintenanceControl()

    End Sub

#Region "Overrides for Helpers"
    ''' <summary>
    ''' Only the first details panel receives the layout.
    ''' </summary>
    Friend Overridable Sub LoadCustomLayout()
        Dim panel As DetailsInfoPanelBase = GetDetailsInfoPanel()
        If Not IsNothing(panel) Then
            panel.LoadCustomLayout()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing in the base class; PrintDetails, ExportList and GetSortColumn throw unless
    ''' overridden.
    ''' </summary>
    Friend Overridable Sub PrintList(ByVal preview As Boolean, ByVal sort As String, ByVal sortorder As System.Windows.Forms.SortOrder)

    End Sub
    Friend Overridable Sub PrintDetails(ByVal currentRecordOnly As Boolean)
        Throw New System.NotImplementedException("The PrintDetails method must be implemented!")
    End Sub
    Friend Overridable Sub ExportList()

        Throw New System.NotImplementedException("The ExportList method must be implemented!")
    End Sub

    Friend Overridable Sub PrintTrainingExpiration(ByVal system As Integer)
    End Sub

#End Region

#Region "Special management for CurrentRecordID and Parent Binding Source"
    ''' <summary>
    ''' Returns 0 when there is no binding source, no current item, or a DBNull key. It throws when
    ''' a current row exists but ViewKeyFieldName is empty. Current must be a DataRowView.
    ''' </summary>
    Public ReadOnly Property CurrentRecordID() As Integer
        Get
            If Not IsNothing(_parentBindingSource) Then
                If Not IsNothing(_parentBindingSource.Current) Then
                    If String.IsNullOrEmpty(_parentKeyFieldName) Then
                        Throw New System.Exception("Must specify ParentKeyFieldName in designer")
                    End If
                    Dim drv As DataRowView = CType(_parentBindingSource.Current, DataRowView)
                    If Not Convert.IsDBNull(drv.Item(_parentKeyFieldName)) Then

                        Return CInt(drv.Item(_parentKeyFieldName))

                    End If
                End If
            End If
            Return 0
        End Get

    End Property

#End Region

#Region "Properties"
    ''' <summary>
    ''' Used both as the ID for stored column settings and, through ToString, as the prefix for
    ''' panel control names in ShowPanel.
    ''' </summary>
    Public Property ViewIndex() As ViewDataBase.ViewTypes
        Get
            Return _viewType
        End Get
        Set(ByVal value As ViewDataBase.ViewTypes)
            _viewType = value
        End Set
    End Property
    Public Property ViewKeyFieldName() As String
        Get
            Return _parentKeyFieldName
        End Get
        Set(ByVal value As String)
            _parentKeyFieldName = value
        End Set
    End Property
    Public Property ViewDisplayFieldName() As String
        Get
            Return _parentDisplayFieldName
        End Get
        Set(ByVal value As String)
            _parentDisplayFieldName = value
        End Set
    End Property
    ''' <summary>
    ''' The setter swaps the binding source without disposing the old one or rebinding the grid;
    ''' WithEvents moves the event handlers to the new instance.
    ''' </summary>
    Public Property ViewBindingSource() As hgExBindingSource
        Get
            Return _parentBindingSource
        End Get
        Set(ByVal value As hgExBindingSource)
            _parentBindingSource = value
        End Set
    End Property

    Friend Property ViewOptions() As ViewOptionsBase
        Get
            Return _viewOptions
        End Get
        Set(ByVal value As ViewOptionsBase)
            _viewOptions = value
        End Set
    End Property

    ''' <summary>
    ''' The loop does not stop at the first match, so the cached grid is the last DataGridView among
    ''' direct children.
    ''' </summary>
    Private ReadOnly Property ViewGridView() As DataGridView
        Get
            If IsNothing(_gridView) Then
                For Each item As Control In Me.Controls
                    If TypeOf (item) Is DataGridView Then
                        _gridView = CType(item, DataGridView)
                    End If
                Next
            End If
            Return _gridView

        End Get

    End Property

#End Region
#Region "Activity Variables & Methods"

    ''' <summary>
    ''' BindingIndex holds the new index from the last ItemMoved change (-1 otherwise).
    ''' ActiveBindingIndex is the last position whose panel loaded after a successful save.
    ''' BindingReset makes the next PositionChanged ignore the revert move it triggers.
    ''' </summary>
    Private BindingIndex As Integer = -1
    Private ActiveBindingIndex As Integer = -1
    Private BindingReset As Boolean = False
    Private bAddingNew As Boolean = False
    ' Set while the currency manager refreshes: Mono's Refresh raises PositionChanged again, and
    ' rebuilds the grid's rows, so after a position change it runs once the grid is done with it.
    Private bRefreshing As Boolean = False

    ''' <summary>
    ''' Marks the next position change as belonging to a new row, so the panel is loaded without a
    ''' save check.
    ''' </summary>
    Private Sub _parentBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles _parentBindingSource.AddingNew
        bAddingNew = True
    End Sub

    ''' <summary>
    ''' Only an ItemMoved change arms a position revert; any other list change clears it.
    ''' </summary>
    Private Sub parentBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _parentBindingSource.ListChanged
        Utilities.DBugPrint("Changing:" & e.ListChangedType.ToString & ", NewIndex:" & e.NewIndex & ", OldIndex:" & e.OldIndex)

        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved Then
            BindingIndex = e.NewIndex
        Else
            BindingIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Example: the user is on row 3 (ActiveBindingIndex 3) with edits that fail to save and clicks
    ''' row 7. SavePendingChanges returns False, so BindingReset is set and Position goes back to 3.
    ''' That raises this handler again, which clears BindingReset and exits without reloading the
    ''' panel.
    ''' </summary>
    Private Sub parentBindingSource_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _parentBindingSource.PositionChanged
        Utilities.DBugPrint("Position: " & _parentBindingSource.Position)
        If bRefreshing Then Exit Sub

        ' After a move, the position is put back to the moved item's index, the pending edit is
        ' cancelled, and the currency manager is refreshed.
        If BindingIndex <> -1 Then 'Position has not been succesfully changed (after interception)
            Utilities.DBugPrint("Canceling Position Change")
            _parentBindingSource.Position = BindingIndex
            _parentBindingSource.CancelEdit()
            RefreshCurrencyManager()
            BindingIndex = -1
            Exit Sub
        End If

        'Position has been succesfully changed in grid (after any possible interception)

        'Load Details Infopanel
        If bAddingNew Then
            If Not IsNothing(_parentBindingSource) And Not IsNothing(_parentBindingSource.Current) Then
                Me.LoadCurrentInfoPanel()
                bAddingNew = False
            End If
        Else 'not adding
            If BindingReset Then
                BindingReset = False
            Else
                If Not IsNothing(_parentBindingSource) AndAlso _parentBindingSource.Position <> -1 AndAlso Not IsNothing(_parentBindingSource.Current) Then
                    If Me.SavePendingChanges() Then
                        If Not IsNothing(Me.CurrentInfoPanel) Then
                            Me.LoadCurrentInfoPanel()
                            ActiveBindingIndex = Me.ViewBindingSource.Position
                            ' DataSource must be a DataSet here, as RefreshData sets it.
                            ' BeginInvoke posts the refresh to the message loop so it runs after
                            ' this event has finished.
                            If CType(_parentBindingSource.DataSource, DataSet).HasChanges Then
                                Me.BeginInvoke(New MethodInvoker(AddressOf RefreshCurrencyManager))
                            End If
                        End If
                    Else

                        BindingReset = True
                        Me.ViewBindingSource.Position = ActiveBindingIndex
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' bRefreshing makes PositionChanged ignore the position events raised during Refresh.
    ''' </summary>
    Private Sub RefreshCurrencyManager()
        bRefreshing = True
        _parentBindingSource.CurrencyManager.Refresh()
        bRefreshing = False
    End Sub
#End Region

#Region "TextChange & Textleave event handle"

    ''' <summary>
    ''' Validate Email on TextChnaged event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Validates the email address while typing</remarks>
    Public Shared Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The result goes to a shared flag, so it holds across every view. Blank text leaves the
        ' flag unchanged, and nothing is checked while isNewColAddOrDelete is True.
        Dim myTextBox As TextBox = CType(sender, TextBox)
        If isNewColAddOrDelete = False Then
            If Not String.IsNullOrEmpty(myTextBox.Text.Trim) Then
                If EmailAddressCheck(myTextBox.Text.ToString) Then
                    isEmailValidation = True
                Else
                    isEmailValidation = False
                End If

            End If
        End If

    End Sub

    ''' <summary>
    '''Handles the TextLeave event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Shared Sub TextBox_TextLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myTextBox As TextBox = CType(sender, TextBox)
    End Sub



#End Region


    ''' <summary>
    ''' Unlike the public ViewOptionsChanged method, this refuses to refresh while edits cannot be
    ''' saved.
    ''' </summary>
    Private Sub _viewOptions_ViewOptionsChanged(ByVal sender As ViewOptionsBase, ByVal e As System.EventArgs) Handles _viewOptions.ViewOptionsChanged
        If Not SavePendingChanges() Then Exit Sub
        RefreshData()
    End Sub

#Region "Sort Column Management"
    Friend Overridable Function GetSortColumn() As String
        Throw New Exception("Feature GetSortColumn not implemented correctly.")
    End Function
#End Region

#Region "Column Ordering and Visibility Control"


    ''' <summary>
    ''' Copies the values in the dictionary's enumeration order.
    ''' </summary>
    Friend Function CreateListFromDictionary(ByVal items As Dictionary(Of String, FieldInfo)) As List(Of FieldInfo)
        Dim lst As New List(Of FieldInfo)
        For Each item As KeyValuePair(Of String, FieldInfo) In items
            lst.Add(item.Value)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Tries every display index from 0 up to and including fields.Count and adds the field of the
    ''' column shown there. For example, 3 fields try indices 0 to 3. An index with no column adds
    ''' nothing, and a column with no matching field adds Nothing.
    ''' </summary>
    Friend Function ReturnColumnOrder(ByVal GridControl As DataGridView, ByVal fields As List(Of FieldInfo)) As List(Of FieldInfo)
        Dim lst As New List(Of FieldInfo)

        For i As Integer = 0 To fields.Count
            For Each col As DataGridViewColumn In GridControl.Columns
                If col.DisplayIndex = i Then
                    'Find the field details
                    lst.Add(GetFieldInfoFromList(fields, col.Name))
                    Exit For
                End If
            Next
        Next
        Return lst
    End Function

    Friend Function ReturnColumnOrder(ByVal GridControl As DataGridView, ByVal fields As List(Of FieldInfo), ByVal viewIndex As ViewDataBase.ViewTypes) As List(Of FieldInfo)
        Dim lst As New List(Of FieldInfo)

        Dim col As DataGridViewColumn
        ' The visible columns in display order (Mono's GetFirstColumn/GetNextColumn return Nothing).
        Dim visibleColumns As List(Of DataGridViewColumn) = GridControl.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        col = visibleColumns.FirstOrDefault()
        Do Until col Is Nothing

            If col.Visible = True Then
                'Find the field details
                lst.Add(GetFieldInfoFromList(fields, col.Name))
            End If
            ' Moves to the next column in the sorted list; ElementAtOrDefault returns Nothing past
            ' the end, which ends the loop.
            col = visibleColumns.ElementAtOrDefault(visibleColumns.IndexOf(col) + 1)
        Loop
        Return lst

    End Function

    ''' <summary>
    ''' Matches ColumnName exactly (case-sensitive) and returns Nothing when no field matches.
    ''' </summary>
    Private Function GetFieldInfoFromList(ByVal fields As List(Of FieldInfo), ByVal fieldName As String) As FieldInfo
        For Each fi As FieldInfo In fields
            If fi.ColumnName = fieldName Then
                Return fi
            End If
        Next
        Return Nothing
    End Function
#End Region

#Region "EnableDisable"
    ''' <summary>
    ''' Assumes the view sits three parents below frmMain; otherwise the cast fails. It always
    ''' toggles the employee view options' query maintenance control, whichever view calls it.
    ''' </summary>
    Public Sub EnableDisableControlsAsPerValidation(ByVal isenable As Boolean)
        CType(Me.Parent.Parent.Parent, frmMain).NavBar1.ViewOptionsEmployee1.EnableDisableQueryMaintenanceControl(isenable)
        EnableDisableBindingNavigator(isenable)
    End Sub

    ''' <summary>
    ''' In each details panel inside an InfoPanelContainer, only the first PlainBindingNavigator is
    ''' changed, and only its four move buttons, found by item name.
    ''' </summary>
    Private Sub EnableDisableBindingNavigator(ByVal isenable As Boolean)

        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is InfoPanelContainer Then
                For Each ctlPanel As Control In ctl.Controls
                    If TypeOf ctlPanel Is DetailsInfoPanelBase Then
                        For Each ctlChild As Control In ctlPanel.Controls
                            If TypeOf ctlChild Is PlainBindingNavigator Then
                                Dim Detailsbnavigator As PlainBindingNavigator = CType(ctlChild, PlainBindingNavigator)
                                Detailsbnavigator.Items("BindingNavigatorMoveFirstItem1").Enabled = isenable
                                Detailsbnavigator.Items("BindingNavigatorMoveLastItem1").Enabled = isenable
                                Detailsbnavigator.Items("BindingNavigatorMoveNextItem1").Enabled = isenable
                                Detailsbnavigator.Items("BindingNavigatorMovePreviousItem1").Enabled = isenable
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        Next

    End Sub
#End Region

#Region "DEBUG Code"
    ''' <summary>
    ''' Logs every proposed value before it is written to the bound table.
    ''' </summary>
    Private Sub dt_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dt.ColumnChanging
        Utilities.DBugPrint("Column: " & e.Column.ColumnName & " Prop Val: " & e.ProposedValue)
    End Sub

#End Region

End Class
