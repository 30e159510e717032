' Dialog that collects the options for one report on a category (employee, role, training,
' training event or training status) and then produces it. The options are the main-report
' columns, the fields and field order for up to two sub-reports, a sort field and direction for
' each sub-report, page orientation, sizing mode and whether to hide each sub-report. The
' constructor stores the request and the calling view. The Load handler binds each checked list
' box to a DataTable of field rows, and InitSortOptions then fills the sort dropdowns from the
' checked rows. The ItemCheck handlers keep sub-report selections within four fields in portrait
' or six in landscape and mirror checks into the sort dropdowns, and the display button passes
' every control's state to the view data base's Reports object.
Imports System.Text
Public Class ReportingInterface

#Region " class Level Variables "

    ''' <summary>
    ''' These three request values are fixed at construction. Load reads the category to lay out the
    ''' form, and the display click passes all three on to ShowReport.
    ''' </summary>
    Dim requestReportType As ReportType
    Dim requestCategoryType As CatagoryType
    Dim requestReportFileName As ReportFilename
    ''' <summary>
    ''' Must be the view subclass that matches the category: Load and the display click cast it with
    ''' CType to EmployeeView, RoleView, TrainingView, TrainingEventView or StatusView, and a
    ''' mismatch throws InvalidCastException.
    ''' </summary>
    Dim getViewBase As ViewBase
    Dim Sub1PrevLocation As Integer = 0
    Dim Sub2PrevLocation As Integer = 0

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Builds the form for a report request and keeps the calling view so the field lists can be
    ''' filled from its data base on Load. InitializeComponent must run first because every
    ''' following line touches designer controls.
    ''' </summary>
    Sub New(ByVal rptType As ReportType, ByVal category As CatagoryType, ByVal reportFileName As ReportFilename, ByVal viewBase As ViewBase)
        InitializeComponent()
        ' With CheckOnClick off, a mouse click first selects an item and a further click toggles
        ' it. The ItemCheck handlers rely on this because they treat SelectedIndex and
        ' SelectedItem as the item being toggled.
        Me.chklbReport1FieldColumns.CheckOnClick = False
        Me.chklstbSubReport1.CheckOnClick = False
        Me.chklstbSubReport2.CheckOnClick = False
        requestReportType = rptType
        requestCategoryType = category
        requestReportFileName = reportFileName
        getViewBase = viewBase
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Same as the first constructor, but it also moves the orientation group and the fields label
    ''' to fixed coordinates and takes the form's start position from the caller. It does not change
    ''' CheckOnClick on any list.
    ''' </summary>
    Sub New(ByVal rptType As ReportType, ByVal category As CatagoryType, ByVal reportFileName As ReportFilename, ByVal viewBase As ViewBase, ByVal frmStartPosition As FormStartPosition)
        InitializeComponent()
        grpbPageOrientation.Location = New Point(212, 390)
        lblFieldsToBeDisplayedOnReport.Location = New Point(212, 52)
        Me.StartPosition = frmStartPosition
        requestReportType = rptType
        requestCategoryType = category
        requestReportFileName = reportFileName
        getViewBase = viewBase
        LoadLanguage()
    End Sub

    ''' <summary>
    ''' Fills the captions of controls that exist from construction, using the shared Language
    ''' instance. The sizing and hide captions are set later, in the Load handler. Friend, so code
    ''' in the same assembly can call it again to refresh the texts.
    ''' </summary>
    Friend Sub LoadLanguage()
        grpbPageOrientation.Text = Language.GetSingleTonInstance.GetDisplayText("000285")
        lblSortingForReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000286")
        lblSortingForReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000286")
        rbtnPortrait.Text = Language.GetSingleTonInstance.GetDisplayText("000287")
        rbtnLandscape.Text = Language.GetSingleTonInstance.GetDisplayText("000288")
        rbtnAscendingForReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000289")
        rbtnDescendingForReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000290")
        rbtnAscendingForReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000289")
        rbtnDescendingForReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000290")
        btnDisplayReport.Text = Language.GetSingleTonInstance.GetDisplayText("000291")
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
        lblFieldsToBeDisplayedOnReport.Text = Language.GetSingleTonInstance.GetDisplayText("000338")
    End Sub

#End Region

