Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NotifyTrainingManager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property TM4_tray() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TM4_tray", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property TM4_tray_notification() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TM4_tray_notification", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property TM4_tray_refresh() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TM4_tray_refresh", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property DatabaseOpen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DatabaseOpen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
