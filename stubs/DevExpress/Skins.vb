' Stand-in for DevExpress.Skins (not to be had here): the skin painters draw plain borders.
Namespace DevExpress.Skins

    Public Class SkinTextBorderPainter
        Inherits DevExpress.Utils.Drawing.BorderPainter
        Public Sub New(ByVal provider As DevExpress.LookAndFeel.UserLookAndFeel)
        End Sub
    End Class

End Namespace
