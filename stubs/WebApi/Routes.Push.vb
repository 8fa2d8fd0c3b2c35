' Stand-in for the MyTSp web API (see Server.vb): the routes 003's clsMyTSP_push and the station-side
' schedule functions of forIntegration call (spots read and deleted, channel-days and their status,
' deal premiums, program inventory), on tblSchedule, tblDaysStatus, tblDealPremium and
' tblScheduleInventory. Days are DateTime ticks; a range's end day is included.
Imports Newtonsoft.Json.Linq

Public Module RoutesPush
    Private Const TicksPerDay As Long = 864000000000L

    Public Sub Register()
        ' Schedule_Get_API, Schedule_Delete_API, Schedule_DeleteChDate_API
        Add("GET", "Schedule", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblSchedule WHERE cm_ch_ID = @ch AND cm_date >= @s AND cm_date < @e ORDER BY cm_date, sch_ID",
                                                              "@ch", r.Value("ChID"), "@s", r.Int("DateStart"), "@e", r.Int("DateEnd") + TicksPerDay)))
        Add("DELETE", "Schedule/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblSchedule WHERE sch_ID = @id", "@id", r.Int("id"))))
        Add("POST", "Schedule/DeleteChDate", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblSchedule WHERE cm_ch_ID = @ch AND cm_date >= @d AND cm_date < @d + @day",
                                                                                               "@ch", CStr(o("cm_ch_ID")), "@d", CLng(o("cm_date")), "@day", TicksPerDay))))
        ' DaysStatus_Set_API, DaysStatus_Get_API, DaysStatus_DeleteChDate_API
        Add("POST", "DaysStatus", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "INSERT INTO tblDaysStatus (di_ch_id, di_dateticks, di_status, di_freezedateticks, di_md_date) " &
                                                                                    "VALUES (@ch, @d, @st, @fr, datetime('now', 'localtime')) ON CONFLICT (di_ch_id, di_dateticks) DO UPDATE SET " &
                                                                                    "di_status = excluded.di_status, di_freezedateticks = excluded.di_freezedateticks, di_md_date = excluded.di_md_date",
                                                                                    "@ch", CInt(o("di_ch_id")), "@d", CLng(o("di_dateticks")), "@st", CInt(o("di_status")), "@fr", CLng(o("di_freezedateticks"))))))
        Add("POST", "DaysStatus/Get", AddressOf DaysStatusGet)
        Add("POST", "DaysStatus/DeleteChDate", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblDaysStatus WHERE di_ch_id = @ch AND di_dateticks = @d",
                                                                                                 "@ch", CInt(o("di_ch_id")), "@d", CLng(o("di_dateticks"))))))
        ' Schedule_GetDealPremium_API, ScheduleDealPremium_InsetUpdate(Table)_API, _Delete_API, _DeleteMany_API
        Add("GET", "DealPremium", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblDealPremium WHERE de_ch_ID = @ch AND (@cy = '' OR de_cy_ID = @cy) ORDER BY premium_ID",
                                                                 "@ch", r.Value("ChID"), "@cy", r.Value("CyID"))))
        Add("POST", "DealPremium/PostDealPremium", Function(r) Body(r, Function(o) NumberReply(o("dealPremiums").Sum(Function(p) SavePremium(r, CType(p, JObject))))))
        Add("POST", "DealPremium", Function(r) Body(r, Function(o) NumberReply(SavePremium(r, o))))
        Add("POST", "DealPremium/DeleteMany", Function(r) NumberReply(JArray.Parse(r.Body).Sum(Function(id) Exec(r.Db, "DELETE FROM tblDealPremium WHERE premium_ID = @id", "@id", CLng(id)))))
        Add("DELETE", "DealPremium/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblDealPremium WHERE premium_ID = @id", "@id", r.Int("id"))))
        ' Schedule_GetInventory_API, ScheduleInventory_InsetUpdate(Table)_API, _MarkAsDel_API, _DeleteOld_API
        Add("GET", "ScheduleInventory", AddressOf InventoryGet)
        Add("POST", "ScheduleInventory/PostInventory", Function(r) Body(r, Function(o) NumberReply(o("inventory").Sum(Function(p) SaveInventory(r, CType(p, JObject))))))
        Add("POST", "ScheduleInventory", Function(r) Body(r, Function(o) NumberReply(SaveInventory(r, o))))
        Add("GET", "ScheduleInventory/MarkAsDel", Function(r) NumberReply(Exec(r.Db, "UPDATE tblScheduleInventory SET so_status = -1 WHERE what = 'P' AND so_id = @id", "@id", r.Int("ID"))))
        Add("DELETE", "ScheduleInventory/ScheduleInventory_DeleteOld", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblScheduleInventory WHERE what = 'P' AND (so_status = -1 OR so_date < @today)", "@today", Date.Today.Ticks)))
        ' 003 links: ACC_Link_Update_API, ACC_Link_Delete_API, *_Get_IDfromLink_API, *_Get_Links_API,
        ' Companies_Get_NotLinked_API, Get_LinkIDs_ClAgPr_API, Get_ChannelsLink_API, Sync_Channel_API
        Add("POST", "ACClink/Update", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "INSERT INTO tblACCLinks (acl_table, acl_MyTSpID, acl_xxx, acl_m_id, acl_link_id, acl_link_name) " &
                                                                                         "VALUES (@t, @my, @x, @m, @l, @n) ON CONFLICT (acl_table, acl_m_id, acl_xxx) DO UPDATE SET acl_MyTSpID = excluded.acl_MyTSpID, " &
                                                                                         "acl_link_id = excluded.acl_link_id, acl_link_name = excluded.acl_link_name, acl_md_date = datetime('now', 'localtime')",
                                                                                         "@t", Entity(CStr(o("mTable")))(0), "@my", CInt(o("mMyTSpID")), "@x", CInt(o("mXXX")), "@m", CInt(o("m_mediagroup_id")),
                                                                                         "@l", CStr(o("m_link_id")), "@n", If(CStr(o("m_link_name")), "")))))
        Add("POST", "ACClink/Delete", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblACCLinks WHERE acl_table = @t AND acl_m_id = @m AND acl_link_id = @l",
                                                                                         "@t", Entity(CStr(o("mTable")))(0), "@m", CInt(o("m_mediagroup_id")), "@l", CStr(o("m_link_id"))))))
        For Each kind In {"Company", "Advertiser", "Campaign"}
            Dim k = kind
            Add("GET", k & "/IDfromLink", Function(r) LinkInfo(r, k))
            Add("GET", k & "/Links", Function(r) DataSetReply(Query(r.Db, $"SELECT l.acl_xxx AS m_id, e.{Entity(k)(3)} AS m_name, l.acl_m_id AS m_m_id, l.acl_MyTSpID, l.acl_link_id AS link_id, l.acl_link_name AS link_name " &
                                                                    $"FROM tblACCLinks l JOIN {Entity(k)(1)} e ON e.{Entity(k)(2)} = l.acl_xxx WHERE l.acl_table = @t AND l.acl_m_id = @m ORDER BY m_name",
                                                                    "@t", k, "@m", r.Int("m_id"))))
        Next
        Add("GET", "Company/NotLinked", Function(r) DataSetReply(Query(r.Db, "SELECT cy_id, cy_name FROM Companies WHERE cy_id NOT IN (SELECT acl_xxx FROM tblACCLinks WHERE acl_table = 'Company' AND acl_m_id = @m) ORDER BY cy_name",
                                                                     "@m", r.Int("m_id"))))
        Add("GET", "ACClink/LinkIDs", AddressOf LinkIDs)
        Add("GET", "ChannelsLink", Function(r) NumberReply(CLng(If(Query(r.Db, "SELECT ch_ID FROM tblChannels WHERE ch_link_id = @l", "@l", r.Value("MyTSpID") & "|" & r.Value("link_id")).AsEnumerable().FirstOrDefault()?(0), 0))))
        Add("POST", "Sync/Channel", AddressOf SyncChannel)
        ' 003 Sync_MediaGroup_API: the station's media group (m_link_id) added to MyTSp's, or renamed; answers its MyTSp id
        Add("POST", "Sync/MediaGroup", Function(r) Body(r, Function(o) SyncMediaGroup(r, o)))
        ' 003 Companies_Get_ForLink_API: the companies of a status with the ids the stations (arMyTSpIDs) link them to
        Add("POST", "Company/ForLink", Function(r) Body(r, Function(o) DataSetReply(Query(r.Db, "SELECT c.cy_id, c.cy_name, l.acl_MyTSpID, l.acl_m_id AS m_m_id, l.acl_link_id AS link_id, l.acl_link_name AS link_name " &
                                                                                              "FROM Companies c LEFT JOIN tblACCLinks l ON l.acl_table = 'Company' AND l.acl_xxx = c.cy_id AND instr(@ids, ',' || l.acl_MyTSpID || ',') > 0 " &
                                                                                              "WHERE c.cy_status = @st ORDER BY c.cy_name, l.acl_link_id",
                                                                                              "@ids", "," & String.Join(",", o("arMyTSpIDs").Select(Function(i) CInt(i))) & ",", "@st", CInt(o("mStatus"))))))
        ' 003 ScheduleRequests_GetForUser_API: a user's requests of a channel-day
        Add("GET", "ScheduleRequests/GetForUser", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblScheduleRequests WHERE schr_what = @what AND schr_date = @date AND schr_ch_id = @ch " &
                                                                                  "AND schr_cy_id = @cy AND schr_u_id = @u ORDER BY schr_id",
                                                                                  "@what", r.Int("schr_what"), "@date", r.Int("schr_date"), "@ch", r.Int("schr_ch_id"), "@cy", r.Int("schr_u_cy_id"), "@u", r.Int("schr_u_ID"))))
        ' 003 Schedule_DeleteOldRecords_API: a station's spots (m_id its UniqueID) of the days before m_date
        Add("POST", "Schedule/DeleteOldRecords", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblSchedule WHERE cm_ID LIKE @p AND cm_date < @d",
                                                                                                    "@p", CInt(o("m_id")) & "|%", "@d", CLng(o("m_date"))))))
        ' 003 media-plan items a station works on: MediaPlan_Item_UpdateImported_API, _InsertFromMedia_API,
        ' _UpdateFromMedia_API, MediaPlan_Channels_UpdateStatus_received_API, Get_MPitemMarker(Many)_API
        Add("POST", "MediaPlan/Item/UpdateImported", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "UPDATE tbl_mediaplan_items SET mp_imported = @imp, mp_imported_date = datetime('now', 'localtime'), " &
                                                                                                        "mp_import_link = @l, mp_import_link_ct = @ct, updated_by = @by, updated_at = datetime('now', 'localtime') WHERE id = @id",
                                                                                                        "@imp", CInt(o("mp_imported")), "@l", CStr(o("mp_import_link")), "@ct", CStr(o("mp_import_link_ct")),
                                                                                                        "@by", If(CStr(o("user_email")), ""), "@id", CLng(o("mp_id"))))))
        Add("POST", "MediaPlan/Item/InsertFromMedia", Function(r) Body(r, Function(o) MediaItem(r, o, True)))
        Add("POST", "MediaPlan/Item/UpdateFromMedia", Function(r) Body(r, Function(o) MediaItem(r, o, False)))
        Add("GET", "MediaPlan/UpdateStatus_received", Function(r) NumberReply(Exec(r.Db, "UPDATE MediaPlans_channels SET mpc_status = 2, mpc_received_by = @by, mpc_received_at = datetime('now', 'localtime') " &
                                                                                    "WHERE mpc_id = @mpc AND mpc_mpi_id = @mpi", "@by", r.Value("received_by"), "@mpc", r.Int("mpc_id"), "@mpi", r.Int("mpi_id"))))
        Add("GET", "MediaPlan/ItemMarker", Function(r) CStr(If(Query(r.Db, "SELECT IFNULL(mp_marker, '') FROM tbl_mediaplan_items WHERE id = @id", "@id", r.Int("mp_ID")).AsEnumerable().FirstOrDefault()?(0), "")))
        ' 003 Get_MPindex_API: the plan spots (not deleted) whose name, code, marker or station link holds the filter
        Add("GET", "MediaPlan/Index", Function(r) DataSetReply(Query(r.Db, "SELECT id AS mp_ID, mpi_id, mpc_id, ch_id, mp_date, mp_spotname, mp_spotcode, mp_marker, mp_imported, mp_import_link " &
                                                                       "FROM tbl_mediaplan_items WHERE mp_deleted = 0 AND (instr(mp_spotname, @f) > 0 OR instr(IFNULL(mp_spotcode, ''), @f) > 0 " &
                                                                       "OR instr(IFNULL(mp_marker, ''), @f) > 0 OR instr(IFNULL(mp_import_link, ''), @f) > 0) ORDER BY mp_date, id", "@f", r.Value("filter"))))
        Add("GET", "MediaPlan/ItemMarkerMany", Function(r) DataSetReply(Query(r.Db, "SELECT id AS mp_ID, mp_marker FROM tbl_mediaplan_items WHERE instr(',' || @ids || ',', ',' || id || ',') > 0 ORDER BY id",
                                                                              "@ids", r.Value("mp_IDs").Replace(" ", ""))))
        ' 003 forEmails: EmailTemplate_Insert_API (answers the new id), EmailTemplate_Update_API, DeleteEmailTemplate_API
        Add("POST", "Email/Templates/Insert", Function(r) Body(r, Function(o) NumberReply(CLng(Query(r.Db, "INSERT INTO sys_EmailTemplates (emt_id, emt_name, emt_subject, emt_variabiles, emt_body) " &
                                                                                                "SELECT IFNULL(MAX(emt_id), 0) + 1, @n, @s, @v, @b FROM sys_EmailTemplates; SELECT MAX(emt_id) FROM sys_EmailTemplates",
                                                                                                "@n", CStr(o("emt_name")), "@s", CStr(o("emt_subject")), "@v", If(CStr(o("emt_variabiles")), ""), "@b", CStr(o("emt_body"))).Rows(0)(0)))))
        Add("POST", "Email/Templates/Update", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "UPDATE sys_EmailTemplates SET emt_name = @n, emt_subject = @s, emt_variabiles = @v, emt_body = @b WHERE emt_id = @id",
                                                                                                "@id", CInt(o("emt_id")), "@n", CStr(o("emt_name")), "@s", CStr(o("emt_subject")), "@v", If(CStr(o("emt_variabiles")), ""), "@b", CStr(o("emt_body"))))))
        Add("GET", "Email/Templates/Delete/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM sys_EmailTemplates WHERE emt_id = @id", "@id", r.Int("id"))))
    End Sub

    ''' <summary>The link kind's name, table, id and name columns.</summary>
    Private Function Entity(kind As String) As String()
        Select Case kind.ToLowerInvariant()
            Case "company" : Return {"Company", "Companies", "cy_id", "cy_name"}
            Case "advertiser" : Return {"Advertiser", "tblAdvertisers", "adv_id", "adv_name"}
            Case "campaign" : Return {"Campaign", "tblCampaigns", "cmp_id", "cmp_name"}
        End Select
        Throw New ArgumentException("No link kind " & kind)
    End Function

    ''' <summary>The MyTSp row a station's id is linked to (m_id 0 and a message when none), as one JSON object.</summary>
    Private Function LinkInfo(r As ApiRequest, kind As String) As String
        Dim e = Entity(kind)
        Dim t = Query(r.Db, $"SELECT l.acl_xxx, l.acl_m_id, e.{e(3)}, l.acl_link_id, l.acl_link_name FROM tblACCLinks l JOIN {e(1)} e ON e.{e(2)} = l.acl_xxx " &
                      "WHERE l.acl_table = @t AND l.acl_MyTSpID = @my AND l.acl_link_id = @l ORDER BY l.acl_ID LIMIT 1", "@t", e(0), "@my", r.Int("MyTSpID"), "@l", r.Value("link_id"))
        Dim o As New JObject From {{"m_id", 0}, {"m_m_id", 0}, {"m_name", ""}, {"link_id", r.Value("link_id")}, {"link_name", ""}, {"message", "not linked"}}
        If t.Rows.Count > 0 Then
            o = New JObject From {{"m_id", CInt(t.Rows(0)(0))}, {"m_m_id", CInt(t.Rows(0)(1))}, {"m_name", CStr(t.Rows(0)(2))}, {"link_id", CStr(t.Rows(0)(3))}, {"link_name", CStr(t.Rows(0)(4))}, {"message", ""}}
        End If
        Return JsonConvert.SerializeObject(o.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    ''' <summary>The station ids a company, advertiser and campaign of a media group are linked to, as one JSON object.</summary>
    Private Function LinkIDs(r As ApiRequest) As String
        Dim o As New JObject From {{"hasError", False}, {"message", ""}}
        For Each k In {({"Company", "cy_id", "cyl"}), ({"Advertiser", "adv_id", "advl"}), ({"Campaign", "cmp_id", "cmpl"})}
            Dim t = Query(r.Db, "SELECT acl_link_id, acl_link_name FROM tblACCLinks WHERE acl_table = @t AND acl_m_id = @m AND acl_xxx = @x", "@t", k(0), "@m", r.Int("m_id"), "@x", r.Int(k(1)))
            o(k(2) & "_link_id") = If(t.Rows.Count > 0, CStr(t.Rows(0)(0)), "")
            o(k(2) & "_link_name") = If(t.Rows.Count > 0, CStr(t.Rows(0)(1)), "")
        Next
        Return JsonConvert.SerializeObject(o.ToString(Newtonsoft.Json.Formatting.None))
    End Function

    ''' <summary>
    ''' The station's channel (m_link_id) added to MyTSp's channels, or renamed, in the media group the
    ''' station's media group (m_ch_cp_ID) is synced to; answers its MyTSp id.
    ''' </summary>
    Private Function SyncChannel(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim link = CStr(o("m_link_id"))
        Dim media = "(SELECT m_id FROM tblMedia WHERE m_link_id = @cp)"
        If Exec(r.Db, $"UPDATE tblChannels SET ch_name = @n, ch_m_id = IFNULL({media}, ch_m_id), ch_md_date = datetime('now', 'localtime') WHERE ch_link_id = @l",
                "@n", CStr(o("m_name")), "@l", link, "@cp", If(CStr(o("m_ch_cp_ID")), "")) = 0 Then
            Exec(r.Db, $"INSERT INTO tblChannels (ch_name, ch_status, ch_m_id, ch_link_id, ch_cr_date, ch_md_date) VALUES (@n, 0, {media}, @l, datetime('now', 'localtime'), datetime('now', 'localtime'))",
                 "@n", CStr(o("m_name")), "@l", link, "@cp", If(CStr(o("m_ch_cp_ID")), ""))
        End If
        Return NumberReply(CLng(Query(r.Db, "SELECT ch_ID FROM tblChannels WHERE ch_link_id = @l", "@l", link).Rows(0)(0)))
    End Function

    ''' <summary>The station's media group (m_link_id) added to MyTSp's (a group of its name takes the link), or renamed; answers its MyTSp id.</summary>
    Private Function SyncMediaGroup(r As ApiRequest, o As JObject) As String
        Dim link = CStr(o("m_link_id"))
        If Exec(r.Db, "UPDATE tblMedia SET m_name = @n, m_md_date = datetime('now', 'localtime') WHERE m_link_id = @l", "@n", CStr(o("m_name")), "@l", link) = 0 Then
            Exec(r.Db, "INSERT INTO tblMedia (m_name, m_status, m_link_id, m_cr_date, m_md_date) VALUES (@n, 0, @l, datetime('now', 'localtime'), datetime('now', 'localtime')) " &
                 "ON CONFLICT (m_name) DO UPDATE SET m_link_id = excluded.m_link_id, m_md_date = excluded.m_md_date", "@n", CStr(o("m_name")), "@l", link)
        End If
        Return NumberReply(CLng(Query(r.Db, "SELECT m_id FROM tblMedia WHERE m_link_id = @l", "@l", link).Rows(0)(0)))
    End Function

    ''' <summary>
    ''' A spot the station (Media) adds to a plan (mp_imported 2), in the channel entry whose spots carry
    ''' the same contract link (mp_import_link_ct), answering its id; or the spot mp_ID it changes,
    ''' answering the rows changed.
    ''' </summary>
    Private Function MediaItem(r As ApiRequest, o As JObject, insert As Boolean) As String
        Dim names = {"mp_import_link", "mp_import_link_ct", "mp_starttime", "mp_endtime", "mp_program", "mp_spotname", "mp_spotduration", "mp_spotcode",
                     "mp_broadcast_id", "mp_notes", "mp_pib", "mp_tail", "mp_tail_notes", "mp_choose_break", "mp_solospot", "mp_splitscreen",
                     "mp_graphicinsertion", "mp_nonpremiumprog", "mp_marker"}
        Dim day = CDate(o("mp_date"))
        Dim values As New List(Of Object) From {"@mp_date", DbText(day), "@mp_year", day.Year, "@mp_month", day.Month, "@by", If(CStr(o("user_email")), "")}
        For Each n In names
            values.Add("@" & n) : values.Add(CType(o(n), JValue)?.Value)
        Next
        Dim cols = {"mp_date", "mp_year", "mp_month"}.Concat(names).ToList()
        If Not insert Then
            values.AddRange({"@id", CLng(o("mp_ID"))})
            Return NumberReply(Exec(r.Db, $"UPDATE tbl_mediaplan_items SET {String.Join(", ", cols.Select(Function(c) $"{c} = @{c}"))}, updated_by = @by, updated_at = datetime('now', 'localtime') WHERE id = @id", values.ToArray()))
        End If
        Dim entry = Query(r.Db, "SELECT mpi_id, mpc_id, ch_id FROM tbl_mediaplan_items WHERE mp_import_link_ct = @ct ORDER BY id LIMIT 1", "@ct", CStr(o("mp_import_link_ct")))
        If entry.Rows.Count = 0 Then Throw New KeyNotFoundException("No plan holds contract " & CStr(o("mp_import_link_ct")))
        values.AddRange({"@mpi_id", entry.Rows(0)(0), "@mpc_id", entry.Rows(0)(1), "@ch_id", entry.Rows(0)(2)})
        Exec(r.Db, $"INSERT INTO tbl_mediaplan_items (mpi_id, mpc_id, ch_id, {String.Join(", ", cols)}, mp_imported, mp_imported_date, created_by, created_at) " &
             $"VALUES (@mpi_id, @mpc_id, @ch_id, {String.Join(", ", cols.Select(Function(c) "@" & c))}, 2, datetime('now', 'localtime'), @by, datetime('now', 'localtime'))", values.ToArray())
        Return NumberReply(CLng(Query(r.Db, "SELECT last_insert_rowid()").Rows(0)(0)))
    End Function

    Private Function Body(r As ApiRequest, f As Func(Of JObject, String)) As String
        Return f(JObject.Parse(r.Body))
    End Function

    ''' <summary>Channel-days of the channels asked for between two days, with their status.</summary>
    Private Function DaysStatusGet(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim ids = String.Join(",", o("ar_ch_IDs").Select(Function(i) CLng(i).ToString()))
        Return DataSetReply(Query(r.Db, $"SELECT d.di_ch_id, c.ch_name, d.di_dateticks, d.di_status, d.di_freezedateticks, d.di_md_date FROM tblDaysStatus d " &
                                  $"LEFT JOIN tblChannels c ON c.ch_ID = d.di_ch_id WHERE d.di_ch_id IN ({ids}) AND d.di_dateticks BETWEEN @s AND @e ORDER BY d.di_dateticks, d.di_ch_id",
                                  "@s", CLng(o("di_dateticks_start")), "@e", CLng(o("di_dateticks_end"))))
    End Function

    ''' <summary>
    ''' Inserts the premium or updates the one with its dv_ID; with Check_md_date a stored premium whose
    ''' premium_md_date is later than the one posted stays. Returns the rows written.
    ''' </summary>
    Private Function SavePremium(r As ApiRequest, p As JObject) As Integer
        Dim dvID = CStr(p("dv_ID"))
        Dim md = CDate(p("premium_md_date"))
        If p.Value(Of Boolean?)("Check_md_date").GetValueOrDefault() Then
            Dim stored = Query(r.Db, "SELECT premium_md_date FROM tblDealPremium WHERE dv_ID = @id", "@id", dvID)
            If stored.Rows.Count > 0 AndAlso Not IsDBNull(stored.Rows(0)(0)) AndAlso CDate(stored.Rows(0)(0)) > md Then Return 0
        End If
        Return Exec(r.Db, "INSERT INTO tblDealPremium (dv_ID, dv_de_ID, de_ch_ID, de_cy_ID, cy_MyTSp_link_id, dv_v1, dv_value1, dv_md_date, premium_md_date) " &
                    "VALUES (@id, @de, @ch, @cy, @link, @v1, @value1, @dvmd, @md) ON CONFLICT (dv_ID) DO UPDATE SET dv_de_ID = excluded.dv_de_ID, de_ch_ID = excluded.de_ch_ID, " &
                    "de_cy_ID = excluded.de_cy_ID, cy_MyTSp_link_id = excluded.cy_MyTSp_link_id, dv_v1 = excluded.dv_v1, dv_value1 = excluded.dv_value1, " &
                    "dv_md_date = excluded.dv_md_date, premium_md_date = excluded.premium_md_date",
                    "@id", dvID, "@de", CStr(p("dv_de_ID")), "@ch", CStr(p("de_ch_ID")), "@cy", CStr(p("de_cy_ID")), "@link", CInt(p("cy_MyTSp_link_id")),
                    "@v1", CDec(p("dv_v1")), "@value1", CDec(p("dv_value1")), "@dvmd", DbText(CDate(p("dv_md_date"))), "@md", DbText(md))
    End Function

    ''' <summary>
    ''' The inventory of a channel between two days: ChID a MyTSp channel (the schedule screen), or a
    ''' station's channel as "UniqueID|id" (the push), the MyTSp channel whose ch_link_id it is, whose
    ''' programs still standing are given.
    ''' </summary>
    Private Function InventoryGet(r As ApiRequest) As String
        Dim ch As Long
        Dim sql = "SELECT what || inv_id AS ID, * FROM tblScheduleInventory WHERE so_date BETWEEN @d1 AND @d2 AND "
        If Long.TryParse(r.Value("ChID"), ch) Then
            sql &= "so_ch_id = @ch AND (what <> 'P' OR so_status >= 0)"
        Else
            sql &= "what = 'P' AND so_status >= 0 AND so_ch_id IN (SELECT ch_ID FROM tblChannels WHERE ch_link_id = @ch)"
        End If
        Return DataSetReply(Query(r.Db, sql & " ORDER BY so_dpp_hmin, inv_id", "@ch", If(ch <> 0, CObj(ch), r.Value("ChID")), "@d1", r.Int("DateStart"), "@d2", r.Int("DateEnd")))
    End Function

    ''' <summary>Inserts a program's inventory or updates the one with its dpp_ID (a row marked deleted comes back); its premium
    ''' flag is stored 0/1 (003 sends the station's bit as -1). Returns the rows written.</summary>
    Private Function SaveInventory(r As ApiRequest, p As JObject) As Integer
        Dim n = Exec(r.Db, "INSERT INTO tblScheduleInventory (what, so_ch_id, so_date, so_cy_id, so_dpp_ID, so_dpp_prog, so_dpphmin, so_dpphmax, so_dpp_hmin, so_delta, so_Timeband, so_status, dpp_ispremium, cm_splg) " &
                     "VALUES ('P', @ch, @date, @cy, @dpp, @prog, @hmin, @hmax, @hminf, @delta, @tb, 0, @prem, @splg) ON CONFLICT (so_dpp_ID) WHERE what = 'P' DO UPDATE SET " &
                     "so_ch_id = excluded.so_ch_id, so_date = excluded.so_date, so_cy_id = excluded.so_cy_id, so_dpp_prog = excluded.so_dpp_prog, so_dpphmin = excluded.so_dpphmin, " &
                     "so_dpphmax = excluded.so_dpphmax, so_dpp_hmin = excluded.so_dpp_hmin, so_delta = excluded.so_delta, so_Timeband = excluded.so_Timeband, so_status = 0, " &
                     "dpp_ispremium = excluded.dpp_ispremium, cm_splg = excluded.cm_splg",
                     "@ch", CInt(p("ch_MyTSp_link_id")), "@date", CDate(p("dpp_date")).Date.Ticks, "@cy", CInt(p("cy_MyTSp_link_id")), "@dpp", CStr(p("dpp_ID")),
                     "@prog", If(CStr(p("dpp_prog")), ""), "@hmin", If(CStr(p("dpphmin")), ""), "@hmax", If(CStr(p("dpphmax")), ""), "@hminf", CLng(p("dpp_hmin")),
                     "@delta", CInt(p("delta")), "@tb", If(CStr(p("Timeband")), ""), "@prem", If(CInt(p("dpp_ispremium")) <> 0, 1, 0), "@splg", CInt(p("cm_splg")))
        Exec(r.Db, "UPDATE tblScheduleInventory SET so_id = inv_id WHERE what = 'P' AND so_dpp_ID = @dpp", "@dpp", CStr(p("dpp_ID")))
        Return n
    End Function

    Private Function DbText(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
