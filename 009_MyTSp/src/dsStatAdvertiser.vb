''' <summary>
''' The schedule screen's statistics by advertiser (and, with the same schema, by campaign): one row
''' per name and timeband ("All" for the whole day) with the number and seconds of spots inside
''' (In) and outside (Out) the media plan and the shares of In.
''' </summary>
<System.ComponentModel.DesignerCategory("Code")>
Partial Public Class dsStatAdvertiser
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsStatAdvertiser"
        Tables.Add(New StatisticsDataTable())
    End Sub

    Public ReadOnly Property Statistics As StatisticsDataTable
        Get
            Return CType(Tables("Statistics"), StatisticsDataTable)
        End Get
    End Property

    Public Class StatisticsDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("Statistics")
            Columns.Add("Name", GetType(String))
            Columns.Add("Timeband", GetType(String))
            Columns.Add("NrIn", GetType(Integer))
            Columns.Add("NrOut", GetType(Integer))
            Columns.Add("SecIn", GetType(Integer))
            Columns.Add("SecOut", GetType(Integer))
            Columns.Add("NrIn_percent", GetType(Decimal))
            Columns.Add("SecIn_percent", GetType(Decimal))
        End Sub
    End Class
End Class
