' Stand-in for the MyTSp web API: the routes of the schedule screen (009 frmSchedule and the screens
' it opens, through 003 forIntegration / forEmails): the spots of a channel-day (pushed in through
' Routes.ScheduleMediaPlans.vb, the days' status and inventory through Routes.Push.vb), the filter
' lists, change requests, an inventory spot's insertion and removal, and the e-mail address book. Tables:
' db/mytspdatabase/tables/schedule_spots.sql, schedule_requests.sql, schedule.sql.
Imports Newtonsoft.Json.Linq

Public Module RoutesSchedule

    Public Sub Register()
        ' 003 Schedule_View_API, Schedule_ReadDataPriceIndex_API
        Add("POST", "Schedule/View", AddressOf ScheduleView)
        Add("GET", "Schedule/ReadDataPriceIndex", AddressOf PriceIndex)
        ' 003 Advertisers_Get_AdvertisersGroups_API, Advertisers_Get_Advertisers_API, Campaigns_Get_API
        Add("GET", "Advertiser/AdvertisersGroups", Function(r) FilterList(r, "cln_ID", "cln_name"))
        Add("GET", "Advertiser/Advertisers", Function(r) FilterList(r, "ct_cl_ID", "cl_name"))
        Add("GET", "Campaigns", Function(r) FilterList(r, "ct_pr_ID", "pr_name"))
        ' 003 ScheduleReplace_GetOne/Update/UpdateOne/Delete_API, ScheduleRequests_GetForChannel_API
        Add("POST", "ScheduleRequests/GetOne", AddressOf RequestGetOne)
        Add("POST", "ScheduleRequests/Update", AddressOf RequestUpdate)
        Add("POST", "ScheduleRequests/UpdateOne", Function(r) NumberReply(Exec(r.Db, "UPDATE tblScheduleRequests SET schr_json = @json, schr_md_date = strftime('%Y-%m-%d %H:%M:%f','now','localtime') WHERE schr_id = @id",
                                                                                "@json", JObject.Parse(r.Body).Value(Of String)("m_schr_json"), "@id", JObject.Parse(r.Body).Value(Of Long)("m_schr_id"))))
        Add("POST", "ScheduleRequests/Delete", AddressOf RequestDelete)
        Add("GET", "ScheduleRequests/GetForChannel", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblScheduleRequests WHERE schr_what = @what AND schr_date = @date AND schr_ch_id = @ch ORDER BY schr_id",
                                                                                   "@what", r.Int("schr_what"), "@date", r.Int("schr_date"), "@ch", r.Int("schr_ch_id"))))
        ' 003 ScheduleInventory_InsertSpot_API, ScheduleInventory_DeleteSpot_API (the inventory read, ScheduleInventory, is in Routes.Push.vb)
        Add("POST", "ScheduleInventory/InsertSpot", AddressOf InventoryInsertSpot)
        Add("GET", "ScheduleInventory/DeleteSpot", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblScheduleInventory WHERE inv_id = @id AND what = 'S'", "@id", r.Int("inv_id"))))
        ' 003 forEmails GetEmails_API / CheckEmail_API (the same route), SaveEmail_API
        Add("POST", "Email/CheckEmail", AddressOf CheckEmail)
        Add("POST", "Email/SaveEmail", AddressOf SaveEmail)
    End Sub

    ''' <summary>The spots of a channel-day for a company (0: all), narrowed by advertiser group, advertiser and campaign; InMP marks a spot of a media plan.</summary>
    Private Function ScheduleView(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim t = Query(r.Db, "SELECT * FROM tblSchedule WHERE (@cy = 0 OR cy_id = @cy) AND ch_id = @ch AND cm_date = @d " &
                      "AND (ifnull(@cln, '') = '' OR cln_ID = @cln) AND (ifnull(@cl, '') = '' OR ct_cl_ID = @cl) AND (ifnull(@pr, '') = '' OR ct_pr_ID = @pr) " &
                      "ORDER BY DPbrhour, DPtimeslot, DPbreak, cm_tdord, sch_ID",
                      "@cy", o.Value(Of Integer)("cy_id"), "@ch", o.Value(Of Integer)("ch_id"), "@d", o.Value(Of Long)("cm_date"),
                      "@cln", o.Value(Of String)("cln_ID"), "@cl", o.Value(Of String)("ct_cl_ID"), "@pr", o.Value(Of String)("ct_pr_ID"))
        t.Columns.Add("InMP", GetType(Boolean))
        For Each row As DataRow In t.Rows
            row("InMP") = Convert.ToString(row("InOut")) = "IN"
        Next
        Return DataSetReply(t)
    End Function

    ''' <summary>Price per 30 seconds in each timeband of the channel-day.</summary>
    Private Function PriceIndex(ByVal r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT Timeband, COUNT(*) AS Nr, SUM(MPsplg) AS Sec, ROUND(SUM(Price) * 30.0 / SUM(MPsplg), 2) AS PriceIndex FROM tblSchedule " &
                                  "WHERE (@cy = 0 OR cy_id = @cy) AND ch_id = @ch AND cm_date = @d AND MPsplg > 0 GROUP BY Timeband ORDER BY Timeband",
                                  "@cy", r.Int("cy_id"), "@ch", r.Int("ch_id"), "@d", r.Int("cm_date")))
    End Function

    ''' <summary>The distinct ID/title pairs of a channel-day's spots, narrowed by the outer filters given.</summary>
    Private Function FilterList(ByVal r As ApiRequest, ByVal idCol As String, ByVal titleCol As String) As String
        Return DataSetReply(Query(r.Db, $"SELECT DISTINCT {idCol} AS ID, {titleCol} AS title FROM tblSchedule WHERE (@cy = 0 OR cy_id = @cy) AND ch_id = @ch AND cm_date = @d AND {idCol} <> '' " &
                                  "AND (@cln = '' OR cln_ID = @cln) AND (@cl = '' OR ct_cl_ID = @cl) ORDER BY title",
                                  "@cy", r.Int("cy_id"), "@ch", r.Int("ch_ID"), "@d", r.Int("cm_date"), "@cln", r.Value("cln_ID"), "@cl", r.Value("ct_cl_ID")))
    End Function

    ''' <summary>
    ''' A spot put into a sold-out programme of the channel-day (the 'P' row whose so_id is given): a
    ''' row what 'S' under it (ParentID its ID) with the programme's fields; returns its inv_id, 0 when
    ''' the programme is not in the day's inventory.
    ''' </summary>
    Private Function InventoryInsertSpot(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim n = Exec(r.Db, "INSERT INTO tblScheduleInventory (what, ParentID, so_ch_id, so_date, so_cy_id, so_dpp_ID, so_dpp_prog, so_dpphmin, so_dpphmax, so_dpp_hmin, so_Timeband, so_id, " &
                     "cm_spname, cm_splg, cl_name, pr_name, cm_istail, inv_as_special_type, inv_ct_nr, cm_tandem_ID, inv_fromShedule, inv_cm_dp_ID, inv_cm_ID, inv_u_id) " &
                     "SELECT 'S', 'P' || inv_id, so_ch_id, so_date, @cy, so_dpp_ID, so_dpp_prog, so_dpphmin, so_dpphmax, so_dpp_hmin, so_Timeband, so_id, " &
                     "@spname, @splg, @cl, @pr, @tail, @st, @ctnr, @tandem, @fromsch, @dp, @cm, @u FROM tblScheduleInventory " &
                     "WHERE what = 'P' AND so_status >= 0 AND so_id = @so AND so_ch_id = @ch AND so_date = @date",
                     "@cy", o.Value(Of Integer)("inv_cy_ID"), "@spname", If(o.Value(Of String)("cm_spname"), ""), "@splg", o.Value(Of Integer)("cm_splg"),
                     "@cl", If(o.Value(Of String)("cl_name"), ""), "@pr", If(o.Value(Of String)("pr_name"), ""), "@tail", If(o.Value(Of Boolean)("cm_istail"), 1, 0),
                     "@st", o.Value(Of Integer)("as_special_type"), "@ctnr", o.Value(Of Integer)("inv_ct_nr"), "@tandem", If(o.Value(Of String)("cm_tandem_ID"), ""),
                     "@fromsch", If(o.Value(Of Boolean)("inv_fromShedule"), 1, 0), "@dp", If(o.Value(Of String)("inv_cm_dp_ID"), ""), "@cm", If(o.Value(Of String)("inv_cm_ID"), ""),
                     "@u", o.Value(Of Integer)("inv_u_id"), "@so", o.Value(Of Long)("inv_so_id"), "@ch", o.Value(Of Integer)("inv_ch_ID"), "@date", o.Value(Of Long)("inv_date"))
        If n = 0 Then Return NumberReply(0)
        Return NumberReply(CLng(Query(r.Db, "SELECT last_insert_rowid()").Rows(0)(0)))
    End Function

    ''' <summary>The stored request (its marker-encoded JSON) as a JSON string; empty when there is none.</summary>
    Private Function RequestGetOne(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim t = Query(r.Db, "SELECT schr_json FROM tblScheduleRequests WHERE schr_cy_id = @cy AND schr_date = @d AND schr_ch_id = @ch AND schr_what = @what",
                      "@cy", o.Value(Of Integer)("m_schr_cy_id"), "@d", o.Value(Of Long)("m_schr_date"), "@ch", o.Value(Of Integer)("m_schr_ch_id"), "@what", o.Value(Of Integer)("m_schr_what"))
        If t.Rows.Count = 0 Then Return ""
        Return JsonConvert.SerializeObject(CStr(t.Rows(0)(0)))
    End Function

    ''' <summary>Stores the company's request of the channel-day; returns its schr_id.</summary>
    Private Function RequestUpdate(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim args = New Object() {"@cy", o.Value(Of Integer)("m_schr_cy_id"), "@u", o.Value(Of Integer)("m_schr_u_id"), "@d", o.Value(Of Long)("m_schr_date"),
                                 "@ch", o.Value(Of Integer)("m_schr_ch_id"), "@what", o.Value(Of Integer)("m_schr_what"), "@json", o.Value(Of String)("m_schr_json")}
        Exec(r.Db, "INSERT INTO tblScheduleRequests (schr_cy_id, schr_u_id, schr_date, schr_ch_id, schr_what, schr_json) VALUES (@cy, @u, @d, @ch, @what, @json) " &
             "ON CONFLICT(schr_cy_id, schr_date, schr_ch_id, schr_what) DO UPDATE SET schr_json = excluded.schr_json, schr_u_id = excluded.schr_u_id, schr_md_date = strftime('%Y-%m-%d %H:%M:%f','now','localtime')", args)
        Dim t = Query(r.Db, "SELECT schr_id FROM tblScheduleRequests WHERE schr_cy_id = @cy AND schr_date = @d AND schr_ch_id = @ch AND schr_what = @what", args)
        Return NumberReply(CLng(t.Rows(0)(0)))
    End Function

    Private Function RequestDelete(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Return NumberReply(Exec(r.Db, "DELETE FROM tblScheduleRequests WHERE schr_cy_id = @cy AND schr_date = @d AND schr_ch_id = @ch AND schr_what = @what",
                                "@cy", o.Value(Of Integer)("m_schr_cy_id"), "@d", o.Value(Of Long)("m_schr_date"), "@ch", o.Value(Of Integer)("m_schr_ch_id"), "@what", o.Value(Of Integer)("m_schr_what")))
    End Function

    ''' <summary>With an address: how many times the user holds it for the media group (a bare number); without: the user's addresses for it.</summary>
    Private Function CheckEmail(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim email = If(o.Value(Of String)("email_email"), "")
        If email = "" Then
            Return DataSetReply(Query(r.Db, "SELECT email_id, email_email FROM tblEmails WHERE email_u_id = @u AND email_m_id = @m ORDER BY email_email",
                                      "@u", o.Value(Of Integer)("email_u_id"), "@m", o.Value(Of Integer)("email_m_id")))
        End If
        Return NumberReply(CLng(Query(r.Db, "SELECT COUNT(*) FROM tblEmails WHERE email_u_id = @u AND email_m_id = @m AND email_email = @e",
                                      "@u", o.Value(Of Integer)("email_u_id"), "@m", o.Value(Of Integer)("email_m_id"), "@e", email).Rows(0)(0)))
    End Function

    Private Function SaveEmail(ByVal r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Exec(r.Db, "INSERT INTO tblEmails (email_u_id, email_m_id, email_email) VALUES (@u, @m, @e)",
             "@u", o.Value(Of Integer)("email_u_id"), "@m", o.Value(Of Integer)("email_m_id"), "@e", o.Value(Of String)("email_email"))
        Return NumberReply(CLng(Query(r.Db, "SELECT last_insert_rowid()").Rows(0)(0)))
    End Function
End Module