#Region " Load Sub Reports Fields "

    ''' <summary>
    ''' Turns a field list into the DataTable that every checked list box here binds to. The column
    ''' names ColumnName, FieldLabel and Prefix are the keys used by DisplayMember, ValueMember, the
    ''' DataRowView lookups and SwapFieldPositions, so renaming a column breaks all of them. Rows
    ''' keep the order of the input list, and an empty list yields an empty table.
    ''' </summary>
    Private Function SubReportFieldsInfo(ByVal reportFields As List(Of FieldInfo)) As DataTable
        Dim dtSubReportFieldsInfo As DataTable
        Dim drSubReportFieldsInfo As DataRow
        dtSubReportFieldsInfo = New DataTable("DisplayReportFields")
        dtSubReportFieldsInfo.Columns.Add("ColumnName", Type.GetType("System.String"))
        dtSubReportFieldsInfo.Columns.Add("FieldLabel", Type.GetType("System.String"))
        dtSubReportFieldsInfo.Columns.Add("Prefix", Type.GetType("System.String"))

        For Each currentField As FieldInfo In reportFields
            drSubReportFieldsInfo = dtSubReportFieldsInfo.NewRow()
            drSubReportFieldsInfo("FieldLabel") = currentField.FieldLabel
            drSubReportFieldsInfo("ColumnName") = currentField.ColumnName
            drSubReportFieldsInfo("Prefix") = currentField.Prefix
            dtSubReportFieldsInfo.Rows.Add(drSubReportFieldsInfo)
        Next
        Return dtSubReportFieldsInfo
    End Function

    ''' <summary>
    ''' Filtered variant: a field is kept only when its ColumnName appears in the name list. Rows
    ''' follow the order of reportFields, not the order of the name list. A name listed twice adds
    ''' the matching field twice, and a name with no matching field adds nothing.
    ''' </summary>
    Private Function SubReportFieldsInfo(ByVal reportFields As List(Of FieldInfo), ByVal specificColumnsNamesTobeShown As List(Of String)) As DataTable
        Dim dtSubReportFieldsInfo As DataTable
        Dim drSubReportFieldsInfo As DataRow
        dtSubReportFieldsInfo = New DataTable("DisplayReportFields")
        dtSubReportFieldsInfo.Columns.Add("ColumnName", Type.GetType("System.String"))
        dtSubReportFieldsInfo.Columns.Add("FieldLabel", Type.GetType("System.String"))
        dtSubReportFieldsInfo.Columns.Add("Prefix", Type.GetType("System.String"))

        For Each currentField As FieldInfo In reportFields
            For Each currentColumnName As String In specificColumnsNamesTobeShown
                ' String.Equals is ordinal and case-sensitive, so "employeename" would not match
                ' "EmployeeName".
                If currentColumnName.Equals(currentField.ColumnName) Then
                    drSubReportFieldsInfo = dtSubReportFieldsInfo.NewRow()
                    drSubReportFieldsInfo("FieldLabel") = currentField.FieldLabel
                    drSubReportFieldsInfo("ColumnName") = currentField.ColumnName
                    drSubReportFieldsInfo("Prefix") = currentField.Prefix
                    dtSubReportFieldsInfo.Rows.Add(drSubReportFieldsInfo)
                End If
            Next
        Next
        Return dtSubReportFieldsInfo
    End Function

    ''' <summary>
    ''' The FieldInfo constructor takes the column name first and the label second, which is the
    ''' reverse of this method's own parameter order. Keep that in mind when changing either
    ''' signature.
    ''' </summary>
    Private Sub CreateFieldInfo(ByVal fieldLabel As String, ByVal columnName As String, ByVal prefix As String, ByRef reportFields As List(Of FieldInfo))
        Dim newField As FieldInfo = New FieldInfo(columnName, fieldLabel, prefix)
        reportFields.Add(newField)
    End Sub

    ''' <summary>
    ''' Returns the label of the first field whose ColumnName matches exactly. If nothing matches it
    ''' returns String.Empty, and the list then shows a blank entry for that column.
    ''' </summary>
    Private Function GetDisplayFieldName(ByVal reportFields As List(Of FieldInfo), ByVal columnName As String) As String
        Dim returnFieldName As String = String.Empty
        For Each currentField As FieldInfo In reportFields
            If currentField.ColumnName.Equals(columnName) Then
                returnFieldName = currentField.FieldLabel
                Exit For
            End If
        Next
        Return returnFieldName
    End Function

    ''' <summary>
    ''' Builds the field list of one sub-report from a fixed set of built-in columns for that
    ''' sub-report type, followed by the custom (non-built-in) fields of the related view type.
    ''' Labels come from availableSubReportFields, and the Prefix of each row becomes the part
    ''' before the dot in the sort string built by the display button. A reportView that matches no
    ''' case binds an empty table.
    ''' </summary>
    Private Sub LoadSubReportFields(ByVal chklbSource As hgCheckedListBox,
                                    ByVal reportView As ReportFieldTypes,
                                    ByVal availableSubReportFields As List(Of FieldInfo))
        Dim subRptFields As List(Of FieldInfo) = New List(Of FieldInfo)
        Select Case reportView
            ' Employee → training sub-report: six built-in columns. DateScheduled gets prefix "Y"
            ' and the rest get "X", so choosing it as the sort field yields "Y.DateScheduled".
            Case Utilities.ReportFieldTypes.EmployeeTrainingSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "TrainingName"), "TrainingName", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "ExpirationDate"), "ExpirationDate", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "DateQualified"), "DateQualified", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "DateScheduled"), "DateScheduled", "Y", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "TrainingNotes"), "TrainingNotes", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeTrainingNotes"), "EmployeeTrainingNotes", "X", subRptFields)
                ' Appends every custom training field under prefix "X". Built-in fields are
                ' skipped here because only the fixed entries above represent them.
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Training Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "X", subRptFields)
                    End If
                Next 'custom fields
            Case Utilities.ReportFieldTypes.EmployeeRoleSubReport
                'This sub is for the Role's report, which is used by both the Employee View and the Role view
                'In the employee view, they're actually called Employee-->Role
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "RoleName"), "RoleName", "tblRole", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "RoleComments"), "RoleComments", "tblRole", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Role Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "tblRole", subRptFields)
                    End If
                Next 'custom fields
            ' Role → employee sub-report: only EmployeeName is built in. Custom employee fields
            ' follow, all under the table-name prefix "tblEmployee".
            Case Utilities.ReportFieldTypes.RoleEmployeeSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeName"), "EmployeeName", "tblEmployee", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Employee Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "tblEmployee", subRptFields)
                    End If
                Next 'custom fields
            Case Utilities.ReportFieldTypes.RoleTrainingSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "TrainingName"), "TrainingName", "tblTraining", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Training Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "tblTraining", subRptFields)
                    End If
                Next 'custom fields
            ' Training → employee sub-report mirrors the employee → training case. It has six
            ' built-in columns, with "Y" only on DateScheduled, and appends custom employee fields
            ' under "X".
            Case Utilities.ReportFieldTypes.TrainingEmployeeSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeName"), "EmployeeName", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "ExpirationDate"), "ExpirationDate", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "DateQualified"), "DateQualified", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "DateScheduled"), "DateScheduled", "Y", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeNotes"), "EmployeeNotes", "X", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeTrainingNotes"), "EmployeeTrainingNotes", "X", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Employee Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "X", subRptFields)
                    End If
                Next 'custom fields
            Case Utilities.ReportFieldTypes.TrainingRoleSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "RoleName"), "RoleName", "tblRole", subRptFields)
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "RoleComments"), "RoleComments", "tblRole", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Role Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "tblRole", subRptFields)
                    End If
                Next 'custom fields
            ' Training event → employee sub-report uses the same columns and prefix as the role →
            ' employee case.
            Case Utilities.ReportFieldTypes.TrainingEventEmployeeSubReport
                CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, "EmployeeName"), "EmployeeName", "tblEmployee", subRptFields)
                For Each myField As FieldInfo In availableSubReportFields
                    If Not myField.BuiltInField AndAlso myField.ViewType = ViewDataBase.ViewTypes.Employee Then
                        CreateFieldInfo(GetDisplayFieldName(availableSubReportFields, myField.ColumnName), myField.ColumnName, "tblEmployee", subRptFields)
                    End If
                Next 'custom fields
        End Select

        ' DisplayMember and ValueMember are set after the DataSource, so the list shows FieldLabel
        ' while each item stays a DataRowView that carries all three columns.
        chklbSource.DataSource = SubReportFieldsInfo(subRptFields)
        chklbSource.DisplayMember = "FieldLabel"
        chklbSource.ValueMember = "ColumnName"
        'load first four locations to be checked
        For i As Integer = 0 To chklbSource.Items.Count - 1 Step 1
            ' Only the first four rows start checked, which matches the portrait limit enforced by
            ' the ItemCheck handlers; with fewer than four rows, all of them are checked. Each
            ' SetItemChecked raises ItemCheck, and the count stays below four throughout, so none
            ' of these calls is refused.
            If i < 4 Then chklbSource.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Binds the main field list to only the named columns and checks all of them. The training
    ''' status report uses this overload.
    ''' </summary>
    Private Sub LoadSubReportFields(ByVal chklbSource As hgCheckedListBox, ByVal reportFields As List(Of FieldInfo), ByVal specificColumnsNamesTobeShown As List(Of String))
        chklbSource.DataSource = SubReportFieldsInfo(reportFields, specificColumnsNamesTobeShown)
        chklbSource.DisplayMember = "FieldLabel"
        chklbSource.ValueMember = "ColumnName"
        'check all checkboxes by default
        For i As Integer = 0 To chklbSource.Items.Count - 1 Step 1
            chklbSource.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Binds the main field list to every visible view field and checks all of them. This class has
    ''' no ItemCheck handler for chklbReport1FieldColumns, so no column cap applies to it.
    ''' </summary>
    Private Sub LoadSubReportFields(ByVal chklbSource As hgCheckedListBox, ByVal reportFields As List(Of FieldInfo))
        chklbSource.DataSource = SubReportFieldsInfo(reportFields)
        chklbSource.DisplayMember = "FieldLabel"
        chklbSource.ValueMember = "ColumnName"
        'check all checkboxes by default
        For i As Integer = 0 To chklbSource.Items.Count - 1 Step 1
            chklbSource.SetItemChecked(i, True)
        Next
    End Sub

#End Region

#Region " Main Form Events "

    ''' <summary>
    ''' Sets the localized captions and the heading, then shows, hides and fills the field lists
    ''' according to the category. The final InitSortOptions call depends on the lists already being
    ''' bound and checked.
    ''' </summary>
    Private Sub ReportingInterface_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim catgoryTypeString As String
        Dim subHeadingText As String
        Dim headingText As String = Language.GetSingleTonInstance.GetDisplayText("000277")
        subHeadingText = Language.GetSingleTonInstance.GetDisplayText("000278")
        catgoryTypeString = String.Empty

        lblSizingModeReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000534")
        lblSizingModeReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000534")
        rbtnSizeAutoReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000535")
        rbtnSizeAutoReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000535")
        rbtnSizeFixedReport1.Text = Language.GetSingleTonInstance.GetDisplayText("000536")
        rbtnSizeFixedReport2.Text = Language.GetSingleTonInstance.GetDisplayText("000536")
        cbHideSub1.Text = Language.GetSingleTonInstance.GetDisplayText("000537")
        cbHideSub2.Text = Language.GetSingleTonInstance.GetDisplayText("000537")

        ' Picks the localized category name for the heading. A category that matches no case
        ' leaves it empty, and the heading then ends in a space.
        Select Case requestCategoryType
            Case Utilities.CatagoryType.Employee
                catgoryTypeString = Language.GetSingleTonInstance.GetDisplayText("000470")
            Case Utilities.CatagoryType.Role
                catgoryTypeString = Language.GetSingleTonInstance.GetDisplayText("000472")
            Case Utilities.CatagoryType.Training
                catgoryTypeString = Language.GetSingleTonInstance.GetDisplayText("000471")
            Case Utilities.CatagoryType.TrainingEvent
                catgoryTypeString = Language.GetSingleTonInstance.GetDisplayText("000473")
            Case Utilities.CatagoryType.TrainingStatus
                catgoryTypeString = Language.GetSingleTonInstance.GetDisplayText("000063")
        End Select
        ' The heading joins the generic report heading text, a space and the category name, giving
        ' "<heading> <category>".
        Me.dbhcHeaderText.HeadingText = headingText + " " + catgoryTypeString
        Me.dbhcHeaderText.SubHeadingText = subHeadingText

        ' Employee, Role and Training show two sub-reports, TrainingEvent shows one, and
        ' TrainingStatus shows neither, leaving only a fixed list of main columns.
        Select Case requestCategoryType
            Case Utilities.CatagoryType.Employee
                ' The cast fails with InvalidCastException unless the constructor received an
                ' EmployeeView for this category.
                Dim employeeVw As EmployeeView = CType(getViewBase, EmployeeView)
                Dim sub1HeadingText As String
                Dim sub2HeadingText As String
                sub1HeadingText = Language.GetSingleTonInstance.GetDisplayText("000279")
                sub2HeadingText = Language.GetSingleTonInstance.GetDisplayText("000280")
                gbReportFields1.Text = sub1HeadingText
                gbReportFields2.Text = sub2HeadingText
                gbReportFields2.Visible = True
                chklstbSubReport2.Visible = True
                btnMoveFieldUpReport2.Visible = True
                btnMoveFieldDownReport2.Visible = True
                lblSortingForReport2.Visible = True
                ' Each sub-report's available fields come from the view data base's custom fields
                ' for the related view type and table. LoadSubReportFields then adds the built-in
                ' columns itself.
                LoadSubReportFields(Me.chklstbSubReport1, ReportFieldTypes.EmployeeTrainingSubReport, employeeVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Training, "tblTraining"))
                LoadSubReportFields(Me.chklstbSubReport2, ReportFieldTypes.EmployeeRoleSubReport, employeeVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Role, "tblRole"))
                ' The main-report list holds the view's visible fields, all checked.
                LoadSubReportFields(chklbReport1FieldColumns, employeeVw.GetViewDataBase.GetVisibleViewFields)
            Case Utilities.CatagoryType.Role
                Dim roleVw As RoleView = CType(getViewBase, RoleView)
                Dim sub1HeadingText As String
                Dim sub2HeadingText As String
                sub1HeadingText = Language.GetSingleTonInstance.GetDisplayText("000283")
                ' Here sub-report 1 uses caption 000283 and sub-report 2 uses 000279, the caption
                ' the employee case gives to its first sub-report.
                sub2HeadingText = Language.GetSingleTonInstance.GetDisplayText("000279")
                gbReportFields1.Text = sub1HeadingText
                gbReportFields2.Text = sub2HeadingText
                gbReportFields2.Visible = True
                chklstbSubReport2.Visible = True
                btnMoveFieldUpReport2.Visible = True
                btnMoveFieldDownReport2.Visible = True
                lblSortingForReport2.Visible = True
                LoadSubReportFields(Me.chklstbSubReport1, ReportFieldTypes.RoleEmployeeSubReport, roleVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Employee, "tblEmployee"))
                LoadSubReportFields(Me.chklstbSubReport2, ReportFieldTypes.RoleTrainingSubReport, roleVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Training, "tblTraining"))
                LoadSubReportFields(chklbReport1FieldColumns, roleVw.GetViewDataBase.GetVisibleViewFields)
            Case Utilities.CatagoryType.Training
                Dim trainingVw As TrainingView = CType(getViewBase, TrainingView)
                Dim sub1HeadingText As String
                Dim sub2HeadingText As String
                sub1HeadingText = Language.GetSingleTonInstance.GetDisplayText("000283")
                sub2HeadingText = Language.GetSingleTonInstance.GetDisplayText("000280")
                gbReportFields1.Text = sub1HeadingText
                gbReportFields2.Text = sub2HeadingText
                gbReportFields2.Visible = True
                chklstbSubReport2.Visible = True
                btnMoveFieldUpReport2.Visible = True
                btnMoveFieldDownReport2.Visible = True
                lblSortingForReport2.Visible = True
                LoadSubReportFields(Me.chklstbSubReport1, ReportFieldTypes.TrainingEmployeeSubReport, trainingVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Employee, "tblEmployee"))
                LoadSubReportFields(Me.chklstbSubReport2, ReportFieldTypes.TrainingRoleSubReport, trainingVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Role, "tblRole"))
                LoadSubReportFields(chklbReport1FieldColumns, trainingVw.GetViewDataBase.GetVisibleViewFields)
            Case Utilities.CatagoryType.TrainingEvent
                Dim trainingEventVw As TrainingEventView = CType(getViewBase, TrainingEventView)
                Dim sub1HeadingText As String
                sub1HeadingText = Language.GetSingleTonInstance.GetDisplayText("000283")
                gbReportFields1.Text = sub1HeadingText
                ' Training events have a single sub-report, so the second list and its move
                ' buttons and sort label are hidden. The display click then passes an empty second
                ' sort string.
                gbReportFields2.Visible = False
                chklstbSubReport2.Visible = False
                btnMoveFieldUpReport2.Visible = False
                btnMoveFieldDownReport2.Visible = False
                lblSortingForReport2.Visible = False
                LoadSubReportFields(Me.chklstbSubReport1, ReportFieldTypes.TrainingEventEmployeeSubReport, trainingEventVw.GetViewDataBase.GetCustomFields(ViewDataBase.ViewTypes.Employee, "tblEmployee"))
                LoadSubReportFields(Me.chklbReport1FieldColumns, trainingEventVw.GetViewDataBase.GetVisibleViewFields)
            ' Training status hides both sub-reports and the main-list move buttons, so the user
            ' can only tick or untick a preset set of columns.
            Case Utilities.CatagoryType.TrainingStatus
                Dim statusVw As StatusView = CType(getViewBase, StatusView)
                gbReportFields1.Text = String.Empty
                gbReportFields2.Text = String.Empty
                gbReportFields2.Visible = False
                chklstbSubReport2.Visible = False
                btnMoveFieldUpReport2.Visible = False
                btnMoveFieldDownReport2.Visible = False
                lblSortingForReport1.Visible = False
                gbReportFields1.Visible = False
                chklstbSubReport1.Visible = False
                btnMoveFieldUpReport1.Visible = False
                btnMoveFieldDownReport1.Visible = False
                lblSortingForReport2.Visible = False
                btnMoveFieldUpMainReport.Visible = False
                btnMoveFieldDownMainReport.Visible = False
                ' Only these six columns may appear. SubReportFieldsInfo drops any of them that is
                ' not among the visible view fields, and the rows follow the view's field order
                ' rather than this list's order.
                Dim fieldsTobeShown As List(Of String) = New List(Of String)
                fieldsTobeShown.Add("TrainingName")
                fieldsTobeShown.Add("EmployeeName")
                fieldsTobeShown.Add("EmployeeEmail")
                fieldsTobeShown.Add("DateQualified")
                fieldsTobeShown.Add("ExpirationDate")
                fieldsTobeShown.Add("EmployeeTrainingNotes")
                LoadSubReportFields(chklbReport1FieldColumns, statusVw.GetViewDataBase.GetVisibleViewFields(), fieldsTobeShown)
        End Select
        ' Runs after the lists are bound so that the sort dropdowns start from the checked rows.
        InitSortOptions()
    End Sub

    ''' <summary>
    ''' Rebuilds both sort dropdowns from the rows currently checked in the matching sub-report list
    ''' and selects the first entry when there is one. With no checked rows, the dropdown stays
    ''' empty, SelectedItem stays Nothing, and the display click then sends an empty sort string.
    ''' </summary>
    Private Sub InitSortOptions()
        ' Clearing first drops whatever the ItemCheck handler added while rows were checked in
        ' code, so the dropdown ends up holding exactly the checked rows in list order.
        Me.ddlFieldSortForReport1.Items.Clear()
        Dim checkedSortItem1 As DataRowView
        ' CheckedItems holds DataRowView objects because the list is bound to a DataTable. Adding
        ' those same objects lets Items.Remove in the ItemCheck handlers find them again.
        For Each checkedSortItem1 In chklstbSubReport1.CheckedItems
            Me.ddlFieldSortForReport1.Items.Add(checkedSortItem1)
        Next
        Me.ddlFieldSortForReport1.DisplayMember = "FieldLabel"
        Me.ddlFieldSortForReport1.ValueMember = "ColumnName"
        If chklstbSubReport1.CheckedItems.Count > 0 Then
            Me.ddlFieldSortForReport1.SelectedIndex = 0
        End If

        Me.ddlFieldSortForReport2.Items.Clear()
        Dim checkedSortItem2 As DataRowView
        For Each checkedSortItem2 In chklstbSubReport2.CheckedItems
            Me.ddlFieldSortForReport2.Items.Add(checkedSortItem2)
        Next
        Me.ddlFieldSortForReport2.DisplayMember = "FieldLabel"
        Me.ddlFieldSortForReport2.ValueMember = "ColumnName"
        If chklstbSubReport2.CheckedItems.Count > 0 Then
            Me.ddlFieldSortForReport2.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Gathers the sort fields, sort directions and checked main columns, then calls the ShowReport
    ''' overload that fits the category. A category that matches no case does nothing.
    ''' </summary>
    Private Sub btnDisplayReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayReport.Click
        Dim sortOrderReply As String = String.Empty
        Dim sortOrderReply2 As String = String.Empty

        ' The sort field becomes "Prefix.ColumnName", for example "tblRole.RoleName" or
        ' "X.TrainingName". An empty sort dropdown leaves the string empty.
        If Not IsNothing(Me.ddlFieldSortForReport1.SelectedItem) Then
            sortOrderReply = CType(Me.ddlFieldSortForReport1.SelectedItem, DataRowView)("Prefix") & "." & CType(Me.ddlFieldSortForReport1.SelectedItem, DataRowView)("ColumnName")
        End If
        If Not IsNothing(Me.ddlFieldSortForReport2.SelectedItem) Then
            sortOrderReply2 = CType(Me.ddlFieldSortForReport2.SelectedItem, DataRowView)("Prefix") & "." & CType(Me.ddlFieldSortForReport2.SelectedItem, DataRowView)("ColumnName")
        End If


        Dim mainReportHeading As String
        Select Case requestCategoryType
            Case Utilities.CatagoryType.Employee
                Dim employeeVw As EmployeeView = CType(Me.getViewBase, EmployeeView)
                Dim fieldsTobeShownInReport As List(Of String) = New List(Of String)
                'get current checked items from the field list
                Dim curRowView As DataRowView
                Dim curColName As String
                ' Collects the ColumnName of each checked main-report row in list order, so the
                ' order set with the move buttons is the column order passed to the report.
                For Each curRowView In Me.chklbReport1FieldColumns.CheckedItems
                    curColName = curRowView("ColumnName").ToString
                    fieldsTobeShownInReport.Add(curColName)
                Next
                mainReportHeading = "Employee Details"
                ' The employee case passes the view's own data base as the record source, while
                ' the role, training and training event cases pass the matching MyGlobals
                ' instance.
                ShowReport(Of EmployeeView, ViewDataBase)(employeeVw, employeeVw.GetViewDataBase,
                                                          employeeVw.gridViewEmployees.SortOrder,
                                                          Me.rbtnDescendingForReport1,
                                                          Me.rbtnDescendingForReport2,
                                                          requestReportType, requestCategoryType, requestReportFileName,
                                                          sortOrderReply, sortOrderReply2, fieldsTobeShownInReport, mainReportHeading, employeeVw.CurrentRecordID)
            Case Utilities.CatagoryType.Role
                Dim roleVw As RoleView = CType(getViewBase, RoleView)
                Dim fieldsTobeShownInReport As List(Of String) = New List(Of String)
                'get current checked items from the field list
                Dim curRowView As DataRowView
                Dim curColName As String
                For Each curRowView In Me.chklbReport1FieldColumns.CheckedItems
                    curColName = curRowView("ColumnName").ToString
                    fieldsTobeShownInReport.Add(curColName)
                Next
                mainReportHeading = "Role Details"
                ShowReport(Of RoleView, Role)(roleVw, MyGlobals.Role, roleVw.gridViewRoles.SortOrder,
                                              Me.rbtnDescendingForReport1,
                                              Me.rbtnDescendingForReport2,
                                              requestReportType, requestCategoryType,
                                              requestReportFileName, sortOrderReply, sortOrderReply2,
                                              fieldsTobeShownInReport, mainReportHeading, roleVw.CurrentRecordID)
            Case Utilities.CatagoryType.Training
                Dim trainingVw As TrainingView = CType(getViewBase, TrainingView)
                Dim fieldsTobeShownInReport As List(Of String) = New List(Of String)
                'get current checked items from the field list
                Dim curRowView As DataRowView
                Dim curColName As String
                For Each curRowView In Me.chklbReport1FieldColumns.CheckedItems
                    curColName = curRowView("ColumnName").ToString
                    fieldsTobeShownInReport.Add(curColName)
                Next
                mainReportHeading = "Training Details"
                ShowReport(Of TrainingView, Training)(trainingVw, MyGlobals.Training,
                                                      trainingVw.gridViewTraining.SortOrder,
                                                      Me.rbtnDescendingForReport1,
                                                      Me.rbtnDescendingForReport2,
                                                      requestReportType, requestCategoryType,
                                                      requestReportFileName, sortOrderReply, sortOrderReply2,
                                                      fieldsTobeShownInReport, mainReportHeading, trainingVw.CurrentRecordID)
            Case Utilities.CatagoryType.TrainingEvent
                Dim trainingEventVw As TrainingEventView = CType(getViewBase, TrainingEventView)
                Dim fieldsTobeShownInReport As List(Of String) = New List(Of String)
                'get current checked items from the field list
                Dim curRowView As DataRowView
                Dim curColName As String
                For Each curRowView In Me.chklbReport1FieldColumns.CheckedItems
                    curColName = curRowView("ColumnName").ToString
                    fieldsTobeShownInReport.Add(curColName)
                Next
                mainReportHeading = "Training Event Details"
                ' Only one sub-report exists for training events, so an empty string goes in place
                ' of the second sort field.
                ShowReport(Of TrainingEventView, TrainingEvent)(trainingEventVw, MyGlobals.TrainingEvent,
                                                                trainingEventVw.gridViewTrainingEvent.SortOrder,
                                                                Me.rbtnDescendingForReport1,
                                                                Me.rbtnDescendingForReport2,
                                                                requestReportType, requestCategoryType,
                                                                requestReportFileName, sortOrderReply, String.Empty,
                                                                fieldsTobeShownInReport, mainReportHeading, trainingEventVw.CurrentRecordID)
            Case Utilities.CatagoryType.TrainingStatus
                Dim statusVw As StatusView = CType(getViewBase, StatusView)
                Dim fieldsTobeShownInReport As List(Of String) = New List(Of String)
                For Each curRowView As DataRowView In Me.chklbReport1FieldColumns.CheckedItems
                    fieldsTobeShownInReport.Add(curRowView("ColumnName").ToString)
                Next
                mainReportHeading = "Training Expiration Report"
                ' Training status uses the shorter overload: no sub-report options, sort
                ' directions or current record id are passed.
                ShowReport(Of StatusView, TrainingStatus)(statusVw, MyGlobals.TrainingStatus, statusVw.gridViewStatus.SortOrder,
                                                          requestReportType, requestCategoryType, requestReportFileName,
                                                          fieldsTobeShownInReport, mainReportHeading)
        End Select
    End Sub

    ''' <summary>
    ''' Closes the dialog without producing a report.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all three up buttons and picks the target list by the button's Name.
    ''' Renaming a button in the designer makes its click fall through the Select and do nothing.
    ''' </summary>
    Private Sub btnMoveFieldUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveFieldUpReport1.Click, btnMoveFieldUpReport2.Click, btnMoveFieldUpMainReport.Click
        Dim pressedButton As Button = CType(sender, Button)
        Select Case pressedButton.Name
            Case "btnMoveFieldUpReport1"
                SwapFieldPositions(-1, Me.chklstbSubReport1)
            Case "btnMoveFieldUpReport2"
                SwapFieldPositions(-1, Me.chklstbSubReport2)
            Case "btnMoveFieldUpMainReport"
                SwapFieldPositions(-1, Me.chklbReport1FieldColumns)
        End Select
    End Sub

    ''' <summary>
    ''' Same dispatch as the up handler, with direction +1.
    ''' </summary>
    Private Sub btnMoveFieldDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveFieldDownReport1.Click, btnMoveFieldDownReport2.Click, btnMoveFieldDownMainReport.Click
        Dim pressedButton As Button = CType(sender, Button)
        Select Case pressedButton.Name
            Case "btnMoveFieldDownReport1"
                SwapFieldPositions(1, Me.chklstbSubReport1)
            Case "btnMoveFieldDownReport2"
                SwapFieldPositions(1, Me.chklstbSubReport2)
            Case "btnMoveFieldDownMainReport"
                SwapFieldPositions(1, Me.chklbReport1FieldColumns)
        End Select
    End Sub

    ''' <summary>
    ''' Loads the data for the report, stops with a message if there is none, and otherwise calls
    ''' Reports.ShowReport on the view's data base. That call receives every option read from this
    ''' form, including orientation, sub-report hiding, checked sub-report fields and sizing mode.
    ''' </summary>
    Private Sub ShowReport(Of vb As ViewBase, vdb As ViewDataBase)(ByVal myView As vb, ByVal myViewDB As vdb,
                                                                   ByVal mySortOrder As SortOrder,
                                                                   ByVal rbtnSource1 As RadioButton,
                                                                   ByVal rbtnSource2 As RadioButton,
                                                                   ByVal reqReportType As ReportType, ByVal reqCategoryType As CatagoryType,
                                                                   ByVal reqReportFileName As ReportFilename, ByVal subRptOrderByQuery1 As String, ByVal subRptOrderByQuery2 As String,
                                                                   ByVal fieldsTobeDisplayedInReport As List(Of String), ByVal mainReportHeading As String,
                                                                   ByVal currentRecId As Integer)

        Dim viewData As DataSet = Nothing
        Dim mySortOrder1 As SortingType = SortingType.Asc
        Dim mySortOrder2 As SortingType = SortingType.Asc

        ' A current-record report fetches only the view's CurrentRecordID through the data base
        ' passed in. Any other report type takes the view's full data source, sorted by its sort
        ' column and the grid's SortOrder.
        If reqReportType = ReportType.CurrentRecord Then
            viewData = myViewDB.GetRecord(myView.CurrentRecordID)
        Else
            viewData = myView.GetViewDataSource(myView.GetSortColumn(), mySortOrder)
        End If

        ' Nothing, a DataSet with no tables, or an empty first table all show the same information
        ' message and end without opening a report.
        If IsNothing(viewData) OrElse viewData.Tables.Count = 0 OrElse viewData.Tables(0).Rows.Count = 0 Then
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000437"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
            Exit Sub
        End If
        ' Names the table after the category enum member, for example "Employee".
        viewData.Tables(0).TableName = reqCategoryType.ToString 'TableName is directly used by activereports
        ' Ascending unless the matching Descending radio button is checked. The default covers the
        ' case where neither button is set.
        If rbtnSource1.Checked Then mySortOrder1 = SortingType.Desc
        If rbtnSource2.Checked Then mySortOrder2 = SortingType.Desc
        ' The layout file name is the ReportFilename enum member's name plus ".rpx". The checked
        ' items of both sub-report lists are passed as they are, so their order follows the list
        ' order set with the move buttons.
        myView.GetViewDataBase.Reports.ShowReport(reqReportFileName.ToString() & ".rpx", viewData, myView.GetViewDataBase.GetVisibleViewFields,
                                                    myView.CreateListFromDictionary(myView.GetViewDataBase.GetAllFields),
                                                    GetPageOrientation(), mySortOrder1, mySortOrder2, subRptOrderByQuery1, subRptOrderByQuery2, fieldsTobeDisplayedInReport,
                                                    cbHideSub1.Checked, cbHideSub2.Checked,
                                                    chklstbSubReport1.CheckedItems, chklstbSubReport2.CheckedItems,
                                                    rbtnSizeAutoReport1.Checked, rbtnSizeAutoReport2.Checked)
    End Sub

    ''' <summary>
    ''' Training status variant: it loads and checks the data the same way as the other overload,
    ''' but ignores the requested file name and the form's orientation and sort controls.
    ''' </summary>
    Private Sub ShowReport(Of vb As ViewBase, vdb As ViewDataBase)(ByVal myView As vb, ByVal myViewDB As vdb, ByVal mySortOrder As SortOrder,
                                                                   ByVal reqReportType As ReportType,
                                                                   ByVal reqCategoryType As CatagoryType,
                                                                   ByVal reqReportFileName As ReportFilename,
                                                                   ByVal fieldsTobeDisplayedInReport As List(Of String),
                                                                   ByVal mainReportHeading As String)

        Dim viewData As DataSet = Nothing

        If reqReportType = ReportType.CurrentRecord Then
            viewData = myViewDB.GetRecord(myView.CurrentRecordID)
        Else
            viewData = myView.GetViewDataSource(myView.GetSortColumn(), mySortOrder)
        End If

        If IsNothing(viewData) OrElse viewData.Tables.Count = 0 OrElse viewData.Tables(0).Rows.Count = 0 Then
            MsgBox(Language.GetSingleTonInstance.GetDisplayText("000437"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
            Exit Sub
        End If
        viewData.Tables(0).TableName = reqCategoryType.ToString 'TableName is directly used by activereports

        ' Always uses TrainingStatus.rpx, landscape and ascending order, whatever is set on the
        ' form.
        myView.GetViewDataBase.Reports.GenerateTrainingStatusReport("TrainingStatus.rpx", viewData, myView.GetViewDataBase.GetVisibleViewFields,
                                                                    DataDynamics.ActiveReports.Document.PageOrientation.Landscape, SortingType.Asc,
                                                                    mainReportHeading, fieldsTobeDisplayedInReport)
    End Sub

#End Region

#Region " Field Name Order Processing "

    ''' <summary>
    ''' Moves the selected row one step in the given direction by swapping the cell values and check
    ''' states of two DataTable rows, not by moving rows. The selection follows the moved field.
    ''' Nothing happens when no row is selected.
    ''' </summary>
    Private Sub SwapFieldPositions(direction As Integer, chklstBoxSource As hgCheckedListBox)
        If chklstBoxSource.SelectedIndex = -1 Then Exit Sub

        Dim dt As DataTable
        dt = CType(chklstBoxSource.DataSource, DataTable)

        Dim currentSelectedRow As Integer
        currentSelectedRow = chklstBoxSource.SelectedIndex

        ' Moving past either end wraps by swapping with the opposite end. With 5 items, pressing
        ' down at index 4 makes direction -4, so index 4 trades places with index 0; pressing up
        ' at index 0 makes direction 4. With one item, direction becomes 0 and the row swaps with
        ' itself.
        If direction > 0 Then
            If (currentSelectedRow >= chklstBoxSource.Items.Count - 1) Then
                direction = -1 * (chklstBoxSource.Items.Count - 1)
            End If
        Else
            If (currentSelectedRow <= 0) Then
                direction = chklstBoxSource.Items.Count - 1
            End If
        End If

        'save values up
        Dim lCurColumnName As String = dt.Rows(currentSelectedRow)("ColumnName").ToString
        Dim lCurFieldLabel As String = dt.Rows(currentSelectedRow)("FieldLabel").ToString
        Dim lCurPrefix As String = dt.Rows(currentSelectedRow)("Prefix").ToString
        Dim lCurChecked As Boolean = chklstBoxSource.GetItemChecked(currentSelectedRow)
        ' Both check states are read before any write, because SetItemChecked on the current row
        ' would otherwise change what is read for the other row.
        Dim lNextChecked As Boolean = chklstBoxSource.GetItemChecked(currentSelectedRow + direction)

        'move the down value up
        dt.Rows(currentSelectedRow)("ColumnName") = dt.Rows(currentSelectedRow + direction)("ColumnName").ToString
        dt.Rows(currentSelectedRow)("FieldLabel") = dt.Rows(currentSelectedRow + direction)("FieldLabel").ToString
        dt.Rows(currentSelectedRow)("Prefix") = dt.Rows(currentSelectedRow + direction)("Prefix").ToString
        ' The neighbour's check state moves with its values, so each field keeps its tick after
        ' the swap. For sub-report lists, SetItemChecked raises ItemCheck and passes through the
        ' same limit checks.
        chklstBoxSource.SetItemChecked(currentSelectedRow, lNextChecked)

        'complete swap by moving user selected row to down
        currentSelectedRow += direction


        ' Selecting the target row before writing back keeps the selection on the field the user
        ' is moving, so repeated clicks keep moving that field.
        chklstBoxSource.SelectedIndex = currentSelectedRow
        dt.Rows(currentSelectedRow)("ColumnName") = lCurColumnName
        dt.Rows(currentSelectedRow)("FieldLabel") = lCurFieldLabel
        dt.Rows(currentSelectedRow)("Prefix") = lCurPrefix
        chklstBoxSource.SetItemChecked(currentSelectedRow, lCurChecked)

    End Sub

    ''' <summary>
    ''' Portrait unless the Landscape button is checked.
    ''' </summary>
    Public Function GetPageOrientation() As DataDynamics.ActiveReports.Document.PageOrientation
        Dim pgOrientation As DataDynamics.ActiveReports.Document.PageOrientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        If rbtnLandscape.Checked Then pgOrientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Return pgOrientation
    End Function

    ''' <summary>
    ''' Joins every checked row as "Prefix.ColumnName" in list order, separated by ", ". Rows
    ''' RoleName and RoleComments with prefix tblRole give "tblRole.RoleName, tblRole.RoleComments".
    ''' With no checked rows it returns an empty string.
    ''' </summary>
    Private Function GetOrderByQuery(ByVal chklbSource As hgCheckedListBox) As String
        'Create the string to be used for the Order By Clause in the SQL query
        Dim sbOrderByQuery As New StringBuilder
        Dim curColName As String
        Dim curFieldLabel As String
        Dim curPrefix As String
        For index As Integer = 0 To chklbSource.CheckedItems.Count - 1 Step 1
            curColName = CType(chklbSource.CheckedItems(index), DataRowView)("ColumnName").ToString
            curFieldLabel = CType(chklbSource.CheckedItems(index), DataRowView)("FieldLabel").ToString
            curPrefix = CType(chklbSource.CheckedItems(index), DataRowView)("Prefix").ToString
            ' The first entry gets no leading separator, so the result never starts with a comma.
            If index = 0 Then
                sbOrderByQuery.Append(curPrefix + "." + curColName)
            Else
                sbOrderByQuery.Append(", " + curPrefix + "." + curColName)
            End If
        Next
        Return sbOrderByQuery.ToString
    End Function

