Imports DevExpress.XtraPivotGrid

''' <summary>
''' The rows behind one pivot cell (the drill-down data source of a cell double-click in
''' frmScheduleMediaPlans and frmScheduleStatistics), shown in 004's dataset viewer as its one
''' table "rows".
''' </summary>
Public Class frmDrillDown
    Inherits MyTSpLibObj.frmViewDataset

    Public Sub New(ByVal mSource As PivotDrillDownDataSource)
        MyBase.New(AsDataSet(mSource))
        Me.Text = String.Format("Drill down: {0} rows", mSource.RowCount)
    End Sub

    Private Shared Function AsDataSet(ByVal mSource As PivotDrillDownDataSource) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add(mSource.ToTable("rows"))
        Return ds
    End Function

End Class
