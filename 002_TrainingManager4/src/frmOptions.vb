' Lets the user view and change the attachments and reports folders, the tooltip, SMTP server and
' sender address options, and the logo used on reports, drawing on a Settings object, an
' Attachments object and My.Settings. Init must be called before the form loads, because the Load
' handler reads both objects it stores. The two folder paths are held in pending fields while the
' dialog is open. They are written to Settings, together with the tooltip, SMTP and sender values
' in My.Settings, only when OK passes the email check. The logo takes effect at once: choosing or
' clearing one copies, resizes or deletes a file under the Documents folder and saves My.Settings
' immediately.
Imports System.IO

Public Class frmOptions

#Region "Declarations"
    Private _settings As Settings
    ''' <summary>
    ''' Pending attachments path. It starts as the stored setting, is changed by browsing or
    ''' clearing, and is copied to _settings only in btnOK_Click. Clear sets it to an empty string.
    ''' </summary>
    Private _settingsAttachmentsPath As String
    ''' <summary>
    ''' Pending reports path, handled the same way: browse or clear changes it, and OK writes it to
    ''' _settings.
    ''' </summary>
    Private _settingsReportsPath As String
    Private _attachments As Attachments
#End Region

#Region "Initialisation"
    ''' <summary>
    ''' Must run before the form is shown. Without it, the Load handler dereferences Nothing, and
    ''' the resulting exception is only reported in a message box.
    ''' </summary>
    Friend Sub Init(settings As Settings, attachments As Attachments)
        _settings = settings
        _attachments = attachments
    End Sub
#End Region

#Region "Loaders"
    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            _settingsAttachmentsPath = _settings.AttachmentsPath
            _settingsReportsPath = _settings.ReportsPath
            ' The box shows the folder that _attachments reports, not the raw setting held in
            ' _settingsAttachmentsPath, so the two can differ.
            txtAttachmentsPath.Text = _attachments.AttachmentsFolder
            txtReportsPath.Text = _settings.ReportsPath
            cbToolTips.Checked = My.Settings.ToolTips
            txtSMTPServer.Text = My.Settings.SMTPServer
            txtEmailFromAddress.Text = My.Settings.EmailFromAddress
            txtLogoPath.Text = My.Settings.LogoPath

            LoadLanguage()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every caption and tooltip from the Language singleton by text code. It is Friend, so
    ''' it can be called again to refresh the captions.
    ''' </summary>
    Friend Sub LoadLanguage()
        DialogBoxHeadingControl1.HeadingText = Language.GetSingleTonInstance().GetDisplayText("000222") 'Options
        DialogBoxHeadingControl1.SubHeadingText = Language.GetSingleTonInstance().GetDisplayText("000305") 'Attachments are stored in your Documents folder but can be placed on a shared network drive. Custom reports can be placed into a folder to replace the ones which are built in.

        Label1.Text = Language.GetSingleTonInstance().GetDisplayText("000306") 'Attachments path:
        Label2.Text = Language.GetSingleTonInstance().GetDisplayText("000307") 'Reports path:
        Label3.Text = Language.GetSingleTonInstance().GetDisplayText("000308") 'SMTP Server:
        Label4.Text = Language.GetSingleTonInstance().GetDisplayText("000309") 'Email From Address:
        lblLogoPath.Text = Language.GetSingleTonInstance().GetDisplayText("000310") 'Reports logo path:
        lblReportLogoWarningMessage.Text = Language.GetSingleTonInstance().GetDisplayText("000474") 'Your logo will be re-sized to the following dimensions: 200 x 80.

        cbToolTips.Text = Language.GetSingleTonInstance().GetDisplayText("000311") 'Enable tooltips on filters (requires program restart)

        btnCancel.Text = Language.GetSingleTonInstance().GetDisplayText("000075") 'Cancel
        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074") 'OK

        Dim myString As String = Language.GetSingleTonInstance().GetDisplayText("000312") 'Specify custom attachments path
        ToolTip1.SetToolTip(btnBrowseAttachments, myString)
        myString = Language.GetSingleTonInstance().GetDisplayText("000313") 'Specify path for custom reports
        ToolTip1.SetToolTip(btnBrowseReports, myString)
        ' A single text is shared by the logo and attachments clear buttons.
        myString = Language.GetSingleTonInstance().GetDisplayText("000314") 'Clear
        ToolTip1.SetToolTip(btnClearLogoPath, myString)
        ToolTip1.SetToolTip(btnClearAttachmentsPath, myString)
        Dim myString2 As String = Language.GetSingleTonInstance().GetDisplayText("000315") 'Specify custom attachments path
        ToolTip1.SetToolTip(btnBrowseLogoPath, myString2)
        Dim myString3 As String = Language.GetSingleTonInstance().GetDisplayText("000316") 'Reset to default
        ToolTip1.SetToolTip(btnClearReportsPath, myString3)

        btnOK.Text = Language.GetSingleTonInstance().GetDisplayText("000074") 'OK
    End Sub
