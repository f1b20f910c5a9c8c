Namespace My.Resources
    ''' <summary>
    ''' The program's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ADIFedit.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ADIFeditLogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ADIFeditLogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exit_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_olive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_olive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maximize_gray() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maximize_gray"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize_gray() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize_gray"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("normal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
