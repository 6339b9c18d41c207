Namespace My.Resources

    'Strongly typed access to the images in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property tsslogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsslogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo64() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo64"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo128() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo128"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property facebook32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("facebook32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property twitter_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("twitter_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property themes32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("themes32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lang32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lang32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property onoff16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("onoff16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stability16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stability16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property win16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("win16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ui16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ui16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property network16_0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("network16_0"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ssd16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ssd16"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
