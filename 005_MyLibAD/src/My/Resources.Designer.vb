' My.Resources of MyLibAD: the images the forms read (blank placeholders in Resources\).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("MyLibAD.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property adXP_01_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("adXP_01_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
