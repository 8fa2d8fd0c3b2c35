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
        Public Property PageVisible As Boolean = True
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize
        Private mHeaderLocation As TabHeaderLocation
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

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' Header buttons: offered in the tab strip's context menu; a click raises CustomHeaderButtonClick.
        Public Event CustomHeaderButtonClick As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventHandler
        Private mHeaderButtons As DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection
        Public ReadOnly Property CustomHeaderButtons As DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection
            Get
                If mHeaderButtons Is Nothing Then
                    mHeaderButtons = New DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection
                    AddHandler mHeaderButtons.Changed, Sub()
                                                           Dim m As New ContextMenuStrip
                                                           For Each b In mHeaderButtons
                                                               Dim hb = b
                                                               m.Items.Add(If(String.IsNullOrWhiteSpace(b.Caption), b.ToolTip, b.Caption.Trim), Nothing, Sub() RaiseEvent CustomHeaderButtonClick(Me, New DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs(hb, SelectedTabPage)))
                                                           Next
                                                           ContextMenuStrip = m
                                                       End Sub
                End If
                Return mHeaderButtons
            End Get
        End Property
    End Class

End Namespace
