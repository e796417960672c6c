Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the resources of My Project\Resources.resx.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZalveVan.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Background_600_460() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Background_600_460", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FSVIcon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("FSVIcon", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property RENBEDORIcon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("RENBEDORIcon", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property RENBEDORLic() As Byte()
            Get
                Return CType(ResourceManager.GetObject("RENBEDORLic", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property butAktivieren() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("butAktivieren", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property butStep1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("butStep1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property butWeiter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("butWeiter", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picArrowRight32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picArrowRight32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picDelete24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picDelete24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picDelete32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picDelete32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picFirewallHelp32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picFirewallHelp32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picFirewallInternet32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picFirewallInternet32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picHotline32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picHotline32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picProtectErrInternet32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picProtectErrInternet32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picProtectOkInternet32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picProtectOkInternet32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picSave32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picSave32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
