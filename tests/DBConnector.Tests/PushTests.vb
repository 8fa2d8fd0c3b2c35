Imports System.Data.SqlClient
Imports DBConnectorMsSQL
Imports Xunit

''' <summary>
''' 003's clsMyTSP_push as a station runs it (examples/DBConnector.Example): station rows of db/'s
''' tblWebTS_* tables pushed to the web API stand-in and read back through forIntegration.
''' </summary>
Public Class PushTests
    ''' <summary>
    ''' The same API root that the API tests use.
    ''' </summary>
    Private Const ApiRoot As String = "http://127.0.0.1:18080"
    Private Const Cs As String = "Data Source=127.0.0.1,14330;Initial Catalog=mytspdatabase;User ID=sa;Password=sa"
    ''' <summary>
    ''' One day in ticks: 10,000,000 ticks a second × 86,400 seconds.
    ''' </summary>
    Private Const Day As Long = 864000000000L

    Private Shared Function Exec(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(Cs), cmd As New SqlCommand(sql, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A new station channel linked to itself in MyTSp, with two spots, a premium and a program a day.</summary>
    Private Shared Function StationChannel(ByVal name As String, ByVal firstDay As Date, ByVal statuses As Integer()) As LibEnms.obChIdName
        ' The new channel's ID comes back as text. It serves both as the channel key in the
        ' tblWebTS_* rows and, through CInt, as its link ID.
        Dim id = CStr(Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0); SELECT CAST(last_insert_rowid() AS TEXT)", name))
        ' Links the channel to itself: ch_MyTSp_link_id is its own ID, and ch_link_id prefixes it
        ' with 7, the unique ID the push reports for this database.
        Exec("UPDATE tblChannels SET ch_MyTSp_link_id = ch_ID, ch_link_id = '7|' || ch_ID WHERE ch_name = @p0", name)
        ' One day for each entry of statuses, starting at firstDay. Each day gets two spots, a day
        ' index row with that status, a deal premium and a program.
        For i = 0 To statuses.Length - 1
            Dim d = firstDay.AddDays(i).Ticks
            For k = 1 To 2
                ' Spot IDs are name-day-k. For k = 1 the start is (18 + 1) × 90000 = 1,710,000,
                ' and the end is 1500 later. The push test expects this first spot to read back
                ' with the slot 19:00-19:01.
                Exec("INSERT INTO tblWebTS_Spots (cm_ID, cm_ch_ID, cm_date, cm_hmin, cm_hmax, dpb_hour, dpb_date, cm_asrunh, cm_asrunhe, cy_MyTSp_link_id, ClientAlias, MPspname, MPsplg, cm_md_date) " &
                     "VALUES (@p0, @p1, @p2, @p3, @p3 + 1500, @p3, @p2, @p3, @p3 + 500, 1, '11|Client', 'Spot', 20, datetime('now'))", $"{name}-{i}-{k}", id, d, (18 + k) * 90000)
            Next
            Exec("INSERT INTO tblWebTS_DayIndex (dpi_ch_ID, dpi_date, dpi_webTSstatus, dpi_webTSfreezedDateTime) VALUES (@p0, @p1, @p2, @p3)", id, d, statuses(i), Now.AddDays(500))
            ' Premium values rise by one each day, so three days give 50, 51 and 52, as the
            ' read-back expects.
            Exec("INSERT INTO tblWebTS_DealPremium (dv_ID, de_ch_ID, de_cy_ID, cy_MyTSp_link_id, dv_date, dv_v1, dv_value1) VALUES (@p0, @p1, '1', 1, @p2, 10, @p3)", $"DV{name}-{i}", id, d, 50 + i)
            Exec("INSERT INTO tblWebTS_Programs (dpp_ID, dpp_ch_ID, dpp_date, cy_ID, cy_MyTSp_link_id, dpp_prog, dpp_hmin, dpp_hmax, dpb_timelimit, cm_splg) VALUES (@p0, @p1, @p2, '1', 1, 'News', 1800000, 1890000, 720, 60)", $"P{name}-{i}", id, d)
        Next
        Return New LibEnms.obChIdName(id, name) With {.ch_MyTSp_link_id = CInt(id)}
    End Function

    ''' <summary>
    ''' Fails with the call's ErrorMessage on error. Otherwise it returns the first table's rows,
    ''' without any whose state is Deleted.
    ''' </summary>
    Private Shared Function Rows(ByVal res As forIntegration.clsActionResult) As DataRow()
        Assert.False(res.hasError, res.ErrorMessage)
        Return CType(res.Result, DataSet).Tables(0).Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).ToArray()
    End Function

    <Fact>
    Public Sub Station_days_pushed_for_two_channels_are_read_back_and_a_day_is_deleted()
        ' An 8-character tag plus a first day 300 to 1299 days ahead keep this run's channels and
        ' days apart from other runs.
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim first = Today.AddDays(300 + New Random().Next(1000))
        ' Channel B's last day is view only: its inventory goes out for the two open days alone.
        Dim a = StationChannel("PushA" & tag, first, {2, 2, 2})
        ' The status 1 on channel B's third day is what leaves that day out of B's inventory.
        Dim b = StationChannel("PushB" & tag, first, {2, 2, 1})
        Try
            PushAndReadBack(first, tag, a, b)
        Finally
            ' The station's test channels go, so a push of all linked channels does not take them.
            For Each ch In {a.chID, b.chID}
                ' Each statement is keyed on the channel's text ID, including tblChannels, where
                ' ch_ID is cast to text to match it.
                Exec("DELETE FROM tblWebTS_Spots WHERE cm_ch_ID = @p0; DELETE FROM tblWebTS_DayIndex WHERE dpi_ch_ID = @p0; DELETE FROM tblWebTS_DealPremium WHERE de_ch_ID = @p0; " &
                     "DELETE FROM tblWebTS_Programs WHERE dpp_ch_ID = @p0; DELETE FROM tblChannels WHERE CAST(ch_ID AS TEXT) = @p0", ch)
            Next
        End Try
    End Sub

    Private Sub PushAndReadBack(ByVal first As Date, ByVal tag As String, ByVal a As LibEnms.obChIdName, ByVal b As LibEnms.obChIdName)
        Dim push As New clsMyTSP_push()
        ' ended starts at 99, so the check for 0 below only passes if OnEnd_PushToMyTSp fired and
        ' reported 0.
        Dim progress As New List(Of String), errors As New List(Of String), ended As Integer = 99
        AddHandler push.OnUpdate_PushToMyTSp, Sub(s, m, p) progress.Add(m)
        AddHandler push.OnError, Sub(s, subj, m) errors.Add(m)
        AddHandler push.OnEnd_PushToMyTSp, Sub(s, r) ended = r
        Dim uid = push.MyTSp_UniqueID(Cs, "test", "", "")
        ' 7 is the station ID that StationChannel puts in front of every ch_link_id.
        Assert.Equal(7, uid)

        ' Pushes both channels over the three days, first to first + 2 days.
        push.RunPushToMyTSp(Cs, ApiRoot, uid, True, True, False, first.Ticks, first.AddDays(2).Ticks, New ArrayList({a, b}), True, -1, 0, True, "1", "test", "", "")
        Assert.Empty(errors)
        Assert.Equal(0, ended)
        Assert.Contains(progress, Function(m) m.StartsWith("push " & a.chName))

        Dim spots = Rows(forIntegration.Schedule_Get_API(ApiRoot, first.Ticks, first.AddDays(2).Ticks, $"{uid}|{a.chID}"))
        ' Channel A's three days × 2 spots = 6. Each cm_ID comes back prefixed with the unique ID
        ' and a bar.
        Assert.Equal(6, spots.Length)
        Assert.All(spots, Sub(r) Assert.StartsWith($"{uid}|PushA{tag}-", CStr(r("cm_ID"))))
        Assert.Equal("19:00-19:01", CStr(spots(0)("MPtimeslot")))
        Dim days = Rows(forIntegration.DaysStatus_Get_API(ApiRoot, New ArrayList({a.ch_MyTSp_link_id, b.ch_MyTSp_link_id}), first.Ticks, first.AddDays(2).Ticks))
        ' Two channels × three days = 6 day rows. Only B's last day carries status 1.
        Assert.Equal(6, days.Length)
        Assert.Equal(1, days.Count(Function(r) CInt(r("di_status")) = 1))
        Dim premiums = Rows(forIntegration.Schedule_GetDealPremium_API(ApiRoot, $"{uid}|{a.chID}", ""))
        Assert.Equal({50D, 51D, 52D}, premiums.Select(Function(r) CDec(r("dv_value1"))).OrderBy(Function(v) v).ToArray())
        ' A has three open days, so three inventory rows. B's inventory holds only the first two
        ' dates, since its third day has status 1.
        Assert.Equal(3, Rows(forIntegration.Schedule_GetInventory_API(ApiRoot, first.Ticks, first.AddDays(2).Ticks, $"{uid}|{a.chID}")).Length)
        Dim inventoryB = Rows(forIntegration.Schedule_GetInventory_API(ApiRoot, first.Ticks, first.AddDays(2).Ticks, $"{uid}|{b.chID}"))
        Assert.Equal({first.Ticks, first.AddDays(1).Ticks}, inventoryB.Select(Function(r) CLng(r("so_date"))).OrderBy(Function(v) v).ToArray())

        ' One channel-day deleted: its spots and its status go.
        Assert.True(push.RunPushToMyTSpDeleteChDate(Cs, ApiRoot, a.chID, a.chName, first.Ticks, "1", "test", "", "") > 0)
        ' Deleting A's first day removes its 2 spots (6 - 2 = 4) and its day row (3 - 1 = 2).
        Assert.Equal(4, Rows(forIntegration.Schedule_Get_API(ApiRoot, first.Ticks, first.AddDays(2).Ticks, $"{uid}|{a.chID}")).Length)
        Assert.Equal(2, Rows(forIntegration.DaysStatus_Get_API(ApiRoot, New ArrayList({a.ch_MyTSp_link_id}), first.Ticks, first.AddDays(2).Ticks)).Length)
    End Sub

    <Fact>
    Public Sub An_email_template_is_inserted_read_with_its_markers_updated_and_deleted()
        ' A unique name per run. The {{nr}} markers in the subject and body must come back
        ' unchanged, and so must the quoted class attribute in the body.
        Dim t As New MyTSpAPInetFobjects.clsEmail With {.emt_name = "Test " & Guid.NewGuid().ToString("N"), .emt_subject = "Plan {{nr}}",
                                                        .emt_variabiles = "{{nr}}", .emt_body = "<p class=""x"">Plan {{nr}}</p>"}
        Dim ins = forEmails.EmailTemplate_Insert_API(ApiRoot, t)
        Assert.False(ins.hasError, ins.ErrorMessage)
        ' The insert's Result is the new template ID, used for the read, update and delete below.
        Dim id = CInt(ins.Result)
        Try
            Dim row = Rows(forEmails.GetEmailTemplate_API(ApiRoot, id)).Single()
            Assert.Equal("Plan {{nr}}", CStr(row("emt_subject")))
            Assert.Equal(t.emt_body, CStr(row("emt_body")))

            t.emt_id = id
            t.emt_subject = "Plan {{nr}} changed"
            ' Update and delete both report success as the string "1".
            Assert.Equal("1", CStr(forEmails.EmailTemplate_Update_API(ApiRoot, t).Result))
            Assert.Equal("Plan {{nr}} changed", CStr(Rows(forEmails.GetEmailTemplate_API(ApiRoot, id)).Single()("emt_subject")))
        Finally
            Assert.Equal("1", CStr(forEmails.DeleteEmailTemplate_API(ApiRoot, id).Result))
        End Try
        ' After the delete, reading the same ID gives no rows.
        Assert.Empty(Rows(forEmails.GetEmailTemplate_API(ApiRoot, id)))
    End Sub

    <Fact>
    Public Sub A_company_link_is_set_read_and_removed()
        Dim linkID = "7|CL" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The media group is random, so the checks on its links and unlinked companies see only
        ' this test's link.
        Dim media = 1000 + New Random().Next(100000) ' a media group of this test alone
        Assert.False(forIntegration.ACC_Link_Update_API(ApiRoot, 7, "Company", 1, media, linkID, "Station client").hasError)
        ' The link resolves to company 1 (m_id) in media group media (m_m_id), under the given
        ' link name.
        Dim info = CType(forIntegration.Company_Get_IDfromLink_API(ApiRoot, 7, linkID).Result, clsLinkInfo)
        Assert.Equal(1, info.m_id)
        Assert.Equal(media, info.m_m_id)
        Assert.Equal("Station client", info.link_name)
        Assert.Equal(linkID, CType(forIntegration.Get_LinkIDs_ClAgPr_API(ApiRoot, media, 1, 0, 0).Result, clsLinkIDs_ClAgPr).cyl_link_id)
        Assert.Equal({linkID}, Rows(forIntegration.Companies_Get_Links_API(ApiRoot, media)).Select(Function(r) CStr(r("link_id"))).ToArray())
        ' While linked, company 1 is missing from the group's not-linked list. After the delete it
        ' is back, and the link lookup gives m_id 0.
        Assert.DoesNotContain(1, Rows(forIntegration.Companies_Get_NotLinked_API(ApiRoot, media)).Select(Function(r) CInt(r("cy_id"))))
        Assert.Contains(Rows(forIntegration.Companies_Get_ForLink_API(ApiRoot, 7)), Function(r) CInt(r("cy_id")) = 1 AndAlso CStr(r("link_id")) = linkID)

        Assert.Equal("1", CStr(forIntegration.ACC_Link_Delete_API(ApiRoot, 7, "Company", media, linkID).Result))
        Assert.Equal(0, CType(forIntegration.Company_Get_IDfromLink_API(ApiRoot, 7, linkID).Result, clsLinkInfo).m_id)
        Assert.Contains(1, Rows(forIntegration.Companies_Get_NotLinked_API(ApiRoot, media)).Select(Function(r) CInt(r("cy_id"))))
    End Sub

    <Fact>
    Public Sub A_station_marks_a_plan_spot_imported_adds_one_and_changes_it()
        Dim ct = "7|CT" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Creates a plan, one plan channel with status 1, and one item on that channel dated
        ' 2027-03-01.
        Dim mpi = CLng(Exec("INSERT INTO MediaPlans (mpi_cy_id, mpi_adv_id, mpi_cmp_id) VALUES (1, 1, 1); SELECT last_insert_rowid()"))
        Dim mpc = CLng(Exec("INSERT INTO MediaPlans_channels (mpc_mpi_id, mpc_ch_id, mpc_status) VALUES (@p0, 1, 1); SELECT last_insert_rowid()", mpi))
        Dim item = CLng(Exec("INSERT INTO tbl_mediaplan_items (mpi_id, mpc_id, ch_id, mp_date, mp_spotname) VALUES (@p0, @p1, 1, '2027-03-01 00:00:00.000', 'Spot 1'); SELECT last_insert_rowid()", mpi, mpc))
        Dim day As New Date(2027, 3, 1)

        ' The link is passed without its "7|" prefix. The stored mp_import_link_ct is then the
        ' full ct with the prefix, and mp_imported is 1.
        Assert.Equal("1", CStr(forMediaPlan.MediaPlan_Item_UpdateImported_API(ApiRoot, 7, item, 1, "SP1", ct.Substring(2), False, "tv@station.example").Result))
        Assert.Equal(ct, CStr(Exec("SELECT mp_import_link_ct FROM tbl_mediaplan_items WHERE id = @p0 AND mp_imported = 1", item)))
        ' Passes the full ct. The new item lands on the same plan channel found through that link,
        ' with mp_imported 2. Its Result is the new item ID.
        Dim added = CLng(forMediaPlan.MediaPlan_Item_InsertFromMedia_API(ApiRoot, "7|SP2", ct, day, 19.5D, 19.6D, "News", "Spot 2", 20, "A2", "", "", "", 0, "", 0, 0, 0, 0, 0, "M2", False, "tv@station.example").Result)
        Assert.Equal(mpc, CLng(Exec("SELECT mpc_id FROM tbl_mediaplan_items WHERE id = @p0 AND mp_imported = 2", added)))
        Assert.Equal("M2", CStr(forIntegration.Get_MPitemMarker_API(ApiRoot, added.ToString()).Result))

        ' Changing the added spot changes it, and adds none.
        forMediaPlan.MediaPlan_Item_UpdateFromMedia_API(ApiRoot, added, "7|SP2", ct, day, 20D, 20.1D, "News", "Spot 2 changed", 30, "A2", "", "", "", 0, "", 0, 0, 0, 0, 0, "M2", False, "tv@station.example")
        ' An update from the station with the added item's ID changes that row in place, so the
        ' channel still has two items.
        Assert.Equal(2L, CLng(Exec("SELECT COUNT(*) FROM tbl_mediaplan_items WHERE mpc_id = @p0", mpc)))
        Assert.Equal("Spot 2 changed", CStr(Exec("SELECT mp_spotname FROM tbl_mediaplan_items WHERE id = @p0", added)))
        ' The name is sent URL-encoded, with spaces as %20.
        Assert.Contains(added, Rows(forIntegration.Get_MPindex_API(ApiRoot, "Spot%202%20changed")).Select(Function(r) CLng(r("mp_ID"))))

        Assert.Equal("1", CStr(forMediaPlan.MediaPlan_Channels_UpdateStatus_received_API(ApiRoot, mpi, mpc, "tv@station.example").Result))
        ' Marking the channel received moves mpc_status from 1 to 2.
        Assert.Equal(2, CInt(Exec("SELECT mpc_status FROM MediaPlans_channels WHERE mpc_id = @p0", mpc)))
    End Sub

    <Fact>
    Public Sub A_station_media_group_and_its_channel_are_synced_and_renamed()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The Result is the group's ID. A second sync with the same link ID renames the group and
        ' returns the same ID.
        Dim media = CLng(forIntegration.Sync_MediaGroup_API(ApiRoot, "Group " & tag, "7|MG" & tag, 5).Result)
        Try
            Assert.Equal(media, CLng(forIntegration.Sync_MediaGroup_API(ApiRoot, "Group renamed " & tag, "7|MG" & tag, 5).Result))
            Assert.Equal("Group renamed " & tag, CStr(Exec("SELECT m_name FROM tblMedia WHERE m_id = @p0", media)))

            ' The channel is attached to the group whose link ID is passed, so its ch_m_id equals
            ' media.
            Dim ch = CLng(forIntegration.Sync_Channel_API(ApiRoot, "Channel " & tag, "7|CH" & tag, "7|MG" & tag, 3).Result)
            Assert.Equal(media, CLng(Exec("SELECT ch_m_id FROM tblChannels WHERE ch_ID = @p0", ch)))
            Assert.Equal(ch, CLng(forIntegration.Sync_Channel_API(ApiRoot, "Channel renamed " & tag, "7|CH" & tag, "7|MG" & tag, 3).Result))
            ' The lookup takes the station 7 and the link without its "7|" prefix, and returns the
            ' channel's ID.
            Assert.Equal(ch, CLng(forIntegration.Get_ChannelsLink_API(ApiRoot, 7, "CH" & tag).Result))
            Assert.Equal("Channel renamed " & tag, CStr(Exec("SELECT ch_name FROM tblChannels WHERE ch_ID = @p0", ch)))
        Finally
            ' Channel first, then the group it points to.
            Exec("DELETE FROM tblChannels WHERE ch_link_id = @p0; DELETE FROM tblMedia WHERE m_id = @p1", "7|CH" & tag, media)
        End Try
    End Sub

    <Fact>
    Public Sub A_push_without_prices_leaves_out_spots_of_ignored_length_until_asked()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim first = Today.AddDays(300 + New Random().Next(1000))
        Dim ch = StationChannel("PushP" & tag, first, {2})
        Try
            ' Both spots get a price of 100. Only the day's k = 2 spot, whose ID ends in -2, is
            ' marked with cm_ignlg = 1.
            Exec("UPDATE tblWebTS_Spots SET Price = 100, cm_ignlg = CASE WHEN cm_ID LIKE '%-2' THEN 1 ELSE 0 END WHERE cm_ch_ID = @p0", ch.chID)
            Dim push As New clsMyTSP_push()
            ' A one-day push (first to first) with its flags off. Only the -0-1 spot arrives, and
            ' its price reads back as 0.
            push.RunPushToMyTSp(Cs, ApiRoot, 7, False, False, False, first.Ticks, first.Ticks, New ArrayList({ch}), False, -1, 0, False, "1", "test", "", "")
            Dim spots = Rows(forIntegration.Schedule_Get_API(ApiRoot, first.Ticks, first.Ticks, $"7|{ch.chID}"))
            Assert.Equal({$"7|PushP{tag}-0-1"}, spots.Select(Function(r) CStr(r("cm_ID"))).ToArray())
            Assert.Equal(0D, CDec(spots(0)("Price")))

            ' The same push with the second and fourth flags on. Both spots arrive, each with
            ' price 100.
            push.RunPushToMyTSp(Cs, ApiRoot, 7, True, False, True, first.Ticks, first.Ticks, New ArrayList({ch}), False, -1, 0, False, "1", "test", "", "")
            spots = Rows(forIntegration.Schedule_Get_API(ApiRoot, first.Ticks, first.Ticks, $"7|{ch.chID}"))
            Assert.Equal(2, spots.Length)
            Assert.All(spots, Sub(r) Assert.Equal(100D, CDec(r("Price"))))
        Finally
            Exec("DELETE FROM tblWebTS_Spots WHERE cm_ch_ID = @p0; DELETE FROM tblWebTS_DayIndex WHERE dpi_ch_ID = @p0; DELETE FROM tblWebTS_DealPremium WHERE de_ch_ID = @p0; " &
                 "DELETE FROM tblWebTS_Programs WHERE dpp_ch_ID = @p0; DELETE FROM tblChannels WHERE CAST(ch_ID AS TEXT) = @p0", ch.chID)
        End Try
    End Sub

    <Fact>
    Public Sub A_users_requests_of_a_channel_day_are_his_alone()
        ' A day 2000 to 2999 days ahead keeps these requests apart from other data.
        Dim day = Today.AddDays(2000 + New Random().Next(1000)).Ticks
        Assert.False(forIntegration.ScheduleReplace_Update_API(ApiRoot, 1, 41, day, 1, "{""spots"":[]}", 0).hasError)
        Try
            ' The request is stored for user 41. The same channel and day asked for as user 42
            ' give no rows.
            Assert.Equal({41}, Rows(forIntegration.ScheduleRequests_GetForUser_API(ApiRoot, 0, 1, 41, day, 1)).Select(Function(r) CInt(r("schr_u_id"))).ToArray())
            Assert.Empty(Rows(forIntegration.ScheduleRequests_GetForUser_API(ApiRoot, 0, 1, 42, day, 1)))
        Finally
            ' Removes the request even when an assertion above fails.
            forIntegration.ScheduleReplace_Delete_API(ApiRoot, 1, 41, day, 1, 0)
        End Try
    End Sub
End Class
