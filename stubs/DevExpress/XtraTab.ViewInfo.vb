' Stand-in for DevExpress.XtraTab.ViewInfo and DevExpress.XtraTab.Buttons (not to be had here): the
' buttons a tab control shows beside its tabs and the event of a click on one. Called members only.
Namespace DevExpress.XtraTab.Buttons

    Public Class CustomHeaderButton
        Inherits DevExpress.XtraEditors.Controls.EditorButton
        Public Sub New(ByVal kind As DevExpress.XtraEditors.Controls.ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal imageOptions As DevExpress.XtraEditors.Controls.EditorButtonImageOptions, ByVal appearance As DevExpress.Utils.SerializableAppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As DevExpress.Utils.SuperToolTip)
            MyBase.New(kind, caption, width, enabled, visible, False, imageOptions, Nothing, appearance, Nothing, Nothing, Nothing, toolTip, tag, superTip, DevExpress.Utils.ToolTipAnchor.Default)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab.ViewInfo

    Public Class CustomHeaderButtonEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As DevExpress.XtraTab.Buttons.CustomHeaderButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraTab.Buttons.CustomHeaderButton
    End Class

    Public Delegate Sub CustomHeaderButtonEventHandler(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs)

End Namespace
