' Stand-in for DevExpress.XtraTab (not to be had here): a TabControl and its pages.
Namespace DevExpress.XtraTab

    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Class XtraTabPage
        Inherits TabPage
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        ''' <summary>
        ''' Setting PageVisible to False leaves the page and its tab in place in this stub, whereas
        ''' the real XtraTabPage hides both.
        ''' </summary>
        Public Property PageVisible As Boolean = True
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize
        Private mHeaderLocation As TabHeaderLocation
        ''' <summary>
        ''' LookAndFeel, BorderStyle and BorderStylePage are only stored here; the tab control draws
        ''' as a plain TabControl whatever they hold, unlike DevExpress, where they set the skin and
        ''' borders.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property BorderStylePage As DevExpress.XtraEditors.Controls.BorderStyles
        Private mShowTabHeader As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        ' False hides the tab strip; pages are then switched through SelectedTabPage.
        Public Property ShowTabHeader As DevExpress.Utils.DefaultBoolean
            Get
                Return mShowTabHeader
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                mShowTabHeader = value
                If value = DevExpress.Utils.DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                ElseIf SizeMode = TabSizeMode.Fixed AndAlso ItemSize.Height = 1 Then
                    ' shown again after being hidden
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                    ItemSize = New Size(0, 20)
                End If
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return mHeaderLocation
            End Get
            Set(value As TabHeaderLocation)
                mHeaderLocation = value
                Alignment = CType([Enum].Parse(GetType(TabAlignment), value.ToString), TabAlignment)
            End Set
        End Property

        ' Header buttons: shown in a strip over the tab control's top right corner; a click raises
        ' CustomHeaderButtonClick. The strip follows the buttons' list and captions (the designer adds
        ' the buttons after the tab control's parent).
        Public Event CustomHeaderButtonClick As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventHandler
        Public ReadOnly Property CustomHeaderButtons As New DevExpress.XtraEditors.Controls.EditorButtonCollection
        Private mHeader As FlowLayoutPanel

        Public Sub New()
            AddHandler CustomHeaderButtons.CollectionChanged, Sub() ShowHeader()
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            ShowHeader()
        End Sub

        Private Sub ShowHeader()
            If CustomHeaderButtons.Count = 0 OrElse Parent Is Nothing Then Return
            If mHeader Is Nothing Then mHeader = New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink, .Padding = System.Windows.Forms.Padding.Empty}
            For i As Integer = 0 To CustomHeaderButtons.Count - 1
                Dim hb = DirectCast(CustomHeaderButtons(i), DevExpress.XtraTab.Buttons.CustomHeaderButton)
                If i = mHeader.Controls.Count Then
                    Dim added As New Button With {.AutoSize = True, .Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)}
                    AddHandler added.Click, Sub() RaiseEvent CustomHeaderButtonClick(Me, New DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs(hb))
                    mHeader.Controls.Add(added)
                End If
                Dim btn = mHeader.Controls(i)
                btn.Text = hb.Caption.Trim()
                btn.Visible = hb.Visible
                btn.Enabled = hb.Enabled
            Next
            Parent.Controls.Add(mHeader)
            PlaceHeader()
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            PlaceHeader()
        End Sub

        Private Sub PlaceHeader()
            If mHeader Is Nothing OrElse mHeader.Parent Is Nothing Then Return
            mHeader.Location = New Point(Right - mHeader.PreferredSize.Width, If(mHeaderLocation = TabHeaderLocation.Bottom, Bottom - mHeader.PreferredSize.Height, Top))
            mHeader.BringToFront()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so each property set during
        ''' initialization takes effect at once.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
