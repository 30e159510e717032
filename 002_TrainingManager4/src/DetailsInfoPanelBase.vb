''' <summary>
''' Base for detail panels bound to the view's binding source. Subclasses must override
''' SetTitleText, because RefreshContents and InitializeDefaultData call it and the inherited
''' version throws.
''' </summary>
Public Class DetailsInfoPanelBase
    Inherits Training_Manager_4.InfoPanelBase

''' <summary>
''' perform any necessary tasks if the row position in ParentBindingSource changed, e.g. when switching to another place
''' this method is called
''' </summary>
Protected Overridable Sub ParentBindingSource_PositionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_parentBindingSource.PositionChanged
        ' Leaving a row saves whenever the DataSet reports any change, without the
        ' ReallyHasChanges filter. The data source must be a DataSet or the cast throws.
        If Not IsNothing(m_parentBindingSource.DataSource) Then
            Dim ds As DataSet = DirectCast(m_parentBindingSource.DataSource, DataSet)
            If ds.HasChanges() Then
                SaveChanges()
            End If
        End If
    End Sub    'ParentBindingSource_PositionChanged

    Protected Friend Overrides Sub RefreshContents()
        SetTitleText(ParentDisplayName)
		Me.Enabled = HaveCurrentRecord
    End Sub   'RefreshContents()

    Protected Friend Overrides Function SavePendingChanges() As Boolean
        Try
            If HaveCurrentRecord Then
                Try
                    ' EndEdit commits control values into the row; an ArgumentException is
                    ' swallowed and the change check still runs on whatever the row holds.
                    ParentBindingSource.EndEdit()
                Catch ae As ArgumentException
                End Try
                Dim ds As DataSet = DirectCast(ParentBindingSource.DataSource, DataSet)
                ' HasChanges also counts rows edited back to their original values;
                ' ReallyHasChanges drops those so no needless save or validation runs.
                If ds.HasChanges AndAlso ReallyHasChanges(ds) Then
                    Return SaveChanges()
                Else
                    Return True
                End If
            Else
                Return True	'	nothing to save, so always return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function   'SavePendingChanges

    ''' <summary>
    ''' Checks if the dataset really has changes.  Changes in the database versions don't count for our purposes.
    ''' </summary>
    ''' <param name="ds">The DataSet to check for changes.</param>
    Public Shared Function ReallyHasChanges(ds As DataSet) As Boolean
        For Each dt As DataTable In ds.Tables
            For Each dr As DataRow In dt.Rows
                ' Modified rows, and unchanged rows with an edit in progress, count only if some
                ' column differs from its original. Example: a name changed from "A" to "B" and
                ' back to "A" is ignored.
                If dr.RowState = DataRowState.Modified OrElse
                   (dr.RowState = DataRowState.Unchanged AndAlso dr.HasVersion(DataRowVersion.Proposed)) Then
	                For Each dc As DataColumn In dt.Columns
		                If Not Object.Equals(dr(dc, DataRowVersion.Original), dr(dc)) Then
			                Return True
		                End If
	                Next
                Else
                    ' Added and Deleted rows always count, and Deleted rows return here before any
                    ' column is read.
                    If Not dr.RowState = DataRowState.Unchanged Then
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    Friend Overridable Sub AddRecord()
        If SavePendingChanges() Then
            Try
                ' AddNew makes the new row current, which InitializeDefaultData relies on when it
                ' writes the title field.
                Dim row As DataRow = DirectCast(ParentBindingSource.AddNew(), DataRowView).Row
                InitializeDefaultData()
                HighlightDefaultTextBox()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub    'AddRecord

#Region "Unique numbers"
    ''' <summary>
    ''' Return the number with a suffix added to ensure it's not already used
    ''' </summary>
    Protected Function GetUniqueNumber(Number As String) As String
        Dim DH As New DataHelper(MyGlobals.ConnectionString)

        Dim suffix As Integer = 0
        Dim sid As String

        ' Tries the plain name, then suffixes 1 to 998, stopping at the first name the view table
        ' does not hold. Example: "<X>" and "<X>1" taken gives "<X>2".
        Do While suffix < 999
            Dim params As New List(Of Data.OleDb.OleDbParameter)
            params.Add(DataHelper.GetParameter("DisplayName", Number & IIf(suffix > 0, suffix, String.Empty), False))
            sid = DH.ExecuteScalar(String.Format("Select {0} from {2} Where {1} = ?", ParentDisplayFieldName, ParentDisplayFieldName, GetViewData.ViewTableName), params.ToArray)
            If String.IsNullOrEmpty(sid) Then
                Exit Do
            Else
                suffix += 1
            End If
        Loop
        If suffix < 999 Then
            Return Number & IIf(suffix > 0, suffix, String.Empty)
        Else
            'cant generate a unique number
            Return GetRecordNumber(String.Empty)
        End If
    End Function
