Public NotInheritable Class frmSplash

    ''' <summary>
    ''' Sets various controls parameters
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The product version has 4 values major, minor, build and revision</remarks>
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load

        SetAlternateFont(DirectCast(Me, Form))

        ' Each label gets an explicit size after the form-wide font is set.
        SetAlternateFont(Copyright, 9.25)
        SetAlternateFont(Version, 9.25)
        SetAlternateFont(ApplicationTitle, 18)

        ' Only a non-empty assembly title loads the language data; otherwise the assembly name is
        ' shown as the title.
        If My.Application.Info.Title <> "" Then
            Language.GetSingleTonInstance().LoadLanguage()
            ApplicationTitle.Text = Language.GetSingleTonInstance().GetDisplayText("000342")

        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Version.Text = String.Format(Version.Text, Language.GetSingleTonInstance().GetDisplayText("000413"), My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)

        Copyright.Text = Language.GetSingleTonInstance().GetDisplayText("000384")
    End Sub

End Class
