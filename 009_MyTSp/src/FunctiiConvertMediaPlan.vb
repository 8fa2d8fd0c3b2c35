''' <summary>
''' Helpers of the media-plan import and convert screens: the plan fields each layout reads, the
''' settings table of a column mapping, and the parsers of time, date and position-in-break cells.
''' </summary>
Public Module FunctiiConvertMediaPlan

    ''' <summary>The standard templates: 1 the grid layout, 4 the list layout.</summary>
    Public Enum MpImportTemplate
        Template1 = 1
        Template4 = 4
    End Enum

    ''' <summary>
    ''' The plan fields a layout reads (lower case, as the settings columns and the readers name
    ''' them), each with True when the file must have it: 0 grid (one row per time slot, one column
    ''' per day), else list (one row per spot).
    ''' </summary>
    Public Function Init_MPfields(ByVal ctgl_type As Integer) As Dictionary(Of String, Boolean)
        Dim d As New Dictionary(Of String, Boolean)
        If ctgl_type = 0 Then
            d.Add("starttime", True)
            d.Add("endtime", False)
            d.Add("program", False)
            d.Add("buyingrtg", False)
            d.Add("buyinggrp", False)
            d.Add("rtg", False)
            d.Add("trp", False)
            d.Add("notes", False)
        Else
            d.Add("date1st", True)
            d.Add("starttime", True)
            d.Add("length", True)
            d.Add("endtime", False)
            d.Add("code", False)
            d.Add("spot", False)
            d.Add("program", False)
            d.Add("buyingrtg", False)
            d.Add("buyinggrp", False)
            d.Add("rtg", False)
            d.Add("trp", False)
            d.Add("positioninbreak", False)
            d.Add("tail", False)
            d.Add("tailnotes", False)
            d.Add("choosebreak", False)
            d.Add("solospot", False)
            d.Add("splitscreen", False)
            d.Add("graphicinsertion", False)
            d.Add("nonpremiumprog", False)
            d.Add("notes", False)
            d.Add("broadcast_id", False)
            d.Add("sourceid", False)
        End If
        Return d
    End Function

    ''' <summary>
    ''' A fresh column-mapping table (one row): Range is "top row;left column;bottom row;right
    ''' column" (1-based), each field column holds the field's 1-based sheet column (null when the
    ''' file has none), the format columns hold the combo values of the mapping grid.
    ''' </summary>
    Public Function Init_mDTsettings_ConvertToList() As DataTable
        Dim dt As New DataTable("mDTsettings")
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("Range", GetType(String))
        For Each f In {"Date1st", "StartTime", "Code", "Length", "EndTime", "Spot", "Program", "Notes", "broadcast_id",
                       "PositionInBreak", "Tail", "TailNotes", "ChooseBreak", "SoloSpot", "SplitScreen", "GraphicInsertion",
                       "NonPremiumProg", "BuyingRtg", "BuyingGRP", "Rtg", "TRP", "SourceID"}
            dt.Columns.Add(f, GetType(Integer))
        Next
        dt.Columns.Add("StartEndTimeCols", GetType(Integer)).DefaultValue = 0
        dt.Columns.Add("ProgDuration", GetType(Integer)).DefaultValue = 59
        dt.Columns.Add("DateFormat", GetType(Integer)).DefaultValue = 0
        dt.Columns.Add("DateSeparator", GetType(String)).DefaultValue = "/"
        dt.Columns.Add("TimeFormat", GetType(Integer)).DefaultValue = 0
        Dim r = dt.NewRow
        r("id") = 0
        dt.Rows.Add(r)
        dt.AcceptChanges()
        Return dt
    End Function

    ''' <summary>A time cell's text (TimeFormat 0 day fraction, 1 number h.mm, 2 text H:mm) as "HH:mm".</summary>
    Public Function ParseTime02(ByVal mValue As String, ByVal TimeFormat As Integer) As String
        Return DBConnectorMsSQL.FunctiiGen.ParseTime02(mValue, TimeFormat)
    End Function

    ''' <summary>A date cell's text read as DateFormat says, in ticks; 0 when it does not fit.</summary>
    Public Function ParseDate02(ByVal mValue As String, ByVal DateFormat As Integer, ByVal DateSeparator As String) As Long
        Return DBConnectorMsSQL.FunctiiGen.ParseDate02(mValue, DateFormat, DateSeparator)
    End Function

    ''' <summary>
    ''' A day column name ("M/d/yyyy", as the readers build them), or a Date the list reader put into its
    ''' text column (the culture's date and time), back to its date; DBNull when empty (a row flagged for its date).
    ''' </summary>
    Public Function ParseDate01(ByVal mValue As Object) As Object
        If IsDBNullOrNothingOrEmpty(mValue) Then Return DBNull.Value
        Dim d As Date
        If DateTime.TryParseExact(mValue.ToString.Trim, {"M/d/yyyy", "MM/dd/yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return DateTime.Parse(mValue.ToString.Trim, Globalization.CultureInfo.CurrentCulture).Date
    End Function

    ''' <summary>
    ''' A start/end time written as text ("H:mm", "HH:mm", "HH.mm", "HHmm", seconds allowed; hours
    ''' up to 29 for the broadcast day) as "HH:mm"; "error" when the text is no time.
    ''' </summary>
    Public Function ParseHour_T1(ByVal mValue As String) As String
        Dim s As String = If(mValue, "").Trim.Replace("."c, ":"c).Replace("h"c, ":"c)
        Dim h As Integer, m As Integer
        Dim parts() As String = s.Split(":"c)
        If parts.Length = 1 AndAlso (s.Length = 3 OrElse s.Length = 4) AndAlso s.All(AddressOf Char.IsDigit) Then
            parts = {s.Substring(0, s.Length - 2), s.Substring(s.Length - 2)}
        End If
        If parts.Length < 2 OrElse parts.Length > 3 Then Return "error"
        If Not Integer.TryParse(parts(0), h) OrElse Not Integer.TryParse(parts(1), m) Then Return "error"
        If parts(1).Length <> 2 OrElse h < 0 OrElse h > 29 OrElse m < 0 OrElse m > 59 Then Return "error"
        Return String.Format("{0:00}:{1:00}", h, m)
    End Function

    ''' <summary>
    ''' A position in break: one or more of 1 (first), 2 (second), 3 (third), p (penultimate),
    ''' u (last), a (any), each at most once; spaces and commas between them are allowed.
    ''' </summary>
    Public Function CheckPiB(ByVal mValue As String) As Boolean
        Dim s As String = If(mValue, "").ToLower.Replace(" ", "").Replace(",", "").Replace(";", "")
        If s = "" Then Return False
        For Each c As Char In s
            If "12up3a".IndexOf(c) = -1 OrElse s.IndexOf(c) <> s.LastIndexOf(c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Grid layout of the plan. Unlike the list layout, it has no date1st, spot, code or length
    ''' columns.
    ''' </summary>
    Public Function Init_mDTmediaplan_Grid() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", Type.GetType("System.Int32"))
        dt.Columns.Add("status", Type.GetType("System.String"))
        dt.Columns.Add("hasissues", Type.GetType("System.Boolean"))
        dt.Columns.Add("issues", Type.GetType("System.String"))
        dt.Columns.Add("errors", Type.GetType("System.String"))
        ' Names are lowercased so they match the keys from GetColsFromFile.
        dt.Columns.Add("StartTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("EndTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Program".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("BuyingRtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("BuyingGRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("Rtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("TRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("PositionInBreak".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Tail".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("TailNotes".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("ChooseBreak".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SoloSpot".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SplitScreen".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("GraphicInsertion".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("NonPremiumProg".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Notes".ToLower, Type.GetType("System.String"))
        ' DataColumnCollection lookups ignore case when there is no exact match, so "Notes" finds
        ' the "notes" column.
        dt.Columns("Notes").DefaultValue = ""
        dt.Columns.Add("broadcast_id".ToLower, Type.GetType("System.String"))
        dt.Columns("broadcast_id").DefaultValue = ""
        dt.Columns.Add("SourceID".ToLower, Type.GetType("System.String"))
        dt.Columns("SourceID").DefaultValue = ""
        Return dt
    End Function

    Public Function Init_mDTmediaplan_List() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", Type.GetType("System.Int32"))
        dt.Columns.Add("status", Type.GetType("System.String"))
        dt.Columns.Add("hasissues", Type.GetType("System.Boolean"))
        dt.Columns.Add("issues", Type.GetType("System.String"))
        dt.Columns.Add("errors", Type.GetType("System.String"))
        dt.Columns.Add("Date1st".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("StartTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("EndTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Program".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Spot".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Code".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Length".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("BuyingRtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("BuyingGRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("Rtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("TRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("PositionInBreak".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Tail".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("TailNotes".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("ChooseBreak".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SoloSpot".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SplitScreen".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("GraphicInsertion".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("NonPremiumProg".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Notes".ToLower, Type.GetType("System.String"))
        dt.Columns("Notes").DefaultValue = ""
        dt.Columns.Add("broadcast_id".ToLower, Type.GetType("System.String"))
        dt.Columns("broadcast_id").DefaultValue = ""
        dt.Columns.Add("SourceID".ToLower, Type.GetType("System.String"))
        dt.Columns("SourceID").DefaultValue = ""
        Return dt
    End Function

    ''' <summary>
    ''' Builds a new, empty table for imported schedule rows on every call. No primary key, unique
    ''' constraint or autoincrement is set, so "id" accepts duplicates and every column accepts
    ''' DBNull.
    ''' </summary>
    Public Function Init_mDTmediaplanList() As DataTable
        Dim DTms As New DataTable
        DTms.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("status", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("hasissues", System.Type.GetType("System.Boolean")))
        DTms.Columns.Add(New DataColumn("issues", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("errors", System.Type.GetType("System.String")))
        ' ToLower stores each column name in lowercase, so any code that matches names
        ' case-sensitively, such as grid field names, must use the lowercase form.
        DTms.Columns.Add(New DataColumn("Date".ToLower, System.Type.GetType("System.DateTime")))
        ' Start and end times stay as text, unlike the DateTime date, so nothing here checks that
        ' they are valid times.
        DTms.Columns.Add(New DataColumn("StartTime".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("EndTime".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("Program".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotName".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotDuration".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SpotCode".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("broadcast_id".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SourceID".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("Notes".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("BuyingRtg".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("BuyingGRP".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("Rtg".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("TRP".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("PositionInBreak".ToLower, System.Type.GetType("System.String")))
        ' These flag columns are Int32, not Boolean like hasissues.
        DTms.Columns.Add(New DataColumn("Tail".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("TailNotes".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("ChooseBreak".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SoloSpot".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SplitScreen".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("GraphicInsertion".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("NonPremiumProg".ToLower, System.Type.GetType("System.Int32")))
        Return DTms
    End Function

    ''' <summary>
    ''' Builds the spot list table. Its columns repeat the names and types of the matching media
    ''' plan columns, without the status, errors or schedule fields.
    ''' </summary>
    Public Function Init_mDTspots() As DataTable
        Dim DTms As New DataTable
        DTms.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))

        DTms.Columns.Add(New DataColumn("hasissues", System.Type.GetType("System.Boolean")))
        DTms.Columns.Add(New DataColumn("issues", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotName".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotDuration".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SpotCode".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("broadcast_id".ToLower, System.Type.GetType("System.String")))
        Return DTms
    End Function

End Module