#End Region
#Region "Record numbers"
    ''' <summary>
    ''' Generate the next record number. The employee ID is numeric so it just
    ''' requires incrementing 1 from the last record.
    ''' </summary>
    ''' <param name="view">Optional view name</param>
    Protected Function GetRecordNumber(view As String) As String
        'cant generate a unique number
        'generate the next iteration and use that
        Dim newNumber As String
        Dim maxValue As String

        'first get the current max value in the table
        Dim DH As New DataHelper(MyGlobals.ConnectionString)

        Try
            ' On any query failure a fixed starting value replaces the highest key.
            maxValue = DH.ExecuteScalar(String.Format("Select max({0}) From {1}", ParentKeyFieldName, GetViewData.ViewTableName))
        Catch
            maxValue = "000001"
        End Try

        'ID's are numeric so no padding is required
        Dim params As New List(Of Data.OleDb.OleDbParameter)
        params.Add(DataHelper.GetParameter("GageID", maxValue, False))
        ' The display name of the row holding that key is incremented, not the key itself.
        newNumber = DH.ExecuteScalar(String.Format("Select {0} from {1} Where {2} = ?", ParentDisplayFieldName, GetViewData.ViewTableName, ParentKeyFieldName), params.ToArray)

        'now increment it
        Return Helpers.IncrementString(newNumber, 40)
    End Function
#End Region

#Region "Localized default data"
    Friend Sub InitializeDefaultData()
        ' #### Activate New Default Localization ########
        Dim newDefault As String = String.Empty
        ' Placeholders wrap localized text in angle brackets; any other view type gets an empty
        ' title.
        Select Case GetViewData().ViewType
            Case ViewDataBase.ViewTypes.Employee : newDefault = GetUniqueNumber(String.Format("<" & Language.GetSingleTonInstance.GetDisplayText("000347") & ">"))
            Case ViewDataBase.ViewTypes.Training : newDefault = GetUniqueNumber(String.Format("<" & Language.GetSingleTonInstance.GetDisplayText("000348") & ">"))
            Case ViewDataBase.ViewTypes.Role : newDefault = GetUniqueNumber(String.Format("<" & Language.GetSingleTonInstance.GetDisplayText("000349") & ">"))
        End Select

        ' #### End New Default Localization ########
        DirectCast(ParentBindingSource.Current, DataRowView).Item(GetViewData().ViewTitleFieldName) = newDefault
		' Title and text box are set directly so they show the placeholder before bindings
		' refresh.
		SetTitleText(newDefault)
        'update the name in the current textbox
        Dim tb As Control = GetTitleTextControl()

        If Not IsNothing(tb) Then tb.Text = newDefault
    End Sub

    Protected Sub HighlightDefaultTextBox()
        Dim tb As Control = GetTitleTextControl()

        If Not IsNothing(tb) Then
            ' The title control must be a TextBox; any other type makes this cast throw, which
            ' AddRecord reports in a message box.
            DirectCast(tb, TextBox).SelectAll()
            tb.Focus()
        End If
    End Sub

    ' Mono runs a refused box's Validating again within the same click, while its message is open
    ' and each time the main window is activated, so its message is shown once, until the box's
    ' text changes.
    Private refusedBox As Control

    Protected Sub ShowFieldMessage(box As Control, message As String)
        If box Is refusedBox Then Exit Sub
        refusedBox = box
        RemoveHandler box.TextChanged, AddressOf ClearRefusedBox
        AddHandler box.TextChanged, AddressOf ClearRefusedBox
        MsgBox(message, MsgBoxStyle.Information)
    End Sub

    Private Sub ClearRefusedBox(sender As Object, e As EventArgs)
        refusedBox = Nothing
    End Sub

    Private Function GetTitleTextControl() As Control
        For Each ctl As Control In GetLayoutPanel.Controls
            ' A control with exactly two bindings is matched on its second binding first, then on
            ' its first. The first match in control order wins.
            If ctl.DataBindings.Count = 2 Then
                If String.Equals(ctl.DataBindings(1).BindingMemberInfo.BindingField, GetViewData().ViewTitleFieldName, StringComparison.CurrentCultureIgnoreCase) Then Return ctl
            End If
            If ctl.DataBindings.Count > 0 Then
                If String.Equals(ctl.DataBindings(0).BindingMemberInfo.BindingField, GetViewData().ViewTitleFieldName, StringComparison.CurrentCultureIgnoreCase) Then Return ctl
            End If
        Next
        Return Nothing
    End Function

    Protected Function SaveChanges() As Boolean
        ' Validate does nothing on Mono, so the Save buttons first run ValidateChildren, which writes
        ' the focused box's value; it is not run here, where a row change shows the old row's values.
        If Me.Validate() Then
            Dim result As Boolean = Persist()
            ' Runs even when the update failed so bound controls reread the row. Only the current
            ' item is reset: a full refresh while the grid moves its row breaks the grid on Mono.
            ParentBindingSource.ResetCurrentItem()
            Return result
        End If
        Return False
    End Function

    Private Function Persist() As Boolean
        Try
            ParentBindingSource.EndEdit()
            ' Only the first table is written; changes in other tables stay pending.
            Dim dt As DataTable = DirectCast(ParentBindingSource.DataSource, DataSet).Tables(0)
            Return GetViewData().Update(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
#End Region

    Protected Friend Overridable Sub LoadCustomLayout()
        ' Reordering stays off while the layout is rebuilt; the Try keeps an exception from
        ' skipping the re-enable.
        MyGlobals.ColReorderEnabled = False

        Dim tlp As TableLayoutPanel = GetLayoutPanel()
        ' Bindings are cleared before removal so no removed control stays bound to the old source.
        For Each cnt As Control In tlp.Controls
            cnt.DataBindings.Clear()
            If TypeOf cnt Is hgComboBox Then DirectCast(cnt, hgComboBox).ClearBindings()
        Next
        Dim oldControls(tlp.Controls.Count - 1) As Control
        tlp.Controls.CopyTo(oldControls, 0)
        tlp.Controls.Clear()
        For Each oldCnt As Control In oldControls
            oldCnt.Dispose()
        Next
        Try
            If Not IsNothing(ParentBindingSource) Then
                Dim ds As DataSet = GetView.GetViewDataSource()
                If Not IsNothing(ds) Then
                    ' Re-initialize the ViewBindingSource
                    GetView().ResetBindingSource()
                    ParentBindingSource.DataSource = ds
                    ParentBindingSource.DataMember = ds.Tables(0).TableName
                    Customization.LoadCustomLayout(tlp, GetViewData(), ParentBindingSource)
                    CustomControlsAddComplete()
                End If
            End If
        Catch ex As Exception
            MsgBox("Unable to set binding: " & ex.Message)
        End Try

        ' The navigator is reattached even when building the layout failed.
        Dim bn As PlainBindingNavigator = GetBindingNavigator()
        If Not IsNothing(bn) Then
            bn.BindingSource = Me.ParentBindingSource
        End If

        MyGlobals.ColReorderEnabled = True
    End Sub

    Protected Overridable Sub CustomControlsAddComplete()
        'implemented in subclasses
    End Sub

    Private Function GetLayoutPanel() As TableLayoutPanel
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TableLayoutPanel Then Return DirectCast(ctl, TableLayoutPanel)
        Next
        Return Nothing
    End Function

	Private Function GetBindingNavigator() As PlainBindingNavigator
		For Each ctl As Control In Me.Controls
			If TypeOf ctl Is PlainBindingNavigator Then Return DirectCast(ctl, PlainBindingNavigator)
		Next
		Return Nothing
	End Function

End Class
