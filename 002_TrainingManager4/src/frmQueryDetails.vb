' Provides a dialog for creating or editing a custom query: a name box plus a stack of
' QueryItemControl rows in PanelQueryItems, one per query condition. InitializeEdit or
' InitializeNew must be called before the form is used, because they set _viewData and
' _customQuery, which the field list, the row loading and the saving all read. The form always
' keeps one unused row at the end of the stack, and adds another whenever a row stops being
' unused. On OK, SaveChanges writes the name, deletes hidden rows and updates changed rows.
' FormClosing keeps the dialog open unless DialogResult is OK or Cancel.
Imports Training_Manager_4.CustomQuery
Imports Training_Manager_4.ViewDataBase
Imports System.ComponentModel

Public Class frmQueryDetails
    
    Private _queryID As Integer
    Private _customQuery As CustomQuery
    Private _viewData As ViewDataBase
    Private _viewType As ViewDataBase.ViewTypes
    Private _fieldsList As List(Of FieldInfo)
    Private _queryOperators As List(Of QueryOperator)
    Private _dataChanged As Boolean

    ''' <summary>
    ''' Holds the rows returned by GetQueryItems when an existing query is loaded; it stays Nothing
    ''' for a new query.
    ''' </summary>
    Private _tblQueryItems As DataTable = Nothing

    ''' <summary>
    ''' Loads an existing query by ID and fills the name and rows; any failure is only shown in a
    ''' message box, leaving the form partly filled.
    ''' </summary>
    Friend Sub InitializeEdit(viewData As ViewDataBase, queryID As Integer)
        _viewData = viewData
        _queryID = queryID
        Try
            _customQuery = viewData.Query.GetCustomQuery(queryID)
            LoadQueryData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Friend Sub InitializeNew(viewData As ViewDataBase, viewType As ViewDataBase.ViewTypes)
        Try
            _viewData = viewData
            _viewType = viewType
            _customQuery = viewData.Query.GetNewQuery
            ' Setting the name raises TextChanged, which sets _dataChanged, so the flag is reset
            ' below to mark the fresh form as unchanged.
            txtQueryName.Text = Language.GetSingleTonInstance.GetDisplayText("000423")
            AddRequiredQueryItemControl()
            _dataChanged = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LoadQueryData()
        If Not IsNothing(_customQuery) Then
            txtQueryName.Text = _customQuery.QueryName.ToString
        End If
        LoadQueryItems()
        AddRequiredQueryItemControl()
        ' Reset after loading, because filling txtQueryName raised TextChanged.
        _dataChanged = False
    End Sub

    Private Sub LoadQueryItems()
        Try
            _tblQueryItems = _customQuery.GetQueryItems()

            For Each row As DataRow In _tblQueryItems.Rows
                ' Rows with a null OperatorType keep operatorType at 0; upperValue and itemGroup
                ' are always empty and 0 for loaded rows.
                Dim itemID As Integer = row.Item("QueryItemID")
                Dim fieldName As String = row.Item("Fieldname").ToString
                Dim operatorType As Integer
                If Not Convert.IsDBNull(row.Item("OperatorType")) Then
                    operatorType = CType(row.Item("OperatorType"), Integer)
                End If
                Dim value As String = row.Item("QueryItemValue").ToString
                Dim upperValue As String = String.Empty
                Dim itemGroup As Integer = 0

                ' Items whose field is not in fieldsList are skipped, so they get no row and are
                ' left alone by SaveChanges.
                If IsValidField(fieldName) Then
                    AddQueryItemControl(itemID, itemGroup, fieldName, operatorType, value, upperValue)
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    
    Private Sub AddQueryItemControl()
        ' Nothing becomes 0 for the Integer parameters and a null reference for the Strings,
        ' giving an empty row with item ID 0.
        AddQueryItemControl(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Function IsValidField(fieldName As String) As Boolean
        ' Compares lower-cased names, so "Name" and "NAME" match; reading fieldsList may run
        ' GetFields on first use.
        For Each entry In fieldsList
            If entry.ColumnName.ToLower = fieldName.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub AddQueryItemControl(itemID As Integer, itemGroup As Integer, fieldName As String, operatorType As Integer, value As String, upperValue As String)
        ' One cached operator list is passed to every row.
        Dim queryOperators As List(Of QueryOperator) = GetQueryOperators()
        Dim addItemControl = New QueryItemControl
        addItemControl.Initialize(fieldsList, itemID, itemGroup, fieldName, operatorType, value, queryOperators)

        Me.SuspendLayout()

        PanelQueryItems.Controls.Add(addItemControl)

        addItemControl.Dock = DockStyle.Top
        ' Moves the new row to the front of the panel's z-order, which sets its place among the
        ' top-docked rows.
        addItemControl.BringToFront()
        ' Each row can trigger this check when it stops being unused, so the stack grows one empty
        ' row at a time.
        AddHandler addItemControl.UnusedChanged, AddressOf AddRequiredQueryItemControl 'add new query item row when one has been changed from unused		

        Me.ResumeLayout()
    End Sub

    Private Sub AddRequiredQueryItemControl()
        '### make sure there is at least one unused item control ###        
        Dim unusedFound As Boolean

        ' The loop casts every panel control to QueryItemControl, so the panel must hold only such
        ' rows; an empty panel ends with one row added.
        For Each control As QueryItemControl In PanelQueryItems.Controls
            If control.Unused = True Then
                unusedFound = True
                Exit For
            End If
        Next

        If Not unusedFound Then
            AddQueryItemControl()
        End If

    End Sub

    Private Function GetFields() As List(Of FieldInfo)
        ' The data set is used only for its column set; a field is offered only if it is visible
        ' and a column of the first table, for example a visible field whose column is missing is
        ' left out.
        Dim queriedData As DataSet = _viewData.GetQueriedData(0, 0, New List(Of String))

        '### get fields ###
        Dim rdlFields As New List(Of FieldInfo)
        Dim fieldList As New List(Of FieldInfo)

        For Each entry As KeyValuePair(Of String, FieldInfo) In _viewData.GetAllFields
            If entry.Value.Visible = True Then
                If queriedData.Tables(0).Columns.Contains(entry.Value.ColumnName) Then
                    Dim field As FieldInfo = entry.Value
                    If field.Visible Then
                        fieldList.Add(field)
                    End If
                End If
            End If
        Next

        Return fieldList

    End Function

    Private Function GetQueryOperators() As List(Of QueryOperator)
        If IsNothing(_queryOperators) Then
            ' Loaded once per form instance and reused by every row added later.
            _queryOperators = CustomQuery.GetQueryOperators()
        End If

        Return _queryOperators
    End Function

    ''' <summary>
    ''' Name of query
    ''' </summary>
    Public ReadOnly Property QueryName As String
        Get
            Return txtQueryName.Text
        End Get
    End Property

    ''' <summary>
    ''' ID of edited query
    ''' </summary>
    Public ReadOnly Property QueryID As Integer
        Get
            Return _customQuery.QueryID
        End Get
    End Property

    ''' <summary>
    ''' List of fields that can be used in query
    ''' </summary>
    Public Property fieldsList As List(Of FieldInfo)
        Get
            ' Built lazily from the view data on first read; a caller can assign the list
            ' beforehand so GetFields is not run.
            If _fieldsList Is Nothing Then
                _fieldsList = GetFields()
            End If
            Return _fieldsList
        End Get
        Set(ByVal value As List(Of FieldInfo))
            _fieldsList = value
        End Set
    End Property

    Private Sub txtQueryName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQueryName.TextChanged
        _dataChanged = True
    End Sub

    Private Sub SaveChanges()
        Try
            ' Starts from the name-change flag; any hidden row counts as a change as well.
            Dim changesFound As Boolean = _dataChanged
            For Each control As QueryItemControl In PanelQueryItems.Controls
                ' Visible item controls with changes count, as do hidden (removed) item controls
                ' and a change to the query name.
                If (control.HasChanges = True And control.Visible) Or Not control.Visible Then
                    changesFound = True
                End If
            Next


            If changesFound = False Then
                ' With no changes the result is Abort, which FormClosing will not let through, so
                ' the dialog stays open after the message.
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                MsgBox(Language.GetSingleTonInstance.GetDisplayText("000468"))
                Exit Sub
            End If


            ' The name is written before the items, so a failure in the item loop leaves the new
            ' name already saved.
            _customQuery.UpdateQueryName(txtQueryName.Text, _viewType)

            '### update / insert query Items ###                        
            For Each control As QueryItemControl In PanelQueryItems.Controls
                Dim isNewQueryItem As Boolean = Not control.Visible

                ' Hidden rows are deleted by their stored ID; visible rows are written only if
                ' HasChanges reports edits.
                If Not control.Visible Then
                    _customQuery.DeleteQueryItem(control.QueryItemID)
                Else
                    If control.HasChanges Then
                        _customQuery.UpdateQueryItem(control.QueryItemID, control.ItemGroup, control.FieldName, control.OperatorType, control.Value, control.UpperValue)
                    End If
                End If
            Next

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As OleDb.OleDbException
            ' A duplicate-key error from the database is matched by its message text and shown
            ' with a localized explanation; format argument 0 is a newline and 1 is the raw
            ' message.
            If ex.Message.Contains("The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship.  Change the data in the field or fields that contain duplicate data, remove the index, or redefine the index to permit duplicate entries and try again.") Then
                MsgBox(String.Format(Language.GetSingleTonInstance.GetDisplayText("000467"), vbNewLine, ex.Message))
            Else
                MsgBox(ex.Message)
            End If
            ' Abort keeps the form open so the user can correct the data and press OK again.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try


    End Sub

    ''' <summary>
    ''' Boolean - test if the user made any changes to the query.
    ''' </summary>
    Private Function HaveChanges() As Boolean
        ' Unlike SaveChanges, hidden rows count here only if their own HasChanges is true.
        If _dataChanged Then
            Return True
        End If

        Dim changesFound As Boolean

        For Each control As QueryItemControl In PanelQueryItems.Controls
            If control.HasChanges = True Then
                changesFound = True
                Exit For
            End If
        Next

        Return changesFound

    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' SaveChanges leaves DialogResult as OK only after every write has succeeded; otherwise it
        ' is Abort and the form stays open.
        SaveChanges()
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False if the value holds any of these characters, each of which has a special
    ''' meaning in Access-style LIKE patterns; for example "ab-c" fails and "abc" passes.
    ''' </summary>
    Private Function CheckIfValidCharacters(value As String) As Boolean
        '### check special characters ###
        If value.Contains("*") Then
            Return False
        End If
        If value.Contains("?") Then
            Return False
        End If
        If value.Contains("[") Then
            Return False
        End If
        If value.Contains("]") Then
            Return False
        End If
        If value.Contains("!") Then
            Return False
        End If
        If value.Contains("-") Then
            Return False
        End If
        If value.Contains("#") Then
            Return False
        End If
        If value.Contains("%") Then
            Return False
        End If

        Return True
    End Function

    Private Sub frmQueryDetails_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' All visible captions come from the language table, so the text shown depends on the
        ' current language.
        Me.DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000419")
        Me.DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance.GetDisplayText("000420")
        Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000421")
        Label2.Text = Language.GetSingleTonInstance.GetDisplayText("000422")
        btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000074")
        btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
    End Sub

    Private Sub frmQueryDetails_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '### dont let the form close ###
        If Me.DialogResult = Windows.Forms.DialogResult.OK Or Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            ' Only OK, set after a successful save, and Cancel, set by the Cancel button, let the
            ' form close; any other result, such as Abort after a failed save, cancels the close.
            e.Cancel = False
            Exit Sub
        End If
        e.Cancel = True
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting Cancel lets FormClosing pass, so the form can close without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
