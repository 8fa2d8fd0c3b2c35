Imports DBConnectorMsSQL
Imports MyTSp
Imports Xunit

''' <summary>
''' Media plans: a plan put in through forMediaPlan (as the Excel import does), then listed in
''' frmMediaPlans and edited in ucMediaPlan; advertisers added from the plan (frmAdvertisersAdd).
''' </summary>
Partial Public Class StartTests

    ''' <summary>An advertiser, a campaign or a channel of company 1 with a new name; returns its id.</summary>
    Private Shared Function NewListItem(ByVal table As String, ByVal prefix As String) As Integer
        ' Ticks make each name new on every call, so the SELECT by name below finds exactly the
        ' row just inserted, and its id is read back that way.
        Dim name As String = String.Format("{0}{1}", prefix, Date.Now.Ticks)
        ' Any table name other than the two checked goes to tblChannels, whose insert sets no
        ' company column.
        Select Case table
            Case "tblAdvertisers" : Exec("INSERT INTO tblAdvertisers (adv_cy_id, adv_name) VALUES (1, @p0)", name) : Return CInt(Exec("SELECT adv_id FROM tblAdvertisers WHERE adv_name = @p0", name))
            Case "tblCampaigns" : Exec("INSERT INTO tblCampaigns (cmp_cy_id, cmp_name) VALUES (1, @p0)", name) : Return CInt(Exec("SELECT cmp_id FROM tblCampaigns WHERE cmp_name = @p0", name))
            Case Else : Exec("INSERT INTO tblChannels (ch_name) VALUES (@p0)", name) : Return CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", name))
        End Select
    End Function

    ''' <summary>A plan of company 1 for one channel, one spot a day from today with the codes given, through the API calls of the import.</summary>
    Private Shared Function NewPlan(ByVal u As MyTSpLibP.CUser, ByVal adv As Integer, ByVal cmp As Integer, ByVal ch As Integer, ParamArray codes() As String) As Long()
        ' Each .Result blocks until the API call completes. The order matters: the plan id mpi is
        ' needed to add the channel entry, and both ids are needed to add items.
        Dim api As String = MainModule.MyTSpAPIroot
        Dim mpi As Long = CLng(forMediaPlan.MediaPlan_Insert_API(api, 1, cmp, adv, u.u_ID).Result)
        Dim mpc As Long = CLng(forMediaPlan.MediaPlan_Channels_Insert_API(api, mpi, ch, u.u_ID).Result)
        Dim t As New DataTable
        ' The columns are the fields an import row carries, all typed Object. Only date, times,
        ' program and the spot fields are filled below; the rest stay DBNull.
        For Each c In {"sourceid", "date", "starttime", "endtime", "program", "spotname", "spotduration", "spotcode", "broadcast_id", "notes", "buyingrtg", "buyinggrp",
                       "rtg", "trp", "positioninbreak", "tail", "tailnotes", "choosebreak", "solospot", "splitscreen", "graphicinsertion", "nonpremiumprog", "id", "status"}
            t.Columns.Add(c, GetType(Object))
        Next
        ' Spot i is dated today plus i days, so codes "A1","A1","B2" give three items on three
        ' consecutive days, all in the 20:00-20:30 slot. A repeated code still makes a separate
        ' item.
        For i As Integer = 0 To codes.Length - 1
            Dim r As DataRow = t.Rows.Add()
            r("date") = Date.Today.AddDays(i) : r("starttime") = "20:00" : r("endtime") = "20:30" : r("program") = "News"
            r("spotname") = "Spot " & codes(i) : r("spotduration") = 30 : r("spotcode") = codes(i)
            ' Every item insert must return a positive id, or the setup fails before any scenario
            ' runs.
            Assert.True(CLng(forMediaPlan.MediaPlan_Insert_item_API(api, mpi, ch, mpc, 0, r, "", u.u_ID, u.ULogginName).Result) > 0)
        Next
        ' UpdateInfo runs once, after all items are in.
        forMediaPlan.MediaPlan_UpdateInfo_API(api, mpi)
        ' The result is the plan id and then the channel entry id; the scenarios use these as
        ' plan(0) and plan(1).
        Return {mpi, mpc}
    End Function

    ''' <summary>Shows ucMediaPlan for the plan's channel entry in a form (so its Load runs), editable.</summary>
    Private Shared Function ShowPlan(ByVal plan As Long()) As ucMediaPlan
        ' The host form is not disposed here; each caller disposes it through
        ' uc.FindForm().Dispose().
        Dim host As New Form With {.Size = New Size(1200, 800)}
        Dim uc As New ucMediaPlan(plan(0), plan(1), False) With {.Dock = DockStyle.Fill}
        host.Controls.Add(uc)
        host.Show()
        Return uc
    End Function

    ''' <summary>
    ''' Each Fact only runs its public scenario method by name through RunAlone; the scenario
    ''' methods below carry no Fact attribute themselves.
    ''' </summary>
    <Fact>
    Public Sub A_plan_opened_read_only_opens_no_spot_editor_from_its_button_cells()
        RunAlone(NameOf(MediaPlanReadOnlyButtons))
    End Sub

    <Fact>
    Public Sub A_plan_put_in_through_the_api_is_in_the_filtered_list()
        RunAlone(NameOf(MediaPlansList))
    End Sub

    <Fact>
    Public Sub Marking_a_plan_broadcast_ready_saves_the_status_and_logs_it()
        RunAlone(NameOf(MediaPlansBroadcastReady))
    End Sub

    <Fact>
    Public Sub Deleting_the_only_channel_entry_deletes_the_plan()
        RunAlone(NameOf(MediaPlansDelete))
    End Sub

    <Fact>
    Public Sub The_view_grid_shows_a_row_per_slot_and_a_column_pair_per_day()
        RunAlone(NameOf(MediaPlanViewGrid))
    End Sub

    <Fact>
    Public Sub The_plan_header_saved_in_the_editor_reads_back()
        RunAlone(NameOf(MediaPlanHeaderSave))
    End Sub

    <Fact>
    Public Sub A_field_set_and_an_item_deleted_in_the_editor_are_saved()
        RunAlone(NameOf(MediaPlanItemsEdit))
    End Sub

    <Fact>
    Public Sub Deleting_between_dates_tells_how_many_records_went()
        RunAlone(NameOf(MediaPlanDeleteBetween))
    End Sub

    <Fact>
    Public Sub A_new_advertiser_is_saved_and_a_duplicate_refused()
        RunAlone(NameOf(AdvertiserAdd))
    End Sub

    Public Sub MediaPlansList()
        ' Both plans share campaign and channel but have different advertisers. Filtering on adv
        ' must leave only the first plan, so Single() fails if the second one leaks in or nothing
        ' is listed.
        Dim u = LogInNewUser()
        Dim adv As Integer = NewListItem("tblAdvertisers", "ADV"), cmp As Integer = NewListItem("tblCampaigns", "CMP"), ch As Integer = NewListItem("tblChannels", "CH")
        Dim plan = NewPlan(u, adv, cmp, ch, "A1", "A1", "B2")
        NewPlan(u, NewListItem("tblAdvertisers", "ADV"), cmp, ch, "C3")
        Using f As New frmMediaPlans()
            f.Show()
            Find(f, "UcSelectAdvertisers").EditValue = adv
            Click(f, "cmdShow")
            Dim r As DataRow = CType(Find(f, "GridControl_mediaplans").DataSource, DataTable).Rows.Cast(Of DataRow).Single()
            Assert.Equal(plan(1), CLng(r("mpc_id")))
            ' Three items are counted even though two share the code A1.
            Assert.Equal(3, CInt(r("nr_items")))
            Assert.Equal(CStr(Exec("SELECT ch_name FROM tblChannels WHERE ch_ID = @p0", ch)), CStr(r("ch_name")))
        End Using
    End Sub

    Public Sub MediaPlansBroadcastReady()
        Dim u = LogInNewUser()
        Dim adv As Integer = NewListItem("tblAdvertisers", "ADV")
        Dim plan = NewPlan(u, adv, NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1")
        Using f As New frmMediaPlans()
            f.Show()
            Find(f, "UcSelectAdvertisers").EditValue = adv
            Click(f, "cmdShow")
            Dim view = CType(Find(f, "GridControl_mediaplans"), DevExpress.XtraGrid.GridControl).MainView
            ' The button's repository item is a private field, so it is read by reflection. Its
            ' click is raised directly rather than through a grid cell, and the assertions expect
            ' grid row 0 to be the row it changes.
            Dim setReady = f.GetType().GetField("_riAsetready", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
            Drive(Function()
                      CType(setReady, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).RaiseButtonClick(Nothing)
                      Return True
                  End Function, New List(Of String))
            ' The status is checked in the grid's row here and, after the form is disposed, in the
            ' database together with the logged action.
            Assert.Equal(1, CInt(CType(view, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(0)("mpc_status")))
        End Using
        Assert.Equal(1, CInt(Exec("SELECT mpc_status FROM MediaPlans_channels WHERE mpc_id = @p0", plan(1))))
        Assert.Equal("broadcast ready", CStr(Exec("SELECT mpa_action FROM MediaPlans_actions WHERE mpa_mpc_id = @p0", plan(1))))
    End Sub

    Public Sub MediaPlansDelete()
        Dim u = LogInNewUser()
        Dim adv As Integer = NewListItem("tblAdvertisers", "ADV")
        ' The plan has a single channel entry, so deleting that entry must also remove the plan
        ' row.
        Dim plan = NewPlan(u, adv, NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1", "B2")
        ' messages is the list handed to Drive; the assertions search it for the confirmation
        ' text.
        Dim messages As New List(Of String)
        Using f As New frmMediaPlans()
            f.Show()
            Find(f, "UcSelectAdvertisers").EditValue = adv
            Click(f, "cmdShow")
            Dim barDelete = CType(f.GetType().GetField("_barDelete", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem)
            Drive(Function()
                      barDelete.PerformClick()
                      Return True
                  End Function, messages)
            Assert.Empty(CType(Find(f, "GridControl_mediaplans").DataSource, DataTable).Rows)
        End Using
        Assert.Contains(messages, Function(m) m.Contains("Media Plan has been deleted."))
        ' Items are counted by mpi_id, the plan id, so this also covers items of any channel
        ' entry.
        Assert.Equal(0, CInt(Exec("SELECT COUNT(*) FROM tbl_mediaplan_items WHERE mpi_id = @p0", plan(0))))
        Assert.Equal(0, CInt(Exec("SELECT COUNT(*) FROM MediaPlans WHERE mpi_id = @p0", plan(0))))
    End Sub

    Public Sub MediaPlanViewGrid()
        Dim u = LogInNewUser()
        ' The two spots share the 20:00-20:30 slot on consecutive days, so they fold into one grid
        ' row with one column pair per day.
        Dim plan = NewPlan(u, NewListItem("tblAdvertisers", "ADV"), NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1", "B2")
        Using f As New frmMediaPlanViewGrid(CInt(plan(1)))
            f.Show()
            Dim t As DataTable = Find(f, "GridControl_MPV").DataSource
            Dim r As DataRow = t.Rows.Cast(Of DataRow).Single()
            Assert.Equal("20:00-20:30", CStr(r("timeslot")))
            ' Day columns are named by the date as dd.MM.yyyy plus "_sp". B2 was given index 1, so
            ' it sits in tomorrow's column.
            Assert.Equal("B2", CStr(r(Date.Today.AddDays(1).ToString("dd.MM.yyyy") & "_sp")))
        End Using
    End Sub

    ''' <summary>Clicks the spot grid's button cells (spot index, broadcast id) of the plan's first spot, opened editable and read only.</summary>
    Public Sub MediaPlanReadOnlyButtons()
        Dim u = LogInNewUser()
        Dim plan = NewPlan(u, NewListItem("tblAdvertisers", "ADV"), NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1")
        ' Each call builds its own host and control, so the editable and read-only runs share no
        ' state. The editors opened during the clicks come back as the list Drive filled.
        Dim clickButtons = Function(readOnlyPlan As Boolean) As List(Of String)
                               Dim host As New Form With {.Size = New Size(1200, 800)}
                               host.Controls.Add(New ucMediaPlan(plan(0), plan(1), readOnlyPlan) With {.Dock = DockStyle.Fill})
                               host.Show()
                               Dim grid As DataGridView = Find(host, "GridControl_spots")
                               ' Button columns are found by the cell type in row 0; the plan's
                               ' first spot must show exactly two of them.
                               Dim buttons = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) TypeOf grid(c.Index, 0) Is DataGridViewButtonCell).ToList()
                               Assert.Equal(2, buttons.Count)
                               ' OnCellContentClick is protected, so it is invoked by reflection
                               ' to mimic a click on each button cell.
                               Dim onClick = GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                               Dim editors As New List(Of String)
                               Drive(Function()
                                         buttons.ForEach(Sub(c) onClick.Invoke(grid, {New DataGridViewCellEventArgs(c.Index, 0)}))
                                         Return True
                                     End Function, editors)
                               host.Dispose()
                               Return editors
                           End Function
        ' The editable run must open one editor per button (two); the read-only run must open
        ' none.
        Assert.Equal(2, clickButtons(False).Count)
        Assert.Empty(clickButtons(True))
        ' The clicks must leave the stored spot name as NewPlan wrote it.
        Assert.Equal("Spot A1", CStr(Exec("SELECT mp_spotname FROM tbl_mediaplan_items WHERE mpc_id = @p0", plan(1))))
    End Sub

    Public Sub MediaPlanHeaderSave()
        Dim u = LogInNewUser()
        ' cmp2 is created apart from the plan's own campaign, so saving it is a real header
        ' change.
        Dim cmp2 As Integer = NewListItem("tblCampaigns", "CMP")
        Dim plan = NewPlan(u, NewListItem("tblAdvertisers", "ADV"), NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1")
        Dim messages As New List(Of String)
        Dim uc = ShowPlan(plan)
        Find(uc, "UcSelectCampaign").EditValue = cmp2
        Find(uc, "txtNotes").Text = "call before airing"
        ' The save button is found by structure: the only Button in the only FlowLayoutPanel of
        ' GroupControl1. Adding another button or panel there breaks this lookup.
        Dim save = CType(Find(uc, "GroupControl1"), Control).Controls.OfType(Of FlowLayoutPanel).Single().Controls.OfType(Of Button).Single()
        Drive(Function()
                  save.PerformClick()
                  Return True
              End Function, messages)
        Assert.Contains(messages, Function(m) m.Contains("Saved"))
        ' Campaign id and notes are read in one query. For example, if cmp2 were 57, the expected
        ' text is "57 call before airing".
        Assert.Equal(cmp2 & " call before airing", CStr(Exec("SELECT mpi_cmp_id || ' ' || mpc_notes FROM MediaPlans JOIN MediaPlans_channels ON mpc_mpi_id = mpi_id WHERE mpc_id = @p0", plan(1))))
        ' The header change must also be logged, with notes that mention the campaign.
        Assert.Contains("Campaign:", CStr(Exec("SELECT mpa_notes FROM MediaPlans_actions WHERE mpa_mpc_id = @p0 AND mpa_action = 'Media Plan Header Changed'", plan(1))))
        uc.FindForm().Dispose()
    End Sub

    Public Sub MediaPlanItemsEdit()
        Dim u = LogInNewUser()
        Dim plan = NewPlan(u, NewListItem("tblAdvertisers", "ADV"), NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1", "B2", "C3")
        Dim uc = ShowPlan(plan)
        Dim view = CType(CType(Find(uc, "GridControl_mediaplan"), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Row 1 is focused first, so the notes edit below must apply to that row's item only.
        view.FocusedRowHandle = 1
        Dim id As Long = CLng(view.GetDataRow(1)("mp_id"))
        Dim barNotes = CType(uc.GetType().GetField("_bar_Notes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc), DevExpress.XtraBars.BarEditItem)
        ' No save is clicked: setting the bar item's value must write the notes at once, as the
        ' next assertion reads the database straight away.
        barNotes.EditValue = "no sport breaks"
        Assert.Equal("no sport breaks", CStr(Exec("SELECT mp_notes FROM tbl_mediaplan_items WHERE id = @p0", id)))

        ' Focus moves to row 0 so that delete-selected removes that item and not the one just
        ' edited.
        view.FocusedRowHandle = 0
        Dim first As Long = CLng(view.GetDataRow(0)("mp_id"))
        Dim barDelete = CType(uc.GetType().GetField("_barDeleteSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc), DevExpress.XtraBars.BarItem)
        Dim messages As New List(Of String)
        Drive(Function()
                  barDelete.PerformClick()
                  Return True
              End Function, messages)
        Assert.Contains(messages, Function(m) m.Contains("1 deleted;"))
        Assert.Equal(0, CInt(Exec("SELECT COUNT(*) FROM tbl_mediaplan_items WHERE id = @p0", first)))
        ' Of the three items, two must remain on the channel entry.
        Assert.Equal(2, CInt(Exec("SELECT COUNT(*) FROM tbl_mediaplan_items WHERE mpc_id = @p0", plan(1))))
        uc.FindForm().Dispose()
    End Sub

    Public Sub MediaPlanDeleteBetween()
        Dim u = LogInNewUser()
        Dim plan = NewPlan(u, NewListItem("tblAdvertisers", "ADV"), NewListItem("tblCampaigns", "CMP"), NewListItem("tblChannels", "CH"), "A1", "B2", "C3")
        Dim uc = ShowPlan(plan)
        ' Items lie on today (A1), tomorrow (B2) and the day after (C3). The range from tomorrow
        ' to the day after, both ends included, must remove B2 and C3 and keep only A1.
        Find(uc, "txtDeleteFrom").DateTime = Date.Today.AddDays(1)
        Find(uc, "txtDeleteTo").DateTime = Date.Today.AddDays(2)
        Dim messages As New List(Of String)
        Drive(Function()
                  ' The button lives in the control inside the host, so the search starts from the
                  ' host form.
                  Click(uc.FindForm(), "cmdDeleteBetween")
                  Return True
              End Function, messages)
        Assert.Contains(messages, Function(m) m.Contains("2 records has been deleted!"))
        Assert.Equal("A1", CStr(Exec("SELECT group_concat(mp_spotcode) FROM tbl_mediaplan_items WHERE mpc_id = @p0", plan(1))))
        uc.FindForm().Dispose()
    End Sub

    Public Sub AdvertiserAdd()
        LogInNewUser()
        Dim name As String = String.Format("Advertiser {0}", Date.Now.Ticks)
        Dim messages As New List(Of String)
        ' Each call opens a fresh form with the same name. NewID is read after Drive returns and
        ' before the form is disposed.
        Dim add = Function() As Integer
                      ' The company argument 1 matches the adv_cy_id = 1 check below.
                      Using f As New frmAdvertisersAdd(1)
                          Drive(Function()
                                    f.Show()
                                    SetText(f, "txt_adv_name", name)
                                    Click(f, "cmdSave")
                                    Return True
                                End Function, messages)
                          Return f.NewID
                      End Using
                  End Function
        Dim id As Integer = add()
        Assert.Equal(name, CStr(Exec("SELECT adv_name FROM tblAdvertisers WHERE adv_id = @p0 AND adv_cy_id = 1", id)))
        ' The first save must pass without any message.
        Assert.Empty(messages)
        ' The second save of the same name must return 0, report the duplicate, and leave a single
        ' row in the table.
        Assert.Equal(0, add())
        Assert.Contains(messages, Function(m) m.Contains("Allready in Database!"))
        Assert.Equal(1, CInt(Exec("SELECT COUNT(*) FROM tblAdvertisers WHERE adv_name = @p0", name)))
    End Sub
End Class
