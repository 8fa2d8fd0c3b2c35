' Stand-in for DevExpress.XtraGrid.Menu (not to be had here): the menus a grid view shows.
Namespace DevExpress.XtraGrid.Menu

    Public Class GridViewMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu
        Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.View = view
        End Sub
        Public ReadOnly Property View As DevExpress.XtraGrid.Views.Grid.GridView
    End Class

    Public Class GridViewColumnMenu
        Inherits GridViewMenu
        Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal column As DevExpress.XtraGrid.Columns.GridColumn)
            MyBase.New(view)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
    End Class

End Namespace
