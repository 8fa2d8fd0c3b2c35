' Stand-in for DevExpress.XtraTab.Buttons / .ViewInfo (not to be had here): the header buttons of a
' tab control; the stand-in tab control offers them in the tab strip's context menu.
Namespace DevExpress.XtraTab.Buttons

    Public Class CustomHeaderButton
        Inherits DevExpress.XtraEditors.Controls.EditorButton
        ''' <summary>The designer's 10-argument form.</summary>
        Public Sub New(ByVal kind As DevExpress.XtraEditors.Controls.ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal imageOptions As DevExpress.XtraEditors.Controls.EditorButtonImageOptions, ByVal appearance As DevExpress.Utils.AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As DevExpress.Utils.SuperToolTip)
            MyBase.New(kind, caption, width, enabled, visible, False, imageOptions, Nothing, appearance, Nothing, Nothing, Nothing, toolTip, tag, superTip, DevExpress.Utils.ToolTipAnchor.Default)
        End Sub
    End Class

    Public Class CustomHeaderButtonCollection
        Inherits DevExpress.XtraEditors.Controls.NotifyingCollection(Of CustomHeaderButton)
    End Class

End Namespace

Namespace DevExpress.XtraTab.ViewInfo

    Public Class CustomHeaderButtonEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As DevExpress.XtraTab.Buttons.CustomHeaderButton, ByVal page As XtraTabPage)
            Me.Button = button
            Me.ActivePage = page
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraTab.Buttons.CustomHeaderButton
        Public ReadOnly Property ActivePage As XtraTabPage
    End Class
    Public Delegate Sub CustomHeaderButtonEventHandler(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs)

End Namespace
