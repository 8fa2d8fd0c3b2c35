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
    End Class

End Namespace
