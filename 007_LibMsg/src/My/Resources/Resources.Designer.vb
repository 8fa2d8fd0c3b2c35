' The strongly typed resources of LibMsg (blank placeholder images in Resources/).
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("LibMsg.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _16xp_png_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_16xp_png_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _32xp_png_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_32xp_png_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _48xp_png_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_48xp_png_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _64xp_png_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_64xp_png_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ardn_01_png_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ardn_01_png_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_106() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_106", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_109() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_109", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_110() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_110", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_116() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_116", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_118() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_118", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_183() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_183", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_185() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_185", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_186() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_186", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_187() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_187", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_191() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_191", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_227() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_227", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_230() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_230", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_231() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_231", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_232() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_232", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_235() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_235", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_237() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_237", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_238() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_238", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_272() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_272", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_274() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_274", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_279() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_279", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_287() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_287", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_306() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_306", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_311() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_311", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_360() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_360", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_408() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_408", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_410() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_410", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_417() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_417", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_418() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_418", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_445() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_445", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_68() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_68", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_86() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_86", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_87() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_87", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_88() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_88", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_92() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_92", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_93() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_93", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
