Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono saves a setting that still has its default value as an empty value, so each is set
        ''' to its value first.
        ''' </summary>
        Public Overrides Sub Save()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property DatabasePath() As String
            Get
                Return CType(Me("DatabasePath"), String)
            End Get
            Set(value As String)
                Me("DatabasePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("0")> _
        Public Property DefaultViewIndex() As Integer
            Get
                Return CType(Me("DefaultViewIndex"), Integer)
            End Get
            Set(value As Integer)
                Me("DefaultViewIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("1025")> _
        Public Property FormWidth() As Integer
            Get
                Return CType(Me("FormWidth"), Integer)
            End Get
            Set(value As Integer)
                Me("FormWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("722")> _
        Public Property FormHeight() As Integer
            Get
                Return CType(Me("FormHeight"), Integer)
            End Get
            Set(value As Integer)
                Me("FormHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")> _
        Public Property IsMaximized() As Boolean
            Get
                Return CType(Me("IsMaximized"), Boolean)
            End Get
            Set(value As Boolean)
                Me("IsMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property ProductKey() As String
            Get
                Return CType(Me("ProductKey"), String)
            End Get
            Set(value As String)
                Me("ProductKey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property ActivationEmail() As String
            Get
                Return CType(Me("ActivationEmail"), String)
            End Get
            Set(value As String)
                Me("ActivationEmail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")> _
        Public Property Activated() As Boolean
            Get
                Return CType(Me("Activated"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Activated") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property MachineName() As String
            Get
                Return CType(Me("MachineName"), String)
            End Get
            Set(value As String)
                Me("MachineName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("1961-01-01")> _
        Public Property FirstDate() As Date
            Get
                Return CType(Me("FirstDate"), Date)
            End Get
            Set(value As Date)
                Me("FirstDate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")> _
        Public Property ToolTips() As Boolean
            Get
                Return CType(Me("ToolTips"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ToolTips") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property SMTPServer() As String
            Get
                Return CType(Me("SMTPServer"), String)
            End Get
            Set(value As String)
                Me("SMTPServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property EmailFromAddress() As String
            Get
                Return CType(Me("EmailFromAddress"), String)
            End Get
            Set(value As String)
                Me("EmailFromAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property LogoPath() As String
            Get
                Return CType(Me("LogoPath"), String)
            End Get
            Set(value As String)
                Me("LogoPath") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("en-US")> _
        Public ReadOnly Property ResourceFile() As String
            Get
                Return CType(Me("ResourceFile"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("Arial Unicode MS")> _
        Public ReadOnly Property AlternateFont() As String
            Get
                Return CType(Me("AlternateFont"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("8.25")> _
        Public ReadOnly Property AlternateFontSize() As Single
            Get
                Return CType(Me("AlternateFontSize"), Single)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("1")> _
        Public ReadOnly Property AlternateFontCharSet() As Byte
            Get
                Return CType(Me("AlternateFontCharSet"), Byte)
            End Get
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Training_Manager_4.My.MySettings
            Get
                Return Global.Training_Manager_4.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
