' Stand-in for the DevExpress.XtraBars sub-menus, editor items and popup containers (not to be had
' here): a sub item is a drop-down button of its links' items; an edit item is a caption and a text
' box whose EditValue is posted (EditValueChanged) on Enter or on leaving the box; a popup container
' shows its controls in a window under the button whose DropDownControl it is.
Namespace DevExpress.XtraBars

    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        ''' <summary>Adds an item to the drop-down (also to the ones already shown).</summary>
        Public Sub AddItem(ByVal item As BarItem)
            ' Unlike the DevExpress method, which returns the new BarItemLink, this AddItem
            ' returns nothing and always adds the link without a group separator.
            LinksPersistInfo.Add(New LinkPersistInfo(item))
            For Each b In Shown.OfType(Of ToolStripDropDownButton)()
                b.DropDownItems.Add(item.CreateToolStripItem())
            Next
        End Sub

        Public Sub ClearLinks()
            LinksPersistInfo.Clear()
            For Each b In Shown.OfType(Of ToolStripDropDownButton)()
                b.DropDownItems.Clear()
            Next
        End Sub

        Friend Overrides Function CreateToolStripItem() As ToolStripItem
            Dim b As New ToolStripDropDownButton(Caption, ImageOptions.Image) With {.Name = Name, .Enabled = Enabled, .Visible = IsVisible,
                .DisplayStyle = If(ImageOptions.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)}
            For Each l In LinksPersistInfo
                If l.BeginGroup Then b.DropDownItems.Add(New ToolStripSeparator)
                b.DropDownItems.Add(l.Item.CreateToolStripItem())
            Next
            Shown.Add(b)
            Return b
        End Function
    End Class

    Public Class BarEditItem
        Inherits BarItem
        Private mValue As Object
        Private ReadOnly mBoxes As New List(Of TextBox)
        Private ReadOnly mCombos As New List(Of Action)
        Public Event EditValueChanged As EventHandler
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditWidth As Integer = 120

        Public Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                If Equals(value, mValue) Then Return
                mValue = value
                mBoxes.ForEach(Sub(t) t.Text = Convert.ToString(value))
                mCombos.ForEach(Sub(a) a())
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateToolStripItem() As ToolStripItem
            Dim ri = TryCast(Edit, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            If ri IsNot Nothing Then Return CreateComboItem(ri)
            ' Any repository item other than an image combo box is shown here as a plain TextBox,
            ' whereas DevExpress shows the editor of that repository item, such as a date edit or
            ' a check box.
            Dim box As New TextBox With {.Width = EditWidth, .Text = Convert.ToString(mValue)}
            Dim post = Sub() If box.Text <> Convert.ToString(mValue) Then EditValue = box.Text
            AddHandler box.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then post()
            AddHandler box.Leave, Sub() post()
            mBoxes.Add(box)
            Return Host(box)
        End Function

        ''' <summary>An image-combo edit: a list of its items' descriptions; picking one posts its Value.</summary>
        Private Function CreateComboItem(ByVal ri As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox) As ToolStripItem
            Dim c As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = EditWidth}
            Dim showValue As Action = Sub() c.SelectedIndex = ri.Items.ToList().FindIndex(Function(i) Equals(i.Value, mValue) OrElse Convert.ToString(i.Value) = Convert.ToString(mValue))
            Dim fill As Action = Sub()
                                     c.Items.Clear()
                                     c.Items.AddRange(ri.Items.ToArray())
                                     showValue()
                                 End Sub
            fill()
            AddHandler ri.Items.Changed, Sub() fill()
            AddHandler c.SelectionChangeCommitted, Sub() EditValue = CType(c.SelectedItem, DevExpress.XtraEditors.Controls.ImageComboBoxItem).Value
            mCombos.Add(showValue)
            Return Host(c)
        End Function

        Private Function Host(ByVal box As Control) As ToolStripItem
            Dim p As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .BackColor = Color.Transparent}
            p.Controls.Add(New Label With {.Text = Caption, .AutoSize = True, .Anchor = AnchorStyles.Left})
            p.Controls.Add(box)
            Dim h As New ToolStripControlHost(p) With {.Name = Name, .Enabled = Enabled, .Visible = IsVisible}
            Shown.Add(h)
            Return h
        End Function
    End Class

    Public Class PopupControlContainer
        Inherits DevExpress.XtraEditors.PanelControl
        Private mHost As Form
        Public Event BeforePopup As System.ComponentModel.CancelEventHandler
        Public Property Manager As BarManager

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Shows the container in a borderless window under a point of owner, after BeforePopup (which may cancel it); it stays until HidePopup.</summary>
        Public Sub ShowPopup(ByVal owner As Control, ByVal pt As Point)
            Dim e As New System.ComponentModel.CancelEventArgs
            RaiseEvent BeforePopup(Me, e)
            If e.Cancel Then Return
            If mHost Is Nothing Then
                mHost = New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .ClientSize = Size}
                Parent?.Controls.Remove(Me)
                Dock = DockStyle.Fill
                mHost.Controls.Add(Me)
            End If
            Visible = True
            mHost.Location = owner.PointToScreen(pt)
            ' The popup here stays open until HidePopup, while a DevExpress popup container closes
            ' by default on a click outside it; pt is taken relative to owner, not in screen
            ' coordinates.
            If Not mHost.Visible Then mHost.Show(owner.FindForm())
        End Sub

        Public Sub HidePopup()
            If mHost IsNot Nothing Then mHost.Hide()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso mHost IsNot Nothing Then
                mHost.Controls.Remove(Me)
                mHost.Dispose()
                mHost = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
