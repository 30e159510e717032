''' <summary>
''' A single row of a query builder that lets the user pick a field, a comparison operator and a
''' value. Initialize fills the field list, restores any stored value into the editor matching the
''' stored operator's category, then selects the stored field and operator, and only then starts
''' listening for field changes. Each field change swaps which value editor is in front and reloads
''' the operators for that field's data type. The read-only properties give the owner the current
''' row, and UnusedChanged tells it when a field change or delete may have changed which rows are
''' empty.
''' </summary>
Public Class QueryItemControl

    Friend Event UnusedChanged()

    Private _fields As List(Of FieldInfo)
    Private _operators As List(Of CustomQuery.QueryOperator)
    Private _queryItemID As Integer
    Private _queryItemGroup As Integer

    Friend Sub Initialize(ByVal fields As List(Of FieldInfo), ByVal itemID As Integer, ByVal itemGroup As Integer, ByVal fieldName As String, ByVal operatorType As Integer, ByVal value As String, ByVal operators As List(Of CustomQuery.QueryOperator))

        lblMessage.Text = Language.GetSingleTonInstance.GetDisplayText("000424")

        _fields = fields
        _operators = operators

        _queryItemID = itemID

        ' Start the date editor at today so a date field has a sensible value when nothing was
        ' stored.
        dateValue.Value = Now.Date

        ' populate fields
        comboFields.DataSource = fields

        ' Now populate the proper value based on the stored values
        If Not String.IsNullOrEmpty(value) Then

            ' Every operator whose OperatorType matches is used, and its category, not the field,
            ' picks which editor receives the stored value.
            For Each op As CustomQuery.QueryOperator In operators
                If op.OperatorType = operatorType Then

                    Select Case op.Category
                        Case CustomQuery.QueryOperator.Categories.dateTime
                            dateValue.Value = CDate(value).Date
                        Case CustomQuery.QueryOperator.Categories.numeric
                            numericValue.Value = CDec(value)
                        Case CustomQuery.QueryOperator.Categories.checkbox
                            ' A stored "1" passes CBool as True and is kept as "True", the reverse
                            ' of the 1/0 form that Value produces.
                            hgchkValue.YesNo = CStr(CBool(value))
                        Case Else
                            txtValue.Text = value
                    End Select

                End If
            Next

        End If

        ' The field must be selected before its operators are loaded, and the operators loaded
        ' before the stored one can be matched.
        SetComboFieldsValue(fieldName)
        LoadSelectedFieldOptions()
        SetOperatorType(operatorType)

        ' The handler is attached last, so selections made during setup cannot trigger a second
        ' reload.
        AddHandler comboFields.SelectedIndexChanged, AddressOf handleFieldChange

    End Sub

    Public ReadOnly Property Unused() As Boolean
        Get
            ' A row hidden by Delete is never reported as unused, only a visible row with no field
            ' chosen.
            If comboFields.SelectedIndex = -1 AndAlso Visible Then
                Return True
            End If
            Return False
        End Get
    End Property

    Public ReadOnly Property QueryItemID() As Integer
        Get
            Return _queryItemID
        End Get
    End Property

    Public ReadOnly Property FieldName() As String
        Get
            If Not IsNothing(comboFields.SelectedItem)
                Return CType(comboFields.SelectedItem, FieldInfo).ColumnName
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property OperatorType() As Integer
        Get
            If Not IsNothing(comboOperators.SelectedItem)
                Return CType(comboOperators.SelectedItem, CustomQuery.QueryOperator).OperatorType
            End If
        End Get
    End Property

    ''' <summary>
    ''' True as soon as any field is selected; the value and operator are not checked.
    ''' </summary>
    Public ReadOnly Property HasChanges() As Boolean
        Get
            If String.IsNullOrEmpty(FieldName) Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Expects a field to be selected, since it reads FieldType from the selected item; the editor
    ''' is chosen by FieldType, while the operators follow the field's OleDb DataType.
    ''' </summary>
    Public ReadOnly Property Value() As String
        Get
            'based on the type of the control put the value in.
            Select Case CType(comboFields.SelectedItem, FieldInfo).FieldType
                Case Customization.FieldType.Numeric
                    Return CStr(numericValue.Value)
                Case Customization.FieldType.DateTime
                    Return CStr(dateValue.Value.Date)
                Case Customization.FieldType.YesNo
                    Return CStr(If(CBool(hgchkValue.YesNo), 1, 0))
                Case Else
                    Return txtValue.Text
            End Select
        End Get
    End Property

    Public ReadOnly Property ItemGroup() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property UpperValue() As String
        Get
            Return Nothing
        End Get
    End Property

    Private Sub SetComboFieldsValue(ByVal fieldName As String)

        ' The first item whose ColumnName matches wins; with no match the index is -1, which shows
        ' the message label instead of the editors.
        For i As Integer = 0 To comboFields.Items.Count - 1
            If CType(comboFields.Items.Item(i), FieldInfo).ColumnName = fieldName Then
                comboFields.SelectedIndex = i
                Exit Sub
            End If
        Next

        comboFields.SelectedIndex = -1

    End Sub

    Private Sub SetOperatorType(ByVal operatorType As Integer)

        Dim index As Integer = 0

        For Each op As CustomQuery.QueryOperator In comboOperators.Items()

            If op.OperatorType = operatorType Then
                comboOperators.SelectedIndex = index
                Exit Sub
            End If

            index += 1

        Next

        ' An unmatched operator falls back to the first one loaded for the field, if there is any.
        If comboOperators.Items.Count > 0 Then
            comboOperators.SelectedIndex = 0
        End If


    End Sub

    Private Sub LoadQueryOperators(ByVal fi As FieldInfo)

        Dim category As CustomQuery.QueryOperator.Categories

        ' Integer and Double share the numeric operators; any type not listed here gets the text
        ' operators.
        Select Case fi.DataType
            Case OleDb.OleDbType.Date
                category = CustomQuery.QueryOperator.Categories.dateTime
            Case OleDb.OleDbType.Integer
                category = CustomQuery.QueryOperator.Categories.numeric
            Case OleDb.OleDbType.Double
                category = CustomQuery.QueryOperator.Categories.numeric
            Case OleDb.OleDbType.Boolean
                category = CustomQuery.QueryOperator.Categories.checkbox
            Case Else
                category = CustomQuery.QueryOperator.Categories.text
        End Select

        ' The list is refilled on each field change so only operators of the field's category can
        ' be picked.
        comboOperators.Items.Clear()

        For Each op As CustomQuery.QueryOperator In _operators
            If op.Category = category Then
                comboOperators.Items.Add(op)
            End If
        Next

        If comboOperators.Items.Count > 0 Then
            comboOperators.SelectedIndex = 0
        End If

    End Sub

    Private Sub LoadSelectedFieldOptions()

        Dim fieldInfo As FieldInfo = CType(comboFields.SelectedItem, FieldInfo)

        ' With no field, the operator list and delete button are hidden and the message label
        ' covers the editors.
        comboOperators.Visible = Not IsNothing(fieldInfo)
        btnDelete.Visible = Not IsNothing(fieldInfo)

        If IsNothing(fieldInfo) Then
            lblMessage.BringToFront()
            Exit Sub
        End If

        ' All editors are docked to fill the same area on Load, so bringing one to the front is
        ' what makes it the visible editor.
        Select Case fieldInfo.FieldType
            Case Customization.FieldType.Numeric
                numericValue.BringToFront()
            Case Customization.FieldType.DateTime
                dateValue.BringToFront()
            Case Customization.FieldType.YesNo
                hgchkValue.BringToFront()
            Case Else
                txtValue.BringToFront()
        End Select

        LoadQueryOperators(fieldInfo)

        RaiseEvent UnusedChanged()

    End Sub

    Private Sub handleFieldChange(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadSelectedFieldOptions()
    End Sub

    Private Sub QueryItemControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        hgchkValue.Dock = DockStyle.Fill
        txtValue.Dock = DockStyle.Fill
        numericValue.Dock = DockStyle.Fill
        dateValue.Dock = DockStyle.Fill
        lblMessage.Dock = DockStyle.Fill

        '>>>>>>>>>>>>>>>>>>>>LANGUAGE FUNCTION<<<<<<<<<<<<<<<<<<<<<<<<<<<<
        '<Language Tag 003>
        btnDelete.Text = Language.GetSingleTonInstance.GetDisplayText("000508")
        '>>>>>>>>>>>>>>>>>>>>LANGUAGE FUNCTION<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' The row is hidden rather than removed, so it stops counting as unused and the owner can
        ' recount on the event.
        Visible = False
        RaiseEvent UnusedChanged()
    End Sub
End Class
