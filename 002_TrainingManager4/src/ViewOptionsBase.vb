''' <summary>
''' Serves as the base for a view's option panel: it wires the option controls' events and raises
''' ViewOptionsChanged so listeners can reload the view. On Load it fills the controls, loads
''' language text, walks the whole control tree to attach handlers, adjusts radio buttons in
''' top-level table panels, and enables the right controls, in that order. Derived classes supply
''' behavior through overridable hooks such as SetViewOptions, LoadOptions, EnableControls and
''' GetViewData. Radio, numeric, combo and selected checkbox changes go to HandleViewOptionChange.
''' In the Employee view it may ask the details panel to validate the change and can revert the
''' selection to rbtnBackupSource.
''' </summary>
Public Class ViewOptionsBase

#Region "Fields"

    Protected m_queryID As Integer
    Protected m_customqueryID As Integer
    Protected m_parameter As String
    Protected m_guidparameter As Integer
    Protected m_viewTitle As String = String.Empty
    Private _initializing As Boolean
    Private _processing As Boolean
    ''' <summary>
    ''' When False, option changes only re-enable the query maintenance controls, and the view is
    ''' reloaded only from the btnApplyFilter button.
    ''' </summary>
    Protected m_enableAutoFilter As Boolean = True
    Protected rbtnBackupSource As RadioButton = Nothing ' Hanldes Saving Backup code info
    ''' <summary>
    ''' Set while a rejected radio selection is being reverted, so the nested CheckedChanged caused
    ''' by re-checking rbtnBackupSource skips the RequestValidated prompt.
    ''' </summary>
    Protected isMessageDisplayedOnce As Boolean = False
    Protected chktnSource As CheckBox = Nothing ' Hanldes Saving Backup code info
    ''' <summary>
    ''' Together with chktnSource and cmbSource, these are the controls that
    ''' EnableDisableQueryMaintenanceControl toggles.
    ''' </summary>
    Protected btnSource As Button = Nothing
    Protected cmbSource As ComboBox = Nothing
#End Region

#Region "Constructor(s)"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the MyBase.New() call
    End Sub

#End Region

#Region "Events"

    ' Declare the event.
    Public Event ViewOptionsChanged(ByVal sender As ViewOptionsBase, ByVal e As System.EventArgs)

    ''' <summary>
    ''' SetViewOptions runs before SetupHandlers, so filling the controls here cannot raise
    ''' ViewOptionsChanged. The handlers are attached only afterwards.
    ''' </summary>
    Private Sub ViewOptionsBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate form.
        SetViewOptions()
        LoadLanguage()
        ' Set up event handlers on controls to publish the ViewOptionsChanged event.
        SetupHandlers(Me)
        ' Set up standard controls to take care of common javascript functionality
        SetupStandardBehaviors()
        ' Call the method to enable/disable the right controls
        EnableControls()
    End Sub

#End Region

