Option Strict On
Option Explicit On


Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Logon_Personalization.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property authui_branding_top() As Byte()
            Get
                Return CType(ResourceManager.GetObject("authui_branding_top"), Byte())
            End Get
        End Property

        Friend ReadOnly Property authui_branding_left() As Byte()
            Get
                Return CType(ResourceManager.GetObject("authui_branding_left"), Byte())
            End Get
        End Property

        Friend ReadOnly Property authui_branding_right() As Byte()
            Get
                Return CType(ResourceManager.GetObject("authui_branding_right"), Byte())
            End Get
        End Property
    End Module
End Namespace
