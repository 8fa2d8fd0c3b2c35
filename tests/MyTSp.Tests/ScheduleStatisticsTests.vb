Imports DBConnectorMsSQL
Imports MyTSp
Imports Xunit

''' <summary>
''' Schedule media plans and schedule statistics: spots posted through 003's schedule call (as the
''' schedule push sends them), then read back by the screens as a user opens and drives them.
''' </summary>
Partial Public Class StartTests

    ''' <summary>
    ''' Each name becomes a String column of the table PostSpots builds; a spot's field/value pair
    ''' may only name a column from these two lists or from PostSpots' date and boolean lists,
    ''' otherwise assigning the row throws.
    ''' </summary>
    Private Shared ReadOnly SpotText As String() = ("ClientAlias cm_ID ag_name cl_name pr_name MPspname DPtimeslot DPprogramul DPbreak DPbrhour cmasrunhe cmasrunh " &
        "MPtimeslot MPprogramul MPbreak cm_notes1 cm_notes2 typ_name typ_short ch_name cm_tape InOut Timeband Currency Timeslot mpMonthYear tg_name " &
        "cm_ext_ID as_code as_TVDID broadcast_id cm_ch_ID cm_ct_ID cm_dp_ID cm_dp_pID cm_dp_IDa cm_dp_pIDa ct_cl_ID ct_ag_ID ct_pr_ID ct_de_ID " &
        "ar_advertiser ar_brand ar_broadcast ar_campaign ar_model cm_tandem_ID dpb_cod").Split(" "c)
    ''' <summary>
    ''' These columns are typed Decimal, so integer values such as "MPsplg", 20 or "cm_asrunh", 1000
    ''' are converted when the row is assigned, and cm_date carries the day's ticks as a number.
    ''' </summary>
    Private Shared ReadOnly SpotNumbers As String() = ("webTSstatus dpi_webTSstatus cm_ct_nr MPsplg cm_date cm_asrunhe cm_asrunh cm_rtg cm_grp cm_rtgest cm_grpest " &
        "ch_ptstart ch_ptend Price PriceEstimat PriceActEst ct_grpbuget1 cy_MyTSp_link_id ch_MyTSp_link_id ar_length ar_pib ar_spib DealCPPCor30 " &
        "PriceCor30 DealCPPCor30woPremium dpb_ispremiumvalue as_special_type cm_istail cm_tdord cm_ignlg cm_tcl").Split(" "c)

    ''' <summary>
    ''' Posts the spots through Schedule_InsetUpdateTable_API, each given as field/value pairs over a
    ''' row of empty texts, zeros and the spot's day (cm_date, MPdate, DPdate).
    ''' </summary>
    Private Shared Sub PostSpots(ByVal ParamArray spots As Object()())
        ' A new table is built on each call, so a call posts only its own spots.
        Dim dt As New DataTable
        For Each c In SpotText : dt.Columns.Add(c, GetType(String)) : Next
        For Each c In SpotNumbers : dt.Columns.Add(c, GetType(Decimal)) : Next
        For Each c In {"MPdate", "DPdate", "cm_md_date"} : dt.Columns.Add(c, GetType(Date)) : Next
        For Each c In {"dpb_offair", "dpb_ispremium"} : dt.Columns.Add(c, GetType(Boolean)) : Next
        For Each s In spots
            Dim r = dt.NewRow()
            For Each c As DataColumn In dt.Columns
                ' Every cell gets a default first: an empty text, False, today, or 0, tested in
                ' that order. This leaves no DBNull in the row before the spot's pairs overwrite
                ' what they name.
                r(c) = If(c.DataType Is GetType(String), "", If(c.DataType Is GetType(Boolean), CObj(False), If(c.DataType Is GetType(Date), CObj(Date.Today), 0D)))
            Next
            ' Even positions are column names and odd positions are values; an array of odd length
            ' throws on s(i + 1).
            For i As Integer = 0 To s.Length - 1 Step 2
                r(CStr(s(i))) = s(i + 1)
            Next
            ' MPdate alone fixes the spot's day. It is copied to DPdate and, as ticks, to cm_date,
            ' so a spot that names no MPdate lands on today.
            Dim day As Date = CDate(r("MPdate"))
            r("cm_date") = day.Ticks : r("DPdate") = day
            ' cm_ID is always replaced by a fresh "S" plus GUID id, so each posted spot is new and
            ' any cm_ID pair is discarded.
            r("cm_ID") = "S" & Guid.NewGuid().ToString("N")
            dt.Rows.Add(r)
        Next
        ' All spots go in one call; a failed post fails the test with the call's own error text.
        Dim res = forIntegration.Schedule_InsetUpdateTable_API("http://127.0.0.1:18080", 1, dt, Date.Now, False)
        Assert.False(res.hasError, res.ErrorMessage)
    End Sub

    ''' <summary>
    ''' Reads a property by name whether it is public or not, so designer controls declared
    ''' WithEvents (which VB exposes as properties) can be reached. The result is Object and callers
    ''' use it late-bound (.EditValue, .Checked, .PerformClick); a wrong name throws.
    ''' </summary>
    Private Shared Function Member(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    <Fact>
    Public Sub Media_plan_spots_posted_for_an_agency_show_in_the_month_with_their_days_and_spots()
        RunAlone(NameOf(MediaPlansOfMonth))
    End Sub

    <Fact>
    Public Sub Statistics_over_two_channel_days_total_the_spots_per_channel_drill_down_and_keep_the_layout()
        RunAlone(NameOf(StatisticsPerChannel))
    End Sub

    Public Sub MediaPlansOfMonth()
        LogInNewUser()
        ' Ticks make the contract id unique, so rows left by earlier runs never match the LIKE
        ' filters below.
        Dim ct As String = "CT" & Date.Now.Ticks
        Dim day As New Date(2030, 7, 1)
        Dim adv As String = "Adv" & ct
        ' Three spots share plan ct: two IN and one OUT, on two days, with GRP 1.5 + 2 + 1 = 4.5
        ' and only the first one aired. A fourth spot is under ct & "b" with its own advertiser,
        ' and a fifth is under link id 2, which the screen must not show.
        PostSpots({"cy_MyTSp_link_id", 1, "cm_ct_ID", ct, "cl_name", adv, "mpMonthYear", "2030-07", "MPdate", day, "InOut", "IN", "cm_grp", 1.5D, "cm_asrunh", 1000},
                  {"cy_MyTSp_link_id", 1, "cm_ct_ID", ct, "cl_name", adv, "mpMonthYear", "2030-07", "MPdate", day, "InOut", "OUT", "cm_grp", 2D},
                  {"cy_MyTSp_link_id", 1, "cm_ct_ID", ct, "cl_name", adv, "mpMonthYear", "2030-07", "MPdate", day.AddDays(1), "InOut", "IN", "cm_grp", 1D},
                  {"cy_MyTSp_link_id", 1, "cm_ct_ID", ct & "b", "cl_name", adv & "b", "mpMonthYear", "2030-07", "MPdate", day, "InOut", "IN"},
                  {"cy_MyTSp_link_id", 2, "cm_ct_ID", ct & "other", "mpMonthYear", "2030-07", "MPdate", day, "InOut", "IN"})
        Using f As New frmScheduleMediaPlans()
            f.Show()
            Member(f, "barcmbMonth").EditValue = "2030-07"
            Dim plans As DataTable = Find(f, "GridControl_mediaplans").DataSource
            ' '%' & ct & "other" matches only the link-2 spot. The pattern at the next line
            ' matches ct but not ct & "b" or ct & "other", because the row must end in ct.
            Assert.Empty(plans.Select(String.Format("cm_ct_ID LIKE '%{0}other'", ct)))
            Dim plan As DataRow = plans.Select(String.Format("cm_ct_ID LIKE '%{0}'", ct)).Single()
            ' Cnt 3, In 2, Out 1, Aired 1 and GRP 4.5, from the three spots of plan ct.
            Assert.Equal("3 2 1 1 4.5", String.Join(" ", plan("Cnt"), plan("In"), plan("Out"), plan("Aired"), CDec(plan("GRP"))))
            ' The plan's spots fall on two days, giving two byDay rows, and three Spots rows.
            Assert.Equal(2, plan.GetChildRows("byDay").Length)
            Assert.Equal(3, plan.GetChildRows("Spots").Length)

            ' Checking the plan's advertiser in the filter list leaves its plan and spots only.
            Dim advertisers = Find(f, "lst_Advertisers")
            ' Only plan ct belongs to adv; plan ct & "b" has advertiser adv & "b", so one plan is
            ' left.
            advertisers.SetItemChecked(advertisers.Items.IndexOf(adv), True)
            Assert.Equal(1, plans.DefaultView.Count)
            Assert.Equal(3, Member(f, "DsScheduleSpots").prcSchedule_View_MediaPlans_Spots.DefaultView.Count)
        End Using
    End Sub

    Public Sub StatisticsPerChannel()
        LogInNewUser()
        Dim day As Date = Date.Today
        Dim ids As New List(Of Integer), names As New List(Of String)
        For Each ch In {"STA", "STB"}
            ' Ticks make both channel names unique to this run; ids are read back by name.
            names.Add(ch & Date.Now.Ticks)
            Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0)", names.Last())
            ids.Add(CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", names.Last())))
        Next
        Dim a As Integer = ids(0), b As Integer = ids(1)
        ' Channel A gets three spots (two on the first day, one on the second) and channel B gets
        ' two (one per day).
        PostSpots({"cy_MyTSp_link_id", 1, "ch_MyTSp_link_id", a, "MPdate", day, "cl_name", "Adv1", "InOut", "IN", "MPsplg", 20},
                  {"cy_MyTSp_link_id", 1, "ch_MyTSp_link_id", a, "MPdate", day, "cl_name", "Adv2", "InOut", "IN", "MPsplg", 30},
                  {"cy_MyTSp_link_id", 1, "ch_MyTSp_link_id", a, "MPdate", day.AddDays(1), "cl_name", "Adv1", "InOut", "IN", "MPsplg", 15},
                  {"cy_MyTSp_link_id", 1, "ch_MyTSp_link_id", b, "MPdate", day, "cl_name", "Adv1", "InOut", "IN", "MPsplg", 10},
                  {"cy_MyTSp_link_id", 1, "ch_MyTSp_link_id", b, "MPdate", day.AddDays(1), "cl_name", "Adv1", "InOut", "IN", "MPsplg", 10})
        ' Channel B's second day is closed (status 0): its spot is left out.
        Exec("INSERT INTO tblDaysStatus (di_ch_id, di_dateticks, di_status) VALUES (@p0, @p1, 0)", b, day.AddDays(1).Ticks)
        Using f As New frmScheduleStatistics()
            f.Show()
            Dim period = Find(f, "UcPeriodEx1")
            period.DateStart = day
            period.DateEnd = day.AddDays(1)
            Dim channels = Find(f, "UcDropDownSelect1")
            ' AndAlso means B is only tried once A was selected; both must succeed.
            Assert.True(channels.SelectItemByID(CStr(a)) AndAlso channels.SelectItemByID(CStr(b)))
            Member(f, "barShowRowTotals").Checked = True
            ' The closed day is named in a box.
            Dim messages As New List(Of String)
            ' Modal boxes opened while cmdShow runs would block Click. The timer's Tick still
            ' fires inside their message loop, records the text of every visible modal form and
            ' closes it, so Click returns.
            Using t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                           messages.Add(String.Join(" ", AllTexts(m)))
                                           m.Close()
                                       Next
                                   End Sub
                t.Start()
                Click(f, "cmdShow")
            End Using
            ' The expected text is channel B's name, " - ", then the closed day as dd.MM.yyyy.
            Assert.Contains(messages, Function(m) m.Contains(String.Format("{0} - {1:dd.MM.yyyy}", names(1), day.AddDays(1))))
            Dim pivot As DataGridView = Find(f, "PivotGridControl_summary")
            ' The channel rows' totals of the "Nr" (spot count) column.
            Dim nr As Integer = pivot.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText.EndsWith("Nr")).Index
            Dim total = Function(ch As String) pivot.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = ch & " Total")
            ' A keeps all three spots; B keeps only its open day's spot, so its total is 1.
            Assert.Equal("3", CStr(total(names(0)).Cells(nr).Value))
            Assert.Equal("1", CStr(total(names(1)).Cells(nr).Value))

            ' Double-clicking channel A's total opens the drill-down with its three spots.
            Dim rows As Integer = -1
            ' The drill-down form is read and closed from the timer. rows starts at -1, so a
            ' drill-down that never opens fails the check after the Using.
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       Dim d = Application.OpenForms.OfType(Of frmDrillDown).FirstOrDefault()
                                       If d Is Nothing Then Return
                                       rows = CType(d.Controls.Find("GridControl1", True).Single(), Object).DataSource.Rows.Count
                                       d.Close()
                                   End Sub
                t.Start()
                Dim cell = total(names(0)).Cells(nr)
                ' OnCellDoubleClick is protected; invoking it raises CellDoubleClick on A's total
                ' cell as a user's double-click would.
                GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(pivot, {New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex)})
            End Using
            Assert.Equal(3, rows)
            ' The layout (row totals shown) saved by this user comes back in the next screen.
            Member(f, "barLayoutSave").PerformClick()
        End Using
        ' A new screen for the same user must read back the saved layout, with row totals checked.
        Using g As New frmScheduleStatistics()
            g.Show()
            Assert.True(Member(g, "barShowRowTotals").Checked)
            ' Show disabled lists channel B once it is disabled.
            Exec("UPDATE tblChannels SET ch_status = 1 WHERE ch_ID = @p0", b)
            Find(g, "chkStatus").Checked = True
            Assert.True(Find(g, "UcDropDownSelect1").SelectItemByID(CStr(b)))
        End Using
    End Sub
End Class
