' Stand-in for DevExpress.XtraBars (not to be had here): each Bar becomes a ToolStrip in the
' BarDockControl of its dock side; a click on an item raises its ItemClick.
Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarMdiMenuMergeStyle
        Always
        WhenChildActivated
        OnlyWhenChildMaximized
        Never
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As Object
        Public Sub New(ByVal item As BarItem, ByVal link As Object)
            Me.Item = item
            Me.Link = link
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class BarItem
        Inherits System.ComponentModel.Component
        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Protected ReadOnly Shown As New List(Of ToolStripItem)

        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Hint As String = ""
        Public Property Description As String = ""
        ''' <summary>
        ''' SuperTip is kept but never shown in this stub, and only Hint becomes the tool tip;
        ''' DevExpress shows the super tip when the pointer rests on the item.
        ''' </summary>
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public ReadOnly Property ImageOptions As New BarItemImageOptions

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                Shown.ForEach(Sub(t) t.Text = value)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Shown.ForEach(Sub(t) t.Enabled = value)
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(value As BarItemVisibility)
                mVisibility = value
                Shown.ForEach(Sub(t) t.Visible = IsVisible)
            End Set
        End Property

        Protected ReadOnly Property IsVisible As Boolean
            Get
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Sub PerformClick()
            OnClick()
        End Sub

        Protected Overridable Sub OnClick()
            ' Link is always Nothing in this stub, whereas DevExpress passes the BarItemLink that
            ' was clicked.
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub

        ''' <summary>The tool strip item that shows this item on a bar.</summary>
        Friend Overridable Function CreateToolStripItem() As ToolStripItem
            ' The caption is shown with the image in every paint style: the images here are blank placeholders.
            Dim b As New ToolStripButton(mCaption, ImageOptions.Image) With {.Name = Name, .Enabled = mEnabled, .Visible = IsVisible, .ToolTipText = Hint,
                .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText,
                .Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)}
            AddHandler b.Click, Sub() OnClick()
            Shown.Add(b)
            Return b
        End Function
    End Class

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    ''' <summary>A button; with a DropDownControl, a click shows that popup under the button.</summary>
    Public Class BarButtonItem
        Inherits BarItem
        Public Property ActAsDropDown As Boolean
        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As PopupControlContainer
        Public ReadOnly Property ItemAppearance As New BarItemAppearances

        Protected Overrides Sub OnClick()
            ' Here any DropDownControl makes a click open the popup without raising ItemClick,
            ' whatever ActAsDropDown and ButtonStyle say; in DevExpress the popup belongs to
            ' DropDown-style buttons, and ActAsDropDown decides whether the whole button or only
            ' its arrow opens it.
            If DropDownControl Is Nothing Then
                MyBase.OnClick()
                Return
            End If
            Dim t = Shown.FirstOrDefault(Function(x) x.Owner IsNot Nothing AndAlso x.Owner.Visible)
            If t IsNot Nothing Then DropDownControl.ShowPopup(t.Owner, New Point(t.Bounds.Left, t.Bounds.Bottom))
        End Sub
    End Class

    ''' <summary>A caption shown in a bar (no click job).</summary>
    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Hovered As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Pressed As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Disabled As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public ReadOnly Property ItemAppearance As New BarItemAppearances
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Public Property BindableChecked As Boolean
        Public Property GroupIndex As Integer
        Private mChecked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler

        ''' <summary>The bar manager whose Items hold this item (its EndInit sets it).</summary>
        Friend Property Manager As BarManager

        ''' <summary>Checking an item of a group (GroupIndex not 0) unchecks the other items of its group.</summary>
        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                If mChecked = value Then Return
                If value AndAlso GroupIndex <> 0 AndAlso Manager IsNot Nothing Then
                    For Each other In Manager.Items.OfType(Of BarCheckItem)().Where(Function(x) x IsNot Me AndAlso x.GroupIndex = GroupIndex)
                        other.Checked = False
                    Next
                End If
                mChecked = value
                For Each t In Shown.OfType(Of ToolStripButton)()
                    t.Checked = value
                Next
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        ''' <summary>A click toggles the item; a checked item of a group stays checked until another of its group is clicked.</summary>
        Protected Overrides Sub OnClick()
            If Not (Checked AndAlso GroupIndex <> 0) Then Checked = Not Checked
            MyBase.OnClick()
        End Sub

        Friend Overrides Function CreateToolStripItem() As ToolStripItem
            Dim b = CType(MyBase.CreateToolStripItem(), ToolStripButton)
            b.Checked = mChecked
            Return b
        End Function
    End Class

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
    End Enum

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        ''' <summary>The designer's form for a link with its own settings (here: its width).</summary>
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal keyTip As String, ByVal beginGroup As Boolean, ByVal visible As Boolean, ByVal mostRecentlyUsed As Boolean, ByVal width As Integer)
            Me.New(item, beginGroup)
            Dim edit = TryCast(item, BarEditItem)
            If edit IsNot Nothing AndAlso (userDefine And BarLinkUserDefines.Width) <> 0 Then edit.EditWidth = width
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableCustomization As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property DrawBorder As Boolean = True
    End Class

    Public Class Bar
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        ''' <summary>
        ''' This is read only when EndInit builds the bars: a bar hidden then gets no ToolStrip, and
        ''' changing Visible later shows or hides nothing, unlike a DevExpress bar.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly Property OptionsBar As New BarOptions
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    ''' <summary>Builds the bars' tool strips when the designer ends its initialization.</summary>
    Public Class BarManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property Images As Object
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public Property DockManager As DevExpress.XtraBars.Docking.DockManager
        Public Property HideBarsWhenMerging As Boolean = True
        Public Property MdiMenuMergeStyle As BarMdiMenuMergeStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ' Only check items already in Items at EndInit get their Manager, so a check item
            ' added later does not uncheck the others of its group; DevExpress links items to the
            ' manager as they are added.
            For Each c In Items.OfType(Of BarCheckItem)()
                c.Manager = Me
            Next
            For Each b In Bars.Where(Function(x) x.Visible)
                ' A bar goes to the dock control whose Dock has the same name as its DockStyle,
                ' and DockRow and DockCol do not set the order; a Standalone bar finds no control
                ' and is not shown, while DevExpress places it in a StandaloneBarDockControl.
                Dim dock = DockControls.FirstOrDefault(Function(d) d.Dock.ToString = b.DockStyle.ToString)
                If dock Is Nothing Then Continue For
                Dim ts As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .Text = b.Text, .Name = b.BarName}
                For Each l In b.LinksPersistInfo
                    If l.BeginGroup Then ts.Items.Add(New ToolStripSeparator)
                    ts.Items.Add(l.Item.CreateToolStripItem())
                Next
                dock.Controls.Add(ts)
                dock.Height = Math.Max(dock.Height, ts.PreferredSize.Height)
            Next
        End Sub
    End Class

End Namespace
