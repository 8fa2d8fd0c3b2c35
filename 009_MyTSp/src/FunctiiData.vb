''' <summary>
''' The plan fields and column mapping of the grid-to-list converter and the template editor: the
''' same fields as the importer's (FunctiiConvertMediaPlan), keyed by the mapping table's columns.
''' </summary>
Public Module FunctiiData

    ''' <summary>The fields the layout reads (ctgl_type 0 grid, else list), True when mandatory.</summary>
    Public Function Init_MPfields(ByVal useTemplate As Boolean, ByVal ctgl_type As Integer) As Dictionary(Of String, Boolean)
        Return FunctiiConvertMediaPlan.Init_MPfields(ctgl_type)
    End Function

    ''' <summary>Every column of the mapping table (but its id), True for the ones a list must have.</summary>
    Public Function Init_MPfields_all() As Dictionary(Of String, Boolean)
        Dim mandatory = FunctiiConvertMediaPlan.Init_MPfields(1)
        Dim d As New Dictionary(Of String, Boolean)
        For Each c As DataColumn In Init_mDTsettings_ConvertToList().Columns
            If c.ColumnName <> "id" Then d.Add(c.ColumnName, mandatory.ContainsKey(c.ColumnName.ToLower) AndAlso mandatory(c.ColumnName.ToLower))
        Next
        Return d
    End Function

    ''' <summary>A colour per mapped field (the sheet column of the field and its grid cell take it).</summary>
    Public Function Init_MPfields_all_colors() As Dictionary(Of String, Color)
        Dim colors As Color() = {Color.LightSalmon, Color.LightGreen, Color.LightSkyBlue, Color.Khaki, Color.Plum, Color.Aquamarine, Color.LightPink, Color.Wheat, Color.PaleTurquoise, Color.Thistle}
        Dim d As New Dictionary(Of String, Color)
        Dim i = 0
        For Each f In Init_MPfields_all().Keys
            If f = "Range" OrElse f = "ProgDuration" OrElse f = "DateFormat" OrElse f = "DateSeparator" OrElse f = "TimeFormat" OrElse f = "StartEndTimeCols" Then Continue For
            d.Add(f, colors(i Mod colors.Length))
            i += 1
        Next
        Return d
    End Function

    Public Function Init_mDTsettings_ConvertToList() As DataTable
        Return FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
    End Function

End Module
