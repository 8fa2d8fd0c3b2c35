Imports DBConnectorMsSQL
Imports DevExpress.XtraBars
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Data.PivotGrid
Imports DevExpress.XtraTreeList.Nodes
Imports MyLibUtils.MyMsgBox
Imports MyTSpLibObj.Utils

''' <summary>
''' The schedule screen's reads, filters, statistics, replacement requests, e-mail and event
''' handlers.
''' </summary>
Partial Public Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The stored replacement requests of the open channel-day (what 0).</summary>
    Private mReplace As New clsScheduleReplace

#Region "reads"
    ''' <summary>
    ''' The open channel-day's schedule for the chosen company, advertiser group, advertiser and
    ''' campaign (Schedule/View), with a replaced column (0) the replacement requests fill in.
    ''' </summary>
    Private Function ReadData() As DataSet
        ' An empty filter combo is passed as an empty string and an unset company as 0;
        ' mSelDateTicks holds the open day as Date ticks, the same value that New
        ' Date(mSelDateTicks) turns back into a date elsewhere.
        Dim ar = forIntegration.Schedule_View_API(oUser.mAPIroot, CInt(isNull(UcSelectCompany.EditValue, 0)), CInt(mSelChannelID), mSelDateTicks,
                                                  CStr(isNull(cmbAdvertiserGroup.EditValue, "")), CStr(isNull(cmbAdvertiser.EditValue, "")), CStr(isNull(cmbCampaigns.EditValue, "")))
        ' A failed read throws with the API's own message, so callers get an exception rather than
        ' an empty DataSet.
        If ar.hasError Then Throw New ApplicationException(ar.ErrorMessage)
        Dim ds As DataSet = TryCast(ar.Result, DataSet)
        ' The replaced column is added only when the read lacks it, and every row starts at 0;
        ' PopulateScheduleReplaceTree later sets it to 1 for spots already in a request, and
        ' GridView_schedule_FocusedRowChanged and barReplace_ItemClick read it to leave those
        ' spots out.
        If IsDatasetUsableAndTableIndex(ds, 0) AndAlso Not ds.Tables(0).Columns.Contains("replaced") Then
            ds.Tables(0).Columns.Add("replaced", GetType(Integer))
            For Each dr As DataRow In ds.Tables(0).Rows
                dr("replaced") = 0
            Next
        End If
        ' Nothing when the API result is not a DataSet; the column step is then skipped.
        Return ds
    End Function

    Private Function ReadDataPriceIndex() As DataSet
        ' TryCast means any result that is not a DataSet comes back as Nothing.
        Return TryCast(forIntegration.Schedule_ReadDataPriceIndex_API(oUser.mAPIroot, CInt(isNull(UcSelectCompany.EditValue, 0)), CInt(mSelChannelID), mSelDateTicks).Result, DataSet)
    End Function

    ''' <summary>The sold-out programmes of the day and the spots put in them (ScheduleInventory).</summary>
    Private Function ReadDataInventory() As DataSet
        ' The same day ticks are passed as start and end, so the inventory covers only the open
        ' day.
        Return TryCast(forIntegration.Schedule_GetInventory_API(oUser.mAPIroot, mSelDateTicks, mSelDateTicks, mSelChannelID).Result, DataSet)
    End Function
#End Region

#Region "filters"
    ''' <summary>Fills a filter combo from an ID/title table, keeping its value when it is still there.</summary>
    Private Sub FillCombo(ByVal cmb As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal ar As forIntegration.clsActionResult)
        ' The current value is kept and set back after the refill, so a choice survives a reload
        ' of the list.
        Dim keep = cmb.EditValue
        Dim wasLoading = isLoading
        ' isLoading is raised during the refill so the EditValueChanged handlers, which exit while
        ' it is set, do not chain into further reads; the previous value is restored instead of
        ' False so a fill inside an outer load leaves that load's flag as it was.
        isLoading = True
        cmb.Properties.Items.Clear()
        Dim ds = TryCast(ar.Result, DataSet)
        If IsDatasetUsableAndTableIndex(ds, 0) Then
            For Each dr As DataRow In ds.Tables(0).Rows
                ' The title is what shows and the ID, as a string, is the value; EditValue
                ' therefore carries the ID that the reads pass on.
                cmb.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(CStr(dr("title")), CStr(dr("ID")), -1))
            Next
        End If
        cmb.EditValue = keep
        isLoading = wasLoading
    End Sub

    Private Sub PopulateAdvertisersGroups()
        ' The group list depends only on company, channel and day.
        FillCombo(cmbAdvertiserGroup, forIntegration.Advertisers_Get_AdvertisersGroups_API(oUser.mAPIroot, CInt(isNull(UcSelectCompany.EditValue, 0)), CInt(mSelChannelID), mSelDateTicks))
    End Sub

    Private Sub PopulateAdvertisers()
        ' Advertisers are narrowed by the chosen group, if any.
        FillCombo(cmbAdvertiser, forIntegration.Advertisers_Get_Advertisers_API(oUser.mAPIroot, CInt(isNull(UcSelectCompany.EditValue, 0)), CInt(mSelChannelID), mSelDateTicks, CStr(isNull(cmbAdvertiserGroup.EditValue, ""))))
    End Sub

    Private Sub PopulateCampaigns()
        ' Campaigns are narrowed by both group and advertiser, which closes the chain group,
        ' advertiser, campaign.
        FillCombo(cmbCampaigns, forIntegration.Campaigns_Get_API(oUser.mAPIroot, CInt(isNull(UcSelectCompany.EditValue, 0)), CInt(mSelChannelID), mSelDateTicks, CStr(isNull(cmbAdvertiserGroup.EditValue, "")), CStr(isNull(cmbAdvertiser.EditValue, ""))))
    End Sub

    Private Sub cmbAdvertiserGroup_EditValueChanged(sender As Object, e As EventArgs) Handles cmbAdvertiserGroup.EditValueChanged
        ' Changes made by code during a load, a populate or an emptying, including FillCombo's own
        ' restore, are ignored here.
        If isLoading Or isPopulating Or isSetToEmpty Then Exit Sub
        ' Advertisers are refilled first so the campaign read then uses the advertiser value as it
        ' stands after that refill.
        PopulateAdvertisers()
        PopulateCampaigns()
    End Sub

    Private Sub cmbAdvertiser_EditValueChanged(sender As Object, e As EventArgs) Handles cmbAdvertiser.EditValueChanged
        If isLoading Or isPopulating Or isSetToEmpty Then Exit Sub
        PopulateCampaigns()
    End Sub

    Private Sub cmbCampaigns_EditValueChanged(sender As Object, e As EventArgs) Handles cmbCampaigns.EditValueChanged
        ' The campaign narrows the schedule when Show is pressed.
    End Sub

    ''' <summary>The Delete button of a filter clears it.</summary>
    Private Sub cmbFilter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cmbAdvertiserGroup.ButtonClick, cmbAdvertiser.ButtonClick, cmbCampaigns.ButtonClick
        ' Setting EditValue to Nothing raises EditValueChanged, so clearing a group or an
        ' advertiser also refills the lists below it unless a loading flag is up.
        If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then CType(sender, DevExpress.XtraEditors.ImageComboBoxEdit).EditValue = Nothing
    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        ' Filters take effect only here: changing a combo refills the other combos but does not
        ' read the schedule again.
        Populate(0)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Refresh: the same channel-day read again with the filters as they are.
        If Not IsDBNullOrNothingOrEmpty(mSelChannelID) Then Populate(0)
    End Sub
#End Region

#Region "statistics"
    ''' <summary>Totals of the day's spots in (In) and out of (Out) the media plans: number, seconds, shares, GRP and price.</summary>
    Private Sub ComputeStatistics()
        ' A new table is built on each call and replaces the previous one as the grid's source.
        mDTstatistics = New DataTable("statistics")
        With mDTstatistics.Columns
            .Add("What", GetType(String)) : .Add("Nr", GetType(Integer)) : .Add("Sec", GetType(Integer))
            .Add("Nr_percent", GetType(Decimal)) : .Add("Sec_percent", GetType(Decimal)) : .Add("GRP", GetType(Decimal)) : .Add("Price", GetType(Decimal))
        End With
        Dim t = mDS.Tables(0)
        ' nAll and sAll are the day's total spot count and total MPsplg seconds, the bases of the
        ' two shares.
        Dim nAll = t.Rows.Count, sAll = t.Rows.Cast(Of DataRow).Sum(Function(r) CInt(isNull(r("MPsplg"), 0)))
        ' Three passes: "IN", "OUT", and the empty string, which matches every row and gives the
        ' Total row; for example 10 spots of which 4 are IN with 120 of 300 seconds give an In row
        ' of 40.00 and 40.00 percent.
        For Each w In {"IN", "OUT", ""}
            ' OrElse keeps InOut unread on the Total pass; a row whose InOut is neither "IN" nor
            ' "OUT" counts only in Total.
            Dim rows = t.Rows.Cast(Of DataRow).Where(Function(r) w = "" OrElse CStr(isNull(r("InOut"), "")) = w).ToList()
            Dim n = rows.Count, s = rows.Sum(Function(r) CInt(isNull(r("MPsplg"), 0)))
            ' An empty day would divide by zero, so both shares fall back to 0 there; otherwise
            ' they are rounded to two decimals.
            mDTstatistics.Rows.Add(If(w = "", "Total", If(w = "IN", "In", "Out")), n, s,
                                   If(nAll = 0, 0D, Math.Round(100D * n / nAll, 2)), If(sAll = 0, 0D, Math.Round(100D * s / sAll, 2)),
                                   rows.Sum(Function(r) CDec(isNull(r("cm_grp"), 0))), rows.Sum(Function(r) CDec(isNull(r("Price"), 0))))
        Next
        GridControl_Statistics.DataSource = mDTstatistics
    End Sub

    ''' <summary>In/Out numbers and seconds per name (nameField) and timeband, with an "All" timeband.</summary>
    Private Function StatisticsBy(ByVal nameField As String, ByVal arTimebands As ArrayList) As dsStatAdvertiser
        Dim ds As New dsStatAdvertiser
        Dim rows = mDS.Tables(0).Rows.Cast(Of DataRow).ToList()
        ' arTimebands is the caller's list, emptied and refilled here: "All" first, then each
        ' distinct timeband in sorted order, with a missing timeband as an empty string.
        arTimebands.Clear()
        arTimebands.Add("All")
        For Each tb In rows.Select(Function(r) CStr(isNull(r("Timeband"), ""))).Distinct().OrderBy(Function(x) x)
            arTimebands.Add(tb)
        Next
        For Each tb As String In arTimebands
            Dim tbName = tb
            ' On the "All" pass every row is taken; rows are grouped by the value of nameField,
            ' with a missing name grouped under an empty string.
            For Each g In rows.Where(Function(r) tbName = "All" OrElse CStr(isNull(r("Timeband"), "")) = tbName).GroupBy(Function(r) CStr(isNull(r(nameField), "")))
                ' Here a spot counts as out whenever its InOut is not exactly "IN".
                Dim ins = g.Where(Function(r) CStr(r("InOut")) = "IN").ToList(), outs = g.Where(Function(r) CStr(r("InOut")) <> "IN").ToList()
                Dim secIn = ins.Sum(Function(r) CInt(r("MPsplg"))), secOut = outs.Sum(Function(r) CInt(r("MPsplg")))
                ' One row per name and timeband; the count share needs no guard because a group
                ' has at least one row, while the seconds share falls back to 0 when both sums are
                ' 0. For example 3 IN of 4 spots with 90 and 30 seconds give 75.00 and 75.00.
                ds.Statistics.Rows.Add(g.Key, tbName, ins.Count, outs.Count, secIn, secOut,
                                       Math.Round(100D * ins.Count / g.Count(), 2), If(secIn + secOut = 0, 0D, Math.Round(100D * secIn / (secIn + secOut), 2)))
            Next
        Next
        Return ds
    End Function

    Private Sub ShowStatisticsBy(ByVal ds As dsStatAdvertiser, ByVal arTimebands As ArrayList, ByVal cmb As DevExpress.XtraEditors.ComboBoxEdit,
                                 ByVal grid As DevExpress.XtraGrid.GridControl, ByVal chart As DevExpress.XtraCharts.ChartControl)
        ' The combo's items become the timebands, with "All" at index 0.
        cmb.Properties.Items.Clear()
        cmb.Properties.Items.AddRange(arTimebands.ToArray())
        ' The view starts on the "All" rows; setting SelectedIndex to 0 afterwards raises
        ' SelectedIndexChanged, which sets the same filter again.
        ds.Statistics.DefaultView.RowFilter = "Timeband = 'All'"
        grid.DataSource = ds.Statistics.DefaultView
        chart.DataSource = ds.Statistics.DefaultView
        cmb.SelectedIndex = 0
    End Sub

    Private Sub ForChartByAdvertiser()
        ' The field is assigned before ShowStatisticsBy so the SelectedIndexChanged raised there
        ' finds the dataset; both calls share arTimebands_Advertiser.
        mDSchart_Advertiser = StatisticsBy("cl_name", arTimebands_Advertiser)
        ShowStatisticsBy(mDSchart_Advertiser, arTimebands_Advertiser, cmbTimebands_Advertiser, GridControl_StatisticsByAdvertiser, ChartControl_StatisticsByAdvertiser)
    End Sub

    Private Sub ForChartByCampaign()
        ' As for advertisers, but grouped by pr_name and kept in its own fields and controls.
        mDSchart_Campaigns = StatisticsBy("pr_name", arTimebands_Campaigns)
        ShowStatisticsBy(mDSchart_Campaigns, arTimebands_Campaigns, cmbTimebands_Campaign, GridControl_StatisticsByCampaign, ChartControl_StatisticsByCampaign)
    End Sub

    Private Sub cmbTimebands_Advertiser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTimebands_Advertiser.SelectedIndexChanged
        If mDSchart_Advertiser Is Nothing OrElse cmbTimebands_Advertiser.SelectedItem Is Nothing Then Exit Sub
        ' Single quotes are doubled so a timeband with an apostrophe still gives a valid RowFilter
        ' expression; the chart is then refreshed to redraw with the new rows.
        mDSchart_Advertiser.Statistics.DefaultView.RowFilter = String.Format("Timeband = '{0}'", CStr(cmbTimebands_Advertiser.SelectedItem).Replace("'", "''"))
        ChartControl_StatisticsByAdvertiser.RefreshData()
    End Sub

    Private Sub cmbTimebands_Campaign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTimebands_Campaign.SelectedIndexChanged
        If mDSchart_Campaigns Is Nothing OrElse cmbTimebands_Campaign.SelectedItem Is Nothing Then Exit Sub
        mDSchart_Campaigns.Statistics.DefaultView.RowFilter = String.Format("Timeband = '{0}'", CStr(cmbTimebands_Campaign.SelectedItem).Replace("'", "''"))
        ChartControl_StatisticsByCampaign.RefreshData()
    End Sub

    Private Sub ShowTotals_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles barShowColumTotals.CheckedChanged, barShowColumGrandTotals.CheckedChanged, barShowRowTotals.CheckedChanged, barShowRowGrandTotals.CheckedChanged
        ' All four check items share this handler, and each change copies all four states to the
        ' pivot, not only the one that changed.
        PivotGridControl_summary.OptionsView.ShowColumnGrandTotals = barShowColumGrandTotals.Checked
        PivotGridControl_summary.OptionsView.ShowColumnTotals = barShowColumTotals.Checked
        PivotGridControl_summary.OptionsView.ShowRowGrandTotals = barShowRowGrandTotals.Checked
        PivotGridControl_summary.OptionsView.ShowRowTotals = barShowRowTotals.Checked
    End Sub

    Private Sub barPercentView_PercentOfRowGrandTotal_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barPercentView_PercentOfRowGrandTotal.ItemClick
        ' The seconds and count percent fields always switch together, so both show the same kind
        ' of percentage.
        field_MPsplg_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfRowGrandTotal
        field_sch_ID_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfRowGrandTotal
    End Sub

    Private Sub barPercentView_PercentOfColumnGrandTotal_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barPercentView_PercentOfColumnGrandTotal.ItemClick
        field_MPsplg_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfColumnGrandTotal
        field_sch_ID_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfColumnGrandTotal
    End Sub

    Private Sub barExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barExport.ItemClick
        Try
            ' The pivot is previewed only while the Statistics tab is showing; any other tab
            ' previews the schedule grid.
            If XtraTabControl1.SelectedTabPage Is XtraTabPage_Statistics Then
                PivotGridControl_summary.ShowPrintPreview()
            Else
                GridView_schedule.ShowPrintPreview()
            End If
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub
#End Region

#Region "layout, menu, labels"
    ''' <summary>The bar items' starting state: the totals items follow the pivot's options.</summary>
    Private Sub SetMenuItems()
        ' The check items start from the pivot's own options so menu and pivot agree before any
        ' layout is loaded.
        barShowColumGrandTotals.Checked = PivotGridControl_summary.OptionsView.ShowColumnGrandTotals
        barShowColumTotals.Checked = PivotGridControl_summary.OptionsView.ShowColumnTotals
        barShowRowGrandTotals.Checked = PivotGridControl_summary.OptionsView.ShowRowGrandTotals
        barShowRowTotals.Checked = PivotGridControl_summary.OptionsView.ShowRowTotals
        ' Inventory and TV notification items start hidden.
        barShowInventory.Visibility = BarItemVisibility.Never
        barNotifyTV.Visibility = BarItemVisibility.Never
    End Sub

    ''' <summary>"grid": the totals check items; "pivot": the pivot layout (both per user).</summary>
    Private Sub Settings_Load(ByVal what As String)
        Try
            If what = "pivot" Then
                ' The pivot layout is read per form name, control name and user; the early exit
                ' keeps the grid path from running for "pivot".
                PivotGridControl_ReadLayout(oUser, PivotGridControl_summary, Me.Name, NameOf(PivotGridControl_summary), oUser.u_ID)
                Exit Sub
            End If
            Dim myDs As DataSet = LayoutRead(oUser, Me.Name, oUser.u_ID)
            ' With no saved settings the check items keep their current state.
            If Not IsDatasetUsableAndTableIndexWithRecords(myDs, 0) Then Exit Sub
            For Each item In {barShowColumGrandTotals, barShowColumTotals, barShowRowGrandTotals, barShowRowTotals}
                ' Each item's saved row is found by the item's Name in the setare column; an item
                ' with no row keeps its state.
                myDs.Tables(0).DefaultView.RowFilter = String.Format("setare = '{0}'", item.Name)
                ' The stored value is compared with lower-case "true", the form Settings_Save
                ' writes.
                If myDs.Tables(0).DefaultView.Count > 0 Then item.Checked = CStr(myDs.Tables(0).DefaultView(0).Item("valoare")) = "true"
            Next
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    Private Sub Settings_Save(ByVal what As String)
        If what = "pivot" Then
            PivotGridControl_SaveLayout(oUser, PivotGridControl_summary, Me.Name, NameOf(PivotGridControl_summary), oUser.u_ID)
            Exit Sub
        End If
        For Each item In {barShowColumGrandTotals, barShowColumTotals, barShowRowGrandTotals, barShowRowTotals}
            ' Each state is stored under the item's Name as "true" or "false", lower-cased by
            ' ToLower, which is what Settings_Load compares against.
            LayoutWrite(oUser, Me.Name, item.Name, oUser.u_ID, item.Checked.ToString.ToLower)
        Next
    End Sub

    Private Sub barLayoutSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLayoutSave.ItemClick
        Settings_Save("grid")
        Settings_Save("pivot")
    End Sub

    Private Sub barLayoutLoad_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLayoutLoad.ItemClick
        Settings_Load("grid")
        Settings_Load("pivot")
    End Sub

    ''' <summary>The open channel-day and its status: closed, view only, or open (till the freeze time, counting down).</summary>
    Private Sub Set__lblChDate()
        ' The day is shown as day.month.year followed by the weekday name in the current culture.
        lblChDate.Text = String.Format("{0} - {1}", mSelChannelName, New Date(mSelDateTicks).ToString("dd.MM.yyyy, dddd"))
        ' Status 1 shows view only and 2 open, with or without a freeze time; any other status
        ' shows Closed, or nothing when isOK is set.
        Select Case mDayStatus.Status
            Case 1
                lblOpenTill.Text = "View only"
            Case 2
                If mDayStatus.isFreeze Then
                    lblOpenTill.Text = "Open till " & New Date(mDayStatus.FreezeTill).ToString("dd.MM.yyyy HH:mm")
                    ' The countdown starts only while the freeze time is still ahead; a past
                    ' freeze time leaves the label with no running bar.
                    If New Date(mDayStatus.FreezeTill) > Now Then UcTimerProgressBar1.Start(New Date(mDayStatus.FreezeTill))
                Else
                    lblOpenTill.Text = "Open"
                End If
            Case Else
                lblOpenTill.Text = If(mDayStatus.isOK, "", "Closed")
        End Select
        ' The timer panel uses the same test as the start of the countdown, so it hides once the
        ' freeze time has passed whenever this runs again.
        PanelControlTimerBar.Visible = mDayStatus.isFreeze AndAlso New Date(mDayStatus.FreezeTill) > Now
    End Sub

    Private Sub barSHfilter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barSHfilter.ItemClick
        SplitContainerControlMain.Collapsed = Not SplitContainerControlMain.Collapsed
    End Sub

    Private Sub barShowHideCommercials_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barShowHideCommercials.ItemClick
        SplitContainerControlSchedule.Collapsed = Not SplitContainerControlSchedule.Collapsed
    End Sub

    Private Sub barShowInventory_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barShowInventory.ItemClick
        SplitContainerControlSchedule.Collapsed = False
        XtraTabControl_ReplacementsSoldOut.SelectedTabPage = XtraTabPage_inventory
    End Sub

    ''' <summary>Shows or hides the commercials of the shown schedule (what a replacement can take).</summary>
    Private Sub cmdCommercialsList_Click(sender As Object, e As EventArgs) Handles cmdCommercialsList.Click
        ' The list is rebuilt only when the panel is about to open and a schedule is loaded, so
        ' each opening shows the commercials of the current schedule; closing reads nothing.
        If SplitContainerControlCommercials.Collapsed AndAlso IsDatasetUsableAndTableIndex(mDS, 0) Then
            mDTspots = CommercialsList()
            GridControl_Spots.DataSource = mDTspots
            GridView_Spots.BestFitColumns()
        End If
        SplitContainerControlCommercials.Collapsed = Not SplitContainerControlCommercials.Collapsed
    End Sub

    ''' <summary>
    ''' One row per commercial of the shown schedule, with its number of spots in (In) and out of
    ''' (Out) the media plans in each timeband (PT, EPT, NT).
    ''' </summary>
    Private Function CommercialsList() As DataTable
        Dim t As New DataTable("spots")
        For Each c In {"SpID", "MPspname", "as_code", "as_TVDID", "broadcast_id", "cl_name", "pr_name", "ct_cl_ID", "ct_pr_ID"}
            t.Columns.Add(c, GetType(String))
        Next
        For Each c In {"MPsplg", "cm_ct_nr", "as_special_type", "PTin", "PTout", "EPTin", "EPTout", "NTin", "NTout"}
            t.Columns.Add(c, GetType(Integer))
        Next
        ' The key joins seven columns with "|": rows equal in all seven are one commercial;
        ' cl_name, pr_name, cm_ct_nr and as_special_type are then taken from the first row of the
        ' group.
        Dim groups = mDS.Tables(0).Rows.Cast(Of DataRow).GroupBy(Function(r) String.Join("|", {"MPspname", "MPsplg", "as_code", "as_TVDID", "broadcast_id", "ct_cl_ID", "ct_pr_ID"}.Select(Function(c) CStr(isNull(r(c), "")))))
        Dim n = 0
        For Each g In groups
            Dim f = g.First()
            n += 1
            Dim dr = t.NewRow()
            ' SpID is only a running number, 1, 2, 3 in group order, not an ID from the data.
            dr("SpID") = n.ToString()
            For Each c In {"MPspname", "as_code", "as_TVDID", "broadcast_id", "cl_name", "pr_name", "ct_cl_ID", "ct_pr_ID", "MPsplg", "cm_ct_nr", "as_special_type"}
                ' A missing value becomes an empty string in a string column and 0 in an integer
                ' column, chosen by the column's type.
                dr(c) = isNull(f(c), If(t.Columns(c).DataType Is GetType(String), CObj(""), CObj(0)))
            Next
            For Each tb In {"PT", "EPT", "NT"}
                Dim tbName = tb
                ' Rows with a timeband other than PT, EPT or NT count in none of these columns;
                ' "out" counts every InOut that is not exactly "IN".
                dr(tb & "in") = g.Count(Function(r) CStr(isNull(r("Timeband"), "")) = tbName AndAlso CStr(r("InOut")) = "IN")
                dr(tb & "out") = g.Count(Function(r) CStr(isNull(r("Timeband"), "")) = tbName AndAlso CStr(r("InOut")) <> "IN")
            Next
            t.Rows.Add(dr)
        Next
        Return t
    End Function

    ''' <summary>Go to: the schedule shows only the spots of the focused commercial.</summary>
    Private Sub ribeGoto_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeGoto.ButtonClick
        Dim dr As DataRow = GridView_Spots.GetDataRow(GridView_Spots.FocusedRowHandle)
        If dr Is Nothing OrElse Not IsDatasetUsableAndTableIndex(mDS, 0) Then Exit Sub
        ' The filter uses only name and length, so commercials that share both but differ in the
        ' other key columns show together; quotes in the name are doubled.
        mDS.Tables(0).DefaultView.RowFilter = String.Format("MPspname = '{0}' AND MPsplg = {1}", CStr(dr("MPspname")).Replace("'", "''"), CInt(dr("MPsplg")))
        ' The grid is bound to the DefaultView so the filter shows; ribeRemoveGoto_ButtonClick
        ' clears it and binds back to the table.
        GridControl_schedule.DataSource = mDS.Tables(0).DefaultView
    End Sub

    ''' <summary>Show all: the schedule shows every spot again.</summary>
    Private Sub ribeRemoveGoto_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeRemoveGoto.ButtonClick
        If Not IsDatasetUsableAndTableIndex(mDS, 0) Then Exit Sub
        mDS.Tables(0).DefaultView.RowFilter = ""
        GridControl_schedule.DataSource = mDS.Tables(0)
    End Sub

    ''' <summary>Replace is offered for a future open day with a filter set, on a spot not replaced yet.</summary>
    Private Sub GridView_schedule_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView_schedule.FocusedRowChanged
        ' Focus changes while the grid is filled or emptied are ignored.
        If isPopulating Or isSetToEmpty Then Exit Sub
        Dim dr As DataRow = GridView_schedule.GetDataRow(GridView_schedule.FocusedRowHandle)
        ' hasFilter is True when any of the three filter combos has a value.
        Dim hasFilter = CStr(isNull(cmbAdvertiserGroup.EditValue, "")) <> "" Or CStr(isNull(cmbAdvertiser.EditValue, "")) <> "" Or CStr(isNull(cmbCampaigns.EditValue, "")) <> ""
        ' All five must hold; for example the open day being today hides Replace even when the day
        ' is open and a filter is set.
        If dr IsNot Nothing AndAlso hasFilter AndAlso New Date(mSelDateTicks) > Today AndAlso mDayStatus.Status = 2 AndAlso CInt(isNull(dr("replaced"), 0)) = 0 Then
            barReplace.Visibility = BarItemVisibility.Always
        Else
            barReplace.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub Populate_ricmbPremium(ByVal ricmb As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
        ' Cleared first so repeated calls do not duplicate the items.
        ricmb.Items.Clear()
        ' dpb_ispremium comes as a flag, dpp_ispremium as a number: both forms are listed.
        ricmb.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", False, -1))
        ricmb.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Premium", True, -1))
        ricmb.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, -1))
        ricmb.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Premium", 1, -1))
    End Sub

    Private Sub DetachDragDrop()
        ' mIsDraging is cleared so GridControl_Spots_MouseMove can start a new drag; the manager
        ' is disposed and set to Nothing, so a second call does nothing more.
        mIsDraging = False
        If behaviorManager1 IsNot Nothing Then
            behaviorManager1.Dispose()
            behaviorManager1 = Nothing
        End If
    End Sub
