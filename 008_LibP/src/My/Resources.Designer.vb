' My.Resources of LibP: the images the forms read (blank placeholders in Resources\).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("LibP.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AdTSlogin02() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AdTSlogin02", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alert10_16_red_png_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alert10_16_red_png_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key24_03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Key24_03", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key24_03_png_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Key24_03_png_24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key_bw24_03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Key_bw24_03", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key_bw24_03_png_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Key_bw24_03_png_24", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LaMultiAni_Lui() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LaMultiAni_Lui", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LaMultiAni_Tie() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LaMultiAni_Tie", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MyTSlogin10() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MyTSlogin10", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property YES_png_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("YES_png_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checkbox_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkbox_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_32x32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db_Sysadmin_png_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("db_Sysadmin_png_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db_UsersX_png() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("db_UsersX_png", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db_Users_png_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("db_Users_png_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconsetsymbols3_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconsetsymbols3_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nonelines_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nonelines_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property radio_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("radio_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property radio_no_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("radio_no_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property removepivotfield_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("removepivotfield_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("send_16x16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("send_32x32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
