' Event handlers for a media-plan form: a pivot grid with drill-down, four filter check lists,
' pivot totals toggles with layout saving per user, and two summary charts that drill down on
' click. The filter lists all call PopulateFilters, and the isPopulateFilters flags stop that from
' running again while lists are being filled. Settings are name/value rows ("setare"/"valoare")
' keyed by form name, control name and user ID, written as lowercase "true"/"false" by
' LayoutWrite, read back by LayoutRead and removed by LayoutDelete. Both charts drill down and
' back by switching which series are visible and by chaining FilterString expressions. Each chart
' keeps its axis range in form fields so the back step can restore it.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports MyLibUtils.MyMsgBox
Imports MyTSpLibObj.Utils
Partial Public Class frmScheduleMediaPlans
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens a modal drill-down dialog over the records behind the double-clicked cell, centred on
    ''' this form; the Using block disposes the dialog once it closes.
    ''' </summary>
    Private Sub PivotGridControl_mediaplans_CellDoubleClick(ByVal sender As Object, ByVal e As PivotCellEventArgs) Handles PivotGridControl_mediaplans.CellDoubleClick
        Using frmDrillDown As New frmDrillDown(e.CreateDrillDownDataSource)
            frmDrillDown.StartPosition = FormStartPosition.CenterParent
            frmDrillDown.ShowDialog(Me)
        End Using
    End Sub

#Region "Filters"

    Private Sub lst_Media_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lst_Media.ItemCheck
        ' Skips while lists are being filled in code, by the global flag or this list's own flag;
        ' otherwise each check set during filling would run PopulateFilters again. A user check
        ' passes this list as the source with False, while the group button passes True.
        If isPopulateFilters = True Or isPopulateFilter_Media = True Then Exit Sub
        PopulateFilters(lst_Media, False)
    End Sub

    Private Sub lst_Channels_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lst_Channels.ItemCheck
        ' Same guard as the media list, using the channel list's own flag.
        If isPopulateFilters = True Or isPopulateFilter_Channels = True Then Exit Sub
        PopulateFilters(lst_Channels, False)
    End Sub

    Private Sub lst_Advertisers_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lst_Advertisers.ItemCheck
        ' Same guard as the media list, using the advertiser list's own flag.
        If isPopulateFilters = True Or isPopulateFilter_Advertisers = True Then Exit Sub
        PopulateFilters(lst_Advertisers, False)
    End Sub

    Private Sub lst_Campaigns_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lst_Campaigns.ItemCheck
        ' Same guard as the media list, using the campaign list's own flag.
        If isPopulateFilters = True Or isPopulateFilter_Campaigns = True Then Exit Sub
        PopulateFilters(lst_Campaigns, False)
    End Sub

    ''' <summary>
    ''' Applies one check-on-click setting to all four filter lists so they behave alike.
    ''' </summary>
    Private Sub chkCheckOnClick_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckOnClick.CheckedChanged
        lst_Media.CheckOnClick = chkCheckOnClick.Checked
        lst_Channels.CheckOnClick = chkCheckOnClick.Checked
        lst_Advertisers.CheckOnClick = chkCheckOnClick.Checked
        lst_Campaigns.CheckOnClick = chkCheckOnClick.Checked
        ' Stores the choice as lowercase "true"/"false"; Settings_Load compares against exactly
        ' "true".
        Call MyTSpLibObj.Utils.LayoutWrite(oUser, Me.Name, NameOf(chkCheckOnClick), oUser.u_ID, chkCheckOnClick.Checked.ToString.ToLower)
    End Sub

    ''' <summary>
    ''' Passes no source list, unlike the check handlers, which pass the list that changed.
    ''' </summary>
    Private Sub cmdClearFilter_Click(sender As Object, e As EventArgs) Handles cmdClearFilter.Click
        PopulateFilters(Nothing, False)
    End Sub

#End Region

