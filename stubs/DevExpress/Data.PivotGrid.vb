' Stand-in for DevExpress.Data.PivotGrid (not to be had here): how a pivot data field is totalled
' and shown. Called members only.
Namespace DevExpress.Data.PivotGrid

    Public Enum PivotSummaryType
        Sum
        Count
        Min
        Max
        Average
    End Enum

    ''' <summary>Shown as the value itself or as its share (0..1) of a total.</summary>
    Public Enum PivotSummaryDisplayType
        [Default]
        PercentOfColumn
        PercentOfRow
        PercentOfColumnGrandTotal
        PercentOfRowGrandTotal
    End Enum

End Namespace
