' Sets up two charts, one of spot counts and one of GRPs, so the X axis can be zoomed and
' scrolled. It prepares the media-plan grid, company selector, filters and date options when the
' form loads. It also fetches plan data through three API calls into one DataSet. Load restricts
' non-admin users to their own company and fills the month list before calling Populate, then
' restores saved settings and sets the date filter panel. ReadData_API reads the month and company
' selectors and returns media plans, spots and statistics as tables 0, 1 and 2, then regroups the
' grid to match the chosen month. RefreshData repopulates using the focused row's cm_ct_ID.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports MyLibUtils.MyMsgBox

Partial Public Class frmScheduleMediaPlans
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ChartControl_Summary_NrSpots_min As String = ""
    Dim ChartControl_Summary_NrSpots_max As String = ""
    Dim ChartControl_Summary_GRPs_min As String = ""
    Dim ChartControl_Summary_GRPs_max As String = ""
    Dim isPopulateFilters As Boolean = False
    Dim isPopulateFilter_Media As Boolean = False
    Dim isPopulateFilter_Channels As Boolean = False
    Dim isPopulateFilter_Advertisers As Boolean = False
    Dim isPopulateFilter_Campaigns As Boolean = False
    Dim defaultBarWidth As Double = 0

    Public Sub New()
        InitializeComponent()

        ChartControl_Summary_NrSpots.Dock = DockStyle.Fill
        ChartControl_Summary_GRPs.Dock = DockStyle.Fill

        ' Both charts get identical zoom, scroll and scale-break settings, so a change to one
        ' block usually belongs in the other too.
        Dim myChartDiagramSpots As XYDiagram = CType(ChartControl_Summary_NrSpots.Diagram, XYDiagram)
        myChartDiagramSpots.EnableAxisXZooming = True
        myChartDiagramSpots.ZoomingOptions.UseKeyboard = True
        myChartDiagramSpots.ZoomingOptions.UseKeyboardWithMouse = True
        myChartDiagramSpots.ZoomingOptions.UseMouseWheel = True
        myChartDiagramSpots.ZoomingOptions.UseTouchDevice = True
        myChartDiagramSpots.EnableAxisXScrolling = True
        myChartDiagramSpots.ScrollingOptions.UseKeyboard = True
        myChartDiagramSpots.ScrollingOptions.UseMouse = True
        myChartDiagramSpots.ScrollingOptions.UseScrollBars = True
        myChartDiagramSpots.ScrollingOptions.UseTouchDevice = True
        ' Automatic scale breaks on the Y axis, at most two, keep a few very tall bars from
        ' flattening the rest of the chart.
        myChartDiagramSpots.AxisY.AutoScaleBreaks.Enabled = True
        myChartDiagramSpots.AxisY.AutoScaleBreaks.MaxCount = 2

        Dim myChartDiagramGRPs As XYDiagram = CType(ChartControl_Summary_GRPs.Diagram, XYDiagram)
        myChartDiagramGRPs.EnableAxisXZooming = True
        myChartDiagramGRPs.ZoomingOptions.UseKeyboard = True
        myChartDiagramGRPs.ZoomingOptions.UseKeyboardWithMouse = True
        myChartDiagramGRPs.ZoomingOptions.UseMouseWheel = True
        myChartDiagramGRPs.ZoomingOptions.UseTouchDevice = True
        myChartDiagramGRPs.EnableAxisXScrolling = True
        myChartDiagramGRPs.ScrollingOptions.UseKeyboard = True
        myChartDiagramGRPs.ScrollingOptions.UseMouse = True
        myChartDiagramGRPs.ScrollingOptions.UseScrollBars = True
        myChartDiagramGRPs.ScrollingOptions.UseTouchDevice = True
        myChartDiagramGRPs.AxisY.AutoScaleBreaks.Enabled = True
        myChartDiagramGRPs.AxisY.AutoScaleBreaks.MaxCount = 2

    End Sub

    Private Sub frmScheduleMediaPlans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' isLoading is reset only at the end of this handler, so it stays True if any step below
        ' throws.
        isLoading = True

        txtFilter.Visible = False

        If barchkShowGroupBy.Checked Then
            GridView_mediaplans.OptionsView.ShowGroupPanel = True
        Else
            GridView_mediaplans.OptionsView.ShowGroupPanel = False
        End If

        UcSelectCompany.oUser = MainModule.oUser
        UcSelectCompany.Populate("0")
        ' Non-admin users are locked to their own company: the selector is read-only and the
        ' agency panel and ag_name column are hidden.
        If MainModule.oUser.u_role_id <> UserRoles.Admin Then
            UcSelectCompany.EditValue = MainModule.oUser.u_cy_id
            UcSelectCompany.IsReadOnly = True
            PanelControl_Agency.Visible = False
            GridView_mediaplans.Columns("ag_name").Visible = False
        End If

        Populate_barcmbMonth()

        Functii.CloseWaitDialog()

        Populate("")

        rgChartView.EditValue = "Aired/NotAired"

        ' The timer is one-shot because its Tick handler disables it, so the filter panel
        ' auto-hides once, shortly after loading.
        TimerDockFilter.Enabled = True

        ShowTotals_CheckedChanged()

        ' The auto-load checkbox must be restored first, because it decides whether the saved
        ' pivot layout is loaded at all.
        Settings_Load("barSummary_AutoLoad")
        If barSummary_AutoLoad.Checked = True Then
            Settings_Load("pivot_mediaplans")
        End If

        Settings_Load("chkCheckOnClick")
        ' Series are renamed by position: index 0 becomes Aired and index 1 becomes NotAired, so
        ' the chart's series order must not change.
        ChartControl_Summary_NrSpots.Series.Item(0).Name = "Aired"
        ChartControl_Summary_NrSpots.Series.Item(1).Name = "NotAired"

        ' Both values are tick counts turned into dates with New Date(Long). If they are equal,
        ' the date filter panel is hidden. Otherwise option 0 shows everything up to the last
        ' date, and option 1 shows data until the last as-run date and keeps its ticks in Tag.
        Dim lastAsRunDate As Long = GetLasAsRunDate()
        Dim showFrom As DateTime = New Date(lastAsRunDate)
        Dim lastDate As Long = GetLastDate()
        Dim showTo As DateTime = New Date(lastDate)
        If lastAsRunDate = lastDate Then
            PanelControl_FilterDate.Visible = False
        Else
            rgShowTill.Properties.Items.Item(0).Description = String.Format("ALL ({0})", showTo.ToString("dd MMM yyyy, ddd"))
            rgShowTill.Properties.Items.Item(1).Description = String.Format("Till {0}", showFrom.ToString("dd MMM yyyy, ddd"))
            rgShowTill.Properties.Items.Item(1).Tag = lastAsRunDate
            PanelControl_FilterDate.Visible = True
        End If

        isLoading = False
    End Sub

    Private Sub TimerDockFilter_Tick(sender As Object, e As EventArgs) Handles TimerDockFilter.Tick
        TimerDockFilter.Enabled = False
        DockPanel_Filter.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    Private Sub barRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barRefresh.ItemClick
        RefreshData()
    End Sub
    Private Sub RefreshData()
        ' GetDataRow returns Nothing for an invalid handle, so with no focused row, for example in
        ' an empty grid, nothing is reloaded.
        Dim currentRow As DataRow = GridView_mediaplans.GetDataRow(GridView_mediaplans.FocusedRowHandle)
        If Not currentRow Is Nothing Then
            Dim ID As String = currentRow("cm_ct_ID")
            Populate(ID)
        End If
    End Sub


    Private Function ReadData_API() As DataSet
        Dim ResultDataSet As New DataSet
        Dim mediaplanDS As New DataSet
        Dim SpotsDS As New DataSet
        Dim StatisticsDS As New DataSet

        Dim tmpDT As DataTable
        Dim da = New SqlDataAdapter
        Dim sqlConnection1 = New SqlConnection
        Dim cmd = New SqlCommand

        Try
            ' Progress runs over three steps. Each step's value is the step number times 100
            ' divided by 3, giving about 33, 67 and 100 percent. The third step computes iProgress
            ' + 1 without incrementing.
            Dim iProgress As Integer = 0
            Dim iProgressMaxim As Integer = 3
            Dim FilterMonth As String = barcmbMonth.EditValue
            Dim agencyID As Integer = Functii.IsNull(UcSelectCompany.EditValue, 0)

            Functii.SetWaitDialogCaption("get mediaplans")
            iProgress += 1
            Functii.SetProgressWaitDialog((iProgress * 100) / iProgressMaxim)
            Dim Result = DBConnectorMsSQL.forIntegration.Schedule_Statistics_GetMediaPlans_API(MainModule.oUser.mAPIroot, agencyID, FilterMonth)
            ' On an API error the matching DataSet stays a new empty one with no tables. Tables(0)
            ' below then throws, and the Catch returns Nothing.
            If Not Result.hasError Then
                mediaplanDS = CType(Result.Result, DataSet)
            End If

            Functii.SetWaitDialogCaption("get spots")
            iProgress += 1
            Functii.SetProgressWaitDialog((iProgress * 100) / iProgressMaxim)
            Result = DBConnectorMsSQL.forIntegration.Schedule_Statistics_GetSpots_API(MainModule.oUser.mAPIroot, agencyID, FilterMonth)
            If Not Result.hasError Then
                SpotsDS = CType(Result.Result, DataSet)
            End If

            Functii.SetWaitDialogCaption("get statistics")
            Functii.SetProgressWaitDialog(((iProgress + 1) * 100) / iProgressMaxim)
            Result = DBConnectorMsSQL.forIntegration.Schedule_Statistics_GetStatistics_API(MainModule.oUser.mAPIroot, agencyID, FilterMonth)
            If Not Result.hasError Then
                StatisticsDS = CType(Result.Result, DataSet)
            End If

            ' Tables are copied because a DataTable can belong to only one DataSet. The result
            ' keeps the order media plans, spots, statistics.
            tmpDT = mediaplanDS.Tables(0).Copy()
            ResultDataSet.Tables.Add(tmpDT)

            tmpDT = SpotsDS.Tables(0).Copy()
            ResultDataSet.Tables.Add(tmpDT)

            tmpDT = StatisticsDS.Tables(0).Copy()
            ResultDataSet.Tables.Add(tmpDT)

            ' Grouping is rebuilt on every read. "All" groups by month, then media, then channel,
            ' while a single month leaves out the month level.
            GridView_mediaplans.ClearGrouping()

            If FilterMonth = "All" Then
                GridView_mediaplans.Columns("mpMonthYear").GroupIndex = 0
                GridView_mediaplans.Columns("m_name").GroupIndex = 1
                GridView_mediaplans.Columns("ch_name").GroupIndex = 2
            Else
                GridView_mediaplans.Columns("m_name").GroupIndex = 0
                GridView_mediaplans.Columns("ch_name").GroupIndex = 1
            End If

        Catch ex As Exception
            ' Callers get Nothing after any failure, once the error box has been shown, and must
            ' check for it before using the tables.
            ResultDataSet = Nothing
            MyErrorBox(ex, 0)

        Finally
            da.Dispose()
            cmd.Dispose()
            sqlConnection1.Dispose()

        End Try

        Return ResultDataSet
    End Function

End Class
