Imports System.Text
''' <summary>
''' Handles manipulation of master custom queries
''' </summary>
Public Class Query

#Region " Declarations "
	''' <summary>
	''' Passed to every CustomQuery this object creates, so they all run against the same connection
	''' string.
	''' </summary>
	Private _datahelper As DataHelper
	Private _queryExists As Boolean
#End Region

#Region " Constructors "
	Sub New(ByVal connectionString As String)
		_datahelper = New DataHelper(connectionString)
	End Sub
#End Region

	''' <summary>
	''' LoadQueryCombo binds to these names, so they must match the columns selected in
	''' GetCustomQueryList.
	''' </summary>
	Public Shared ReadOnly Property ViewPrimaryKeyFieldName() As String
		Get
			Return "QueryID"
		End Get
	End Property

	Public Shared ReadOnly Property ViewTitleFieldName() As String
		Get
			Return "QueryName"
		End Get
	End Property

	''' <summary>
	''' Returns a datatable of custom queries
	''' </summary>
	''' <param name="view">The view to return the custom queries</param>
	''' <returns>System.Data.DataTable</returns>
	Public Function GetCustomQueryList(ByVal view As ViewDataBase.ViewTypes) As DataTable
		' The view is stored by its integer value in ViewID, so only queries saved for the same
		' view are returned, sorted by name for display.
		Dim commandText As String = _
String.Format("SELECT QueryID, QueryName from tblQuery WHERE ViewID={0} ORDER BY QueryName", CInt(view))

		Return _datahelper.ExecuteDatatable(commandText)

	End Function

	Public Sub DeleteCustomQuery(ByVal queryID As Integer)
		Dim commandText2 As String = String.Format("DELETE FROM tblQueryItems WHERE QueryID={0}", queryID)
		Dim commandText1 As String = String.Format("DELETE FROM tblQuery WHERE QueryID={0}", queryID)
		' Items are deleted first so no tblQueryItems row is left referring to a QueryID that no
		' longer exists in tblQuery.
		_datahelper.ExecuteNonQuery(commandText2)
		_datahelper.ExecuteNonQuery(commandText1)
	End Sub

	Public Function GetCustomQuery(ByVal queryID As Integer) As CustomQuery
		Return New CustomQuery(_datahelper, queryID)
	End Function

	''' <summary>
	''' ID 0 marks an unsaved query: the constructor skips the lookup and the first UpdateQueryName
	''' call inserts the row.
	''' </summary>
	Public Function GetNewQuery() As CustomQuery
		Return New CustomQuery(_datahelper, 0)
	End Function

	Public Function GetWhereClause(ByVal queryID As Integer, ByVal availableFields As Dictionary(Of String, FieldInfo)) As String
		' A fresh CustomQuery is built on each call, so the criteria are read from the database
		' every time rather than from an earlier cache.
		Dim q As CustomQuery = New CustomQuery(_datahelper, queryID)
		Return q.GetWhereClause(availableFields)
	End Function

End Class

''' <summary>
''' One saved query: its name and ID in tblQuery, its criteria rows in tblQueryItems, and the
''' translation of those rows into an SQL WHERE clause.
''' </summary>
Public Class CustomQuery

#Region " Declarations "
	Private _queryName As String = String.Empty
	Private _queryID As Integer
	''' <summary>
	''' Filled once by GetQueryItems and never cleared, so items inserted or changed through this
	''' instance afterwards are not seen by a later GetWhereClause on it.
	''' </summary>
	Private _tblQueryItems As DataTable = Nothing
	Private _datahelper As DataHelper
