' Stand-in for DevExpress.XtraEditors (not to be had here): plain WinForms controls, called members only.
Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
        Public Overridable Property AllowFormSkin As Boolean = True
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

End Namespace