#End Region

#Region " Switch Sub Reports Off/On "

    ''' <summary>
    ''' While "hide" is checked, every control of sub-report 1 is disabled. The checked fields, sort
    ''' choice and sizing stay as they were and are still passed to the report along with the hide
    ''' flag.
    ''' </summary>
    Private Sub cbHideSub1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHideSub1.Click
        If cbHideSub1.Checked = True Then
            chklstbSubReport1.Enabled = False
            btnMoveFieldDownReport1.Enabled = False
            btnMoveFieldUpReport1.Enabled = False
            ddlFieldSortForReport1.Enabled = False
            rbtnAscendingForReport1.Enabled = False
            rbtnDescendingForReport1.Enabled = False
            rbtnSizeAutoReport1.Enabled = False
            rbtnSizeFixedReport1.Enabled = False
        Else
            chklstbSubReport1.Enabled = True
            btnMoveFieldDownReport1.Enabled = True
            btnMoveFieldUpReport1.Enabled = True
            ddlFieldSortForReport1.Enabled = True
            rbtnAscendingForReport1.Enabled = True
            rbtnDescendingForReport1.Enabled = True
            rbtnSizeAutoReport1.Enabled = True
            rbtnSizeFixedReport1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same as the sub-report 1 handler, for the second sub-report's controls.
    ''' </summary>
    Private Sub cbHideSub2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHideSub2.Click
        If cbHideSub2.Checked = True Then
            chklstbSubReport2.Enabled = False
            btnMoveFieldDownReport2.Enabled = False
            btnMoveFieldUpReport2.Enabled = False
            ddlFieldSortForReport2.Enabled = False
            rbtnAscendingForReport2.Enabled = False
            rbtnDescendingForReport2.Enabled = False
            rbtnSizeAutoReport2.Enabled = False
            rbtnSizeFixedReport2.Enabled = False
        Else
            chklstbSubReport2.Enabled = True
            btnMoveFieldDownReport2.Enabled = True
            btnMoveFieldUpReport2.Enabled = True
            ddlFieldSortForReport2.Enabled = True
            rbtnAscendingForReport2.Enabled = True
            rbtnDescendingForReport2.Enabled = True
            rbtnSizeAutoReport2.Enabled = True
            rbtnSizeFixedReport2.Enabled = True
        End If
    End Sub
