' Stand-in for DevExpress.XtraEditors.DXErrorProvider (not to be had here): the WinForms ErrorProvider.
Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Class DXErrorProvider
        Inherits ErrorProvider
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace
