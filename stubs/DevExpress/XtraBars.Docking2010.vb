' Stand-in for DevExpress.XtraBars.Docking2010 (not to be had here): header-button styles and the
' event arguments of a header-button click.
Namespace DevExpress.XtraBars.Docking2010

    Public Enum ButtonStyle
        PushButton = 0
        CheckButton = 1
    End Enum

    Public Delegate Sub BaseButtonEventHandler(ByVal sender As Object, ByVal e As BaseButtonEventArgs)

    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
    End Class

End Namespace