#Region "Button Filters"

    ''' <summary>
    ''' The group's custom button calls PopulateFilters for its list with True, where a check change
    ''' passes False.
    ''' </summary>
    Private Sub GroupControl_Media_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Media.CustomButtonClick
        PopulateFilters(lst_Media, True)
    End Sub

    Private Sub GroupControl_Channels_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Channels.CustomButtonClick
        PopulateFilters(lst_Channels, True)
    End Sub

    Private Sub GroupControl_Advertisers_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Advertisers.CustomButtonClick
        PopulateFilters(lst_Advertisers, True)
    End Sub

    Private Sub GroupControl_Campaigns_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Campaigns.CustomButtonClick
        PopulateFilters(lst_Campaigns, True)
    End Sub

#End Region

#Region "Pivot Layout"

    ''' <summary>
    ''' One handler serves all four totals toggles and re-reads every toggle, so the pivot options
    ''' always match all four checkboxes whichever one changed.
    ''' </summary>
    Private Sub barSummary_RowTotals_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSummary_RowTotals.CheckedChanged, barSummary_RowGrandTotals.CheckedChanged, barSummary_ColumnTotals.CheckedChanged, barSummary_ColumnGrandTotals.CheckedChanged
        Call ShowTotals_CheckedChanged()
    End Sub

    Private Sub ShowTotals_CheckedChanged()
        PivotGridControl_mediaplans.OptionsView.ShowColumnGrandTotals = barSummary_ColumnGrandTotals.Checked
        PivotGridControl_mediaplans.OptionsView.ShowColumnTotals = barSummary_ColumnTotals.Checked
        PivotGridControl_mediaplans.OptionsView.ShowRowGrandTotals = barSummary_RowGrandTotals.Checked
        PivotGridControl_mediaplans.OptionsView.ShowRowTotals = barSummary_RowTotals.Checked
    End Sub

    ''' <summary>
    ''' Saves only while the summary tab is selected; on any other tab the click does nothing and
    ''' shows no message.
    ''' </summary>
    Private Sub barSummary_SaveLayout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSummary_SaveLayout.ItemClick
        If XtraTabControl_Main.SelectedTabPage Is XtraTabPage_MediaPlan_Summary Then
            Call Settings_Save("pivot_mediaplans")
            MyMsgBox("Lyout saved!")
        End If
    End Sub

    Private Sub barSummary_LoadLayout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSummary_LoadLayout.ItemClick
        Call Settings_Load("pivot_mediaplans")
    End Sub

    Private Sub barSummary_ClearLayout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSummary_ClearLayout.ItemClick
        ' Any answer other than No goes ahead with deleting the stored layout.
        If MyMsgBox("Clear Layout?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Call Settings_Clear("pivot_mediaplans")
    End Sub

    Private Sub barSummary_AutoLoad_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSummary_AutoLoad.CheckedChanged
        ' Skips while the form is loading, so restoring the stored value does not write it
        ' straight back.
        If isLoading = True Then Exit Sub
        Call MyTSpLibObj.Utils.LayoutWrite(oUser, Me.Name, NameOf(barSummary_AutoLoad), oUser.u_ID, barSummary_AutoLoad.Checked.ToString.ToLower)
    End Sub

    ''' <summary>
    ''' Writes the pivot layout, then each totals toggle under its own control name, so
    ''' Settings_Load and Settings_Clear can find them by the same keys. A key other than
    ''' "pivot_mediaplans" writes nothing.
    ''' </summary>
    Private Sub Settings_Save(ByVal mWhat As String)
        If mWhat = "pivot_mediaplans" Then
            '<<<<pivot_mediaplans
            Call PivotGridControl_SaveLayout(oUser, PivotGridControl_mediaplans, Me.Name, NameOf(PivotGridControl_mediaplans), oUser.u_ID)

            Call LayoutWrite(oUser, Me.Name, NameOf(barSummary_ColumnGrandTotals), oUser.u_ID, barSummary_ColumnGrandTotals.Checked.ToString.ToLower)
            Call LayoutWrite(oUser, Me.Name, NameOf(barSummary_ColumnTotals), oUser.u_ID, barSummary_ColumnTotals.Checked.ToString.ToLower)
            Call LayoutWrite(oUser, Me.Name, NameOf(barSummary_RowGrandTotals), oUser.u_ID, barSummary_RowGrandTotals.Checked.ToString.ToLower)
            Call LayoutWrite(oUser, Me.Name, NameOf(barSummary_RowTotals), oUser.u_ID, barSummary_RowTotals.Checked.ToString.ToLower)
            '>>>>pivot_mediaplans
        End If

    End Sub

    ''' <summary>
    ''' Each branch reads the user's whole layout set for this form, filters its first table to the
    ''' row whose "setare" is the control name, and checks only if "valoare" is "true". No branch
    ''' sets Checked to False, so a stored "false" or a missing row leaves the current state as it
    ''' is.
    ''' </summary>
    Private Sub Settings_Load(ByVal mWhat As String)

        If mWhat = "barSummary_AutoLoad" Then
            ' Goes on only if the set exists and table 0 has rows; with no stored settings the
            ' toggle keeps its designer value.
            Dim dsLayout As DataSet = MyTSpLibObj.Utils.LayoutRead(oUser, Me.Name, oUser.u_ID)
            If IsDatasetUsableAndTableIndexWithRecords(dsLayout, 0) = True Then
                ' The key is built with NameOf so it matches the name LayoutWrite stored.
                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(barSummary_AutoLoad) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        barSummary_AutoLoad.Checked = True
                    End If
                End If
            End If
        End If

        If mWhat = "pivot_mediaplans" Then
            '<<<<pivot_mediaplans
            Call PivotGridControl_ReadLayout(oUser, PivotGridControl_mediaplans, Me.Name, NameOf(PivotGridControl_mediaplans), oUser.u_ID)
            Dim dsLayout As DataSet = MyTSpLibObj.Utils.LayoutRead(oUser, Me.Name, oUser.u_ID)
            If IsDatasetUsableAndTableIndexWithRecords(dsLayout, 0) = True Then

                ' The same DefaultView is reused for every key; each new RowFilter replaces the
                ' last one, so only the first matching row of the current key is read.
                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(barSummary_ColumnGrandTotals) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        barSummary_ColumnGrandTotals.Checked = True
                    End If
                End If

                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(barSummary_ColumnTotals) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        barSummary_ColumnTotals.Checked = True
                    End If
                End If

                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(barSummary_RowGrandTotals) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        barSummary_RowGrandTotals.Checked = True
                    End If
                End If

                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(barSummary_RowTotals) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        barSummary_RowTotals.Checked = True
                    End If
                End If
            End If
            '>>>>pivot_mediaplans
        End If

        ' Setting Checked here fires chkCheckOnClick_CheckedChanged, which applies the setting to
        ' the lists and writes the same value back to storage.
        If mWhat = NameOf(chkCheckOnClick) Then
            Dim dsLayout As DataSet = MyTSpLibObj.Utils.LayoutRead(oUser, Me.Name, oUser.u_ID)
            If IsDatasetUsableAndTableIndexWithRecords(dsLayout, 0) = True Then
                dsLayout.Tables(0).DefaultView.RowFilter = "setare = '" & NameOf(chkCheckOnClick) & "'"
                If dsLayout.Tables(0).DefaultView.Count > 0 Then
                    If dsLayout.Tables(0).DefaultView.Item(0)("valoare") = "true" Then
                        chkCheckOnClick.Checked = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the stored pivot layout and the four totals keys; the grid and toggles on screen are
    ''' left as they are until the next load.
    ''' </summary>
    Private Sub Settings_Clear(ByVal mWhat As String)

        If mWhat = "pivot_mediaplans" Then
            '<<<<pivot_mediaplans
            Call LayoutDelete(oUser, Me.Name, NameOf(PivotGridControl_mediaplans), oUser.u_ID)

            Call LayoutDelete(oUser, Me.Name, NameOf(barSummary_ColumnGrandTotals), oUser.u_ID)
            Call LayoutDelete(oUser, Me.Name, NameOf(barSummary_ColumnTotals), oUser.u_ID)
            Call LayoutDelete(oUser, Me.Name, NameOf(barSummary_RowGrandTotals), oUser.u_ID)
            Call LayoutDelete(oUser, Me.Name, NameOf(barSummary_RowTotals), oUser.u_ID)
            '>>>>pivot_mediaplans
        End If

    End Sub

    ''' <summary>
    ''' Shows the grid view's group panel while the bar toggle is checked.
    ''' </summary>
    Private Sub barchkShowGroupBy_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barchkShowGroupBy.CheckedChanged
        If barchkShowGroupBy.Checked = True Then
            GridView_mediaplans.OptionsView.ShowGroupPanel = True
        Else
            GridView_mediaplans.OptionsView.ShowGroupPanel = False
        End If
    End Sub

#End Region

#Region "Charts"

    ''' <summary>
    ''' The chart's depth is read from which series are visible. Series 0/1 mean the channel level,
    ''' series 2/3 mean advertisers on one channel, and series 4/5 mean one advertiser on that
    ''' channel. A point click goes one level down, and a title whose text starts with "Back" goes
    ''' one level up.
    ''' </summary>
    Private Sub ChartControl2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChartControl_Summary_NrSpots.MouseClick
        Dim hi = ChartControl_Summary_NrSpots.CalcHitInfo(e.X, e.Y)
        Dim serPoint = hi.SeriesPoint
        If serPoint IsNot Nothing Then
            ' At the top level the clicked argument is a channel name; at the middle level it is
            ' an advertiser name.
            Dim caption = serPoint.Argument.ToString()
            If ChartControl_Summary_NrSpots.Series(0).Visible = True Then
                ' The chart-mode radio group is disabled while drilled down, because the chained
                ' filters below depend on the mode that was active when drilling started.
                rgSummaryChartView.Enabled = False
                ChartControl_Summary_NrSpots.Series.Item(0).Visible = False
                ChartControl_Summary_NrSpots.Series.Item(1).Visible = False

                If rgSummaryChartView.EditValue = "In/Out" Then
                    ' Single quotes are doubled for the filter syntax: a channel named O'K becomes
                    ' [ch_name] = 'O''K'. If the mode is neither "In/Out" nor "Aired/NotAired",
                    ' series 2/3 keep their previous filters.
                    ChartControl_Summary_NrSpots.Series.Item(2).FilterString = String.Format("[ch_name] = '{0}' and [InOut] = 'IN'", caption.Replace("'", "''"))
                    ChartControl_Summary_NrSpots.Series.Item(3).FilterString = String.Format("[ch_name] = '{0}' and [InOut] = 'OUT'", caption.Replace("'", "''"))
                    ChartControl_Summary_NrSpots.Series.Item(2).Name = "IN"
                    ChartControl_Summary_NrSpots.Series.Item(3).Name = "OUT"
                End If

                If rgSummaryChartView.EditValue = "Aired/NotAired" Then
                    ' The 0L literal compares cm_asrunh as a long: a non-zero value counts as
                    ' aired and zero as not aired.
                    ChartControl_Summary_NrSpots.Series.Item(2).FilterString = String.Format("[ch_name] = '{0}' and [cm_asrunh] <> 0L", caption.Replace("'", "''"))
                    ChartControl_Summary_NrSpots.Series.Item(3).FilterString = String.Format("[ch_name] = '{0}' and [cm_asrunh] = 0L", caption.Replace("'", "''"))
                    ChartControl_Summary_NrSpots.Series.Item(2).Name = "Aired"
                    ChartControl_Summary_NrSpots.Series.Item(3).Name = "NotAired"
                End If

                ChartControl_Summary_NrSpots.Series.Item(2).Visible = True
                ChartControl_Summary_NrSpots.Series.Item(3).Visible = True

                ChartControl_Summary_NrSpots.Titles.Item(0).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                ChartControl_Summary_NrSpots.Titles.Item(1).Text = String.Format("Advertisers on '{0}'", caption)
                ' Clears the axis label pattern so advertiser names show as plain arguments.
                CType(ChartControl_Summary_NrSpots.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.Label.TextPattern = Nothing
                Call AutoZoom(ChartControl_Summary_NrSpots)

            Else
                ' A click is acted on only at the middle level; a point click at the deepest level
                ' changes nothing.
                If ChartControl_Summary_NrSpots.Series(2).Visible = True Then
                    Dim xD As DevExpress.XtraCharts.AxisX = CType(ChartControl_Summary_NrSpots.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX
                    ' Saves the middle level's visible axis range as strings, so the back step
                    ' from the deepest level can restore the same zoom.
                    ChartControl_Summary_NrSpots_min = CStr(xD.VisualRange.MinValue)
                    ChartControl_Summary_NrSpots_max = CStr(xD.VisualRange.MaxValue)
                    Dim ChartString_In As String = ChartControl_Summary_NrSpots.Series.Item(2).FilterString
                    Dim ChartString_Out As String = ChartControl_Summary_NrSpots.Series.Item(3).FilterString
                    Dim ChannelCaption As String = ""
                    ChartControl_Summary_NrSpots.Series.Item(2).Visible = False
                    ChartControl_Summary_NrSpots.Series.Item(3).Visible = False
                    If rgSummaryChartView.EditValue = "In/Out" Then
                        ' Adds the advertiser condition to the channel filter. For example,
                        ' "[ch_name] = 'TV1' and [InOut] = 'IN'" becomes "[ch_name] = 'TV1' and
                        ' [InOut] = 'IN' And [cl_name] = 'C1'".
                        ChartControl_Summary_NrSpots.Series.Item(4).FilterString = String.Format("{0} And [cl_name] = '{1}'", ChartString_In, caption.Replace("'", "''"))
                        ChartControl_Summary_NrSpots.Series.Item(5).FilterString = String.Format("{0} And [cl_name] = '{1}'", ChartString_Out, caption.Replace("'", "''"))
                        ChartControl_Summary_NrSpots.Series.Item(4).Name = "IN"
                        ChartControl_Summary_NrSpots.Series.Item(5).Name = "OUT"
                        ' The channel label is recovered by stripping text from the IN filter.
                        ' "[ch_name] = 'TV1' and [InOut] = 'IN'" becomes "'TV1' ", with the quotes
                        ' and a trailing space kept; a name with doubled quotes stays doubled.
                        ChannelCaption = ChartString_In.Replace("[ch_name] = ", "").Replace("and [InOut] = 'IN'", "")
                    End If

                    If rgSummaryChartView.EditValue = "Aired/NotAired" Then
                        ChartControl_Summary_NrSpots.Series.Item(4).FilterString = String.Format("{0} And [cl_name] = '{1}'", ChartString_In, caption.Replace("'", "''"))
                        ChartControl_Summary_NrSpots.Series.Item(5).FilterString = String.Format("{0} And [cl_name] = '{1}'", ChartString_Out, caption.Replace("'", "''"))
                        ChartControl_Summary_NrSpots.Series.Item(4).Name = "Aired"
                        ChartControl_Summary_NrSpots.Series.Item(5).Name = "NotAired"
                        ' Strips the aired condition instead: "[ch_name] = 'TV1' and [cm_asrunh]
                        ' <> 0L" becomes "'TV1' ".
                        ChannelCaption = ChartString_In.Replace("[ch_name] = ", "").Replace("and [cm_asrunh] <> 0L", "")
                    End If

                    ChartControl_Summary_NrSpots.Titles.Item(0).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                    ChartControl_Summary_NrSpots.Titles.Item(1).Visibility = DevExpress.Utils.DefaultBoolean.[False]
                    ChartControl_Summary_NrSpots.Titles.Item(2).Text = String.Format("{0} on {1}", caption, ChannelCaption)
                    ChartControl_Summary_NrSpots.Titles.Item(2).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                    ChartControl_Summary_NrSpots.Series.Item(4).Visible = True
                    ChartControl_Summary_NrSpots.Series.Item(5).Visible = True
                    Dim myDiagram As XYDiagram = CType(ChartControl_Summary_NrSpots.Diagram, XYDiagram)
                    ' Silver marks the deepest level; every back step sets the label to Navy
                    ' again.
                    lblClickDrillDown.BackColor = System.Drawing.Color.Silver

                    ' At the deepest level the crosshair header shows arguments as day and month;
                    ' both back paths reset it to "{A}".
                    ChartControl_Summary_NrSpots.CrosshairOptions.GroupHeaderPattern = "{A:dd MMM}"

                End If

            End If
        End If

        ' Title clicks are checked even when a point was also hit; only a title whose text starts
        ' with "Back" acts here.
        Dim t = hi.ChartTitle
        If t IsNot Nothing AndAlso t.Text.StartsWith("Back") Then
            ' If series 2 is visible the chart is at the middle level, so it returns to the
            ' channel level and hides the clicked title.
            If ChartControl_Summary_NrSpots.Series(2).Visible = True Then

                ChartControl_Summary_NrSpots.Series.Item(0).Visible = True
                ChartControl_Summary_NrSpots.Series.Item(1).Visible = True
                Dim myDiagram As XYDiagram = CType(ChartControl_Summary_NrSpots.Diagram, XYDiagram)
                ChartControl_Summary_NrSpots.CrosshairOptions.GroupHeaderPattern = "{A}"
                ChartControl_Summary_NrSpots.Series.Item(2).Visible = False
                ChartControl_Summary_NrSpots.Series.Item(3).Visible = False
                t.Visibility = DevExpress.Utils.DefaultBoolean.[False]
                ChartControl_Summary_NrSpots.Titles.Item(1).Text = "Channels"

                ' The mode radio group is enabled again only once the chart is back at the top
                ' level.
                rgSummaryChartView.Enabled = True
                lblClickDrillDown.BackColor = System.Drawing.Color.Navy
            Else
                ' Otherwise the click comes from the deepest level, so it shows series 2/3 again
                ' with their filters still in place.
                ChartControl_Summary_NrSpots.Series.Item(2).Visible = True
                ChartControl_Summary_NrSpots.Series.Item(3).Visible = True

                Dim xD As DevExpress.XtraCharts.AxisX = CType(ChartControl_Summary_NrSpots.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX
                ' Restores the range saved when drilling down, with fixed side margins so the
                ' restored range is not widened automatically.
                xD.VisualRange.SetMinMaxValues(ChartControl_Summary_NrSpots_min, ChartControl_Summary_NrSpots_max)
                xD.VisualRange.AutoSideMargins = False
                xD.VisualRange.SideMarginsValue = 0.6
                Dim myDiagram As XYDiagram = CType(ChartControl_Summary_NrSpots.Diagram, XYDiagram)
                ChartControl_Summary_NrSpots.CrosshairOptions.GroupHeaderPattern = "{A}"
                ChartControl_Summary_NrSpots.Series.Item(4).Visible = False
                ChartControl_Summary_NrSpots.Series.Item(5).Visible = False
                ' Hides the advertiser title (2) and shows the channel-level title (1) again.
                ChartControl_Summary_NrSpots.Titles.Item(1).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                ChartControl_Summary_NrSpots.Titles.Item(2).Visibility = DevExpress.Utils.DefaultBoolean.[False]

                lblClickDrillDown.BackColor = System.Drawing.Color.Navy


            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like the spot chart but with one series per level: series 0 is channels, series 1 is
    ''' advertisers on one channel, and series 2 is one advertiser on that channel.
    ''' </summary>
    Private Sub ChartControl_Summary_GRPs_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChartControl_Summary_GRPs.MouseClick
        Dim hi = ChartControl_Summary_GRPs.CalcHitInfo(e.X, e.Y)
        Dim serPoint = hi.SeriesPoint
        If serPoint IsNot Nothing Then
            ' Disabled on any point click, including at the deepest level, and enabled again only
            ' on the back step to the top level.
            rgSummaryChartView.Enabled = False

            Dim caption = serPoint.Argument.ToString()
            Dim myDiagram As XYDiagram = CType(ChartControl_Summary_GRPs.Diagram, XYDiagram)

            If ChartControl_Summary_GRPs.Series(0).Visible = True Then
                myDiagram.AxisX.Label.TextPattern = Nothing
                ChartControl_Summary_GRPs.Series.Item(0).Visible = False
                ChartControl_Summary_GRPs.Series.Item(1).Name = "GRPs"
                ChartControl_Summary_GRPs.Series.Item(1).Visible = True
                ' Filters series 1 to the clicked channel, with single quotes doubled as in the
                ' spot chart.
                ChartControl_Summary_GRPs.Series.Item(1).FilterString = String.Format("[ch_name] = '{0}'", caption.Replace("'", "''"))

                ChartControl_Summary_GRPs.Titles.Item(0).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                ChartControl_Summary_GRPs.Titles.Item(1).Text = String.Format("Advertisers on '{0}'", caption)
                Call AutoZoom(ChartControl_Summary_GRPs)
            Else
                ' A point click acts only at the middle level; at the deepest level it only
                ' disables the radio group.
                If ChartControl_Summary_GRPs.Series(1).Visible = True Then
                    Dim xD As DevExpress.XtraCharts.AxisX = CType(ChartControl_Summary_GRPs.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX
                    ' Saves the middle level's axis range for the back step from the deepest
                    ' level.
                    ChartControl_Summary_GRPs_min = CStr(xD.VisualRange.MinValue)
                    ChartControl_Summary_GRPs_max = CStr(xD.VisualRange.MaxValue)

                    ' Arguments at the deepest level are shown as day and month.
                    myDiagram.AxisX.Label.TextPattern = "{A:dd MMM}"
                    Dim ChartString_In As String = ChartControl_Summary_GRPs.Series.Item(1).FilterString
                    ' Strips the field prefix from the channel filter: "[ch_name] = 'TV1'" becomes
                    ' "'TV1'", with its quotes kept.
                    Dim ChannelCaption As String = ChartString_In.Replace("[ch_name] = ", "")
                    ChartControl_Summary_GRPs.Series.Item(1).Visible = False
                    ChartControl_Summary_GRPs.Series.Item(2).Name = "GRPs"
                    ChartControl_Summary_GRPs.Series.Item(2).Visible = True
                    ' Chains the advertiser condition onto the channel filter: "[ch_name] = 'TV1'
                    ' And [cl_name] = 'C1'".
                    ChartControl_Summary_GRPs.Series.Item(2).FilterString = String.Format("{0} And [cl_name] = '{1}'", ChartString_In, caption.Replace("'", "''"))

                    ChartControl_Summary_GRPs.Titles.Item(0).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                    ChartControl_Summary_GRPs.Titles.Item(1).Visibility = DevExpress.Utils.DefaultBoolean.[False]
                    ChartControl_Summary_GRPs.Titles.Item(2).Text = String.Format("{0} on {1}", caption, ChannelCaption)
                    ChartControl_Summary_GRPs.Titles.Item(2).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                    lblClickDrillDown.BackColor = System.Drawing.Color.Silver

                End If
            End If
        End If

        Dim t = hi.ChartTitle
        If t IsNot Nothing AndAlso t.Text.StartsWith("Back") Then
            ' Series 1 visible means the middle level, so it returns to the channel series and
            ' hides the clicked title.
            If ChartControl_Summary_GRPs.Series(1).Visible = True Then
                ChartControl_Summary_GRPs.Series.Item(0).Visible = True
                ChartControl_Summary_GRPs.Series.Item(1).Visible = False
                t.Visibility = DevExpress.Utils.DefaultBoolean.[False]
                ChartControl_Summary_GRPs.Titles.Item(1).Text = "Channels"
                rgSummaryChartView.Enabled = True
                lblClickDrillDown.BackColor = System.Drawing.Color.Navy
            Else

                ' Otherwise it returns from the deepest level to series 1, whose channel filter is
                ' unchanged, and restores the saved range.
                ChartControl_Summary_GRPs.Series.Item(1).Visible = True
                Dim xD As DevExpress.XtraCharts.AxisX = CType(ChartControl_Summary_GRPs.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX
                xD.VisualRange.SetMinMaxValues(ChartControl_Summary_GRPs_min, ChartControl_Summary_GRPs_max)
                xD.VisualRange.AutoSideMargins = False
                xD.VisualRange.SideMarginsValue = 0.6
                ChartControl_Summary_GRPs.Series.Item(2).Visible = False
                ChartControl_Summary_GRPs.Titles.Item(1).Visibility = DevExpress.Utils.DefaultBoolean.[True]
                ChartControl_Summary_GRPs.Titles.Item(2).Visibility = DevExpress.Utils.DefaultBoolean.[False]

                ' Navy marks that the chart has left the deepest level.
                lblClickDrillDown.BackColor = System.Drawing.Color.Navy

            End If

        End If

    End Sub

#End Region

End Class
