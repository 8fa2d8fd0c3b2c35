''' The strongly typed resources of the controls (blank placeholder images in Resources/).
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property stGreen_png_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stGreen_png_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stRed_png_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stRed_png_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stPurple_png_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stPurple_png_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checkmark_png_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkmark_png_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _16x16_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_16x16_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerc_rosu_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cerc_rosu_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconsetsymbols3_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconsetsymbols3_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