#End Region

	''' <summary>
	''' These values are stored in tblQueryItems.OperatorType, so they must not be renumbered.
	''' Implicit numbering gives text codes 0 to 5, numeric 101 to 106 (NumDoesNotEqual is 106) and
	''' dates 201 to 205, with CheckEquals following at 206.
	''' </summary>
	Public Enum OperatorTypes
		StringContains
		StringEquals
		StringStartsWith
		StringEndsWith
		StringIsBlank
		StringIsNot
		NumEquals = 101
		NumGreater
		NumGreaterEquals
		NumLess
		NumLessEquals
		NumDoesNotEqual
		DateEquals = 201
		DateGreater
		DateLess
		DateNotEqual
		DateIsBlank
		CheckEquals
	End Enum


	''' <summary>
	''' Pairs an operator code with display text and a category so the UI can offer only the
	''' operators that fit a field's type; ToString returns Text so list controls show it directly.
	''' </summary>
	Public Class QueryOperator
		Private _operatorType As Integer
		Friend Sub New(ByVal operatorType As Integer, ByVal text As String, ByVal category As Categories)
			_operatorType = operatorType
			_Text = text
			_category = category
		End Sub

		Public Enum Categories
			text
			numeric
			dateTime
			checkbox
		End Enum

		Public Overrides Function ToString() As String
			Return Text
		End Function

		Private _category As Categories
		Public Property Category() As Categories
			Get
				Return _category
			End Get
			Set(ByVal value As Categories)
				_category = value
			End Set
		End Property

		Private _Text As String
		Public Property Text() As String
			Get
				Return _Text
			End Get
			Set(ByVal value As String)
				_Text = value
			End Set
		End Property

		Public Property OperatorType() As Integer
			Get
				Return _operatorType
			End Get
			Set(ByVal value As Integer)
				_operatorType = value
			End Set
		End Property


	End Class

	''' <summary>
	''' Codes are written as literals that must match OperatorTypes. Display keys are reused across
	''' categories (the 000489 text labels codes 1, 101 and 206), so Category, not Text, tells
	''' entries apart. List order is display order, not code order.
	''' </summary>
	Public Shared Function GetQueryOperators() As List(Of QueryOperator)
		Dim queries As New List(Of QueryOperator)
		queries.Add(New QueryOperator(CInt(CustomQuery.OperatorTypes.StringContains), _
		   Language.GetSingleTonInstance().GetDisplayText("000488"), QueryOperator.Categories.text))
		queries.Add(New QueryOperator(1, Language.GetSingleTonInstance().GetDisplayText("000489"), _
		   QueryOperator.Categories.text))
		queries.Add(New QueryOperator(2, Language.GetSingleTonInstance().GetDisplayText("000490"), _
		   QueryOperator.Categories.text))
		queries.Add(New QueryOperator(3, Language.GetSingleTonInstance().GetDisplayText("000491"), _
		   QueryOperator.Categories.text))
		queries.Add(New QueryOperator(4, Language.GetSingleTonInstance().GetDisplayText("000492"), _
		   QueryOperator.Categories.text))
		queries.Add(New QueryOperator(5, Language.GetSingleTonInstance().GetDisplayText("000493"), _
		   QueryOperator.Categories.text))
		queries.Add(New QueryOperator(101, Language.GetSingleTonInstance().GetDisplayText("000489"), _
		   QueryOperator.Categories.numeric))

		queries.Add(New QueryOperator(106, Language.GetSingleTonInstance().GetDisplayText("000494"), _
		   QueryOperator.Categories.numeric))
		queries.Add(New QueryOperator(102, ">", QueryOperator.Categories.numeric))
		queries.Add(New QueryOperator(103, ">=", QueryOperator.Categories.numeric))

		queries.Add(New QueryOperator(104, "<", QueryOperator.Categories.numeric))
		queries.Add(New QueryOperator(105, "<=", QueryOperator.Categories.numeric))

		queries.Add(New QueryOperator(201, _
																	Language.GetSingleTonInstance().GetDisplayText("000495"), _
																	QueryOperator.Categories.dateTime))
		queries.Add(New QueryOperator(204, _
		   Language.GetSingleTonInstance().GetDisplayText("000493"), QueryOperator.Categories.dateTime))
		queries.Add(New QueryOperator(202, _
		   Language.GetSingleTonInstance().GetDisplayText("000496"), QueryOperator.Categories.dateTime))
		queries.Add(New QueryOperator(203, _
		   Language.GetSingleTonInstance().GetDisplayText("000497"), QueryOperator.Categories.dateTime))
		queries.Add(New QueryOperator(205, Language.GetSingleTonInstance().GetDisplayText("000492"), _
		   QueryOperator.Categories.dateTime))
		' CheckEquals has no branch of its own in GetQueryPhrase, so it reaches Case Else and
		' becomes a LIKE test, or a blank test when the value is empty.
		queries.Add(New QueryOperator(206, Language.GetSingleTonInstance().GetDisplayText("000489"), _
		   QueryOperator.Categories.checkbox))
		Return queries

	End Function

