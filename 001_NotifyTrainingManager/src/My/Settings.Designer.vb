Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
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
        Public Property DBFilePath() As String
            Get
                Return CType(Me("DBFilePath"), String)
            End Get
            Set(value As String)
                Me("DBFilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("30")> _
        Public Property EmployeeTrainingExpiresInXDays() As Integer
            Get
                Return CType(Me("EmployeeTrainingExpiresInXDays"), Integer)
            End Get
            Set(value As Integer)
                Me("EmployeeTrainingExpiresInXDays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")> _
        Public Property Enabled() As Boolean
            Get
                Return CType(Me("Enabled"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Enabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")> _
        Public Property MemoText() As String
            Get
                Return CType(Me("MemoText"), String)
            End Get
            Set(value As String)
                Me("MemoText") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("en-US")> _
        Public ReadOnly Property ResourceFile() As String
            Get
                Return CType(Me("ResourceFile"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")> _
        Public Property RunOnOSStartUp() As Boolean
            Get
                Return CType(Me("RunOnOSStartUp"), Boolean)
            End Get
            Set(value As Boolean)
                Me("RunOnOSStartUp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("7")> _
        Public Property TrainingEventScheduledForYDays() As Integer
            Get
                Return CType(Me("TrainingEventScheduledForYDays"), Integer)
            End Get
            Set(value As Integer)
                Me("TrainingEventScheduledForYDays") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.NotifyTrainingManager.My.MySettings
            Get
                Return Global.NotifyTrainingManager.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
