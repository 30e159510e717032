Imports System.IO
Imports System.Data.OleDb

Public Class Attachments

    Private _dataHelper As DataHelper

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="connectionString">Connection string</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal connectionString As String)
        _dataHelper = New DataHelper(connectionString)
    End Sub

    Public Property AttachmentsFolder() As String
        Get
            Dim attachmentFolder As String = String.Empty

            Dim settings As Settings = Training_Manager_4.Settings.GetSettings(_dataHelper.ConnectionString)
            If Not IsNothing(settings) Then
                attachmentFolder = settings.AttachmentsPath
            End If

            ' Falls back to the default folder both when no settings row exists and when the
            ' stored folder is missing on disk, so the getter never returns an empty path.
            Return GetAttachmentsFolder(attachmentFolder)
        End Get
        Set(ByVal value As String)
            Dim settings As Settings = Training_Manager_4.Settings.GetSettings(_dataHelper.ConnectionString)
            ' Only the stored path changes here; files already under the old folder are not moved.
            settings.AttachmentsPath = value
            settings.Save()
        End Set
    End Property

    ''' <summary>
    ''' Returns the Attachment folder path if a value is present in Settings, else returns default attachment folder 
    ''' </summary>
    ''' <param name="settingsAttachmentsFolder"> Attachment folder path in Settings</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' In certain cases like reporting, utilities, we do not need data helper to access Setting, but we need the path.
    ''' In this case we would call this function with empty string.
    ''' If attachment path has not yet been set, then it will return the default attachment folder
    ''' </remarks> 
    Public Shared Function GetAttachmentsFolder(ByVal settingsAttachmentsFolder As String) As String
        ' The default folder is returned even if it does not exist yet; AddAttachment creates it
        ' on first use.
        If String.IsNullOrEmpty(settingsAttachmentsFolder) OrElse Not Directory.Exists(settingsAttachmentsFolder) Then
            settingsAttachmentsFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

            settingsAttachmentsFolder = Path.Combine(settingsAttachmentsFolder, "TrainingManager", "Attachments")
        End If

        Return settingsAttachmentsFolder
    End Function

    ''' <summary>
    ''' Returns the absolute folder path under the configured attachment folder path
    ''' </summary>
    ''' <param name="viewID">View in which the action is being performed on</param>
    ''' <param name="parentRecordID">Associated Training ID</param>
    ''' <returns>Absolute Folder path</returns>
    ''' <remarks>Combines the configured attachment folder path with the view name and the parent record ID</remarks>
    Private Function GetAbsolutePath(ByVal viewID As Integer, ByVal parentRecordID As Integer) As String
        ' The folder name is the enum member name, so renaming a ViewTypes member changes where
        ' new files go. An ID with no matching member gives its digits instead, for example "7".
        Dim viewType As ViewDataBase.ViewTypes = CType(viewID, ViewDataBase.ViewTypes)
        Dim attachmentPath As String = Path.Combine(AttachmentsFolder, viewType.ToString)
        attachmentPath = Path.Combine(attachmentPath, parentRecordID.ToString)
        Return attachmentPath
    End Function

    Public Function GetAbsolutePath(ByVal attachmentID As Integer) As String
        Dim query As String = String.Format("SELECT RelativePath from tblAttachments WHERE attachmentID = {0}", attachmentID)
        Dim obj As Object = _dataHelper.ExecuteScalar(query)
        ' A DBNull or empty RelativePath gives an empty string, which callers treat as no file.
        If Not IsNothing(obj) AndAlso Not String.IsNullOrEmpty(obj.ToString) Then
            Dim relativePath As String = CType(obj, String)
            Return Path.Combine(AttachmentsFolder, relativePath)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Retuens relative folder path post the configured attachment folder path
    ''' </summary>
    ''' <param name="viewID">View in which the action is being performed on</param>
    ''' <param name="parentRecordID">Associated Training ID</param>
    ''' <returns>Relative Folder path</returns>
    ''' <remarks>Forming the Relative path as needed. When we change the attachment Folder path, we need to capture only the relative path and append it to the change attachment folder path</remarks>
    Private Shared Function GetRelativePath(ByVal viewID As Integer, ByVal parentRecordID As Integer) As String
        ' This must keep the same layout as GetAbsolutePath(viewID, parentRecordID). The stored
        ' value is later combined with whatever AttachmentsFolder is current at that time.
        Dim viewType As ViewDataBase.ViewTypes = CType(viewID, ViewDataBase.ViewTypes)
        Return Path.Combine(viewType.ToString, parentRecordID.ToString)
    End Function

    ''' <summary>
    ''' Returns the List of Attachments
    ''' </summary>
    ''' <param name="parentRecordID">ID of the item record that is selected in main grid</param>
    ''' <param name="ViewID">ID of the View from which this Function will be called</param>
    ''' <returns>List of Attachments</returns>
    ''' <remarks>AttchmentID and FileName will be returned from tblAttachment Table</remarks>
    Public Function GetAttachmentList(ByVal parentRecordID As Integer, ByVal ViewID As Integer) As DataSet
        Dim query As String = String.Format("Select AttachmentID, FileName from tblAttachments where ViewID= {0} and ParentRecordID={1}", ViewID, parentRecordID)
        Return _dataHelper.ExecuteDataset(query)
    End Function

    ''' <summary>
    ''' This Function copies the selected file's content to the folder structure maintained by the required item of trianing record
    ''' </summary>
    ''' <param name="parentRecordID">ID of the item record of the training that is selected in main grid</param>
    ''' <param name="viewID">ID of the View from which this Function will be called</param>
    ''' <param name="sourceFilePath">FileName selected by the browse dialog</param>
    ''' <remarks>On Succesful copy of the file, insert a record of copied file's details into tblAttachment table</remarks>
    Public Sub AddAttachment(ByVal parentRecordID As Integer, ByVal viewID As Integer, ByVal sourceFilePath As String)
        'creating the destination folder if it does not exist
        Dim destinationFolder As String = GetAbsolutePath(viewID, parentRecordID)
        If Not Directory.Exists(destinationFolder) Then
            Directory.CreateDirectory(destinationFolder)
        End If

        'copying the source file to the destination folder
        Dim fileName As String = Path.GetFileName(sourceFilePath)
        Dim destinationFilePath = Path.Combine(destinationFolder, fileName)
        ' An existing file with the same name for the same record is overwritten on disk, but a
        ' new row is still inserted below. The copy runs before the insert, so a failed insert
        ' leaves the file without a row.
        File.Copy(sourceFilePath, destinationFilePath, True)

        'inserting attachment details in tblAttachments table
        Dim relativePath As String = GetRelativePath(viewID, parentRecordID)
        ' The integer IDs are formatted into the SQL text, while the name and path go in as OleDb
        ' parameters. OleDb binds these by position, so they must be added in the order of the ?
        ' marks.
        Dim query As String = String.Format("Insert into tblAttachments (ViewID, ParentRecordID, FileName, RelativePath) values ({0},{1},?,?)", viewID, parentRecordID)

        Dim parameterList As New List(Of OleDbParameter)
        parameterList.Add(DataHelper.GetParameter("FileName", fileName, False))
        ' The stored value is relative, for example "<view type name>\12\report.pdf".
        parameterList.Add(DataHelper.GetParameter("RelativePath", Path.Combine(relativePath, fileName), False))

        _dataHelper.ExecuteNonQuery(query, parameterList.ToArray)
    End Sub

    ''' <summary>
    ''' Deletes the selected Attachment from the tblAttachments and also from the attachment folder structure
    ''' </summary>
    ''' <param name="attachmentID">ID of the selected record</param>
    ''' <remarks>Performs the opration onlt if the first query is successful</remarks>
    Public Sub DeleteAttachment(ByVal attachmentID As Integer)
        Dim sourceFilePath As String = GetAbsolutePath(attachmentID)
        Dim query As String = String.Format("Delete * from tblAttachments where attachmentID ={0}", attachmentID)
        If _dataHelper.ExecuteNonQuery(query) > 0 Then
            If Not String.IsNullOrEmpty(sourceFilePath) Then
                File.Delete(sourceFilePath)
            End If
        End If
    End Sub

End Class
