' Stand-in for DevExpress.Utils.Menu (not to be had here): menu items shown as tool strip items.
Namespace DevExpress.Utils.Menu

    Public Class DXMenuItem
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(ByVal caption As String, ByVal click As EventHandler)
            Me.New(caption, click, Nothing)
        End Sub
        Public Sub New(ByVal caption As String, ByVal click As EventHandler, ByVal image As Image)
            Me.Caption = caption
            Me.Image = image
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub
        Public Property Caption As String = ""
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Image As Image
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        ''' <summary>The tool strip item that shows this menu item; its click raises Click.</summary>
        Public Overridable Function CreateToolStripItem() As ToolStripMenuItem
            Dim t As New ToolStripMenuItem(Caption, Image) With {.Enabled = Enabled, .Visible = Visible}
            AddHandler t.Click, Sub() PerformClick()
            Return t
        End Function
    End Class

    Public Class DXMenuCheckItem
        Inherits DXMenuItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal caption As String, ByVal check As Boolean, ByVal image As Image, ByVal click As EventHandler)
            MyBase.New(caption, click, image)
            Checked = check
        End Sub
        Public Property Checked As Boolean
        Public Overrides Function CreateToolStripItem() As ToolStripMenuItem
            Dim t = MyBase.CreateToolStripItem()
            ' Only the starting tick is copied: clicking neither toggles the tool strip item nor
            ' updates Checked, whereas a DevExpress check item flips Checked on each click.
            t.Checked = Checked
            Return t
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits List(Of DXMenuItem)
    End Class

    Public Class DXPopupMenu
        Inherits DXMenuItem
        Public ReadOnly Property Items As New DXMenuItemCollection
        ''' <summary>Shows the items as a context menu at a point of a control.</summary>
        Public Sub Show(ByVal control As Control, ByVal pt As Point)
            If Items.Count = 0 Then Return
            Dim cm As New ContextMenuStrip
            For Each it In Items
                If it.BeginGroup AndAlso cm.Items.Count > 0 Then cm.Items.Add(New ToolStripSeparator)
                cm.Items.Add(it.CreateToolStripItem())
            Next
            cm.Show(control, pt)
        End Sub
    End Class

End Namespace
