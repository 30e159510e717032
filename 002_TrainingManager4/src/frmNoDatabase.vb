''' <summary>
''' A modal prompt that lets the user choose between opening and creating a database. Either button
''' records the choice in _choice and closes the form with DialogResult OK, and the caller then
''' reads Choice. Pressing Escape closes the form without recording a choice.
''' </summary>
Public Class frmNoDatabase
    Public Enum choices
        open
        create
    End Enum

    Private _choice As choices
    ''' <summary>
    ''' If neither button was pressed, this returns open, the enum's default value of zero, so
    ''' DialogResult must be checked first.
    ''' </summary>
    Public ReadOnly Property Choice() As choices
        Get
            Return _choice
        End Get
    End Property

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        _choice = choices.open
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        _choice = choices.create
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmNoDatabase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmNoDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyGlobals.SetAlternateFont(Me)
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000317")
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000318")
        btnOpen.Text = Language.GetSingleTonInstance().GetDisplayText("000319")
        btnCreate.Text = Language.GetSingleTonInstance().GetDisplayText("000320")
    End Sub
End Class
