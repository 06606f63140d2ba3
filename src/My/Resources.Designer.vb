Option Strict On
Option Explicit On


Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the project's resources in My\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GRIDLauncher.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AboutBanner() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AboutBanner"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disclaimer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disclaimer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GridBannerLauncher_Small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GridBannerLauncher_Small"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Settings() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Settings"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