#End Region

#Region "Button Click Events"
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A blank sender address is accepted. Any other value must pass EmailAddressCheck before
        ' anything is saved.
        If (Not String.IsNullOrEmpty(txtEmailFromAddress.Text)) AndAlso (Not EmailAddressCheck(txtEmailFromAddress.Text)) Then
            MsgBox(Language.GetSingleTonInstance().GetDisplayText("000444"), MsgBoxStyle.Critical) 'The email address is invalid.
        Else
            Try
                ' Settings is saved before My.Settings. If its Save throws, My.Settings is left
                ' unsaved and the dialog stays open showing the error.
                _settings.AttachmentsPath = _settingsAttachmentsPath
                _settings.ReportsPath = _settingsReportsPath
                _settings.Save()
                My.Settings.ToolTips = cbToolTips.Checked
                My.Settings.SMTPServer = txtSMTPServer.Text
                My.Settings.EmailFromAddress = txtEmailFromAddress.Text
                My.Settings.Save()
                ' The dialog closes only after both saves have succeeded.
                Me.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "Subroutines"
    Private Sub PromptForAttachmentsPath()
        Try
            Using dlg = New FolderBrowserDialog
                ' Starts the browser at the folder already shown, so the current choice is
                ' preselected.
                If Not String.IsNullOrEmpty(txtAttachmentsPath.Text) Then dlg.SelectedPath = txtAttachmentsPath.Text
                Dim result = dlg.ShowDialog
                ' A cancelled dialog or an empty selection leaves both the text box and the
                ' pending path unchanged.
                If result = Windows.Forms.DialogResult.OK AndAlso (Not String.IsNullOrEmpty(dlg.SelectedPath)) Then
                    txtAttachmentsPath.Text = dlg.SelectedPath
                    _settingsAttachmentsPath = txtAttachmentsPath.Text
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PromptForReportsPath()
        Try
            Using dlg = New FolderBrowserDialog
                If Not String.IsNullOrEmpty(txtReportsPath.Text) Then dlg.SelectedPath = txtReportsPath.Text
                Dim result = dlg.ShowDialog
                If result = Windows.Forms.DialogResult.OK AndAlso (Not String.IsNullOrEmpty(dlg.SelectedPath)) Then
                    txtReportsPath.Text = dlg.SelectedPath
                    _settingsReportsPath = txtReportsPath.Text
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub browseAttachments_Click(sender As Object, e As EventArgs) Handles btnBrowseAttachments.Click
        PromptForAttachmentsPath()
    End Sub

    Private Sub btnBrowseReports_Click(sender As Object, e As EventArgs) Handles btnBrowseReports.Click
        PromptForReportsPath()
    End Sub

    Private Sub btnClearAttachmentsPath_Click(sender As Object, e As EventArgs) Handles btnClearAttachmentsPath.Click
        _settingsAttachmentsPath = String.Empty
        ' The box shows the folder Attachments.GetAttachmentsFolder gives for an empty setting,
        ' while the pending value stays empty until OK stores it.
        txtAttachmentsPath.Text = Attachments.GetAttachmentsFolder(_settingsAttachmentsPath)
    End Sub

    Private Sub btnClearReportsPath_Click(sender As Object, e As EventArgs) Handles btnClearReportsPath.Click
        _settingsReportsPath = String.Empty
        ' Unlike attachments, the reports box is simply left blank.
        txtReportsPath.Text = String.Empty
    End Sub

    Private Sub btnBrowseLogoPath_Click(sender As Object, e As EventArgs) Handles btnBrowseLogoPath.Click
        Try
            Using dlg = New OpenFileDialog
                ' The same list of extensions is used for display and for matching, which limits
                ' the picks to the image types handled below.
                dlg.Filter = "Image Files (*.jpg;*.jpeg;*.png;*.tiff;*.tif;*.bmp;*.gif)|*.jpg;*.jpeg;*.png;*.tiff;*.tif;*.bmp;*.gif"

                Dim result = dlg.ShowDialog
                If result = Windows.Forms.DialogResult.OK AndAlso (Not String.IsNullOrEmpty(dlg.FileName)) Then
                    Dim strUserDocFolder As String = GetRootPath()

                    ' The Logos folder is created on first use, so the saves below have a target
                    ' directory.
                    If (Not System.IO.Directory.Exists(strUserDocFolder & "\Logos")) Then
                        System.IO.Directory.CreateDirectory(strUserDocFolder & "\Logos")
                    End If

                    ' The picture is decoded, re-encoded as JPEG into memory, and b is built from
                    ' that stream. This lets im be disposed and the chosen file released before
                    ' the delete below. b depends on m staying open while it is used.
                    Dim m As New MemoryStream()
                    Dim im As New Bitmap(dlg.FileName)
                    im.Save(m, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Dim b As New Bitmap(m)
                    im.Dispose()

                    ' Deletes the logo stored so far before the new one is written. The old file
                    ' is found by taking its name from txtLogoPath and looking in the Logos
                    ' folder. This runs once the chosen image is read and closed, so a file that
                    ' fails to load keeps the old logo, and the stored logo itself can be chosen.
                    DeleteFile(strUserDocFolder & "\Logos\" + Path.GetFileName(txtLogoPath.Text), False)

                    Dim imageData As Byte() = Nothing

                    ' The extension, exactly as written, picks the save format for small images
                    ' and is passed on to ResizeImage for large ones.
                    Dim textPath As String = Path.GetExtension(dlg.FileName)

                    Dim saveFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg

                    Select Case textPath
                        Case ".jpg", ".jpeg", ".JPG", ".JPEG"
                            saveFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                        Case ".png", ".PNG"
                            saveFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                        Case ".tiff", ".tif", ".TIFF", ".TIF"
                            saveFormat = System.Drawing.Imaging.ImageFormat.Tiff
                        Case ".bmp", ".BMP"
                            saveFormat = System.Drawing.Imaging.ImageFormat.Bmp
                        Case ".gif", ".GIF"
                            saveFormat = System.Drawing.Imaging.ImageFormat.Gif
                    End Select

                    ' Either dimension over the limit triggers a resize. For example, 300x60 is
                    ' resized because 300 > 200, while 150x80 is saved at its own size.
                    If (b.Width > 200 OrElse b.Height > 80) Then
                        ResizeImage(b, textPath, Path.Combine(strUserDocFolder, "Logos", Path.GetFileName(dlg.FileName)))
                    Else
                        b.Save(Path.Combine(strUserDocFolder, "Logos", Path.GetFileName(dlg.FileName)), saveFormat)
                    End If

                    ' The stored path is the copy in Logos, not the picked file. It is saved to
                    ' My.Settings now, whether or not OK is pressed later.
                    txtLogoPath.Text = Path.Combine(strUserDocFolder, "Logos", Path.GetFileName(dlg.FileName))
                    My.Settings.LogoPath = txtLogoPath.Text
                    My.Settings.Save()
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws imgSource onto a new 200x80 bitmap and writes it to destinationFileName in the format
    ''' matching the extension.
    ''' </summary>
    Private Sub ResizeImage(imgSource As Drawing.Bitmap, fileExtenstion As String, destinationFileName As String)
        Dim m As New MemoryStream()
        Using newBitmap As Bitmap = New Bitmap(200, 80)
            Using g As Graphics = Graphics.FromImage(newBitmap)
                g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.Bicubic
                ' The image is stretched to exactly 200x80 without keeping its aspect ratio. For
                ' example, a 400x80 image is squeezed to half its width.
                g.DrawImage(imgSource, 0, 0, 200, 80)
                Select Case fileExtenstion
                    Case ".jpg", ".jpeg", ".JPG", ".JPEG"
                        newBitmap.Save(destinationFileName, Drawing.Imaging.ImageFormat.Jpeg)
                    Case ".png", ".PNG"
                        newBitmap.Save(destinationFileName, Drawing.Imaging.ImageFormat.Png)
                    Case ".tiff", ".tif", ".TIFF", ".TIF"
                        newBitmap.Save(destinationFileName, Drawing.Imaging.ImageFormat.Tiff)
                    Case ".bmp", ".BMP"
                        newBitmap.Save(destinationFileName, Drawing.Imaging.ImageFormat.Bmp)
                    Case ".gif", ".GIF"
                        newBitmap.Save(destinationFileName, Drawing.Imaging.ImageFormat.Gif)
                    ' An extension outside the listed spellings returns without writing a file.
                    Case Else
                        Return
                End Select
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The old logo is looked up in Logos by the file name in txtLogoPath. The user is asked to
    ''' confirm before it is deleted.
    ''' </summary>
    Private Sub btnClearLogoPath_Click(sender As Object, e As EventArgs) Handles btnClearLogoPath.Click
        Try
            Dim strUserDocFolder As String = GetRootPath()
            DeleteFile(strUserDocFolder & "\\Logos\\" + Path.GetFileName(txtLogoPath.Text), True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub DeleteFile(filePath As String, displayDeletePrompt As Boolean)
        ' Does nothing while no logo path is shown, even if filePath exists. A missing file is
        ' skipped quietly as well.
        If (Not String.IsNullOrEmpty(txtLogoPath.Text)) Then
            If System.IO.File.Exists(filePath) Then
                ' Forces a collection and waits for finalizers, so objects no longer referenced
                ' that may still hold the file are finalized before it is deleted.
                GC.Collect()
                GC.WaitForPendingFinalizers()
                ' With the prompt, answering No leaves the file, the text box and the setting
                ' untouched. Without it, the file is deleted straight away.
                If displayDeletePrompt Then
                    If MsgBox("Are you sure you want to delete '" & Path.GetFileName(filePath) & "'?", MsgBoxStyle.YesNo, "Training Manager 4") = MsgBoxResult.Yes Then
                        ' Deletes permanently rather than to the recycle bin. The box and the
                        ' LogoPath setting are then cleared and saved, so nothing points at a
                        ' missing file.
                        My.Computer.FileSystem.DeleteFile(filePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                        txtLogoPath.Text = String.Empty
                        My.Settings.LogoPath = txtLogoPath.Text
                        My.Settings.Save()
                    End If
                Else
                    My.Computer.FileSystem.DeleteFile(filePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                    txtLogoPath.Text = String.Empty
                    My.Settings.LogoPath = txtLogoPath.Text
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' All stored logos live under this folder in the user's Documents. Their paths are joined with
    ''' the system's separator, as GDI+ on Mono saves to a file name as written.
    ''' </summary>
    Public Function GetRootPath() As String
        Return Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "TrainingManager4")
    End Function
#End Region
End Class
