' Stand-in for the MyTSp web API: the media-plan routes that 003 forMediaPlan calls for 009's
' frmMediaPlans, ucMediaPlan and ucMediaPlanViewGrid, on the tables of db/mytspdatabase/tables/mediaplan.sql.
' A spot's mp_imported: 0 not imported, 1 imported by the TV, 2 added by Media. Taking spots out of a
' plan deletes the ones not imported, marks the imported ones deleted (mp_deleted 1) and leaves the
' ones Media added; a channel entry left without spots goes, and a plan left without channel entries.
Imports System.Globalization
Imports Newtonsoft.Json.Linq

Public Module MediaPlanRoutes

    Public Sub Register()
        Add("GET", "MediaPlan/Items", AddressOf Items)
        Add("GET", "MediaPlan/SpotsIndex", AddressOf SpotsIndex)
        Add("GET", "MediaPlan/View/{mpc_id}", Function(r) View(r, False))
        Add("GET", "MediaPlan/ViewForCompare/{mpc_id}", Function(r) View(r, True))
        Add("GET", "MediaPlan/Items_GridView/{mpc_id}", AddressOf ItemsGridView)
        Add("GET", "MediaPlan/UpdateInfo/{mpi_id}", Function(r) NumberReply(UpdateInfo(r.Db, r.Int("mpi_id"))))
        Add("POST", "MediaPlan/Insert", AddressOf Insert)
        Add("POST", "MediaPlan/InsertChannel", AddressOf InsertChannel)
        Add("POST", "MediaPlan/InsertItem", AddressOf InsertItem)
        Add("POST", "MediaPlan/Actions_Insert", AddressOf ActionsInsert)
        Add("POST", "MediaPlan/Items/DeleteOne", AddressOf ItemsDeleteOne)
        Add("POST", "MediaPlan/Items_DeleteOrMarkAsDeletedBetween", AddressOf ItemsDeleteBetween)
        Add("POST", "MediaPlan/Update_broadcast_id", Function(r) UpdateSpots(r, False))
        Add("POST", "MediaPlan/Update_spots_by_code", Function(r) UpdateSpots(r, True))
        Add("POST", "MediaPlan/Items/Update_Field", AddressOf ItemsUpdateField)
        Add("POST", "MediaPlan/Channels/UpdateStatus_broadcastready", AddressOf ChannelsBroadcastReady)
        Add("POST", "MediaPlan/Channels/Delete", AddressOf ChannelsDelete)
    End Sub

    ''' <summary>The fields Items/Update_Field may write (the plan grid's settable ones).</summary>
    Private ReadOnly SettableFields As String() = {"mp_pib", "mp_notes", "mp_tail_notes", "mp_tail", "mp_choose_break", "mp_solospot", "mp_splitscreen", "mp_graphicinsertion", "mp_nonpremiumprog"}

    Private Function Stamp(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Private Function Body(r As ApiRequest) As JObject
        Return JObject.Parse(If(r.Body = "", "{}", r.Body))
    End Function

    Private Function Scalar(db As SqliteConnection, sql As String, ParamArray nameValues As Object()) As Long
        Dim t = Query(db, sql, nameValues)
        Return If(t.Rows.Count = 0 OrElse t.Rows(0).IsNull(0), 0L, Convert.ToInt64(t.Rows(0)(0), CultureInfo.InvariantCulture))
    End Function

    ''' <summary>Text columns holding stored dates become DateTime columns.</summary>
    Private Function AsDates(t As DataTable, ParamArray names As String()) As DataTable
        For Each n In names
            Dim c = t.Columns(n)
            If c.DataType Is GetType(DateTime) Then Continue For
            Dim d = t.Columns.Add(n & "_", GetType(DateTime))
            For Each row As DataRow In t.Rows
                If Not row.IsNull(c) Then row(d) = DateTime.Parse(CStr(row(c)), CultureInfo.InvariantCulture)
            Next
            Dim ordinal = c.Ordinal
            t.Columns.Remove(c)
            d.ColumnName = n
            d.SetOrdinal(ordinal)
        Next
        Return t
    End Function

    ''' <summary>All spots of a plan's channel entry (deleted-marked ones too), mp_ID being the plan.</summary>
    Private Function Items(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT mp_imported, mp_deleted, mp_date, mp_starttime, mp_endtime, mp_program, mp_spotname, mp_spotduration, mp_spotcode, " &
            "mp_pib, mp_choose_break, mp_solospot, mp_splitscreen, mp_graphicinsertion, mp_nonpremiumprog, mp_tail, mp_tail_notes, mp_notes, " &
            "mp_buying_rtg, mp_buying_grp, mp_rtg, mp_trp, mp_broadcast_id, mp_imported_date, mp_year, mp_month, created_at, created_by, " &
            "updated_at, updated_by, id AS mp_id, mp_marker, mp_source_id FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mpc_id = @mpc " &
            "ORDER BY mp_date, mp_starttime, id", "@mpi", r.Int("mp_ID"), "@mpc", r.Int("mpc_id")))
    End Function

    ''' <summary>The spots of a channel entry by code, name, duration and broadcast id: how many and from/to which day.</summary>
    Private Function SpotsIndex(r As ApiRequest) As String
        Return DataSetReply(AsDates(Query(r.Db, "SELECT mp_spotname, mp_spotduration, mp_spotcode, mp_broadcast_id, COUNT(*) AS howmany, " &
            "MIN(mp_date) AS startdate, MAX(mp_date) AS enddate FROM tbl_mediaplan_items WHERE mpc_id = @mpc AND mp_deleted = 0 " &
            "GROUP BY mp_spotcode, mp_spotname, mp_spotduration, mp_broadcast_id ORDER BY mp_spotcode", "@mpc", r.Int("mpc_id")), "startdate", "enddate"))
    End Function

    ''' <summary>A channel entry's header (with the names of agency, advertiser, campaign and channel for a compare).</summary>
    Private Function View(r As ApiRequest, withNames As Boolean) As String
        Return DataSetReply(Query(r.Db, "SELECT mpi.mpi_id, mpi.mpi_cy_id, mpi.mpi_adv_id, mpi.mpi_cmp_id, mpc.mpc_id, mpc.mpc_ch_id, mpc.mpc_notes, mpc.mpc_status, " &
            If(withNames, "cy.cy_name, adv.adv_name, cmp.cmp_name, ch.ch_name, ", "") &
            "(SELECT COUNT(*) FROM tbl_mediaplan_items i WHERE i.mpc_id = mpc.mpc_id AND i.mp_deleted = 0) AS nr_items, " &
            "(SELECT COUNT(*) FROM tbl_mediaplan_items i WHERE i.mpc_id = mpc.mpc_id AND i.mp_deleted = 0 AND i.mp_imported = 1) AS nr_items_imported " &
            "FROM MediaPlans_channels mpc JOIN MediaPlans mpi ON mpi.mpi_id = mpc.mpc_mpi_id " &
            "LEFT JOIN Companies cy ON cy.cy_id = mpi.mpi_cy_id LEFT JOIN tblAdvertisers adv ON adv.adv_id = mpi.mpi_adv_id " &
            "LEFT JOIN tblCampaigns cmp ON cmp.cmp_id = mpi.mpi_cmp_id LEFT JOIN tblChannels ch ON ch.ch_ID = mpc.mpc_ch_id " &
            "WHERE mpc.mpc_id = @mpc", "@mpc", r.Int("mpc_id")))
    End Function

    ''' <summary>The spots of a channel entry that the day-by-slot grid is built from.</summary>
    Private Function ItemsGridView(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT id AS mp_id, mp_date, mp_starttime, mp_endtime, mp_program, mp_spotcode FROM tbl_mediaplan_items " &
            "WHERE mpc_id = @mpc AND mp_deleted = 0 ORDER BY mp_date, mp_starttime", "@mpc", r.Int("mpc_id")))
    End Function

    ''' <summary>Sets a plan's first/last day and months from its spots; returns how many of them the TV imported.</summary>
    Private Function UpdateInfo(db As SqliteConnection, mpi_id As Long) As Long
        Exec(db, "UPDATE MediaPlans SET mpi_date_start = (SELECT MIN(mp_date) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0), " &
             "mpi_date_end = (SELECT MAX(mp_date) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0), " &
             "mpi_ym_start = (SELECT MIN(mp_year * 100 + mp_month) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0), " &
             "mpi_ym_end = (SELECT MAX(mp_year * 100 + mp_month) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0) " &
             "WHERE mpi_id = @mpi", "@mpi", mpi_id)
        Return Scalar(db, "SELECT COUNT(*) FROM tbl_mediaplan_items WHERE mpi_id = @mpi AND mp_deleted = 0 AND mp_imported = 1", "@mpi", mpi_id)
    End Function

    Private Function Insert(r As ApiRequest) As String
        Dim b = Body(r)
        Exec(r.Db, "INSERT INTO MediaPlans (mpi_cy_id, mpi_adv_id, mpi_cmp_id, mpi_created_by_u_id, mpi_updated_by_u_id, mpi_cr_date, mpi_md_date) " &
             "VALUES (@cy, @adv, @cmp, @u, @u, @now, @now)", "@cy", b.Value(Of Long)("cy_id"), "@adv", b.Value(Of Long)("adv_id"),
             "@cmp", b.Value(Of Long)("cmp_id"), "@u", b.Value(Of Long)("user_id"), "@now", Stamp(DateTime.Now))
        Return NumberReply(Scalar(r.Db, "SELECT last_insert_rowid()"))
    End Function

    Private Function InsertChannel(r As ApiRequest) As String
        Dim b = Body(r)
        If Scalar(r.Db, "SELECT COUNT(*) FROM MediaPlans WHERE mpi_id = @mpi", "@mpi", b.Value(Of Long)("mp_id")) = 0 Then Throw New KeyNotFoundException("No media plan " & b.Value(Of Long)("mp_id"))
        Exec(r.Db, "INSERT INTO MediaPlans_channels (mpc_mpi_id, mpc_ch_id, mpc_status, mpc_created_by_u_id, mpc_updated_by_u_id, mpc_cr_date, mpc_md_date) " &
             "VALUES (@mpi, @ch, 0, @u, @u, @now, @now)", "@mpi", b.Value(Of Long)("mp_id"), "@ch", b.Value(Of Long)("ch_id"),
             "@u", b.Value(Of Long)("user_id"), "@now", Stamp(DateTime.Now))
        Return NumberReply(Scalar(r.Db, "SELECT last_insert_rowid()"))
    End Function

    ''' <summary>One spot of a channel entry (the fields of clsMediaPlan_Insert_Item); returns its id.</summary>
    Friend Function InsertItem(r As ApiRequest) As String
        Dim b = Body(r)
        Dim names = {"mpi_id", "mpc_id", "ch_id", "mp_source_id", "mp_link_to_past", "mp_year", "mp_month", "created_by_u_id", "created_by", "mp_date",
            "mp_starttime", "mp_endtime", "mp_program", "mp_spotname", "mp_spotduration", "mp_spotcode", "mp_broadcast_id", "mp_notes", "mp_buying_rtg",
            "mp_buying_grp", "mp_rtg", "mp_trp", "mp_pib", "mp_tail", "mp_tail_notes", "mp_choose_break", "mp_solospot", "mp_splitscreen",
            "mp_graphicinsertion", "mp_nonpremiumprog", "mp_marker"}
        names = names.Where(Function(n) b(n) IsNot Nothing AndAlso b(n).Type <> JTokenType.Null).ToArray() ' the ones not sent take the column defaults
        Dim values As New List(Of Object)
        For Each n In names
            Dim v = b(n)
            values.Add("@" & n)
            values.Add(If(v.Type = JTokenType.Date, Stamp(v.Value(Of DateTime)), DirectCast(v, JValue).Value))
        Next
        Exec(r.Db, $"INSERT INTO tbl_mediaplan_items ({String.Join(", ", names)}, created_at) VALUES ({String.Join(", ", names.Select(Function(n) "@" & n))}, @now)",
             values.Concat({"@now", Stamp(DateTime.Now)}).ToArray())
        Return NumberReply(Scalar(r.Db, "SELECT last_insert_rowid()"))
    End Function

    Private Function ActionsInsert(r As ApiRequest) As String
        Dim b = Body(r)
        Exec(r.Db, "INSERT INTO MediaPlans_actions (mpa_mpi_id, mpa_mpc_id, mpa_u_id, mpa_created_by, mpa_cr_date, mpa_action, mpa_file, mpa_notes) " &
             "VALUES (@mpi, @mpc, @u, @email, @now, @action, @file, @notes)", "@mpi", b.Value(Of Long)("mp_id"), "@mpc", b.Value(Of Long)("mpc_id"),
             "@u", b.Value(Of Long)("user_id"), "@email", b.Value(Of String)("user_email"), "@now", Stamp(DateTime.Now),
             "@action", b.Value(Of String)("action"), "@file", b.Value(Of String)("file"), "@notes", b.Value(Of String)("notes"))
        Return NumberReply(Scalar(r.Db, "SELECT last_insert_rowid()"))
    End Function

    ''' <summary>Takes the spots of a channel entry that match the condition out; returns how many went (deleted or marked).</summary>
    Friend Function TakeOut(db As SqliteConnection, mpc_id As Long, condition As String, user As String, ParamArray nameValues As Object()) As Integer
        Dim args = nameValues.Concat({"@mpc", mpc_id, "@user", user, "@now", Stamp(DateTime.Now)}).ToArray()
        Dim n = Exec(db, $"DELETE FROM tbl_mediaplan_items WHERE mpc_id = @mpc AND mp_imported = 0 AND ({condition})", args)
        n += Exec(db, $"UPDATE tbl_mediaplan_items SET mp_deleted = 1, updated_by = @user, updated_at = @now WHERE mpc_id = @mpc AND mp_imported = 1 AND mp_deleted = 0 AND ({condition})", args)
        If Scalar(db, "SELECT COUNT(*) FROM tbl_mediaplan_items WHERE mpc_id = @mpc", "@mpc", mpc_id) = 0 Then DeleteChannel(db, mpc_id)
        Return n
    End Function

    ''' <summary>Deletes a channel entry with its spots and log, and its plan when no entry is left; 2 when the plan went, 1 when only the entry did.</summary>
    Private Function DeleteChannel(db As SqliteConnection, mpc_id As Long) As Integer
        Dim mpi_id = Scalar(db, "SELECT mpc_mpi_id FROM MediaPlans_channels WHERE mpc_id = @mpc", "@mpc", mpc_id)
        Exec(db, "DELETE FROM tbl_mediaplan_items WHERE mpc_id = @mpc", "@mpc", mpc_id)
        Exec(db, "DELETE FROM MediaPlans_actions WHERE mpa_mpc_id = @mpc", "@mpc", mpc_id)
        If Exec(db, "DELETE FROM MediaPlans_channels WHERE mpc_id = @mpc", "@mpc", mpc_id) = 0 Then Return 0
        If Exec(db, "DELETE FROM MediaPlans WHERE mpi_id = @mpi AND NOT EXISTS (SELECT 1 FROM MediaPlans_channels WHERE mpc_mpi_id = @mpi)", "@mpi", mpi_id) > 0 Then Return 2
        Return 1
    End Function

    ''' <summary>One spot out: 1 deleted, 2 marked deleted (imported by the TV), -1 kept (added by Media), 0 no such spot.</summary>
    Private Function ItemsDeleteOne(r As ApiRequest) As String
        Dim b = Body(r)
        Dim t = Query(r.Db, "SELECT mpc_id, mp_imported FROM tbl_mediaplan_items WHERE id = @id AND mp_deleted = 0", "@id", b.Value(Of Long)("mp_id"))
        If t.Rows.Count = 0 Then Return NumberReply(0)
        Dim imported = CInt(t.Rows(0)("mp_imported"))
        If imported = 2 Then Return NumberReply(-1)
        TakeOut(r.Db, CLng(t.Rows(0)("mpc_id")), "id = @id", b.Value(Of String)("user_email"), "@id", b.Value(Of Long)("mp_id"))
        Return NumberReply(If(imported = 1, 2, 1))
    End Function

    ''' <summary>The spots of a channel entry from one day to another (both included) out; returns how many went.</summary>
    Private Function ItemsDeleteBetween(r As ApiRequest) As String
        Dim b = Body(r)
        Return NumberReply(TakeOut(r.Db, b.Value(Of Long)("mpc_id"), "date(mp_date) BETWEEN date(@from) AND date(@to)", b.Value(Of String)("user_email"),
                                   "@from", Stamp(b.Value(Of DateTime)("fromDate")), "@to", Stamp(b.Value(Of DateTime)("toDate"))))
    End Function

    ''' <summary>Every spot of a channel entry with the code takes the broadcast id (and, by code, the name and duration too); returns how many.</summary>
    Private Function UpdateSpots(r As ApiRequest, byCode As Boolean) As String
        Dim b = Body(r)
        Return NumberReply(Exec(r.Db, "UPDATE tbl_mediaplan_items SET mp_broadcast_id = @bid, " &
            If(byCode, "mp_spotname = @name, mp_spotduration = @duration, ", "") & "updated_by = @user, updated_at = @now WHERE mpc_id = @mpc AND mp_spotcode = @code",
            "@bid", b.Value(Of String)("mp_broadcast_id"), "@name", b.Value(Of String)("mp_spotname"), "@duration", b.Value(Of Integer)("mp_spotduration"),
            "@user", b.Value(Of String)("user_email"), "@now", Stamp(DateTime.Now), "@mpc", b.Value(Of Long)("mpc_id"), "@code", b.Value(Of String)("mp_spotcode")))
    End Function

    ''' <summary>One field of one spot (one of SettableFields); returns the rows written.</summary>
    Private Function ItemsUpdateField(r As ApiRequest) As String
        Dim b = Body(r)
        Dim field = b.Value(Of String)("mField")
        If Not SettableFields.Contains(field) Then Throw New ArgumentException($"{field} is not a field that can be set")
        Return NumberReply(Exec(r.Db, $"UPDATE tbl_mediaplan_items SET [{field}] = @value, updated_at = @now WHERE id = @id",
                                "@value", b.Value(Of String)("mFieldValue"), "@now", Stamp(DateTime.Now), "@id", b.Value(Of Long)("mp_id")))
    End Function

    Private Function ChannelsBroadcastReady(r As ApiRequest) As String
        Dim b = Body(r)
        Return NumberReply(Exec(r.Db, "UPDATE MediaPlans_channels SET mpc_status = @status, mpc_broadcastready_by_u_id = @u, mpc_broadcastready_at = @now, " &
            "mpc_updated_by_u_id = @u, mpc_md_date = @now WHERE mpc_id = @mpc", "@status", b.Value(Of Integer)("status"), "@u", b.Value(Of Long)("user_id"),
            "@now", Stamp(DateTime.Now), "@mpc", b.Value(Of Long)("mpc_id")))
    End Function

    Private Function ChannelsDelete(r As ApiRequest) As String
        Dim b = Body(r)
        If Scalar(r.Db, "SELECT COUNT(*) FROM MediaPlans_channels WHERE mpc_id = @mpc AND mpc_mpi_id = @mpi", "@mpc", b.Value(Of Long)("mpc_id"), "@mpi", b.Value(Of Long)("mpi_id")) = 0 Then Return NumberReply(0)
        Return NumberReply(DeleteChannel(r.Db, b.Value(Of Long)("mpc_id")))
    End Function
End Module
