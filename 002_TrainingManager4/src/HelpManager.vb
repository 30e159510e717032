' Opens the compiled help file manual.chm from the startup folder, either whole through the shell
' or at one page with the main form as owner; errors are shown in a message box and not thrown on.
Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic


''' <summary>
''' Used to handle opening Help Files from the application
''' </summary>
Public Class HelpManager
  Friend Shared Sub HelpContents()
    Dim helpfile As String = System.IO.Path.Combine(Application.StartupPath, "manual.chm")

    Try
      If System.IO.File.Exists(helpfile) = False Then Throw New Exception("The help file cannot be found")
      Process.Start(helpfile)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  Friend Shared Sub HelpContentsSpecific(ByVal PageName As String)
    ' A null page opens StartHere, and .htm is appended, so callers pass a bare topic name.
    If PageName Is Nothing Then PageName = "StartHere"
    PageName = String.Format("{0}.htm", PageName)
    Try
      Help.ShowHelp(frmMain, System.IO.Path.Combine(Application.StartupPath, "manual.chm"), PageName)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub
End Class
