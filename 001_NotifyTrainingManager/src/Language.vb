''' <summary>
''' Holds one shared resource manager and culture for looking up UI strings by key. LoadLanguage
''' must run before GetDisplayText, since until then the resource manager is Nothing.
''' </summary>
Public Class Language

    Private Shared singletonInstance As Language
    Private _currentResource As System.Resources.ResourceManager
    Private _currentCulture As System.Globalization.CultureInfo

    Public Shared Function GetSingleTonInstance() As Language
        If singletonInstance Is Nothing Then
            singletonInstance = New Language
        End If
        Return singletonInstance
    End Function

    Friend Property CurrentCulture() As System.Globalization.CultureInfo
        Get
            Return _currentCulture
        End Get
        Set(ByVal value As System.Globalization.CultureInfo)
            _currentCulture = value
        End Set
    End Property

    Friend ReadOnly Property CurrentResource() As System.Resources.ResourceManager
        Get
            Return _currentResource
        End Get
    End Property

    Friend ReadOnly Property CurrentResourceLanguage() As String
        Get
            Return My.Settings.ResourceFile.ToString()
        End Get
    End Property

    Private Sub InitializeLanguage()
        Dim threadCultureName As String = System.Threading.Thread.CurrentThread.CurrentCulture.Name
        ' The culture comes from the ResourceFile setting, not the thread's culture, so the UI
        ' language follows configuration.
        _currentCulture = New System.Globalization.CultureInfo(CurrentResourceLanguage)
        ' Reads the applang resources embedded in the assembly that holds MainForm; satellite
        ' resources for the chosen culture are used when present.
        _currentResource = New System.Resources.ResourceManager("NotifyTrainingManager.applang", GetType(MainForm).Assembly)
    End Sub

    Public Function GetDisplayText(ByVal resourceKey As String) As String
        Return _currentResource.GetString(resourceKey, _currentCulture)
    End Function

    Public Sub LoadLanguage()
        InitializeLanguage()
    End Sub

End Class