#End Region

#Region " Adding Sort Options Based on Checked Items "

    ''' <summary>
    ''' Enforces the column limit on sub-report 1 (four in portrait, six in landscape), refuses to
    ''' uncheck the last field, and keeps the sort dropdown in step with the checks. ItemCheck fires
    ''' before the state changes, so CheckedItems and CheckedIndices still show the old state, and
    ''' setting e.NewValue to e.CurrentValue cancels the change.
    ''' </summary>
    Private Sub chklstbSubReport1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chklstbSubReport1.ItemCheck
        If rbtnPortrait.Checked Then
            'chklstbSubReport1 check controls
            If Not chklstbSubReport1.CheckedIndices.Contains(chklstbSubReport1.SelectedIndex) AndAlso chklstbSubReport1.CheckedItems.Count >= 4 AndAlso e.NewValue = CheckState.Checked Then
                ' Refused only when the selected row is not already checked, the old count has
                ' reached the limit and the row is being checked. With four checked in portrait, a
                ' fifth check is undone after the message.
                MsgBox(Language.GetSingleTonInstance.GetDisplayText("000532"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
                e.NewValue = e.CurrentValue
            Else
                If e.NewValue = CheckState.Checked Then
                    ' The newly checked row is taken from SelectedItem, so the dropdown gains the
                    ' selected row, which is the row being toggled when the user selects before
                    ' checking.
                    ddlFieldSortForReport1.Items.Add(chklstbSubReport1.SelectedItem)
                Else
                    If e.NewValue = CheckState.Unchecked AndAlso chklstbSubReport1.CheckedIndices.Count = 1 Then
                        ' At most one row is checked, so this uncheck would leave the sub-report
                        ' with no fields; the change is cancelled.
                        e.NewValue = e.CurrentValue
                    Else
                        If e.NewValue = CheckState.Unchecked Then
                            ddlFieldSortForReport1.Items.Remove(chklstbSubReport1.SelectedItem)
                            ' If the removed row was the dropdown's selection, the selection falls
                            ' back to the first entry. At least one row stays checked, but the
                            ' dropdown only keeps an entry if SelectedItem matched a row that was
                            ' added earlier.
                            If CType(ddlFieldSortForReport1.SelectedItem, DataRowView) Is Nothing Then
                                ddlFieldSortForReport1.SelectedIndex = 0
                            End If
                        End If
                    End If
                End If
            End If
        Else
            'chklstbSubReport1 check controls landscape mode 6 columns allowed
            If Not chklstbSubReport1.CheckedIndices.Contains(chklstbSubReport1.SelectedIndex) AndAlso chklstbSubReport1.CheckedItems.Count >= 6 AndAlso e.NewValue = CheckState.Checked Then
                ' Landscape branch: same rules with a limit of six and its own message.
                MsgBox(Language.GetSingleTonInstance.GetDisplayText("000533"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
                e.NewValue = e.CurrentValue
            Else
                If e.NewValue = CheckState.Checked Then
                    ddlFieldSortForReport1.Items.Add(chklstbSubReport1.SelectedItem)
                Else
                    If e.NewValue = CheckState.Unchecked AndAlso chklstbSubReport1.CheckedIndices.Count = 1 Then
                        e.NewValue = e.CurrentValue
                    Else
                        If e.NewValue = CheckState.Unchecked Then
                            ddlFieldSortForReport1.Items.Remove(chklstbSubReport1.SelectedItem)
                            If CType(ddlFieldSortForReport1.SelectedItem, DataRowView) Is Nothing Then
                                ddlFieldSortForReport1.SelectedIndex = 0
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the sub-report 1 handler, applied to the second sub-report list and its sort
    ''' dropdown.
    ''' </summary>
    Private Sub chklstbSubReport2_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chklstbSubReport2.ItemCheck
        If rbtnPortrait.Checked Then
            'chklstbSubReport2 check controls
            If Not chklstbSubReport2.CheckedIndices.Contains(chklstbSubReport2.SelectedIndex) AndAlso chklstbSubReport2.CheckedItems.Count >= 4 AndAlso e.NewValue = CheckState.Checked Then
                MsgBox(Language.GetSingleTonInstance.GetDisplayText("000532"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
                e.NewValue = e.CurrentValue
            Else
                If e.NewValue = CheckState.Checked Then
                    ddlFieldSortForReport2.Items.Add(chklstbSubReport2.SelectedItem)
                Else
                    If e.NewValue = CheckState.Unchecked AndAlso chklstbSubReport2.CheckedIndices.Count = 1 Then
                        e.NewValue = e.CurrentValue
                    Else
                        If e.NewValue = CheckState.Unchecked Then
                            ddlFieldSortForReport2.Items.Remove(chklstbSubReport2.SelectedItem)
                            ' Unlike the sub-report 1 handler, this resets the sort selection to
                            ' the first entry after every removal, even when the selected entry
                            ' was not the one removed.
                            ddlFieldSortForReport2.SelectedIndex = 0
                        End If
                    End If
                End If
            End If
        Else
            'chklstbSubReport2 check controls landscape mode 6 columns allowed
            If Not chklstbSubReport2.CheckedIndices.Contains(chklstbSubReport2.SelectedIndex) AndAlso chklstbSubReport2.CheckedItems.Count >= 6 AndAlso e.NewValue = CheckState.Checked Then
                MsgBox(Language.GetSingleTonInstance.GetDisplayText("000533"), MsgBoxStyle.Information, Language.GetSingleTonInstance.GetDisplayText("000342"))
                e.NewValue = e.CurrentValue
            Else
                If e.NewValue = CheckState.Checked Then
                    ddlFieldSortForReport2.Items.Add(chklstbSubReport2.SelectedItem)
                Else
                    If e.NewValue = CheckState.Unchecked AndAlso chklstbSubReport2.CheckedIndices.Count = 1 Then
                        e.NewValue = e.CurrentValue
                    Else
                        If e.NewValue = CheckState.Unchecked Then
                            ddlFieldSortForReport2.Items.Remove(chklstbSubReport2.SelectedItem)
                            ddlFieldSortForReport2.SelectedIndex = 0
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings both sub-reports back within the portrait limit of four by unchecking their fifth and
    ''' sixth checked rows. Only two rows per list are removed, which matches the landscape limit of
    ''' six.
    ''' </summary>
    Private Sub rbtnPortrait_MouseUp(sender As Object, e As MouseEventArgs) Handles rbtnPortrait.MouseUp
        'pop check of two latest columns
        If chklstbSubReport1.CheckedIndices.Count > 5 Then
            ' Index 5 is cleared before index 4 because clearing index 4 first would lower the
            ' count to five, and the second test would then skip the sixth row. With checked rows
            ' {0,1,2,3,7,9}, row 9 goes first and then row 7.
            chklstbSubReport1.SetItemCheckState(chklstbSubReport1.CheckedIndices(5), CheckState.Unchecked)
        End If
        If chklstbSubReport1.CheckedIndices.Count > 4 Then
            chklstbSubReport1.SetItemCheckState(chklstbSubReport1.CheckedIndices(4), CheckState.Unchecked)
        End If
        If chklstbSubReport2.CheckedIndices.Count > 5 Then
            chklstbSubReport2.SetItemCheckState(chklstbSubReport2.CheckedIndices(5), CheckState.Unchecked)
        End If
        If chklstbSubReport2.CheckedIndices.Count > 4 Then
            chklstbSubReport2.SetItemCheckState(chklstbSubReport2.CheckedIndices(4), CheckState.Unchecked)
        End If
        ' Rebuilds both sort dropdowns from the rows still checked, since the uncheck path of the
        ' ItemCheck handlers removes SelectedItem rather than the row just cleared.
        InitSortOptions()
    End Sub

#End Region

End Class
