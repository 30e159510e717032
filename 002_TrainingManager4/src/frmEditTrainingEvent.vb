' Records one training qualification for several employees at once, through a modal dialog.
' ShowDialog stores the event and training IDs, fills the checklist with the event's employees,
' sets the captions and caches the training's name and expiry period before showing the form.
' After that setup, changing the qualified date moves the expiry date forward by the cached number
' of days. OK writes the same dates and comments for every checked employee.
Imports System.Text

Public Class frmEditTrainingEvent

    Private _TrainingEventID As Integer
    Private _trainingID As Integer
    Private _trainingExpiresInDays As Integer
    Private _formLoaded As Boolean
    Private _trainingName As String = String.Empty

    Public Overloads Function ShowDialog(ByVal TrainingEventID As Integer, ByVal trainingID As Integer, ByVal TrainingEventName As String) As DialogResult

        _TrainingEventID = TrainingEventID

        _trainingID = trainingID
        ' The steps run in order: the employee query needs _TrainingEventID, and the expiry
        ' handler needs the cached days and the _formLoaded flag before the qualified date is set.
        LoadEmployees()
        LoadLanguage()
        CacheTrainingInfo()
        ' The expiry starts empty, and it stays empty when the training has no positive expiry
        ' period.
        DbDateTimePickerExpires.Value = Nothing
        _formLoaded = True
        ' The flag is already set here, so a change to today's date can fill in a default expiry,
        ' for example 90 days later when ExpiresInDays is 90.
        DateTimePickerQualified.Value = Now.Date
        Return MyBase.ShowDialog()
    End Function


    Friend Sub LoadLanguage()
        Me.DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance.GetDisplayText("000118")
        Me.DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance.GetDisplayText("000119")
        Me.groupBoxAll.Text = Language.GetSingleTonInstance.GetDisplayText("000001")
        Me.btnSelectAll.Text = Language.GetSingleTonInstance.GetDisplayText("000215")
        Me.Label3.Text = Language.GetSingleTonInstance.GetDisplayText("000120")
        Me.Label1.Text = Language.GetSingleTonInstance.GetDisplayText("000085")
        Me.Label4.Text = Language.GetSingleTonInstance.GetDisplayText("000113")
        Me.btnCancel.Text = Language.GetSingleTonInstance.GetDisplayText("000075")
        Me.btnOK.Text = Language.GetSingleTonInstance.GetDisplayText("000122")

    End Sub

    Private Sub CacheTrainingInfo()
        Try
            Dim trainingData As DataSet = MyGlobals.Training.GetRecord(_trainingID)
            ' Only the first returned row is used. A missing record leaves the label and the
            ' cached days unchanged.
            If Not IsNothing(trainingData) AndAlso trainingData.Tables.Count > 0 AndAlso trainingData.Tables(0).Rows.Count > 0 Then
                Dim trainingRow As DataRow = trainingData.Tables(0).Rows(0)
                ' A null ExpiresInDays leaves the days at 0, which turns off both the expiry
                ' suffix and the automatic expiry date.
                If Not Convert.IsDBNull(trainingRow("ExpiresInDays")) Then
                    _trainingExpiresInDays = CType(trainingRow("ExpiresInDays"), Integer)
                End If
                _trainingName = trainingRow("TrainingName").ToString
                Dim labelHeading As String
                Dim stbTrainingName As StringBuilder = New StringBuilder()
                Dim trainingNameText As String = Language.GetSingleTonInstance.GetDisplayText("000121")
                labelHeading = Language.GetSingleTonInstance.GetDisplayText("000238")
                ' The localized text is the format string, and the training name is its first
                ' argument.
                stbTrainingName.AppendFormat(trainingNameText, _trainingName)
                If _trainingExpiresInDays > 0 Then
                    stbTrainingName.AppendFormat(" " & labelHeading, _trainingExpiresInDays)
                End If
                lblTrainingName.Text = stbTrainingName.ToString()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub
    Public Sub LoadEmployees()
        Try
            'load employees
            Dim allEmployees As DataSet = MyGlobals.TrainingEvent.GetEmployees(_TrainingEventID)
            If Not IsNothing(allEmployees) AndAlso allEmployees.Tables.Count > 0 Then
                Dim employeeTable As DataTable = allEmployees.Tables(0)
                Dim employeeRow As DataRow
                For Each employeeRow In employeeTable.Rows
                    ' Each row becomes an EmployeeInfo item. It is added to whatever the list
                    ' already holds.
                    listBoxEmployees.Items.Add(New EmployeeInfo(CType(employeeRow("EmployeeID"), Integer), employeeRow("EmployeeName").ToString()))
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim dateQualified As Date = DateTimePickerQualified.Value
        Dim chosenExpireDate As Date
        ' When no expiry is chosen, chosenExpireDate keeps the default Date value, and that value
        ' is what gets passed on.
        If Not Convert.IsDBNull(DbDateTimePickerExpires.Value) Then
            chosenExpireDate = CDate(DbDateTimePickerExpires.Value)
        End If
        Dim comments As String = txtComments.Text
        Dim employee As EmployeeInfo

        ' Unchecked employees are not touched. If none are checked, nothing is written, but the
        ' dialog still returns OK.
        For Each employee In listBoxEmployees.CheckedItems
            MyGlobals.Employee.UpdateTraining(employee.EmployeeID, _trainingID, dateQualified, chosenExpireDate, comments)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DateTimePickerQualified_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePickerQualified.ValueChanged
        ' The flag blocks this handler while the form is being set up.
        If _formLoaded Then
            If _trainingExpiresInDays > 0 Then
                DbDateTimePickerExpires.Value = DateTimePickerQualified.Value.AddDays(_trainingExpiresInDays)
            End If
        End If
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim x As Integer
        ' Each item is checked by its index, from 0 to Count - 1. An empty list skips the loop.
        For x = 0 To Me.listBoxEmployees.Items.Count - 1
            Me.listBoxEmployees.SetItemChecked(x, True)
        Next
    End Sub

    Private Sub frmEditTrainingEvent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(447, 370)
    End Sub
End Class
