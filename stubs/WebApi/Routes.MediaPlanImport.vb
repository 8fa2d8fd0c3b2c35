' Stand-in for the MyTSp web API (continued): the routes of the media-plan import (003 forMediaPlan:
' MediaPlan_Insert_API, _Channels_Insert_API, _Insert_items_API, _Items_DeleteOrMarkAsDeleted_API,
' _UpdateInfo_API, _Actions_Insert_API, _View_API), over the tables of db/mytspdatabase/tables/mediaplan.sql.
Imports System.Globalization
Imports Newtonsoft.Json.Linq

Public Module RoutesMediaPlanImport

    Public Sub Register()
        Add("POST", "MediaPlan/Insert", AddressOf PlanInsert)
        Add("POST", "MediaPlan/InsertChannel", AddressOf ChannelInsert)
        Add("POST", "MediaPlan/InsertItems", AddressOf ItemsInsert)
        Add("POST", "MediaPlan/Items/DeleteOrMarkAsDeleted", AddressOf ItemsDeleteOrMarkAsDeleted)
        Add("GET", "MediaPlan/UpdateInfo/{mpi_id}", AddressOf UpdateInfo)
        Add("POST", "MediaPlan/Actions_Insert", AddressOf ActionInsert)
        Add("GET", "MediaPlan/View/{mpc_id}", AddressOf View)
    End Sub

    Private Function Now() As String
        Return SqlDate(DateTime.Now)
    End Function

    ''' <summary>Dates as the database keeps them (text yyyy-MM-dd HH:mm:ss.fff).</summary>
    Private Function SqlDate(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Private Function LastId(r As ApiRequest) As Long
        Return CLng(Query(r.Db, "SELECT last_insert_rowid()").Rows(0)(0))
    End Function

    Private Function UserLogin(r As ApiRequest, uId As Long) As String
        Dim t = Query(r.Db, "SELECT u_login FROM sys_Users WHERE u_id = @u", "@u", uId)
        Return If(t.Rows.Count = 0, "", t.Rows(0)(0).ToString)
    End Function

    ''' <summary>A new plan of a company's advertiser and campaign; answers its id.</summary>
    Private Function PlanInsert(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        If CLng(o("cmp_id")) <= 0 OrElse CLng(o("adv_id")) <= 0 Then Throw New ArgumentException("cmp_id and adv_id are needed")
        Exec(r.Db, "INSERT INTO tbl_mediaplan (mpi_cy_id, mpi_cmp_id, mpi_adv_id, mpi_created_by_u_id, mpi_created_by, mpi_cr_date) VALUES (@cy, @cmp, @adv, @u, @login, @now)",
             "@cy", CLng(o("cy_id")), "@cmp", CLng(o("cmp_id")), "@adv", CLng(o("adv_id")), "@u", CLng(o("user_id")), "@login", UserLogin(r, CLng(o("user_id"))), "@now", Now())
        Return NumberReply(LastId(r))
    End Function

    ''' <summary>A channel of a plan; answers its id (the one there already when the plan has that channel).</summary>
    Private Function ChannelInsert(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim mpi = CLng(o("mp_id")), ch = CLng(o("ch_id"))
        If Query(r.Db, "SELECT 1 FROM tbl_mediaplan WHERE mpi_id = @mpi", "@mpi", mpi).Rows.Count = 0 Then Throw New KeyNotFoundException("No media plan " & mpi)
        Dim there = Query(r.Db, "SELECT mpc_id FROM tbl_mediaplan_channels WHERE mpc_mpi_id = @mpi AND mpc_ch_id = @ch", "@mpi", mpi, "@ch", ch)
        If there.Rows.Count > 0 Then Return NumberReply(CLng(there.Rows(0)(0)))
        Exec(r.Db, "INSERT INTO tbl_mediaplan_channels (mpc_mpi_id, mpc_ch_id, mpc_created_by_u_id, mpc_created_by, mpc_cr_date) VALUES (@mpi, @ch, @u, @login, @now)",
             "@mpi", mpi, "@ch", ch, "@u", CLng(o("user_id")), "@login", UserLogin(r, CLng(o("user_id"))), "@now", Now())
        Return NumberReply(LastId(r))
    End Function

    ''' <summary>Saves the items in one transaction; answers each item's row with its status ("ok").</summary>
    Private Function ItemsInsert(r As ApiRequest) As String
        Dim items = CType(JObject.Parse(r.Body)("items"), JArray)
        Dim result As New JArray
        Using tx = r.Db.BeginTransaction()
            For Each it As JObject In items
                Dim d = CDate(it("mp_date")).Date
                Dim v As New List(Of Object)
                For Each f In {"mpi_id", "mpc_id", "ch_id", "mp_source_id", "mp_link_to_past", "mp_starttime", "mp_endtime", "mp_program", "mp_spotname",
                               "mp_spotduration", "mp_spotcode", "mp_broadcast_id", "mp_notes", "mp_buying_rtg", "mp_buying_grp", "mp_rtg", "mp_trp", "mp_pib",
                               "mp_tail", "mp_tail_notes", "mp_choose_break", "mp_solospot", "mp_splitscreen", "mp_graphicinsertion", "mp_nonpremiumprog",
                               "mp_marker", "created_by_u_id", "created_by"}
                    v.Add("@" & f)
                    Dim t = it(f)
                    v.Add(If(t Is Nothing OrElse t.Type = JTokenType.Null, Nothing, CType(t, JValue).Value))
                Next
                v.AddRange({"@mp_date", SqlDate(d), "@mp_year", d.Year, "@mp_month", d.Month, "@now", Now()})
                Exec(r.Db, "INSERT INTO tbl_mediaplan_items (mpi_id, mpc_id, ch_id, mp_source_id, mp_link_to_past, mp_year, mp_month, mp_date, mp_starttime, mp_endtime, " &
                     "mp_program, mp_spotname, mp_spotduration, mp_spotcode, mp_broadcast_id, mp_notes, mp_buying_rtg, mp_buying_grp, mp_rtg, mp_trp, mp_pib, mp_tail, " &
                     "mp_tail_notes, mp_choose_break, mp_solospot, mp_splitscreen, mp_graphicinsertion, mp_nonpremiumprog, mp_marker, created_by_u_id, created_by, created_at) " &
                     "VALUES (@mpi_id, @mpc_id, @ch_id, @mp_source_id, @mp_link_to_past, @mp_year, @mp_month, @mp_date, @mp_starttime, @mp_endtime, @mp_program, " &
                     "@mp_spotname, @mp_spotduration, @mp_spotcode, @mp_broadcast_id, @mp_notes, @mp_buying_rtg, @mp_buying_grp, @mp_rtg, @mp_trp, @mp_pib, @mp_tail, " &
                     "@mp_tail_notes, @mp_choose_break, @mp_solospot, @mp_splitscreen, @mp_graphicinsertion, @mp_nonpremiumprog, @mp_marker, @created_by_u_id, @created_by, @now)",
                     v.ToArray())
                result.Add(New JObject From {{"id", LastId(r)}, {"rowID", it("rowID")}, {"status", "ok"}})
            Next
            tx.Commit()
        End Using
        Return New JObject From {{"items", result}}.ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ''' <summary>
    ''' Takes away a channel's items from a date on: imported ones are marked deleted, the others
    ''' deleted; answers how many.
    ''' </summary>
    Private Function ItemsDeleteOrMarkAsDeleted(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim args = {"@mpc", CObj(CLng(o("mpc_id"))), "@from", SqlDate(CDate(o("fromDate")).Date), "@by", CObj(CStr(o("user_email"))), "@now", Now()}
        Dim n = Exec(r.Db, "UPDATE tbl_mediaplan_items SET mp_deleted = 1, updated_by = @by, updated_at = @now WHERE mpc_id = @mpc AND mp_date >= @from AND mp_imported = 1 AND mp_deleted = 0", args)
        n += Exec(r.Db, "DELETE FROM tbl_mediaplan_items WHERE mpc_id = @mpc AND mp_date >= @from AND mp_imported = 0", args)
        Return NumberReply(n)
    End Function

    ''' <summary>The plan's first and last day (and year-months) from its items that are not deleted.</summary>
    Private Function UpdateInfo(r As ApiRequest) As String
        Dim mpi = r.Int("mpi_id")
        Dim t = Query(r.Db, "SELECT MIN(mp_date), MAX(mp_date) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0", "@mpi", mpi)
        If t.Rows(0)(0) Is DBNull.Value Then Return NumberReply(Exec(r.Db, "UPDATE tbl_mediaplan SET mpi_md_date = @now WHERE mpi_id = @mpi", "@mpi", mpi, "@now", Now()))
        Dim d1 = CDate(t.Rows(0)(0)), d2 = CDate(t.Rows(0)(1))
        Return NumberReply(Exec(r.Db, "UPDATE tbl_mediaplan SET mpi_date_start = @d1, mpi_date_end = @d2, mpi_ym_start = @ym1, mpi_ym_end = @ym2, mpi_md_date = @now WHERE mpi_id = @mpi",
                                "@d1", SqlDate(d1), "@d2", SqlDate(d2), "@ym1", d1.Year * 100 + d1.Month, "@ym2", d2.Year * 100 + d2.Month, "@now", Now(), "@mpi", mpi))
    End Function

    Private Function ActionInsert(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Exec(r.Db, "INSERT INTO MediaPlans_actions (mpa_mpi_id, mpa_mpc_id, mpa_cr_date, mpa_created_by_u_id, mpa_created_by, mpa_action, mpa_file, mpa_notes) VALUES (@mpi, @mpc, @now, @u, @by, @a, @f, @n)",
             "@mpi", CLng(o("mp_id")), "@mpc", CLng(o("mpc_id")), "@now", Now(), "@u", CLng(o("user_id")), "@by", CStr(o("user_email")), "@a", CStr(o("action")), "@f", CStr(o("file")), "@n", CStr(o("notes")))
        Return NumberReply(LastId(r))
    End Function

    ''' <summary>A plan channel's items (mp_id is the item's id), by day and start time.</summary>
    Private Function View(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT id AS mp_id, * FROM tbl_mediaplan_items WHERE mpc_id = @mpc ORDER BY mp_date, mp_starttime, id", "@mpc", r.Int("mpc_id")))
    End Function

End Module
