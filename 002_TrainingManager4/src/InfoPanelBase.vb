' Base user control for the record detail panels: each panel finds the ViewBase that contains it
' by walking up its parents, and takes its binding source and view data from that view instead of
' holding its own. The current-record helpers read the binding source's current DataRowView using
' the key and display field names set in the designer. ValidateControls checks the required text
' boxes of the panel stored in BackupInfoPanel and reports the user's OK/Cancel choice.
' RefreshContents, SavePendingChanges, GetDataSource and SetTitleText throw
' NotImplementedException here, so a derived panel must override any of them that it calls.
Imports System.ComponentModel

Public Class InfoPanelBase
    Inherits System.Windows.Forms.UserControl

    'Properties
    Protected WithEvents m_parentBindingSource As BindingSource

    ''' <summary>
    ''' Stored and returned through ParentBindingSourcePosition only; nothing here moves the binding
    ''' source to this position.
    ''' </summary>
    Private parentBSPosition As Integer = 0
    Protected isRequestValidated As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.None
    ''' <summary>
    ''' Panel whose text boxes ValidateControls inspects; when it is Nothing, validation is skipped
    ''' and None is returned.
    ''' </summary>
    Protected backupInfoPanelInstance As InfoPanelBase = Nothing
    ''' <summary>
    ''' When False, ValidateControls still focuses the failing box and returns early, but shows no
    ''' message, so the result it returns stays None.
    ''' </summary>
    Public isValidateMessageTobeShown As Boolean = True

    Public ReadOnly Property RequestValidated() As System.Windows.Forms.DialogResult
        Get
            Return System.Windows.Forms.DialogResult.None
        End Get
    End Property
    Public Property ParentBindingSourcePosition() As Integer
        Get
            Return parentBSPosition
        End Get
        Set(ByVal value As Integer)
            parentBSPosition = value
        End Set
    End Property
    Public Property BackupInfoPanel() As InfoPanelBase
        Get
            Return backupInfoPanelInstance
        End Get
        Set(ByVal value As InfoPanelBase)
            backupInfoPanelInstance = value
        End Set
    End Property

    <Browsable(False)>
    Public Property Category() As ViewDataBase.ViewTypes

    <Browsable(False)>
    Public Property ParentKeyFieldName() As String

    <Browsable(False)>
    Public Property ParentDisplayFieldName() As String

    'doesn't include a setter as no one else should change the BindingSource from here
    <Browsable(False)>
    Public ReadOnly Property ParentBindingSource() As BindingSource
        Get
            ' Resolved through GetView on each read, so it throws NullReferenceException when the
            ' panel is not inside a ViewBase; HaveCurrentRecord catches that case.
            Return GetView.ViewBindingSource
        End Get
    End Property

    Protected Function MyForm() As frmMain
        Return My.Forms.frmMain
    End Function

    Protected Sub SetStatus(ByVal message As String)
        MyForm.SetStatus(message)
    End Sub

    ''' <summary>
    ''' Follows Parent links upward from this control and returns the nearest ancestor that is a
    ''' ViewBase, or Nothing once it reaches the top without finding one.
    ''' </summary>
    Protected Function GetView() As ViewBase
        Dim ctrl As Control = Me
        While Not IsNothing(ctrl.Parent)
            If TypeOf ctrl.Parent Is ViewBase Then Return DirectCast(ctrl.Parent, ViewBase)
            ctrl = ctrl.Parent
        End While
        Return Nothing
    End Function

    Protected Function GetViewData() As ViewDataBase
        Dim vb As ViewBase = GetView()
        If Not IsNothing(vb) Then Return vb.GetViewDataBase

        Return Nothing
    End Function