#Region " Constructors "

	Public Sub New(ByVal datahelper As DataHelper, ByVal queryID As Integer)
		_datahelper = datahelper
		_queryID = queryID
		' IDs of zero or less skip the database; if no row has a positive ID the name stays empty
		' but the ID is still kept.
		If queryID > 0 Then
			Dim commandText As String = String.Format("SELECT * FROM tblQuery WHERE QueryID={0}", queryID)
			Dim row As DataRow = _datahelper.ExecuteDataRow(commandText)
			If Not IsNothing(row) Then
				_queryName = row("QueryName").ToString
			End If
		End If
	End Sub

#End Region

#Region " Properties "

	Public ReadOnly Property QueryID() As Integer
		Get
			Return _queryID
		End Get
	End Property

	Public Property QueryName() As String
		Get
			Return _queryName
		End Get
		Set(ByVal value As String)
			_queryName = value
		End Set
	End Property

#End Region

#Region " Public Methods "
	Public Function GetQueryItems() As DataTable
		' When the dataset is Nothing or has no tables the cache stays Nothing and Nothing is
		' returned; the next call queries again.
		If IsNothing(_tblQueryItems) Then
			Dim commandText As String = String.Format("SELECT * from tblQueryItems WHERE QueryID={0}", QueryID)
			Dim ds As DataSet = _datahelper.ExecuteDataset(commandText)

			If Not IsNothing(ds) AndAlso ds.Tables.Count > 0 Then
				_tblQueryItems = ds.Tables(0)
			End If
		End If
		Return _tblQueryItems
	End Function

	''' <summary>
	''' Each item row becomes one phrase; rows whose FieldName is not a key of availableFields are
	''' skipped, and " WHERE " is prefixed only when at least one phrase was kept, so no usable rows
	''' give an empty string. Example: rows (Name, 0, Sm) and (Age, 102, 30) give WHERE Name LIKE
	''' "%Sm%" AND Age &gt; 30, with extra spaces from each phrase.
	''' </summary>
	Public Function GetWhereClause(ByVal availableFields As Dictionary(Of String, FieldInfo)) As String
		Dim whereClause As New System.Text.StringBuilder()
		Dim dt As DataTable = GetQueryItems()
		Dim fieldName As String
		Dim operatorType As Integer
		If Not IsNothing(dt) Then
			For Each r As DataRow In dt.Rows
				fieldName = r("FieldName").ToString
				' operatorType lives outside the loop, so a row with a null OperatorType reuses
				' the previous row's code; on the first row it stays 0, which is StringContains.
				If Not Convert.IsDBNull(r("OperatorType")) Then
					operatorType = CInt(r("OperatorType"))
				End If
				Dim value As String = r("QueryItemValue").ToString
				Dim upperValue As String = r("UpperValue").ToString
				Dim q As String = GetQueryPhrase(fieldName, CType(operatorType, OperatorTypes), value, upperValue)
				If Not String.IsNullOrEmpty(q) AndAlso availableFields.ContainsKey(fieldName) Then
					' ItemGroup is not read here, so every kept phrase is combined with AND.
					If whereClause.Length > 0 Then
						whereClause.Append(" AND ")
					End If
					whereClause.Append(q)
				End If
			Next
		End If
		If whereClause.Length > 0 Then
			whereClause.Insert(0, " WHERE ")
		End If
		Return whereClause.ToString
	End Function

	Private Function GetQueryPhrase(ByVal fieldName As String, ByVal operatorType As OperatorTypes, ByVal value As String, ByVal upperValue As String) As String
		Dim whereClause As String = String.Empty
		' Double quotes in the value are doubled so it can sit inside a double-quoted literal,
		' e.g. 5"x becomes 5""x. Dates go between # delimiters and numbers are inserted bare.
		If value.Contains(ControlChars.Quote) Then
			value = value.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
		End If
		Select Case operatorType
			Case OperatorTypes.DateEquals
				whereClause = String.Format("{0} = #{1}# ", fieldName, value)
			Case OperatorTypes.DateGreater
				' DateGreater and DateLess include the given date itself, using >= and <= rather
				' than strict comparison.
				whereClause = String.Format("{0} >= #{1}# ", fieldName, value)
			Case OperatorTypes.DateLess
				whereClause = String.Format("{0} <= #{1}# ", fieldName, value)
			Case OperatorTypes.DateNotEqual
				whereClause = String.Format("{0} <> #{1}#", fieldName, value)
			Case OperatorTypes.DateIsBlank
				whereClause = String.Format("{0} IS NULL", fieldName)
			Case OperatorTypes.NumEquals
				whereClause = String.Format("{0} = {1} ", fieldName, value)
			Case OperatorTypes.NumGreater
				whereClause = String.Format("{0} > {1} ", fieldName, value)
			Case OperatorTypes.NumGreaterEquals
				whereClause = String.Format("{0} >= {1} ", fieldName, value)
			Case OperatorTypes.NumLess
				whereClause = String.Format("{0} < {1} ", fieldName, value)
			Case OperatorTypes.NumLessEquals
				whereClause = String.Format("{0} <= {1}", fieldName, value)
			Case OperatorTypes.NumDoesNotEqual
				whereClause = String.Format("{0} <> {1}", fieldName, value)
			Case OperatorTypes.StringEndsWith
				whereClause = String.Format("{0} LIKE ""%{1}"" ", fieldName, value)
			Case OperatorTypes.StringEquals
				whereClause = String.Format("{0} = ""{1}"" ", fieldName, value)
			Case OperatorTypes.StringIsBlank
				' Blank means either Null or an empty string, so both are tested.
				whereClause = String.Format("({0} IS NULL OR {0} = '')", fieldName)
			Case OperatorTypes.StringStartsWith
				whereClause = String.Format("{0} LIKE ""{1}%"" ", fieldName, value)
			Case OperatorTypes.StringIsNot
				' With an empty value only the <> test is written, so Null fields are not matched;
				' with a value, Null and empty fields count as different from it.
				If String.IsNullOrEmpty(value) Then
					whereClause = String.Format("{0} <> ""{1}""", fieldName, value)
				Else
					whereClause = String.Format("({0} <> ""{1}"" OR {0} IS NULL OR {0} = '')", fieldName, value)
				End If
			Case Else
				' Covers StringContains and any code without its own branch; an empty value turns
				' into a blank test instead of LIKE "%%".
				If value.Length = 0 Then
					whereClause = String.Format("({0} IS NULL OR {0} = '')", fieldName)
				Else
					whereClause = String.Format("{0} LIKE ""%{1}%"" ", fieldName, value)
				End If
		End Select
		Return whereClause
	End Function

	''' <summary>
	''' Updates the record of the query, to name queryName. Sets the variable _queryName
	''' to queryName. If the current query has never been named (ie, is a new query), then
	''' instantiate the query name, set _queryID
	''' </summary>
	Public Sub UpdateQueryName(ByVal queryName As String, ByVal viewType As ViewDataBase.ViewTypes)
		' Names over 255 characters are cut before both the database and _queryName are updated,
		' so the stored and cached names agree.
		If queryName.Length > 255 Then
			queryName = queryName.Substring(0, 255)
		End If
		Dim args As New List(Of System.Data.OleDb.OleDbParameter)
		args.Add(New OleDb.OleDbParameter("QueryName", queryName))
		args.Add(New OleDb.OleDbParameter("ViewID", CInt(viewType)))
		_queryName = queryName
		' The ID returned by ExecuteInsertQuery is kept, so later calls take the UPDATE branch and
		' new items are inserted under this query.
		If _queryID = 0 Then
			Dim commandText1 As String = "INSERT INTO tblQuery (QueryName, ViewID) VALUES (?, ?)"
			_queryID = _datahelper.ExecuteInsertQuery(commandText1, args.ToArray())
		Else
			Dim commandText As String = String.Format("UPDATE tblQuery SET QueryName=? WHERE QueryID={0}", _queryID)
			_datahelper.ExecuteNonQuery(commandText, args.ToArray)
		End If
	End Sub

	''' <summary>
	''' Updates a query item record
	''' </summary>
	''' <param name="itemID">The unique ID of the query item</param>
	Public Sub UpdateQueryItem(ByVal itemID As Integer, ByVal itemGroup As Integer, ByVal fieldName As String, ByVal operatorType As Integer, ByVal value As String, ByVal upperValue As String)
		' An unsaved query is first stored as "New Query" under the Employee view so the item has
		' a QueryID to attach to.
		If _queryID = 0 Then UpdateQueryName("New Query", ViewDataBase.ViewTypes.Employee)
		If itemID = 0 Then
			InsertQueryItem(itemGroup, fieldName, operatorType, value, upperValue)
		Else
			If value.Length > 255 Then
				value = value.Substring(0, 255)
			End If
			' OleDb placeholders are positional, so the parameters are added in the same order as
			' the ? marks; their names play no part in matching.
			Dim commandText As String = String.Format("UPDATE tblQueryItems SET itemGroup=?,FieldName=?,OperatorType=?,QueryItemValue=? WHERE QueryItemID={0}", itemID)
			Dim args As New List(Of System.Data.OleDb.OleDbParameter)
			args.Add(New OleDb.OleDbParameter("ItemGroup", itemGroup))
			args.Add(New OleDb.OleDbParameter("FieldName", fieldName))
			args.Add(New OleDb.OleDbParameter("OperatorType", operatorType))
			args.Add(New OleDb.OleDbParameter("QueryItemValue", value))
			_datahelper.ExecuteNonQuery(commandText, args.ToArray)

		End If
	End Sub

	Private Sub InsertQueryItem(ByVal itemGroup As Integer, ByVal fieldName As String, ByVal operatorType As Integer, ByVal value As String, ByVal upperValue As String)
		If value.Length > 255 Then
			value = value.Substring(0, 255)
		End If
		Dim commandText As String = "INSERT INTO tblQueryItems (queryID, itemGroup,FieldName,OperatorType,QueryItemValue) VALUES (?,?,?,?,?)"
		Dim args As New List(Of System.Data.OleDb.OleDbParameter)
		' QueryID comes from _queryID, which UpdateQueryItem makes non-zero before calling here.
		args.Add(New OleDb.OleDbParameter("QueryID", _queryID))
		args.Add(New OleDb.OleDbParameter("ItemGroup", itemGroup))
		args.Add(New OleDb.OleDbParameter("FieldName", fieldName))
		args.Add(New OleDb.OleDbParameter("OperatorType", operatorType))
		args.Add(New OleDb.OleDbParameter("QueryItemValue", value))
		_datahelper.ExecuteNonQuery(commandText, args.ToArray)
	End Sub

	Private Sub CreateQuery()
		Dim commandText As String = String.Format("INSERT INTO tblQuery (QueryName) VALUES (?)")
		Dim args As New List(Of System.Data.OleDb.OleDbParameter)
		args.Add(New OleDb.OleDbParameter("QueryName", QueryName))
		_datahelper.ExecuteNonQuery(commandText, args.ToArray)
	End Sub

	Public Sub DeleteQueryItem(ByVal itemID As Integer)
		' IDs of zero or less are ignored, since UpdateQueryItem treats zero as an item that was
		' never saved.
		If itemID > 0 Then
			Dim commandText As String = String.Format("DELETE * FROM tblQueryItems WHERE QueryItemID={0}", itemID)
			_datahelper.ExecuteNonQuery(commandText)
		End If
	End Sub
#End Region

End Class
