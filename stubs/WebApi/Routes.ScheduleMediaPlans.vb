' Stand-in for the MyTSp web API (see Server.vb): the routes of the schedule's spots that 003 posts
' and of the screens that read them (009 frmScheduleMediaPlans, frmScheduleStatistics), on the
' tables tblSchedule and tblDaysStatus.
Imports Newtonsoft.Json.Linq

Public Module RoutesScheduleMediaPlans

    Public Sub Register()
        ' 003 Schedule_InsetUpdate_API, Schedule_InsetUpdateTable_API (clsMyTSP_push)
        Add("POST", "Schedule/PostSchedule", Function(r) NumberReply(JObject.Parse(r.Body)("schedules").Sum(Function(s) SaveSpot(r, CType(s, JObject)))))
        Add("POST", "Schedule", Function(r) NumberReply(SaveSpot(r, JObject.Parse(r.Body))))
        ' 003 Schedule_GetMonthYear_API (frmScheduleMediaPlans' months)
        Add("GET", "Schedule/GetMonthYear", AddressOf MonthYear)
        ' 003 DaysStatus_GetOne_API (frmScheduleStatistics, frmSchedule)
        Add("POST", "DaysStatus/GetOne", AddressOf DayStatusOne)
    End Sub

    ''' <summary>Column = Schedule field, for the fields the table keeps as they come.</summary>
    Private ReadOnly SpotFields As String() = {
        "ClientAlias", "cln_ID", "cln_name", "webTSstatus", "dpi_webTSstatus", "cm_ct_nr", "ag_name", "cl_name", "pr_name",
        "MPspname", "MPsplg", "cm_date", "DPtimeslot", "DPprogramul", "DPbreak", "DPbrhour", "cmasrunhe", "cm_asrunhe",
        "cmasrunh", "cm_asrunh", "MPtimeslot", "MPprogramul", "MPbreak", "cm_rtg", "cm_grp", "cm_rtgest", "cm_grpest",
        "cm_notes1", "cm_notes2", "typ_name", "typ_short", "ch_name", "ch_ptstart", "ch_ptend", "dpb_offair", "cm_tape",
        "InOut", "Timeband", "Price", "PriceEstimat", "PriceActEst", "Currency", "Timeslot", "mpMonthYear", "tg_name",
        "ct_grpbuget1", "cm_ext_ID", "as_code", "as_TVDID", "broadcast_id", "cm_ch_ID", "cm_ct_ID", "cm_dp_ID", "cm_dp_pID",
        "cm_dp_IDa", "cm_dp_pIDa", "ct_cl_ID", "ct_ag_ID", "ct_pr_ID", "ct_de_ID", "ar_advertiser", "ar_brand", "ar_broadcast",
        "ar_campaign", "ar_model", "ar_length", "ar_pib", "ar_spib", "DealCPPCor30", "PriceCor30", "DealCPPCor30woPremium",
        "dpb_ispremium", "dpb_ispremiumvalue", "as_special_type", "cm_istail", "cm_tandem_ID", "cm_tdord", "dpb_cod",
        "cm_ignlg", "cm_tcl"}

    ''' <summary>Date fields, kept as the database's date text.</summary>
    Private ReadOnly SpotDates As String() = {"MPdate", "DPdate", "cm_md_date"}

    ''' <summary>
    ''' Inserts the spot, or updates the one with its cm_ID. With Check_md_date, a spot already
    ''' stored with a later sch_md_date than the one posted is left as it is. Returns the rows written.
    ''' </summary>
    Private Function SaveSpot(r As ApiRequest, s As JObject) As Integer
        Dim cmID = CStr(s("cm_ID"))
        If String.IsNullOrEmpty(cmID) Then Throw New ArgumentException("cm_ID missing")
        Dim mdDate = DbDate(s("sch_md_date"))
        If s.Value(Of Boolean?)("Check_md_date").GetValueOrDefault() Then
            Dim stored = Query(r.Db, "SELECT sch_md_date FROM tblSchedule WHERE cm_ID = @id", "@id", cmID)
            If stored.Rows.Count > 0 AndAlso mdDate IsNot Nothing AndAlso Not IsDBNull(stored.Rows(0)(0)) AndAlso
               CDate(stored.Rows(0)(0)) > Date.Parse(mdDate, Globalization.CultureInfo.InvariantCulture) Then Return 0
        End If
        Dim cols As New List(Of String) From {"cm_ID", "cy_id", "ch_id", "sch_md_date"}
        Dim vals As New List(Of Object) From {"@cm_ID", cmID, "@cy_id", s.Value(Of Integer?)("cy_MyTSp_link_id").GetValueOrDefault(),
                                              "@ch_id", s.Value(Of Integer?)("ch_MyTSp_link_id").GetValueOrDefault(),
                                              "@sch_md_date", If(mdDate, Now.ToString("yyyy-MM-dd HH:mm:ss.fff"))}
        For Each f In SpotFields
            cols.Add(f) : vals.Add("@" & f) : vals.Add(JValueOf(s(f)))
        Next
        For Each f In SpotDates
            cols.Add(f) : vals.Add("@" & f) : vals.Add(DbDate(s(f)))
        Next
        Dim sets = String.Join(", ", cols.Skip(1).Select(Function(c) $"[{c}] = excluded.[{c}]"))
        Return Exec(r.Db, $"INSERT INTO tblSchedule ({String.Join(", ", cols.Select(Function(c) $"[{c}]"))}) " &
                    $"VALUES ({String.Join(", ", cols.Select(Function(c) "@" & c))}) ON CONFLICT (cm_ID) DO UPDATE SET {sets}", vals.ToArray())
    End Function

    Private Function JValueOf(t As JToken) As Object
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return Nothing
        If t.Type = JTokenType.Boolean Then Return If(CBool(t), 1, 0)
        Return CType(t, JValue).Value
    End Function

    Private Function DbDate(t As JToken) As String
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return Nothing
        Return CDate(t).ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The months spots were posted for (mpMonthYear), the latest first.</summary>
    Private Function MonthYear(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT mpMonthYear FROM tblSchedule WHERE IFNULL(mpMonthYear, '') <> '' " &
                                  "GROUP BY mpMonthYear ORDER BY MAX(cm_date) DESC"))
    End Function

    ''' <summary>The status row of one channel-day (body: mChID, mDate as ticks); no row when none is kept.</summary>
    Private Function DayStatusOne(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Return DataSetReply(Query(r.Db, "SELECT di_ch_id, di_dateticks, di_status, di_freezedateticks FROM tblDaysStatus " &
                                  "WHERE di_ch_id = @ch AND di_dateticks = @d", "@ch", CLng(o("mChID")), "@d", CLng(o("mDate"))))
    End Function
End Module
