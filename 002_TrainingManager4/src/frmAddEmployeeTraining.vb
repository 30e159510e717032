''' <summary>
''' Dialog for adding a training record to one employee, either by choosing from the training
''' catalog or by quick-adding a new record. The start panel and two child controls fill the same
''' area, and SelectPanel decides which is visible. It also sets the sub-heading, passes the
''' employee ID stored by LoadDialog to the chosen control, and remembers the current panel. OK
''' saves through whichever control is showing, then closes the dialog with an OK result.
''' </summary>
Public Class frmAddEmployeeTraining
    Private _employeeID As Integer
    ''' <summary>
    ''' Set only by SelectPanel. btnOK_Click reads it to choose which control's SaveChanges to call.
    ''' </summary>
    Private _selectedPanel As panels

    Private Enum panels
        startPanel
        selectedTrainingPanel
        newTrainingPanel
    End Enum

    ''' <summary>
    ''' Call this before the user picks a path. SelectPanel hands _employeeID to each control's
    ''' Initialize, so if this is skipped the controls receive 0.
    ''' </summary>
    Friend Sub LoadDialog(ByVal employeeID As Integer, ByVal employeeName As String)
        _employeeID = employeeID
        Dim subHeading As String = Language.GetSingleTonInstance().GetDisplayText("000067")
        DialogBoxHeadingControl1.HeadingText = subHeading & employeeName

        LoadLanguage()
    End Sub

    ''' <summary>
    ''' All three panels are docked to Fill and overlap exactly, so only z-order (BringToFront in
    ''' SelectPanel) decides which one is visible.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        QuickAddEmployeeTrainingControl1.Dock = DockStyle.Fill
        AddEmployeeTrainingControl1.Dock = DockStyle.Fill
        panelStart.Dock = DockStyle.Fill
        SelectPanel(panels.startPanel)

        Me.Size = New Size(500, 410)
    End Sub

    Friend Sub LoadLanguage()
        btnSelect.Text = Language.GetSingleTonInstance().GetDisplayText("000069")  'Select from the training catalog
        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000070")  'Select from a list of training records which have been previously defined
        btnQuickAdd.Text = Language.GetSingleTonInstance().GetDisplayText("000071")  'Quick add
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000072")  'Create a new training record using minimal information
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074")  'Ok 
        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075")  'Cancel
        btnBack.Text = Language.GetSingleTonInstance().GetDisplayText("000073")  'Back 
    End Sub

    Private Sub SelectPanel(ByVal panel As panels)
        Select Case panel
            Case panels.startPanel
                panelStart.BringToFront()
                Dim subHeading As String = Language.GetSingleTonInstance().GetDisplayText("000068") 'Select training to add for current employee
                DialogBoxHeadingControl1.SubHeadingText = subHeading
            Case panels.newTrainingPanel
                QuickAddEmployeeTrainingControl1.BringToFront()
                Dim subHeading As String = Language.GetSingleTonInstance().GetDisplayText("000088")
                DialogBoxHeadingControl1.SubHeadingText = subHeading
                ' Initialize runs each time this panel is chosen, including after going Back and
                ' returning, not only the first time.
                QuickAddEmployeeTrainingControl1.Initialize(_employeeID)
            Case panels.selectedTrainingPanel
                AddEmployeeTrainingControl1.BringToFront()
                Dim subHeading As String = Language.GetSingleTonInstance().GetDisplayText("000087")
                DialogBoxHeadingControl1.SubHeadingText = subHeading
                AddEmployeeTrainingControl1.Initialize(_employeeID)
        End Select

        ' The start panel is the root, so Back is hidden there and shown on either child panel.
        btnBack.Visible = (panel <> panels.startPanel)
        _selectedPanel = panel
    End Sub

    ''' <summary>
    ''' One handler serves three buttons and tells them apart by comparing sender's reference
    ''' against each button.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click, btnQuickAdd.Click, btnBack.Click
        If sender Is btnSelect Then
            SelectPanel(panels.selectedTrainingPanel)
        ElseIf sender Is btnQuickAdd Then
            SelectPanel(panels.newTrainingPanel)
        ElseIf sender Is btnBack Then
            SelectPanel(panels.startPanel)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' On the start panel neither branch runs, so OK closes the dialog with an OK result
            ' without saving anything.
            If _selectedPanel = panels.selectedTrainingPanel Then
                AddEmployeeTrainingControl1.SaveChanges()
            ElseIf _selectedPanel = panels.newTrainingPanel Then
                QuickAddEmployeeTrainingControl1.SaveChanges()
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