#End Region

#Region "channel-days panel, day status"
    Private Sub UcScheduleChannelsDates1_OnStartLoading() Handles UcScheduleChannelsDates1.OnStartLoading
        Cursor = Cursors.WaitCursor
    End Sub

    Private Sub UcScheduleChannelsDates1_OnEndLoading(mNrRecords As Integer) Handles UcScheduleChannelsDates1.OnEndLoading
        Cursor = Cursors.Default
    End Sub

    Private Sub UcScheduleChannelsDates1_OnOpenChannelDate(mChannelID As Integer, mChannelName As String, mDate As Long, mMediaID As Integer, mMediaName As String, mStatus As Integer) Handles UcScheduleChannelsDates1.OnOpenChannelDate
        ' The event's values are packed into a clsScheduleChannelsDates, with the day's ticks in
        ' Data.
        Cursor = Cursors.Default
        OpenChannelDate_FromChannelsDates(New clsScheduleChannelsDates With {.ChannelID = mChannelID, .ChannelName = mChannelName, .Data = mDate, .MediaID = mMediaID, .MediaName = mMediaName, .Status = mStatus})
    End Sub

    Private Sub Timer_CheckDayStatus_Tick(sender As Object, e As EventArgs) Handles Timer_CheckDayStatus.Tick
        ' A check is skipped while one is still running, so checks never overlap; RunWorkerAsync
        ' on a busy worker would throw InvalidOperationException.
        If IsDBNullOrNothingOrEmpty(mSelChannelID) OrElse BackgroundWorker_CheckDayStatus.IsBusy Then Exit Sub
        ' Channel and day go in as arguments so the reply can be compared with whatever day is
        ' open when it comes back.
        BackgroundWorker_CheckDayStatus.RunWorkerAsync(New Object() {CInt(mSelChannelID), mSelDateTicks})
    End Sub

    Private Sub BackgroundWorker_CheckDayStatus_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_CheckDayStatus.DoWork
        Dim args = CType(e.Argument, Object())
        ' DoWork runs off the UI thread and uses only its arguments and the API; it returns
        ' channel, day and status together.
        e.Result = New Object() {args(0), args(1), forIntegration.DaysStatus_GetOne_API(oUser.mAPIroot, CInt(args(0)), CLng(args(1))).Result}
    End Sub

    ''' <summary>A change of the open day's status shows at once; a day that closed empties the screen.</summary>
    Private Sub BackgroundWorker_CheckDayStatus_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_CheckDayStatus.RunWorkerCompleted
        ' A failed check or an empty reply is ignored; the next tick tries again.
        If e.Error IsNot Nothing OrElse e.Result Is Nothing Then Exit Sub
        Dim res = CType(e.Result, Object())
        Dim st = TryCast(res(2), clsDayStatus)
        ' A reply for a day that is no longer open is dropped.
        If st Is Nothing OrElse CStr(res(0)) <> CStr(mSelChannelID) OrElse CLng(res(1)) <> mSelDateTicks Then Exit Sub
        ' With no change in status, freeze time or isOK nothing is redrawn, so the countdown is
        ' not restarted on every tick.
        If st.Status = mDayStatus.Status AndAlso st.FreezeTill = mDayStatus.FreezeTill AndAlso st.isOK = mDayStatus.isOK Then Exit Sub
        mDayStatus = st
        Set__lblChDate()
        ' Only a day that is not isOK and has status 0 empties the screen; a change to view only
        ' just relabels it.
        If Not st.isOK AndAlso st.Status = 0 Then
            SetToEmpty()
            MyMsgBox("Day is closed!", MsgBoxStyle.Critical)
        End If
    End Sub
#End Region

#Region "inventory"
    Private Sub TimerInventory_Tick(sender As Object, e As EventArgs) Handles TimerInventory.Tick
        ' Only while the Auto refresh header button is checked.
        Dim auto = GroupControl_inventory.CustomHeaderButtons.Cast(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton).Any(Function(b) b.Properties.Style = DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton AndAlso b.Properties.Checked)
        ' Any checked header button of check style turns auto refresh on; the inventory is read
        ' only while a day is open.
        If auto AndAlso Not IsDBNullOrNothingOrEmpty(mSelChannelID) Then PopulateInventory("")
    End Sub

    Private Sub GroupControl_inventory_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_inventory.CustomButtonClick
        ' Only push-style buttons read at once here; the check button is handled in
        ' CustomButtonChecked.
        If e.Button.Properties.Style = DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton AndAlso Not IsDBNullOrNothingOrEmpty(mSelChannelID) Then PopulateInventory("")
    End Sub

    Private Sub GroupControl_inventory_CustomButtonChecked(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_inventory.CustomButtonChecked
        ' Auto refresh on: read now, then at each tick.
        If Not IsDBNullOrNothingOrEmpty(mSelChannelID) Then PopulateInventory("")
    End Sub

    ''' <summary>A commercial of the commercials list is dragged (left button held) towards the inventory of a future open day.</summary>
    Private Sub GridControl_Spots_MouseMove(sender As Object, e As MouseEventArgs) Handles GridControl_Spots.MouseMove
        ' mIsDraging stops a second drag from starting while DoDragDrop is still running; a drag
        ' needs the left button, a day after today and status 2.
        If mIsDraging OrElse e.Button <> MouseButtons.Left OrElse New Date(mSelDateTicks) <= Today OrElse mDayStatus.Status <> 2 Then Exit Sub
        Dim dr As DataRow = GridView_Spots.GetDataRow(GridView_Spots.FocusedRowHandle)
        ' A focused commercial and a loaded inventory are both needed.
        If dr Is Nothing OrElse TreeList_Inventory.DataSource Is Nothing Then Exit Sub
        mIsDraging = True
        Try
            ' The DataRow itself is the drag data, which InventoryProgramAt checks for.
            GridControl_Spots.DoDragDrop(dr, DragDropEffects.Copy)
        Finally
            ' Cleared in Finally so a failing drag does not block later drags.
            mIsDraging = False
        End Try
    End Sub

    ''' <summary>The sold-out programme (what P) under the point of a drag, or Nothing.</summary>
    Private Function InventoryProgramAt(ByVal e As DragEventArgs) As TreeListNode
        ' The drag point comes in screen coordinates and is converted to the tree's client
        ' coordinates before the hit test.
        Dim nd = TryCast(TreeList_Inventory.GetNodeAt(TreeList_Inventory.PointToClient(New Point(e.X, e.Y))), TreeListNode)
        ' Only nodes whose what is "P" take a drop; spot nodes, empty space or data that is not a
        ' DataRow give Nothing.
        If nd Is Nothing OrElse Not e.Data.GetDataPresent(GetType(DataRow)) OrElse CStr(isNull(nd.Item("what"), "")) <> "P" Then Return Nothing
        Return nd
    End Function

    Private Sub TreeList_Inventory_DragOver(sender As Object, e As DragEventArgs) Handles TreeList_Inventory.DragOver
        ' DragOver and DragDrop use the same test, so a drop is only accepted where the cursor
        ' showed Copy.
        e.Effect = If(InventoryProgramAt(e) Is Nothing, DragDropEffects.None, DragDropEffects.Copy)
    End Sub

    ''' <summary>A commercial dropped on a sold-out programme is put into the day's inventory (ScheduleInventory_InsertSpot) and shown there.</summary>
    Private Sub TreeList_Inventory_DragDrop(sender As Object, e As DragEventArgs) Handles TreeList_Inventory.DragDrop
        Dim nd = InventoryProgramAt(e)
        If nd Is Nothing Then Exit Sub
        Dim dr = CType(e.Data.GetData(GetType(DataRow)), DataRow)
        ' The programme is given by the node's so_id and so_dpp_ID and the commercial by the
        ' dragged row's fields; the Result is read as an integer, with 0 meaning nothing was put
        ' in.
        Dim ar = forIntegration.ScheduleInventory_InsertSpot_API(oUser.mAPIroot, False, oUser.u_cy_id, mSelDateTicks, CInt(mSelChannelID), "", CLng(nd.Item("so_id")), CStr(nd.Item("so_dpp_ID")),
                                                                 CInt(dr("MPsplg")), False, 0, "", 0, CStr(dr("MPspname")), CStr(dr("cl_name")), CStr(dr("pr_name")), CStr(dr("as_code")), CStr(dr("as_TVDID")),
                                                                 CStr(dr("broadcast_id")), CStr(dr("ct_cl_ID")), CStr(dr("ct_pr_ID")), CInt(dr("as_special_type")), "", CInt(dr("cm_ct_nr")), oUser.u_ID)
        ' A 0 result is taken as the programme having left the inventory.
        If ar.hasError OrElse CInt(ar.Result) = 0 Then
            MyMsgBox(If(ar.hasError, ar.ErrorMessage, "The programme is no longer in the inventory."), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The reload is given "S" followed by the new spot's result, the same letter the tree uses
        ' for spot nodes.
        PopulateInventory("S" & CInt(ar.Result))
        ' A change of the inventory: the TV station is to be notified, and the spot can be removed.
        TreeList_Inventory.Columns("Remove").Visible = NeedNotifyTV
    End Sub

    Private Sub ribeRemoveSpotInventory_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeRemoveSpotInventory.ButtonClick
        Dim nd = TreeList_Inventory.FocusedNode
        ' Only spot nodes ("S") can be removed; programme nodes are ignored.
        If nd Is Nothing OrElse CStr(isNull(nd.Item("what"), "")) <> "S" Then Exit Sub
        If MyMsgBox("Remove this spot from the inventory?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        forIntegration.ScheduleInventory_DeleteSpot_API(oUser.mAPIroot, CLng(nd.Item("inv_id")))
        ' The tree is read again after the delete so it shows the inventory as stored.
        PopulateInventory("")
    End Sub
#End Region

#Region "replacement requests"
    ''' <summary>
    ''' Shows the stored requests: an item replacing one spot is a node (Tip "S") with its
    ''' replacements below; an item replacing several is a group (Tip "G") with the replaced spots
    ''' under its first child and the replacements under its second. The replaced spots are marked
    ''' in the schedule (replaced 1).
    ''' </summary>
    Private Sub PopulateScheduleReplaceTree(ByVal mReplaceDictionary As clsScheduleReplace)
        ' The given object replaces mReplace, so barReplace_ItemClick and ribeRemove_ButtonClick
        ' then edit this one.
        mReplace = mReplaceDictionary
        ' Cleared first so a repeat call does not duplicate nodes.
        TreeListReplace.ClearNodes()
        Dim index = 0
        For Each item In mReplace.replace_items
            Dim top As TreeListNode
            ' One replaced spot makes the spot itself the top node; several make a group node with
            ' a Replaced child and a Replace with child.
            If item.replace.Count = 1 Then
                top = AddSpotNode(Nothing, item.replace(0), "S")
                For Each s In item.replace_with
                    AddSpotNode(top, s, "R")
                Next
            Else
                ' AppendNode with Nothing as parent adds a root node with no values.
                top = TreeListReplace.AppendNode(Nothing, Nothing)
                top.Item("Tip") = "G"
                top.Item("Caption") = String.Format("{0} spots", item.replace.Count)
                Dim n0 = TreeListReplace.AppendNode(Nothing, top)
                n0.Item("Caption") = "Replaced"
                For Each s In item.replace
                    AddSpotNode(n0, s, "R")
                Next
                Dim n1 = TreeListReplace.AppendNode(Nothing, top)
                n1.Item("Caption") = "Replace with"
                For Each s In item.replace_with
                    AddSpotNode(n1, s, "R")
                Next
                TreeListReplace.RefreshNode(n0)
                TreeListReplace.RefreshNode(n1)
            End If
            top.Item("done") = item.done
            top.Item("done_by") = item.done_by
            ' ItemIndex is the item's position in replace_items; only top nodes get it, which is
            ' why ribeRemove_ButtonClick walks up to the root first.
            top.Item("ItemIndex") = index
            TreeListReplace.RefreshNode(top)
            index += 1
            If IsDatasetUsableAndTableIndex(mDS, 0) Then
                For Each s In item.replace
                    ' Every schedule row with the spot's cm_ID is marked replaced, quotes in the
                    ' ID doubled; this needs a loaded schedule.
                    For Each dr In mDS.Tables(0).Select(String.Format("cm_ID = '{0}'", CStr(s.cm_ID).Replace("'", "''")))
                        dr("replaced") = 1
                    Next
                Next
            End If
        Next
    End Sub

    Private Function AddSpotNode(ByVal parent As TreeListNode, ByVal s As clsScheduleReplace_spot, ByVal tip As String) As TreeListNode
        Dim n = TreeListReplace.AppendNode(Nothing, parent)
        n.Item("Tip") = tip
        n.Item("Caption") = If(tip = "S", "Spot", "")
        ' Reflection copies each public field of clsScheduleReplace_spot into the node column
        ' named after it.
        For Each f In GetType(clsScheduleReplace_spot).GetFields()
            n.Item(f.Name) = f.GetValue(s)
        Next
        TreeListReplace.RefreshNode(n)
        Return n
    End Function

    Private Function SpotOf(ByVal dr As DataRow) As clsScheduleReplace_spot
        Dim s As New clsScheduleReplace_spot
        For Each f In GetType(clsScheduleReplace_spot).GetFields()
            ' The reverse of AddSpotNode: only columns that exist and are not DBNull are copied,
            ' other fields keep their defaults; Convert.ChangeType throws when a value cannot
            ' become the field's type, such as text into an Integer.
            If dr.Table.Columns.Contains(f.Name) AndAlso Not IsDBNull(dr(f.Name)) Then f.SetValue(s, Convert.ChangeType(dr(f.Name), f.FieldType))
        Next
        Return s
    End Function

    ''' <summary>Stores the requests of the day (what 0), or deletes them when none is left, and shows them again.</summary>
    Private Sub SaveReplacements()
        ' With no item left the stored request is deleted instead of saved as an empty list.
        If mReplace.replace_items.Count = 0 Then
            forIntegration.ScheduleReplace_Delete_API(oUser.mAPIroot, oUser.u_cy_id, oUser.u_ID, mSelDateTicks, CInt(mSelChannelID), enmRequests.Replace)
        Else
            ' The whole of mReplace is stored as JSON.
            forIntegration.ScheduleReplace_Update_API(oUser.mAPIroot, oUser.u_cy_id, oUser.u_ID, mSelDateTicks, CInt(mSelChannelID), Newtonsoft.Json.JsonConvert.SerializeObject(mReplace), enmRequests.Replace)
        End If
        NeedSaveReplacements = False
        ' The tree is cleared before the schedule is read again with Populate(0).
        TreeListReplace.ClearNodes()
        Populate(0)
    End Sub

    ''' <summary>
    ''' Replace: the selected spots (not replaced yet) are replaced by commercials the user picks in
    ''' frmScheduleReplaceSpots to fill their seconds; the request is stored for the TV station.
    ''' </summary>
    Private Sub barReplace_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barReplace.ItemClick
        Try
            ' Only selected rows not yet replaced are taken; when none qualifies the focused row
            ' is used if it is not replaced. For example 3 selected rows of which 2 are replaced
            ' leave 1.
            Dim rows = GridView_schedule.GetSelectedRows().Select(Function(h) GridView_schedule.GetDataRow(h)).Where(Function(r) r IsNot Nothing AndAlso CInt(isNull(r("replaced"), 0)) = 0).ToList()
            If rows.Count = 0 Then
                Dim fr = GridView_schedule.GetDataRow(GridView_schedule.FocusedRowHandle)
                If fr IsNot Nothing AndAlso CInt(isNull(fr("replaced"), 0)) = 0 Then rows.Add(fr)
            End If
            If rows.Count = 0 Then Exit Sub
            ' Clone copies only the structure and ImportRow copies the chosen rows, so the dialog
            ' gets copies and not the schedule's own rows.
            Dim dtToReplace As DataTable = mDS.Tables(0).Clone()
            For Each r In rows
                dtToReplace.ImportRow(r)
            Next
            ' The seconds to fill are the sum of the replaced spots' MPsplg; two 30-second spots
            ' give 60.
            Dim seconds = rows.Sum(Function(r) CInt(r("MPsplg")))
            ' The commercials list is rebuilt from the current schedule for the dialog and kept in
            ' mDTspots.
            mDTspots = CommercialsList()
            Using f As New frmScheduleReplaceSpots(seconds, mDTspots, dtToReplace, mDS)
                ' Cancel leaves mReplace untouched and stores nothing.
                If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Dim item As New clsScheduleReplace_item
                For Each r In rows
                    item.replace.Add(SpotOf(r))
                Next
                For Each r As DataRow In f.mDTSpotsReplace.Rows
                    item.replace_with.Add(SpotOf(r))
                Next
                ' The item joins the requests in memory and is stored by SaveReplacements after
                ' the dialog is disposed.
                mReplace.replace_items.Add(item)
            End Using
            SaveReplacements()
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    ''' <summary>Remove: the focused request (its top node) is dropped and the rest stored.</summary>
    Private Sub ribeRemove_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeRemove.ButtonClick
        Dim nd = TreeListReplace.FocusedNode
        ' Walks up to the root, the only node carrying ItemIndex.
        While nd IsNot Nothing AndAlso nd.ParentNode IsNot Nothing
            nd = nd.ParentNode
        End While
        If nd Is Nothing OrElse nd.Item("ItemIndex") Is Nothing Then Exit Sub
        ' Removal is by position; the tree is cleared right after in SaveReplacements, so the old
        ' indexes on other nodes are not used again.
        mReplace.replace_items.RemoveAt(CInt(nd.Item("ItemIndex")))
        SaveReplacements()
    End Sub
#End Region

#Region "e-mail"
    Private Function EmailSubject() As String
        ' The subject carries the channel name and the day as day.month.year.
        Return String.Format("Schedule change request - {0} - {1}", mSelChannelName, New Date(mSelDateTicks).ToString("dd.MM.yyyy"))
    End Function

    Private Sub barCreateemailtext_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barCreateemailtext.ItemClick
        Try
            Dim r = CreateEmailText_Replace()
            ' The text and HTML of CreateEmailText_Replace go in as they are, and its object is
            ' passed serialized to JSON.
            Using f As New frmScheduleTextForEmail(EmailSubject(), r.mText, r.mHtml, Newtonsoft.Json.JsonConvert.SerializeObject(r.mObject), CInt(mSelChannelID), CInt(mSelMediaID))
                f.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    Private Sub barPreviewtextforemail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barPreviewtextforemail.ItemClick
        Dim r = CreateEmailText_Replace()
        ' Empty text shows "No replacements." instead of an empty box.
        MyMsgBox(If(r.mText = "", "No replacements.", r.mText), MsgBoxStyle.Information)
    End Sub

    ''' <summary>The change request as a new Outlook mail (late bound: whatever answers Outlook.Application).</summary>
    Private Sub barSendchangerequestwithOutlook_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barSendchangerequestwithOutlook.ItemClick
        Try
            Dim r = CreateEmailText_Replace()
            ' CreateObject fails when no program answers that name, which lands in the Catch;
            ' CreateItem(0) asks for a mail item.
            Dim oApp As Object = CreateObject("Outlook.Application")
            Dim oMail As Object = oApp.CreateItem(0)
            oMail.Subject = EmailSubject()
            oMail.HTMLBody = r.mHtml
            ' Display opens the mail for the user; nothing is sent here.
            oMail.Display()
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Whether the TV station was already e-mailed about the day's requests: the stored requests of
    ''' the channel-day (replacements what 0, inventory what 1) with the time their e-mail went out.
    ''' </summary>
    Private Function CheckForExistingEmail() As Boolean
        ' Both flags are reset first, so a kind with no e-mail sent stays False.
        hasEmail_Replacements = False
        hasEmail_Inventory = False
        For Each what In {0, 1}
            Dim ds = TryCast(forIntegration.ScheduleRequests_GetForChannel_API(oUser.mAPIroot, what, mSelDateTicks, CInt(mSelChannelID)).Result, DataSet)
            ' A request type with no rows or no schr_email_date column is skipped.
            If Not IsDatasetUsableAndTableIndexWithRecords(ds, 0) OrElse Not ds.Tables(0).Columns.Contains("schr_email_date") Then Continue For
            ' The latest e-mail time across the rows is taken, with DBNull as 0; for example
            ' values 0 and some tick count give that tick count.
            Dim sent = ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CLng(isNull(r("schr_email_date"), 0))).DefaultIfEmpty(0).Max()
            ' 0 means the e-mail of this request type never went out.
            If sent = 0 Then Continue For
            If what = 0 Then
                hasEmail_Replacements = True
                hasEmail_Replacements_Date = New Date(sent)
            Else
                hasEmail_Inventory = True
                hasEmail_Inventory_Date = New Date(sent)
            End If
        Next
        ' True when either kind of request was already e-mailed.
        Return hasEmail_Replacements Or hasEmail_Inventory
    End Function
#End Region

End Class