#Region "Methods"
    Friend Overridable Sub LoadLanguage()
        Dim lang As Language = Language.GetSingleTonInstance()
        lang.LoadLanguage()
    End Sub

    ''' <summary>
    ''' Always throws. Views with several query maintenance controls must override it.
    ''' </summary>
    Friend Overridable Sub InitializeQueryMaintenanceControl()
        'Stubbed as views who have multiple query maintenance control must call ensure the query maintenance control is set up correctly.
        Throw New NotImplementedException("InitializeQuerymaintenanceControl method must be implemented")
    End Sub

    ''' <summary>
    ''' Subscribes handlers by control type and name. A RadioButton matches two branches, so its
    ''' CheckedChanged calls HandleCustomQueryChecked and then HandleViewOptionChange, in
    ''' subscription order. Calling this twice would subscribe every handler twice.
    ''' </summary>
    Private Sub SetupHandlers(ByVal parentControl As Control)

        For Each ctrl As Control In parentControl.Controls()
            ' Query add, delete and edit events from a maintenance control are routed to the
            ' CustomQuery handlers at the end of the class.
            If TypeOf ctrl Is QueryMaintenanceControl Then
                Dim queryMaintenance As QueryMaintenanceControl = DirectCast(ctrl, QueryMaintenanceControl)
                AddHandler queryMaintenance.QueryAdded, AddressOf CustomQueryAdded
                AddHandler queryMaintenance.QueryDeleted, AddressOf CustomQueryDeleted
                AddHandler queryMaintenance.QueryEdited, AddressOf CustomQueryEdited
            End If
            ' Handle the apply filter button
            If TypeOf ctrl Is Button AndAlso ctrl.Name = "btnApplyFilter" Then
                AddHandler DirectCast(ctrl, Button).Click, AddressOf HandleViewOptionChange
            End If

            ' cbAutoApplyFilter gets no handler here. optionCustom triggers a full view change,
            ' while any other checkbox only re-runs EnableControls.
            If TypeOf ctrl Is CheckBox Then
                If ctrl.Name <> "cbAutoApplyFilter" Then
                    If ctrl.Name = "optionCustom" Then
                        AddHandler DirectCast(ctrl, CheckBox).Click, AddressOf HandleViewOptionChange
                    Else
                        AddHandler DirectCast(ctrl, CheckBox).Click, AddressOf HandleCustomQueryChecked
                    End If
                End If
            ElseIf TypeOf ctrl Is RadioButton Then
                AddHandler DirectCast(ctrl, RadioButton).CheckedChanged, AddressOf HandleCustomQueryChecked
            End If

            If TypeOf ctrl Is NumericUpDown Then
                Dim numControl As NumericUpDown = DirectCast(ctrl, NumericUpDown)
                AddHandler numControl.MouseUp, AddressOf HandleViewOptionChange
                AddHandler numControl.KeyUp, AddressOf HandleViewOptionChange
                ' Mono raises them only on the box's own text box and arrows.
                If Not IsNothing(Type.GetType("Mono.Runtime")) Then
                    For Each part As Control In numControl.Controls
                        AddHandler part.MouseUp, AddressOf HandleViewOptionChange
                        AddHandler part.KeyUp, AddressOf HandleViewOptionChange
                    Next
                End If
            ElseIf TypeOf ctrl Is ComboBox Then
                Dim comboControl As ComboBox = DirectCast(ctrl, ComboBox)
                AddHandler comboControl.SelectedIndexChanged, AddressOf HandleViewOptionChange
            ElseIf TypeOf ctrl Is RadioButton Then
                ' handle changed event for radio buttons.
                ' Want to ensure we only handle once per transition.
                Dim radioControl As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler radioControl.CheckedChanged, AddressOf HandleViewOptionChange
            End If

            ' Recurses into containers such as panels, so controls at any depth are wired.
            If ctrl.HasChildren Then
                SetupHandlers(ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Visits only direct children of top-level TableLayoutPanels. Radio buttons there get a fixed
    ''' size with ellipsis for long text. The first CheckBox found becomes chktnSource, unless one
    ''' is already set.
    ''' </summary>
    Private Sub SetupStandardBehaviors()

        For Each ctrl As Control In Me.Controls()
            If TypeOf ctrl Is TableLayoutPanel Then
                For Each panelCtrl As Control In ctrl.Controls()
                    If TypeOf panelCtrl Is RadioButton Then
                        Dim rdOption As RadioButton = DirectCast(panelCtrl, RadioButton)
                        rdOption.AutoEllipsis = True
                        rdOption.AutoSize = False
                    End If
                    If TypeOf panelCtrl Is CheckBox Then
                        If IsNothing(chktnSource) Then
                            chktnSource = DirectCast(panelCtrl, CheckBox)

                        End If

                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the first checked radio button inside a top-level TableLayoutPanel, or Nothing. The
    ''' first time it finds one, it also seeds rbtnBackupSource, the selection that
    ''' HandleViewOptionChange reverts to.
    ''' </summary>
    Public Function GetCheckedOption() As RadioButton

        For Each ctrl As Control In Me.Controls()
            If TypeOf ctrl Is TableLayoutPanel Then
                For Each panelCtrl As Control In ctrl.Controls()
                    If TypeOf panelCtrl Is RadioButton AndAlso DirectCast(panelCtrl, RadioButton).Checked Then
                        If IsNothing(rbtnBackupSource) Then
                            rbtnBackupSource = DirectCast(panelCtrl, RadioButton)
                        End If
                        Return DirectCast(panelCtrl, RadioButton)
                    End If
                Next
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the named radio button only when it is checked; an unchecked or missing one gives
    ''' Nothing. Name matching is case-sensitive.
    ''' </summary>
    Public Function GetCheckedOption(ByVal rbtnName As String) As RadioButton

        Dim GetRadioButtonControls As RadioButton = Nothing

        For Each ctrl As Control In Me.Controls()
            If TypeOf ctrl Is TableLayoutPanel Then
                For Each panelCtrl As Control In ctrl.Controls()

                    If panelCtrl.Name.Equals(rbtnName) Then

                        If TypeOf panelCtrl Is RadioButton AndAlso DirectCast(panelCtrl, RadioButton).Checked Then
                            GetRadioButtonControls = DirectCast(panelCtrl, RadioButton)
                        End If

                    End If

                Next
            End If
        Next

        Return GetRadioButtonControls

    End Function

    Friend Function GetGuidParameter() As Integer
        Return Me.m_guidparameter
    End Function
    Friend Function GetParameter() As String
        Return Me.m_parameter
    End Function

    Friend Function GetQueryID() As Integer
        Return Me.m_queryID
    End Function

    Friend Function GetCustomQueryID() As Integer
        Return Me.m_customqueryID
    End Function

    Friend Overridable ReadOnly Property ViewTitle() As String
        Get
            Return Me.m_viewTitle
        End Get
    End Property

    Protected Sub RaiseViewOptionsChangedEvent()
        ' Listeners receive Nothing as the EventArgs.
        RaiseEvent ViewOptionsChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' _initializing makes HandleViewOptionChange ignore the control events that LoadOptions causes
    ''' while it refills the controls.
    ''' </summary>
    Friend Sub RefreshOptionsData()
        _initializing = True
        LoadOptions()
        _initializing = False
    End Sub

    Protected Overridable Sub LoadOptions()
    End Sub

    Protected Overridable Sub EnableControls()
    End Sub

    ''' <summary>
    ''' Always throws unless overridden.
    ''' </summary>
    Protected Overridable Function GetViewData() As ViewDataBase
        Throw New Exception("GetViewData must be overridden by view options implementations")
    End Function

    ''' <summary>
    ''' Runs for radio buttons and ordinary checkboxes, so dependent controls are enabled or
    ''' disabled at once, even when auto filter is off.
    ''' </summary>
    Protected Overridable Sub HandleCustomQueryChecked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnableControls()
    End Sub

    Protected Overridable Sub HandleViewOptionChange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Need to treat RadioButton1 checked change as a cause for the view options changed event. -- FR
        Dim rd_btn As RadioButton

        ' With auto filter off, any sender except the btnApplyFilter button just re-enables the
        ' maintenance controls and stops.
        If Not m_enableAutoFilter Then
            If Not TypeOf sender Is Button OrElse DirectCast(sender, Button).Name <> "btnApplyFilter" Then
                EnableDisableQueryMaintenanceControl(True)

                Exit Sub
            End If
        End If
        If Not _initializing Then

            If _processing Then
                Exit Sub
            End If

            ' CheckedChanged fires both on the button being unchecked and on the one being
            ' checked. Only the newly checked one continues, so one transition raises the event
            ' once.
            If TypeOf sender Is RadioButton AndAlso Not DirectCast(sender, RadioButton).Checked Then
                Exit Sub
            End If
            ' The exact type name is compared, so a class derived from RadioButton takes the
            ' generic path below.
            If sender.GetType().Name.Equals("RadioButton") Then
                rd_btn = DirectCast(sender, RadioButton)

                'Backup code 
                If DirectCast(Me.Parent.Parent.Parent.Parent, frmMain).ViewIndex = ViewDataBase.ViewTypes.Employee Then
                    Dim isSourceChanged As DialogResult = DialogResult.OK

                    If isMessageDisplayedOnce = False Then
                        isSourceChanged = DirectCast(Me.Parent.Parent.Parent.Parent, frmMain).CurrentView().GetDetailsInfoPanel1().BackupInfoPanel.RequestValidated
                    End If

                    If isMessageDisplayedOnce = False AndAlso isSourceChanged = DialogResult.None Then
                        isMessageDisplayedOnce = False
                        EnableDisableQueryMaintenanceControl(True)
                        SetViewOptions()
                        EnableControls()
                        RaiseViewOptionsChangedEvent()
                        DirectCast(sender, Control).Focus()
                        ' The accepted selection becomes the new revert target.
                        rbtnBackupSource = DirectCast(sender, RadioButton)
                    ElseIf isSourceChanged = DialogResult.OK Then

                        ' OK rejects the switch. Example: the user picks B while A is
                        ' rbtnBackupSource. B is unchecked, then checking A re-enters this method
                        ' with the flag True, so no prompt is shown. The inner call resets the
                        ' flag to False and keeps A checked, and the maintenance controls end
                        ' disabled.
                        If isMessageDisplayedOnce = False Then
                            isMessageDisplayedOnce = True
                            rd_btn.Checked = False
                            rbtnBackupSource.Checked = True
                            EnableDisableQueryMaintenanceControl(False)
                        Else
                            isMessageDisplayedOnce = False
                            rbtnBackupSource.Checked = True
                            EnableDisableQueryMaintenanceControl(False)
                        End If

                    ElseIf isSourceChanged = DialogResult.Cancel Then
                        DirectCast(Me.Parent.Parent.Parent.Parent, frmMain).CurrentView().RefreshData()
                        isMessageDisplayedOnce = False
                        SetViewOptions()
                        EnableControls()
                        RaiseViewOptionsChangedEvent()
                        DirectCast(sender, Control).Focus()
                        rbtnBackupSource = DirectCast(sender, RadioButton)
                    End If
                Else
                    ' Outside the Employee view a radio change is applied directly, with no
                    ' validation.
                    isMessageDisplayedOnce = False
                    SetViewOptions()
                    EnableControls()
                    RaiseViewOptionsChangedEvent()
                    DirectCast(sender, Control).Focus()
                End If
            Else
                ' Numeric, combo, optionCustom and apply-button senders take this path, as do
                ' classes derived from RadioButton.
                isMessageDisplayedOnce = False
                SetViewOptions()
                EnableControls()
                RaiseViewOptionsChangedEvent()
                DirectCast(sender, Control).Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the three controls is changed only if it has been assigned.
    ''' </summary>
    Public Overridable Sub EnableDisableQueryMaintenanceControl(ByVal isEnable As Boolean)
        If Not IsNothing(chktnSource) Then
            chktnSource.Enabled = isEnable
        End If

        If Not IsNothing(btnSource) Then
            btnSource.Enabled = isEnable
        End If

        If Not IsNothing(cmbSource) Then
            cmbSource.Enabled = isEnable
        End If
    End Sub

    ''' <summary>
    ''' Empty hook. It is called on Load, after query adds and deletes, and before each change
    ''' raised from HandleViewOptionChange.
    ''' </summary>
    Protected Overridable Sub SetViewOptions()
    End Sub

    Private Sub CustomQueryAdded(ByVal queryID As Integer)
        ' An added or deleted query refreshes the options before notifying, so that a deleted
        ' query no longer filters the list. Edits only notify.
        SetViewOptions()
        RaiseViewOptionsChangedEvent()
    End Sub

    Private Sub CustomQueryDeleted(ByVal queryID As Integer)
        SetViewOptions()
        RaiseViewOptionsChangedEvent()
    End Sub


    Private Sub CustomQueryEdited(ByVal queryID As Integer)
        RaiseViewOptionsChangedEvent()
    End Sub

#End Region

End Class
