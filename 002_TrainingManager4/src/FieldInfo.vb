' Describes one column shown in a view: its database name, display label, OleDb data type,
' visibility, order, and whether it is built in or read-only. The first constructor chains into
' the second, passing OleDbType.Empty and not read-only. The third sets only the column, the label
' and an alias prefix for joined queries that repeat column names. FieldType is derived from
' DataType for date, numeric and boolean types, and otherwise comes from the stored value. An
' empty label falls back to the column name.
Option Strict On
Option Explicit On 

Public Class FieldInfo
  Private _builtInField As Boolean
  Private _columnName As String
  Private _dataType As OleDb.OleDbType
  Private _dataLength As Integer
  Private _fieldLabel As String
  Private _visible As Boolean
  Private _viewType As ViewDataBase.ViewTypes
  Private _displayIndex As Integer
  ''' <summary>
  ''' The stored type is only a fallback; the FieldType getter overrides it for date, numeric and
  ''' boolean data types.
  ''' </summary>
  Private _fieldType As Customization.FieldType
  Private _isReadOnly As Boolean
  Private _fieldID As Integer
  Private aliasPrefix As String

  Sub New(ByVal viewType As ViewDataBase.ViewTypes, ByVal columnName As String, ByVal fieldLabel As String, ByVal builtInField As Boolean, ByVal visible As Boolean)
    Me.New(viewType, columnName, fieldLabel, builtInField, visible, OleDb.OleDbType.Empty, False)
  End Sub

  Sub New(ByVal viewType As ViewDataBase.ViewTypes, ByVal columnName As String, ByVal fieldLabel As String, ByVal builtInField As Boolean, ByVal visible As Boolean, ByVal datatype As OleDb.OleDbType, ByVal isReadOnly As Boolean)
    _viewType = viewType
    _columnName = columnName
    _fieldLabel = fieldLabel
    _builtInField = builtInField
    _visible = visible
    If IsNothing(datatype) Then datatype = OleDb.OleDbType.VarChar
    _dataType = datatype
    _isReadOnly = isReadOnly
  End Sub

  ''' <summary>
  ''' Prefix is added for query columns with the same name
  ''' </summary>
  ''' <param name="columnName">Column Name</param>
  ''' <param name="fieldLabel">Label</param>
  ''' <param name="prefix">Prefix is added for query columns with the same name</param>
  Sub New(ByVal columnName As String, ByVal fieldLabel As String, ByVal prefix As String)
    ' Sets only the column, label and prefix, so view type, data type and flags keep their
    ' defaults.
    _columnName = columnName
    _fieldLabel = fieldLabel
    aliasPrefix = prefix
  End Sub

  Public Overrides Function ToString() As String
    ' Shows the label, falling back to the column name when the label is empty; for example,
    ' column Dept with label Department prints Department.
    If String.IsNullOrEmpty(_fieldLabel) OrElse _fieldLabel = _columnName Then Return _columnName
    Return _fieldLabel
  End Function

  Public Property IsReadOnly() As Boolean
    Get
      Return _isReadOnly
    End Get
    Set(ByVal value As Boolean)
      _isReadOnly = value
    End Set
  End Property

  Public Property FieldID() As Integer
    Get
      Return _fieldID
    End Get
    Set(ByVal value As Integer)
      _fieldID = value
    End Set
  End Property

  Public Property FieldType() As Customization.FieldType
    Get
      ' The data type takes precedence over the stored field type: Date, DBDate and DBTime map to
      ' DateTime; Decimal, Currency and Integer map to Numeric; Boolean maps to YesNo. Other
      ' types, such as VarChar, return whatever was last set, so setting FieldType on an Integer
      ' column has no visible effect.
      If _dataType = OleDb.OleDbType.Date OrElse _dataType = OleDb.OleDbType.DBTime OrElse _dataType = OleDb.OleDbType.DBDate Then
        Return Customization.FieldType.DateTime
      ElseIf _dataType = OleDb.OleDbType.Decimal OrElse _dataType = OleDb.OleDbType.Currency OrElse _dataType = OleDb.OleDbType.Integer Then
        Return Customization.FieldType.Numeric
      ElseIf _dataType = OleDb.OleDbType.Boolean Then
        Return Customization.FieldType.YesNo
      Else
        Return _fieldType
      End If
    End Get
    Set(ByVal value As Customization.FieldType)
      _fieldType = value
    End Set
  End Property

  Public Property DisplayIndex() As Integer
    Get
      Return _displayIndex
    End Get
    Set(ByVal value As Integer)
      _displayIndex = value
    End Set
  End Property

  Public Property ViewType() As ViewDataBase.ViewTypes
    Get
      Return _viewType
    End Get
    Set(ByVal value As ViewDataBase.ViewTypes)
      _viewType = value
    End Set
  End Property

  Public Property Visible() As Boolean
    Get
      Return _visible
    End Get
    Set(ByVal value As Boolean)
      _visible = value
    End Set
  End Property

  Public Property FieldLabel() As String
    Get
      ' An empty label reads back as the column name.
      If String.IsNullOrEmpty(_fieldLabel) Then Return _columnName
      Return _fieldLabel
    End Get
    Set(ByVal value As String)
      ' Empty or null values are ignored, so this property cannot clear a label once it is set.
      If Not String.IsNullOrEmpty(value) Then _fieldLabel = value
    End Set
  End Property

  Public Property DataLength() As Integer
    Get
      Return _dataLength
    End Get
    Set(ByVal value As Integer)
      _dataLength = value
    End Set
  End Property

  Public Property DataType() As OleDb.OleDbType
    Get
      Return _dataType
    End Get
    Set(ByVal value As OleDb.OleDbType)
      _dataType = value
    End Set
  End Property

  Public Property ColumnName() As String
    Get
      Return _columnName
    End Get
    Set(ByVal value As String)
      _columnName = value
    End Set
  End Property

  Public Property BuiltInField() As Boolean
    Get
      Return _builtInField
    End Get
    Set(ByVal value As Boolean)
      _builtInField = value
    End Set
  End Property

  ''' <summary>
  ''' this prefix is used to add aliases for tables with joins
  ''' </summary>
  Public Property Prefix() As String
    Get
      Return Me.aliasPrefix
    End Get
    Set(ByVal value As String)
      Me.aliasPrefix = value
    End Set
  End Property
End Class
