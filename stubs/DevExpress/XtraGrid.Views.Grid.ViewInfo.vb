' Stand-in for DevExpress.XtraGrid.Views.Grid.ViewInfo (not to be had here): what lies under a point of a grid.
Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Class GridHitInfo
        ' Int32.MinValue (not a row) until a row is hit.
        Public Property RowHandle As Integer = Int32.MinValue
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property InRow As Boolean
            Get
                Return RowHandle >= 0
            End Get
        End Property
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return RowHandle >= 0 AndAlso Column IsNot Nothing
            End Get
        End Property
    End Class

End Namespace
