Imports System
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Shared helpers used across the forms: they report the application version and a lowercased
''' product name, and read the current Employee, TrainingEvent, Training, Role and TrainingStatus
''' from frmMain on each access. They also bind combo boxes and grid columns from ViewDataBase and
''' FieldInfo metadata, check e-mail format, and swap in an alternate font for two resource
''' settings. Passwords are turned into Base64 TripleDES text and back; both directions derive the
''' same key from SecretPassword, so text from EncryptPassWord is readable by DecryptPassWord only
''' while that field stays unchanged.
''' </summary>
Public Class MyGlobals
    Public Shared ColReorderEnabled As Boolean = False
    ''' <summary>
    ''' Both password methods hash this value's UTF-8 bytes with MD5 into a 16-byte TripleDES key,
    ''' so changing it leaves every previously encrypted password unreadable.
    ''' </summary>
    Private Shared SecretPassword As String = "SecretPassword"
    ''' <summary>
    ''' Returns the TM version number as a string
    ''' </summary>
    Public Shared Function Version() As String
        Return My.Application.Info.Version.ToString
    End Function

    ''' <summary>
    ''' Returns the product name as a string
    ''' </summary>
    Public Shared Function Product() As String
        ' Example: a product name of "My App" becomes "my_app"; only spaces are replaced, other
        ' punctuation passes through.
        Return My.Application.Info.ProductName.ToLower.Replace(" ", "_")
    End Function

    Friend Enum CONFIGPARAMS
        UNDO
        COPY
        CUT
        PASTE
        CANUNDO
        CLEAR
        ALL
    End Enum

    ''' <summary>
    ''' These properties keep no state of their own; each read returns whatever frmMain holds at
    ''' that moment.
    ''' </summary>
    Friend Shared ReadOnly Property Employee() As Employee
        Get
            Return frmMain.Employee
        End Get
    End Property

    Friend Shared ReadOnly Property TrainingEvent() As TrainingEvent
        Get
            Return frmMain.TrainingEvent
        End Get
    End Property

    Friend Shared ReadOnly Property Training() As Training
        Get
            Return frmMain.Training
        End Get
    End Property

    Friend Shared ReadOnly Property Role() As Role
        Get
            Return frmMain.Role
        End Get
    End Property

    Friend Shared ReadOnly Property TrainingStatus() As TrainingStatus
        Get
            Return frmMain.TrainingStatus
        End Get
    End Property

    ''' <summary>
    ''' A reload keeps the chosen item where it still exists.
    ''' </summary>
    Friend Shared Sub LoadCombo(ByVal c As ComboBox, ByVal viewData As ViewDataBase)
        ' Setting DataSource rebinds the list and changes the selection, so the old value is kept
        ' first and reapplied afterwards; when nothing was selected no reselection is tried.
        Dim chosen As Object = c.SelectedValue
        c.DisplayMember = viewData.ViewTitleFieldName
        c.ValueMember = viewData.ViewPrimaryKeyFieldName
        c.DataSource = viewData.GetListBoxData.Tables(0)
        If Not IsNothing(chosen) Then c.SelectedValue = chosen
    End Sub

    Friend Shared Sub LoadQueryCombo(ByVal c As ComboBox, ByVal viewData As ViewDataBase)
        Dim chosen As Object = c.SelectedValue
        ' The member names come from Query, not viewData, because this list holds saved queries,
        ' whose columns are QueryID and QueryName.
        c.DisplayMember = Query.ViewTitleFieldName
        c.ValueMember = Query.ViewPrimaryKeyFieldName
        c.DataSource = viewData.GetCustomQueryList()
        If Not IsNothing(chosen) Then c.SelectedValue = chosen
    End Sub

    Friend Shared ReadOnly Property ConnectionString() As String
        Get
            Return String.Format("PROVIDER = Microsoft.Jet.OLEDB.4.0;DATA SOURCE = {0}", My.Settings.DatabasePath.ToString)
        End Get
    End Property

    Friend Shared Sub SetupGridView(ByVal gridView As DataGridView, ByVal fields As Dictionary(Of String, FieldInfo))
        With gridView
            ' Columns whose Name is not a key in fields keep their current visibility and header
            ' text; only the wrap setting still applies to them.
            For Each column As DataGridViewColumn In .Columns
                'For editable columns, set the text to wrap
                If column.CellType.Name.Equals("DataGridViewTextBoxCell") Then
                    column.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End If

                If fields.ContainsKey(column.Name) Then
                    Dim fieldInfo As FieldInfo = fields(column.Name)
                    column.Visible = fieldInfo.Visible
                    column.HeaderText = fieldInfo.FieldLabel
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' This method checks the validity of format for an email address entry
    ''' </summary>
    ''' <param name="emailAddress">The string of the email address to be checked</param>
    ''' <returns>Boolean result of match</returns>
    Friend Shared Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            Return True
        End If
        Return False
    End Function

    Public Shared Sub SetAlternateFont(ByVal ParentForm As Form)

        ' For any other ResourceFile value the form keeps its existing font; CByte raises an error
        ' if the character-set setting is outside 0 to 255.
        If My.Settings.ResourceFile = "zh-CHS" OrElse My.Settings.ResourceFile = "ja-JP" Then
            ParentForm.Font = New Font(My.Settings.AlternateFont, CSng(My.Settings.AlternateFontSize), FontStyle.Regular, GraphicsUnit.Point, CByte(My.Settings.AlternateFontCharSet))
        End If
    End Sub
    Public Shared Sub SetAlternateFont(ByVal SingleControl As Control, ByVal Size As Single)


        If My.Settings.ResourceFile = "zh-CHS" OrElse My.Settings.ResourceFile = "ja-JP" Then
            SingleControl.Font = New Font(My.Settings.AlternateFont, Size, FontStyle.Regular, GraphicsUnit.Point, CByte(My.Settings.AlternateFontCharSet))
        End If
    End Sub
    ''' <summary>
    ''' Trimming only decides whether to encrypt: blank input returns an empty string, other input
    ''' is encrypted untrimmed. The 16-byte key gives two-key TripleDES in ECB mode with default
    ''' PKCS7 padding, so equal inputs give equal output. Example: a 5-byte password pads to one
    ''' 8-byte block, giving 12 Base64 characters.
    ''' </summary>
    Public Shared Function EncryptPassWord(ByVal OriginalPassword As String) As String

        Dim md5 As New MD5CryptoServiceProvider()
        Dim desEncrypt As New TripleDESCryptoServiceProvider
        Dim bytesIn As Byte()
        Dim hashedPassword As String

        Dim utf8 As New UTF8Encoding()
        Dim key As Byte() = _
           md5.ComputeHash(utf8.GetBytes(SecretPassword))

        If OriginalPassword.Trim <> "" Then

            ' The key and mode must be set before CreateEncryptor, which builds its transform from
            ' the settings in effect at that call.
            desEncrypt.Key = key
            ' Sets the mode to ECB, so no IV (Initialization Vector) is required.
            desEncrypt.Mode = CipherMode.ECB

            ' Get properties for encrypting.
            bytesIn = Encoding.UTF8.GetBytes(OriginalPassword)
            hashedPassword = Convert.ToBase64String( _
              desEncrypt.CreateEncryptor().TransformFinalBlock( _
              bytesIn, 0, bytesIn.Length))


            Return hashedPassword

        Else
            Return String.Empty
        End If


    End Function
    ''' <summary>
    ''' Reverses EncryptPassWord with the same derived key and ECB mode. Blank input returns an
    ''' empty string; invalid Base64 raises a FormatException, and ciphertext whose length or
    ''' padding does not fit the key raises a CryptographicException.
    ''' </summary>
    Public Shared Function DecryptPassWord(ByVal Hashedpassword As String) As String

        Dim md5 As New MD5CryptoServiceProvider()
        Dim desDecrypt As New TripleDESCryptoServiceProvider
        Dim bytesIn As Byte(), originalPassword As String

        Dim utf8 As New UTF8Encoding()
        Dim key As Byte() = _
           md5.ComputeHash(utf8.GetBytes(SecretPassword))

        If Hashedpassword.Trim <> "" Then


            desDecrypt.Key = key
            desDecrypt.Mode = CipherMode.ECB

            ' Sets the mode to ECB, so no IV (Initialization Vector) is required.

            bytesIn = Convert.FromBase64String(Hashedpassword)
            originalPassword = Encoding.UTF8.GetString( _
              desDecrypt.CreateDecryptor().TransformFinalBlock( _
              bytesIn, 0, bytesIn.Length))
            Return originalPassword

        Else
            Return String.Empty
        End If


    End Function

End Class