#Region "Validation"

    ''' <summary>
    ''' Returns OK or Cancel from the message for the first failing check. It returns None when
    ''' every check passes, when the message is suppressed, when BackupInfoPanel is Nothing, or when
    ''' its type name matches none of the three panel names.
    ''' </summary>
    Public Function ValidateControls() As DialogResult
		Dim initialPanel As InfoPanelBase = Me
		Dim selectResult As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.None
		If Me.backupInfoPanelInstance IsNot Nothing Then
			Dim txtVal1 As New TextBox
			Dim txtVal2 As New TextBox
			If Me.backupInfoPanelInstance.GetType.Name.Equals("EmployeeDetailsInfoPanel") Then
				Dim empInfoPanelInstance As EmployeeDetailsInfoPanel = Me.backupInfoPanelInstance
				' Validation runs only when the DataGridView expected as the first control of this
				' panel's grandparent has rows; the casts throw if this panel is not the same
				' panel type or that control is not a grid.
				If DirectCast(CType(initialPanel, EmployeeDetailsInfoPanel).Parent.Parent.Controls.Item(0), DataGridView).Rows.Count > 0 Then
					Dim tlp As TableLayoutPanel = empInfoPanelInstance.TableLayoutPanel1
					For Each contrl As Control In tlp.Controls
						If contrl.GetType.Name.Equals("TextBox") Then
							Dim contrlNext As TextBox = contrl
							If contrlNext.Name.Equals("txtEmployeeEmail") Then
								' If no box with this name is found, the empty TextBox created
								' above stays in place, so the email check is skipped and the name
								' check fails as empty.
								txtVal1 = contrl
							ElseIf contrlNext.Name.Equals("txtEmployeeName") Then
								txtVal2 = contrl
							End If
						End If
					Next
					Dim txtVal1Message As String = String.Empty
					If Not String.IsNullOrEmpty(txtVal1.Text.Trim) Then
						If Not MyGlobals.EmailAddressCheck(txtVal1.Text.Trim) Then
							txtVal1.Focus()
							txtVal1Message = Language.GetSingleTonInstance().GetDisplayText("000477") & System.Environment.NewLine & Language.GetSingleTonInstance().GetDisplayText("000478")
							If Me.isValidateMessageTobeShown Then
								' OkCancel lets the caller tell OK from Cancel; the MsgBoxResult
								' is cast to the DialogResult with the same value.
								selectResult = CType(MsgBox(txtVal1Message, MsgBoxStyle.OkCancel), System.Windows.Forms.DialogResult)
							End If
							txtVal1.SelectAll()
							Return selectResult
						End If
					End If
					Dim txtVal2IsValid As Boolean = False
					Dim txtVal2Message As String
					If Not String.IsNullOrEmpty(txtVal2.Text.Trim) Then
						' The name counts as valid only when EmployeeNameExists returns True; the
						' box's Tag is passed as an ID, with DBNull mapped to 0. An empty box
						' leaves the flag False, so it fails with the empty-name message.
						txtVal2IsValid = MyGlobals.Employee.EmployeeNameExists(txtVal2.Text.Trim, If(System.DBNull.Value.Equals(txtVal2.Tag), 0, CInt(txtVal2.Tag)))
                    End If
                    If String.IsNullOrEmpty(txtVal2.Text.Trim) Then
                        txtVal2Message = Language.GetSingleTonInstance().GetDisplayText("000480") & System.Environment.NewLine & Language.GetSingleTonInstance().GetDisplayText("000478")
                    Else
                        txtVal2Message = String.Format(Language.GetSingleTonInstance().GetDisplayText("000479"), txtVal2.Text) & System.Environment.NewLine & Language.GetSingleTonInstance().GetDisplayText("000478")
                    End If
                    If Not txtVal2IsValid Then
						txtVal2.Focus()
						If Me.isValidateMessageTobeShown Then
							selectResult = CType(MsgBox(txtVal2Message, MsgBoxStyle.OkCancel), System.Windows.Forms.DialogResult)
						End If
						Return selectResult
					End If
				End If
			ElseIf Me.backupInfoPanelInstance.GetType.Name.Equals("TrainingDetailsInfoPanel") Then
				Dim trnInfoPanelInstance As TrainingDetailsInfoPanel = Me.backupInfoPanelInstance
				If DirectCast(CType(initialPanel, TrainingDetailsInfoPanel).Parent.Parent.Controls.Item(0), DataGridView).Rows.Count > 0 Then
					Dim tlp As TableLayoutPanel = trnInfoPanelInstance.TableLayoutPanel1
					For Each contrl As Control In tlp.Controls
						If contrl.GetType.Name.Equals("TextBox") Then
							Dim contrlNext As TextBox = contrl
							If contrlNext.Name.Equals("txtTrainingName") Then
								txtVal2 = contrl
							End If
						End If
					Next
					Dim txtVal2Message As String = String.Empty
					Dim txtVal2IsValid As Boolean = False
					' Training and role panels only require a non-blank title box; because of
					' Trim, text made only of spaces counts as blank.
					If String.IsNullOrEmpty(txtVal2.Text.Trim) Then
						txtVal2Message = Language.GetSingleTonInstance().GetDisplayText("000526") & System.Environment.NewLine & Language.GetSingleTonInstance().GetDisplayText("000478")
					Else
						txtVal2IsValid = True
					End If

					If Not txtVal2IsValid Then
						txtVal2.Focus()
						If Me.isValidateMessageTobeShown Then
							selectResult = CType(MsgBox(txtVal2Message, MsgBoxStyle.OkCancel), System.Windows.Forms.DialogResult)
						End If
						Return selectResult
					End If
				End If
			ElseIf Me.backupInfoPanelInstance.GetType.Name.Equals("RoleDetailsInfoPanel") Then
				Dim rolInfoPanelInstance As RoleDetailsInfoPanel = Me.backupInfoPanelInstance
				If DirectCast(CType(initialPanel, RoleDetailsInfoPanel).Parent.Parent.Controls.Item(0), DataGridView).Rows.Count > 0 Then
					Dim tlp As TableLayoutPanel = rolInfoPanelInstance.TableLayoutPanel1
					For Each contrl As Control In tlp.Controls
						If contrl.GetType.Name.Equals("TextBox") Then
							Dim contrlNext As TextBox = contrl
							If contrlNext.Name.Equals("txtRoleName") Then
								txtVal2 = contrl
							End If
						End If
					Next
					Dim txtVal2Message As String = String.Empty
					Dim txtVal2IsValid As Boolean = False
					If String.IsNullOrEmpty(txtVal2.Text.Trim) Then
                        txtVal2Message = Language.GetSingleTonInstance().GetDisplayText("000527") & System.Environment.NewLine & Language.GetSingleTonInstance().GetDisplayText("000478")
					Else
						txtVal2IsValid = True
					End If

					If Not txtVal2IsValid Then
						txtVal2.Focus()
						If Me.isValidateMessageTobeShown Then
							selectResult = CType(MsgBox(txtVal2Message, MsgBoxStyle.OkCancel), System.Windows.Forms.DialogResult)
						End If
						Return selectResult
					End If
				End If
			End If
		End If
		Return System.Windows.Forms.DialogResult.None
	End Function
#End Region

    ''' <summary>
    ''' DetailsInfoPanelBase overrides this to show ParentDisplayName as the title and to enable the
    ''' panel only while a current record exists.
    ''' </summary>
    Protected Friend Overridable Sub RefreshContents()
        Throw New NotImplementedException("RefreshContents method must be inherited/implemented")
    End Sub

    Protected Friend Overridable Function SavePendingChanges() As Boolean
        Throw New NotImplementedException("SavePendingChanges method must be inherited/implemented")
    End Function

    Protected Overridable Function GetDataSource() As DataSet
        Throw New NotImplementedException("This method must be inherited/implemented")
    End Function

    Protected ReadOnly Property HaveCurrentRecord() As Boolean
        Get
            Try
                ' Any exception while reading the binding source, including the one raised when
                ' there is no ViewBase ancestor, gives False instead of propagating; an empty
                ' source (Count 0) also gives False.
                Return Not (IsNothing(ParentBindingSource) OrElse IsNothing(ParentBindingSource.Position) OrElse IsNothing(ParentBindingSource.Current) OrElse ParentBindingSource.Count <= 0)
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Protected ReadOnly Property ParentRecordID() As Integer
        Get
            ' Returning Nothing from an Integer property yields 0, the same value returned when
            ' the key column holds DBNull or Current is not a DataRowView.
            If Not HaveCurrentRecord Then Return Nothing
            If String.IsNullOrEmpty(ParentKeyFieldName) Then Throw New System.Exception("Must specify ParentKeyFieldName in designer")

            Dim retVal As Integer
            If TypeOf ParentBindingSource.Current Is DataRowView Then
                With DirectCast(ParentBindingSource.Current, DataRowView)
                    If Not Convert.IsDBNull(.Item(ParentKeyFieldName)) Then
                        retVal = CInt(.Item(ParentKeyFieldName))
                    End If
                End With
            End If
            Return retVal
        End Get
    End Property    'ParentRecordID

    Protected ReadOnly Property ParentDisplayName() As String
        Get
            If Not HaveCurrentRecord Then Return String.Empty
            ' The field name is checked only after a current record is confirmed, so a panel
            ' without a display field configured still works while the source is empty.
            If String.IsNullOrEmpty(ParentDisplayFieldName) Then Throw New System.Exception("Must specify ParentDisplayFieldName in designer")

            Dim retVal As String = String.Empty
            If TypeOf ParentBindingSource.Current Is DataRowView Then
                With DirectCast(ParentBindingSource.Current, DataRowView)
                    If Not Convert.IsDBNull(.Item(ParentDisplayFieldName)) Then
                        retVal = .Item(ParentDisplayFieldName).ToString
                    End If
                End With
            End If
            Return retVal
        End Get
    End Property  'ParentDisplayName

    ''' <summary>
    ''' DetailsInfoPanelBase calls this from RefreshContents and when a newly added record receives
    ''' its default title, so each derived panel must supply it.
    ''' </summary>
    Protected Overridable Sub SetTitleText(ByVal titleText As String)
        Throw New NotImplementedException("This method must be inherited/implemented")
    End Sub

End Class
