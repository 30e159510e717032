' New MainProgram: default settings, Db = fresh copy of the template (saved as DatabasePath); S = settings; Sql(text) runs SQL on Db, Sqlite(file, sql) on any file (sqlite3); Start(answers...) shows frmMain as the program starts it (trial prompt answered Continue, then answers) and returns Seen; Main, View, Record, Item(name), Click(name, answers...); Dispose closes it.
Imports System.IO
Imports Training_Manager_4

Public Class MainProgram
    Implements IDisposable

    Public Shared ReadOnly Bin As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Public Shared ReadOnly Template As String = Path.Combine(Bin, "en-US", "TrainingManager4.mdb")
    ''' <summary>Answers the trial prompt (frmActivationRequired) with its continue button.</summary>
    Public Shared ReadOnly [Continue] As Action(Of Form) = Sub(f) CType(f, frmActivationRequired).btnCancel.PerformClick()
    Friend ReadOnly S As Training_Manager_4.My.MySettings = Training_Manager_4.My.MySettings.Default
    Public ReadOnly Db As String = Path.Combine(Path.GetTempPath(), "tm4_" & Guid.NewGuid().ToString("N") & ".mdb")
    Public Main As frmMain
    Public Seen As List(Of String)

    Public Sub New()
        File.Copy(Template, Db)
        For Each p As Configuration.SettingsProperty In S.Properties
            S(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        S.DatabasePath = Db
    End Sub

    Public Function Start(ParamArray answers() As Object) As List(Of String)
        Main = Training_Manager_4.My.MyProject.Forms.frmMain
        Dim shown As Boolean
        AddHandler Main.Shown, Sub() shown = True
        Seen = Modal.Answer(Sub()
                                Main.Show()
                                Dim limit = Now.AddSeconds(30)
                                While Not shown AndAlso Not Main.IsDisposed AndAlso Now < limit
                                    Application.DoEvents()
                                End While
                            End Sub, {CObj([Continue])}.Concat(answers).ToArray())
        Return Seen
    End Function

    Public Sub Sql(text As String)
        Sqlite(Db, text)
    End Sub

    ''' <summary>Runs SQL on a database file with sqlite3.</summary>
    Public Shared Sub Sqlite(file As String, sql As String)
        Using p = Process.Start(New ProcessStartInfo("sqlite3", """" & file & """ """ & sql & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    Public ReadOnly Property View As ViewBase
        Get
            Return Main.CurrentView()
        End Get
    End Property

    Public ReadOnly Property Record As DataRowView
        Get
            Return CType(View.ViewBindingSource.Current, DataRowView)
        End Get
    End Property

    Public Function Item(name As String) As ToolStripMenuItem
        ' Mono's Items.Find ignores searchAllChildren, so the drop-downs are walked here.
        Return MenuItems(Main.mnuMain.Items).Single(Function(i) i.Name = name)
    End Function

    Private Shared Function MenuItems(items As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Return items.OfType(Of ToolStripMenuItem).SelectMany(Function(i) {i}.Concat(MenuItems(i.DropDownItems)))
    End Function

    ''' <summary>Clicks a menu item; returns the texts of the modal forms it opened.</summary>
    Public Function Click(name As String, ParamArray answers() As Object) As List(Of String)
        Return Modal.Answer(Sub() Item(name).PerformClick(), answers)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Close()
        File.Delete(Db)
    End Sub

End Class
