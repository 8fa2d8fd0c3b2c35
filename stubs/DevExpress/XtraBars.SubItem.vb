' Stand-in for DevExpress.XtraBars.BarSubItem (not to be had here): a bar item that drops down the
' items added to it.
Namespace DevExpress.XtraBars

    Public Class BarSubItem
        Inherits BarItem
        Private ReadOnly mItems As New List(Of BarItem)
        Private ReadOnly mButtons As New List(Of ToolStripDropDownButton)
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Public Sub AddItem(ByVal item As BarItem)
            mItems.Add(item)
            For Each b In mButtons
                b.DropDownItems.Add(item.CreateToolStripItem())
            Next
        End Sub

        Public Sub ClearLinks()
            mItems.Clear()
            For Each b In mButtons
                b.DropDownItems.Clear()
            Next
        End Sub

        Friend Overrides Function CreateToolStripItem() As ToolStripItem
            Dim b As New ToolStripDropDownButton(Caption, ImageOptions.Image) With {.Name = Name, .Enabled = Enabled, .Visible = IsVisible}
            For Each l In LinksPersistInfo
                b.DropDownItems.Add(l.Item.CreateToolStripItem())
            Next
            For Each i In mItems
                b.DropDownItems.Add(i.CreateToolStripItem())
            Next
            Shown.Add(b)
            mButtons.Add(b)
            Return b
        End Function
    End Class

End Namespace
