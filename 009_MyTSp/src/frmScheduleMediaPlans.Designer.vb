Partial Class frmScheduleMediaPlans
    Inherits DevExpress.XtraEditors.XtraForm

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue3 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule4 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue4 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim PivotGridFormatRule1 As DevExpress.XtraPivotGrid.PivotGridFormatRule = New DevExpress.XtraPivotGrid.PivotGridFormatRule()
        Dim FormatConditionRuleExpression2 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim FormatRuleTotalTypeSettings2 As DevExpress.XtraPivotGrid.FormatRuleTotalTypeSettings = New DevExpress.XtraPivotGrid.FormatRuleTotalTypeSettings()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel2 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel3 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim ChartTitle1 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim ChartTitle2 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim ChartTitle3 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim XyDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series4 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel1 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView1 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series5 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel2 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView2 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series6 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel3 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView3 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series7 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel4 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView4 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series8 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel5 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView5 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series12 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesLabel6 As DevExpress.XtraCharts.StackedBarSeriesLabel = New DevExpress.XtraCharts.StackedBarSeriesLabel()
        Dim StackedBarSeriesView8 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim ChartTitle4 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim ChartTitle5 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim ChartTitle6 As DevExpress.XtraCharts.ChartTitle = New DevExpress.XtraCharts.ChartTitle()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule5 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue5 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule6 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue6 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule7 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue7 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule8 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue8 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule9 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue9 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule10 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue10 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule11 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue11 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule12 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule13 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression3 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim XyDiagram3 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series9 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesView6 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim Series10 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBarSeriesView7 As DevExpress.XtraCharts.StackedBarSeriesView = New DevExpress.XtraCharts.StackedBarSeriesView()
        Dim XyDiagram4 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series11 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Me.GridView__byDay = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_mediaplans = New DevExpress.XtraGrid.GridControl()
        Me.GridView__spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView_mediaplans = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13_percentIn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12_Out = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68_percentAired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66_NotAired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43_percentIn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45_Out = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69_percentAired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn71_NotAired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49_InOut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73_Aired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn54_cmasrunh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49_sPiB = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13_monPiB_NrSpinB = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PivotGridField5_sch_ID = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PrcScheduleViewMediaPlansSpotsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsScheduleSpots = New MyTSp.dsScheduleSpots()
        Me.PanelControl_Agency = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.BarManagerMain = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.mbarExport = New DevExpress.XtraBars.BarSubItem()
        Me.barExportList = New DevExpress.XtraBars.BarButtonItem()
        Me.barExportDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.barExportSummary = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.barcmbMonth = New DevExpress.XtraBars.BarEditItem()
        Me.ricmbMonths = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.barRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarManagerSummary = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.barSummaryOptions = New DevExpress.XtraBars.BarSubItem()
        Me.barSummary_SaveLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.barSummary_LoadLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.barSummary_AutoLoad = New DevExpress.XtraBars.BarCheckItem()
        Me.barSummary_ClearLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.barSummary_RowTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barSummary_RowGrandTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barSummary_ColumnTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barSummary_ColumnGrandTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barShowHideChart = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.XtraTabPage_MediaPlan_Summary = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PivotGridControl_mediaplans = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField4_cm_grp = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField6 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField7 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField8 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField9 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField10 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField11 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField12 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField13 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField14 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField16 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField17 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField18 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField19 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField23 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.ChartControl_Summary_GRPs = New DevExpress.XtraCharts.ChartControl()
        Me.ChartControl_Summary_NrSpots = New DevExpress.XtraCharts.ChartControl()
        Me.lblClickDrillDown = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.rgSummaryChartView = New DevExpress.XtraEditors.RadioGroup()
        Me.PanelControl_FilterDate = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.rgShowTill = New DevExpress.XtraEditors.RadioGroup()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.DockPanel_Filter = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.GroupControl_Campaigns = New DevExpress.XtraEditors.GroupControl()
        Me.lst_Campaigns = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.GroupControl_Advertisers = New DevExpress.XtraEditors.GroupControl()
        Me.lst_Advertisers = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.GroupControl_Channels = New DevExpress.XtraEditors.GroupControl()
        Me.lst_Channels = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.GroupControl_Media = New DevExpress.XtraEditors.GroupControl()
        Me.lst_Media = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.chkCheckOnClick = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdClearFilter = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFilter = New DevExpress.XtraEditors.LabelControl()
        Me.chkScaleBreaks = New DevExpress.XtraEditors.CheckEdit()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BarManagerDetails = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar7 = New DevExpress.XtraBars.Bar()
        Me.barchkShowGroupBy = New DevExpress.XtraBars.BarCheckItem()
        Me.Bar8 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.XtraTabPage_MediaPlan_Details = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControlData = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl_mediaplan = New DevExpress.XtraEditors.GroupControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_byDay = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl_byDay = New DevExpress.XtraGrid.GridControl()
        Me.GridView_byDay = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage_spots = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl_spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage_chart = New DevExpress.XtraTab.XtraTabPage()
        Me.ChartControl_mediaplan = New DevExpress.XtraCharts.ChartControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.rgChartView = New DevExpress.XtraEditors.RadioGroup()
        Me.XtraTabPage_PiB = New DevExpress.XtraTab.XtraTabPage()
        Me.PivotGridControl_PiB = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField4 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField5 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField15 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField20 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField21 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField22 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.ChartControl_PiB = New DevExpress.XtraCharts.ChartControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.XtraTabControl_Main = New DevExpress.XtraTab.XtraTabControl()
        Me.DsByDayBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsByDay = New MyTSp.dsByDay()
        Me.TimerDockFilter = New System.Windows.Forms.Timer(Me.components)
        CType(Me.GridView__byDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_mediaplans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView__spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_mediaplans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrcScheduleViewMediaPlansSpotsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsScheduleSpots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl_Agency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_Agency.SuspendLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_MediaPlan_Summary.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PivotGridControl_mediaplans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl_Summary_GRPs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl_Summary_NrSpots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.rgSummaryChartView.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl_FilterDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_FilterDate.SuspendLayout()
        CType(Me.rgShowTill.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel_Filter.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.GroupControl_Campaigns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Campaigns.SuspendLayout()
        CType(Me.lst_Campaigns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_Advertisers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Advertisers.SuspendLayout()
        CType(Me.lst_Advertisers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_Channels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Channels.SuspendLayout()
        CType(Me.lst_Channels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_Media, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Media.SuspendLayout()
        CType(Me.lst_Media, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckOnClick.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkScaleBreaks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_MediaPlan_Details.SuspendLayout()
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel2.SuspendLayout()
        Me.SplitContainerControlMain.SuspendLayout()
        CType(Me.PanelControlData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlData.SuspendLayout()
        CType(Me.GroupControl_mediaplan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_mediaplan.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage_byDay.SuspendLayout()
        CType(Me.GridControl_byDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_byDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_spots.SuspendLayout()
        CType(Me.GridControl_spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_spots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_chart.SuspendLayout()
        CType(Me.ChartControl_mediaplan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBarSeriesView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.rgChartView.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_PiB.SuspendLayout()
        CType(Me.PivotGridControl_PiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl_PiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Main.SuspendLayout()
        CType(Me.DsByDayBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsByDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridView__byDay
        '
        Me.GridView__byDay.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn19, Me.GridColumn17, Me.GridColumn18})
        Me.GridView__byDay.GridControl = Me.GridControl_mediaplans
        Me.GridView__byDay.Name = "GridView__byDay"
        Me.GridView__byDay.OptionsBehavior.Editable = False
        Me.GridView__byDay.OptionsBehavior.ReadOnly = True
        Me.GridView__byDay.OptionsView.ColumnAutoWidth = False
        Me.GridView__byDay.OptionsView.ShowFooter = True
        Me.GridView__byDay.OptionsView.ShowGroupPanel = False
        Me.GridView__byDay.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn14, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Date"
        Me.GridColumn14.DisplayFormat.FormatString = "dd.MM.yyyy ddd"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn14.FieldName = "MPdate"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 200
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "GRPs"
        Me.GridColumn15.DisplayFormat.FormatString = "n1"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn15.FieldName = "GRPs"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GRPs", "{0:n1}")})
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        Me.GridColumn15.Width = 112
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Nr"
        Me.GridColumn16.FieldName = "Cnt"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Cnt", "{0:n0}")})
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 2
        Me.GridColumn16.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "%In"
        Me.GridColumn19.DisplayFormat.FormatString = "p0"
        Me.GridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn19.FieldName = "GridColumn19"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.UnboundDataType = GetType(Decimal)
        Me.GridColumn19.UnboundExpression = "ToDecimal([In]) / ToDecimal([Cnt])"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 3
        Me.GridColumn19.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "In"
        Me.GridColumn17.FieldName = "In"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "In", "{0:n0}")})
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        Me.GridColumn17.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Out"
        Me.GridColumn18.FieldName = "Out"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Out", "{0:n0}")})
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        Me.GridColumn18.Width = 112
        '
        'GridControl_mediaplans
        '
        Me.GridControl_mediaplans.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.GridView__byDay
        GridLevelNode1.RelationName = "byDay"
        GridLevelNode2.LevelTemplate = Me.GridView__spots
        GridLevelNode2.RelationName = "Spots"
        Me.GridControl_mediaplans.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1, GridLevelNode2})
        Me.GridControl_mediaplans.Location = New System.Drawing.Point(2, 2)
        Me.GridControl_mediaplans.MainView = Me.GridView_mediaplans
        Me.GridControl_mediaplans.Name = "GridControl_mediaplans"
        Me.GridControl_mediaplans.Size = New System.Drawing.Size(1631, 471)
        Me.GridControl_mediaplans.TabIndex = 0
        Me.GridControl_mediaplans.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView__spots, Me.GridView_mediaplans, Me.GridView__byDay})
        '
        'GridView__spots
        '
        Me.GridView__spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn39, Me.GridColumn22, Me.GridColumn20, Me.GridColumn21, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38})
        Me.GridView__spots.GridControl = Me.GridControl_mediaplans
        Me.GridView__spots.Name = "GridView__spots"
        Me.GridView__spots.OptionsBehavior.Editable = False
        Me.GridView__spots.OptionsBehavior.ReadOnly = True
        Me.GridView__spots.OptionsView.ColumnAutoWidth = False
        Me.GridView__spots.OptionsView.ShowFooter = True
        Me.GridView__spots.OptionsView.ShowGroupPanel = False
        Me.GridView__spots.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn39, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn20, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn21, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Date"
        Me.GridColumn39.DisplayFormat.FormatString = "dd.MM.yyyy ddd"
        Me.GridColumn39.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn39.FieldName = "MPdate"
        Me.GridColumn39.MinWidth = 30
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 0
        Me.GridColumn39.Width = 112
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Timeband"
        Me.GridColumn22.FieldName = "Timeband"
        Me.GridColumn22.MinWidth = 30
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 1
        Me.GridColumn22.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Timeslot"
        Me.GridColumn20.FieldName = "Timeslot"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 2
        Me.GridColumn20.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "InOut"
        Me.GridColumn21.FieldName = "InOut"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        Me.GridColumn21.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Spot name"
        Me.GridColumn23.FieldName = "MPspname"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "MPspname", "{0}")})
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 4
        Me.GridColumn23.Width = 112
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Sp.Lg"
        Me.GridColumn24.FieldName = "MPsplg"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 5
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "P.Timeslot"
        Me.GridColumn25.FieldName = "DPtimeslot"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 6
        Me.GridColumn25.Width = 112
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Program"
        Me.GridColumn26.FieldName = "DPprogramul"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 7
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "AsRunHour"
        Me.GridColumn27.FieldName = "cmasrunh"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 8
        Me.GridColumn27.Width = 112
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "GRP"
        Me.GridColumn28.DisplayFormat.FormatString = "n1"
        Me.GridColumn28.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn28.FieldName = "cm_grp"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "cm_grp", "{0:n1}")})
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 9
        Me.GridColumn28.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Rtg"
        Me.GridColumn29.DisplayFormat.FormatString = "n1"
        Me.GridColumn29.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn29.FieldName = "cm_rtg"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 10
        Me.GridColumn29.Width = 112
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Spot type"
        Me.GridColumn30.FieldName = "typ_name"
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 11
        Me.GridColumn30.Width = 112
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "ar_advertiser"
        Me.GridColumn31.FieldName = "ar_advertiser"
        Me.GridColumn31.MinWidth = 30
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 12
        Me.GridColumn31.Width = 112
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "ar_brand"
        Me.GridColumn32.FieldName = "ar_brand"
        Me.GridColumn32.MinWidth = 30
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 13
        Me.GridColumn32.Width = 112
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "ar_broadcast"
        Me.GridColumn33.FieldName = "ar_broadcast"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 14
        Me.GridColumn33.Width = 112
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "ar_campaign"
        Me.GridColumn34.FieldName = "ar_campaign"
        Me.GridColumn34.MinWidth = 30
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 15
        Me.GridColumn34.Width = 112
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "ar_model"
        Me.GridColumn35.FieldName = "ar_model"
        Me.GridColumn35.MinWidth = 30
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 16
        Me.GridColumn35.Width = 112
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "ar_lg"
        Me.GridColumn36.FieldName = "ar_length"
        Me.GridColumn36.MinWidth = 30
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 17
        Me.GridColumn36.Width = 112
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "ar_pib"
        Me.GridColumn37.FieldName = "ar_pib"
        Me.GridColumn37.MinWidth = 30
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 18
        Me.GridColumn37.Width = 112
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "ar_spib"
        Me.GridColumn38.FieldName = "ar_spib"
        Me.GridColumn38.MinWidth = 30
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 19
        Me.GridColumn38.Width = 112
        '
        'GridView_mediaplans
        '
        Me.GridView_mediaplans.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn13, Me.GridColumn4, Me.GridColumn9, Me.GridColumn10, Me.GridColumn13_percentIn, Me.GridColumn11, Me.GridColumn12_Out, Me.GridColumn68_percentAired, Me.GridColumn67, Me.GridColumn66_NotAired, Me.GridColumn45, Me.GridColumn43, Me.GridColumn12, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn72, Me.GridColumn49})
        GridFormatRule1.Column = Me.GridColumn13_percentIn
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue1.Value1 = New Decimal(New Integer() {1, 0, 0, 0})
        GridFormatRule1.Rule = FormatConditionRuleValue1
        GridFormatRule2.Column = Me.GridColumn12_Out
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleValue2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue2.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue2.Value1 = 0
        GridFormatRule2.Rule = FormatConditionRuleValue2
        GridFormatRule3.Column = Me.GridColumn68_percentAired
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleValue3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue3.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue3.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue3.Value1 = New Decimal(New Integer() {1, 0, 0, 0})
        GridFormatRule3.Rule = FormatConditionRuleValue3
        GridFormatRule4.Column = Me.GridColumn66_NotAired
        GridFormatRule4.Name = "Format3"
        FormatConditionRuleValue4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue4.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue4.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue4.Value1 = 0
        GridFormatRule4.Rule = FormatConditionRuleValue4
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule1)
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule2)
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule3)
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule4)
        Me.GridView_mediaplans.GridControl = Me.GridControl_mediaplans
        Me.GridView_mediaplans.GroupCount = 3
        Me.GridView_mediaplans.Name = "GridView_mediaplans"
        Me.GridView_mediaplans.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView_mediaplans.OptionsBehavior.Editable = False
        Me.GridView_mediaplans.OptionsBehavior.ReadOnly = True
        Me.GridView_mediaplans.OptionsFind.AlwaysVisible = True
        Me.GridView_mediaplans.OptionsView.ColumnAutoWidth = False
        Me.GridView_mediaplans.OptionsView.ShowAutoFilterRow = True
        Me.GridView_mediaplans.OptionsView.ShowFooter = True
        Me.GridView_mediaplans.OptionsView.ShowGroupedColumns = True
        Me.GridView_mediaplans.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn7, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn2, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Number"
        Me.GridColumn1.DisplayFormat.FormatString = "#### ## ###"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "cm_ct_nr"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Channel"
        Me.GridColumn2.FieldName = "ch_name"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "ch_name", "{0}")})
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 112
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Advertiser"
        Me.GridColumn3.FieldName = "cl_name"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Alias"
        Me.GridColumn13.FieldName = "cln_name"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 3
        Me.GridColumn13.Width = 112
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Campaign"
        Me.GridColumn4.FieldName = "pr_name"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "pr_name", "{0}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        Me.GridColumn4.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GRPs"
        Me.GridColumn9.DisplayFormat.FormatString = "n1"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "GRP"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        Me.GridColumn9.Width = 112
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Nr"
        Me.GridColumn10.FieldName = "Cnt"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 6
        Me.GridColumn10.Width = 112
        '
        'GridColumn13_percentIn
        '
        Me.GridColumn13_percentIn.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13_percentIn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13_percentIn.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13_percentIn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13_percentIn.Caption = "%In"
        Me.GridColumn13_percentIn.DisplayFormat.FormatString = "p0"
        Me.GridColumn13_percentIn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13_percentIn.FieldName = "percentIn"
        Me.GridColumn13_percentIn.MinWidth = 30
        Me.GridColumn13_percentIn.Name = "GridColumn13_percentIn"
        Me.GridColumn13_percentIn.UnboundDataType = GetType(Decimal)
        Me.GridColumn13_percentIn.UnboundExpression = "ToDecimal([In]) / ToDecimal([Cnt])"
        Me.GridColumn13_percentIn.Visible = True
        Me.GridColumn13_percentIn.VisibleIndex = 7
        Me.GridColumn13_percentIn.Width = 112
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "In"
        Me.GridColumn11.FieldName = "In"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 8
        Me.GridColumn11.Width = 112
        '
        'GridColumn12_Out
        '
        Me.GridColumn12_Out.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12_Out.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12_Out.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12_Out.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12_Out.Caption = "Out"
        Me.GridColumn12_Out.FieldName = "Out"
        Me.GridColumn12_Out.MinWidth = 30
        Me.GridColumn12_Out.Name = "GridColumn12_Out"
        Me.GridColumn12_Out.Visible = True
        Me.GridColumn12_Out.VisibleIndex = 9
        Me.GridColumn12_Out.Width = 112
        '
        'GridColumn68_percentAired
        '
        Me.GridColumn68_percentAired.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn68_percentAired.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn68_percentAired.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn68_percentAired.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn68_percentAired.Caption = "%Aired"
        Me.GridColumn68_percentAired.DisplayFormat.FormatString = "p0"
        Me.GridColumn68_percentAired.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn68_percentAired.FieldName = "percentAired"
        Me.GridColumn68_percentAired.MinWidth = 30
        Me.GridColumn68_percentAired.Name = "GridColumn68_percentAired"
        Me.GridColumn68_percentAired.UnboundDataType = GetType(Decimal)
        Me.GridColumn68_percentAired.UnboundExpression = "ToDecimal([Aired]) / ToDecimal([Cnt])"
        Me.GridColumn68_percentAired.Visible = True
        Me.GridColumn68_percentAired.VisibleIndex = 10
        Me.GridColumn68_percentAired.Width = 112
        '
        'GridColumn67
        '
        Me.GridColumn67.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn67.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn67.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn67.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn67.Caption = "Aired"
        Me.GridColumn67.DisplayFormat.FormatString = "n0"
        Me.GridColumn67.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn67.FieldName = "Aired"
        Me.GridColumn67.MinWidth = 30
        Me.GridColumn67.Name = "GridColumn67"
        Me.GridColumn67.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Aired", "{0:n0}")})
        Me.GridColumn67.Visible = True
        Me.GridColumn67.VisibleIndex = 11
        Me.GridColumn67.Width = 112
        '
        'GridColumn66_NotAired
        '
        Me.GridColumn66_NotAired.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn66_NotAired.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn66_NotAired.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn66_NotAired.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn66_NotAired.Caption = "NotAired"
        Me.GridColumn66_NotAired.DisplayFormat.FormatString = "n0"
        Me.GridColumn66_NotAired.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn66_NotAired.FieldName = "NotAired"
        Me.GridColumn66_NotAired.MinWidth = 30
        Me.GridColumn66_NotAired.Name = "GridColumn66_NotAired"
        Me.GridColumn66_NotAired.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NotAired", "{0:n0}")})
        Me.GridColumn66_NotAired.Visible = True
        Me.GridColumn66_NotAired.VisibleIndex = 12
        Me.GridColumn66_NotAired.Width = 112
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "Start"
        Me.GridColumn45.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn45.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn45.FieldName = "MPdateMin"
        Me.GridColumn45.MinWidth = 30
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 13
        Me.GridColumn45.Width = 112
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "End"
        Me.GridColumn43.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn43.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn43.FieldName = "MPdateMax"
        Me.GridColumn43.MinWidth = 30
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 14
        Me.GridColumn43.Width = 112
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "DaysLeft"
        Me.GridColumn12.FieldName = "GridColumn12"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.UnboundDataType = GetType(Integer)
        Me.GridColumn12.UnboundExpression = "DateDiffDay(Today(), [MPdateMax])"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 15
        Me.GridColumn12.Width = 112
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Target"
        Me.GridColumn5.FieldName = "tg_name"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 16
        Me.GridColumn5.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Company"
        Me.GridColumn6.FieldName = "ag_name"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 17
        Me.GridColumn6.Width = 112
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "MonthYear"
        Me.GridColumn7.FieldName = "mpMonthYear"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 19
        Me.GridColumn7.Width = 112
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Media"
        Me.GridColumn8.FieldName = "m_name"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 18
        Me.GridColumn8.Width = 112
        '
        'GridColumn72
        '
        Me.GridColumn72.Caption = "cm_ct_ID"
        Me.GridColumn72.FieldName = "cm_ct_ID"
        Me.GridColumn72.MinWidth = 30
        Me.GridColumn72.Name = "GridColumn72"
        Me.GridColumn72.Width = 112
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "AliasID"
        Me.GridColumn49.FieldName = "AliasID"
        Me.GridColumn49.MinWidth = 30
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.Width = 112
        '
        'GridColumn43_percentIn
        '
        Me.GridColumn43_percentIn.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn43_percentIn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn43_percentIn.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn43_percentIn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn43_percentIn.Caption = "%In"
        Me.GridColumn43_percentIn.DisplayFormat.FormatString = "p0"
        Me.GridColumn43_percentIn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn43_percentIn.FieldName = "percentIn"
        Me.GridColumn43_percentIn.MinWidth = 30
        Me.GridColumn43_percentIn.Name = "GridColumn43_percentIn"
        Me.GridColumn43_percentIn.UnboundDataType = GetType(Decimal)
        Me.GridColumn43_percentIn.UnboundExpression = "ToDecimal([In]) / ToDecimal([Cnt])"
        Me.GridColumn43_percentIn.Visible = True
        Me.GridColumn43_percentIn.VisibleIndex = 3
        Me.GridColumn43_percentIn.Width = 112
        '
        'GridColumn45_Out
        '
        Me.GridColumn45_Out.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45_Out.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45_Out.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45_Out.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45_Out.Caption = "Out"
        Me.GridColumn45_Out.DisplayFormat.FormatString = "n0"
        Me.GridColumn45_Out.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn45_Out.FieldName = "Out"
        Me.GridColumn45_Out.MinWidth = 30
        Me.GridColumn45_Out.Name = "GridColumn45_Out"
        Me.GridColumn45_Out.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Out", "{0:n0}")})
        Me.GridColumn45_Out.Visible = True
        Me.GridColumn45_Out.VisibleIndex = 5
        Me.GridColumn45_Out.Width = 112
        '
        'GridColumn69_percentAired
        '
        Me.GridColumn69_percentAired.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn69_percentAired.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn69_percentAired.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn69_percentAired.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn69_percentAired.Caption = "%Aired"
        Me.GridColumn69_percentAired.DisplayFormat.FormatString = "p0"
        Me.GridColumn69_percentAired.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn69_percentAired.FieldName = "percentAired"
        Me.GridColumn69_percentAired.MinWidth = 30
        Me.GridColumn69_percentAired.Name = "GridColumn69_percentAired"
        Me.GridColumn69_percentAired.UnboundDataType = GetType(Decimal)
        Me.GridColumn69_percentAired.UnboundExpression = "ToDecimal([Aired]) / ToDecimal([Cnt])"
        Me.GridColumn69_percentAired.Visible = True
        Me.GridColumn69_percentAired.VisibleIndex = 6
        Me.GridColumn69_percentAired.Width = 112
        '
        'GridColumn71_NotAired
        '
        Me.GridColumn71_NotAired.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn71_NotAired.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn71_NotAired.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn71_NotAired.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn71_NotAired.Caption = "NotAired"
        Me.GridColumn71_NotAired.DisplayFormat.FormatString = "n0"
        Me.GridColumn71_NotAired.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn71_NotAired.FieldName = "NotAired"
        Me.GridColumn71_NotAired.MinWidth = 30
        Me.GridColumn71_NotAired.Name = "GridColumn71_NotAired"
        Me.GridColumn71_NotAired.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NotAired", "{0:n0}")})
        Me.GridColumn71_NotAired.Visible = True
        Me.GridColumn71_NotAired.VisibleIndex = 8
        Me.GridColumn71_NotAired.Width = 112
        '
        'GridColumn49_InOut
        '
        Me.GridColumn49_InOut.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn49_InOut.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49_InOut.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49_InOut.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49_InOut.Caption = "InOut"
        Me.GridColumn49_InOut.FieldName = "InOut"
        Me.GridColumn49_InOut.MinWidth = 30
        Me.GridColumn49_InOut.Name = "GridColumn49_InOut"
        Me.GridColumn49_InOut.Visible = True
        Me.GridColumn49_InOut.VisibleIndex = 3
        Me.GridColumn49_InOut.Width = 112
        '
        'GridColumn73_Aired
        '
        Me.GridColumn73_Aired.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn73_Aired.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn73_Aired.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn73_Aired.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn73_Aired.Caption = "Aired"
        Me.GridColumn73_Aired.FieldName = "Aired"
        Me.GridColumn73_Aired.MinWidth = 30
        Me.GridColumn73_Aired.Name = "GridColumn73_Aired"
        Me.GridColumn73_Aired.UnboundDataType = GetType(String)
        Me.GridColumn73_Aired.UnboundExpression = "Iif([cmasrunh] = '00:00:00:00', 'no', 'yes')"
        Me.GridColumn73_Aired.Visible = True
        Me.GridColumn73_Aired.VisibleIndex = 4
        Me.GridColumn73_Aired.Width = 112
        '
        'GridColumn54_cmasrunh
        '
        Me.GridColumn54_cmasrunh.Caption = "AsRunHour"
        Me.GridColumn54_cmasrunh.FieldName = "cmasrunh"
        Me.GridColumn54_cmasrunh.MinWidth = 30
        Me.GridColumn54_cmasrunh.Name = "GridColumn54_cmasrunh"
        Me.GridColumn54_cmasrunh.Visible = True
        Me.GridColumn54_cmasrunh.VisibleIndex = 9
        Me.GridColumn54_cmasrunh.Width = 112
        '
        'GridColumn49_sPiB
        '
        Me.GridColumn49_sPiB.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn49_sPiB.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49_sPiB.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49_sPiB.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49_sPiB.Caption = "sPiB"
        Me.GridColumn49_sPiB.FieldName = "sPiB"
        Me.GridColumn49_sPiB.MinWidth = 30
        Me.GridColumn49_sPiB.Name = "GridColumn49_sPiB"
        Me.GridColumn49_sPiB.ToolTip = "Special Postion in Break achived"
        Me.GridColumn49_sPiB.UnboundDataType = GetType(String)
        Me.GridColumn49_sPiB.UnboundExpression = "Iif(IsNullOrEmpty([ar_pib]), ?, [ar_pib] = 1, 'First', [ar_pib] = [ar_spib], 'La" &
    "st', [ar_pib] = 2, 'Second', [ar_pib] = [ar_spib] - 1, 'BeforeLast', ?)"
        Me.GridColumn49_sPiB.Visible = True
        Me.GridColumn49_sPiB.VisibleIndex = 19
        Me.GridColumn49_sPiB.Width = 112
        '
        'GridColumn13_monPiB_NrSpinB
        '
        Me.GridColumn13_monPiB_NrSpinB.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13_monPiB_NrSpinB.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13_monPiB_NrSpinB.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13_monPiB_NrSpinB.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13_monPiB_NrSpinB.Caption = "monPiB/NrSpinB"
        Me.GridColumn13_monPiB_NrSpinB.FieldName = "monPiB_NrSpinB"
        Me.GridColumn13_monPiB_NrSpinB.MinWidth = 30
        Me.GridColumn13_monPiB_NrSpinB.Name = "GridColumn13_monPiB_NrSpinB"
        Me.GridColumn13_monPiB_NrSpinB.ToolTip = "Position in break / Number of spots in break from monitoring company"
        Me.GridColumn13_monPiB_NrSpinB.UnboundDataType = GetType(String)
        Me.GridColumn13_monPiB_NrSpinB.UnboundExpression = "Iif(IsNullOrEmpty([ar_pib]) = False, [ar_pib] + '/' + [ar_spib], '')"
        Me.GridColumn13_monPiB_NrSpinB.Visible = True
        Me.GridColumn13_monPiB_NrSpinB.VisibleIndex = 20
        Me.GridColumn13_monPiB_NrSpinB.Width = 112
        '
        'PivotGridField5_sch_ID
        '
        Me.PivotGridField5_sch_ID.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField5_sch_ID.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField5_sch_ID.AreaIndex = 1
        Me.PivotGridField5_sch_ID.Caption = "NrSpots"
        Me.PivotGridField5_sch_ID.CellFormat.FormatString = "n0"
        Me.PivotGridField5_sch_ID.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField5_sch_ID.FieldName = "sch_ID"
        Me.PivotGridField5_sch_ID.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField5_sch_ID.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField5_sch_ID.Name = "PivotGridField5_sch_ID"
        Me.PivotGridField5_sch_ID.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Count
        Me.PivotGridField5_sch_ID.TotalCellFormat.FormatString = "n0"
        Me.PivotGridField5_sch_ID.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField5_sch_ID.TotalValueFormat.FormatString = "n0"
        Me.PivotGridField5_sch_ID.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField5_sch_ID.ValueFormat.FormatString = "n0"
        Me.PivotGridField5_sch_ID.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'PrcScheduleViewMediaPlansSpotsBindingSource
        '
        Me.PrcScheduleViewMediaPlansSpotsBindingSource.DataMember = "prcSchedule_View_MediaPlans_Spots"
        Me.PrcScheduleViewMediaPlansSpotsBindingSource.DataSource = Me.DsScheduleSpots
        '
        'DsScheduleSpots
        '
        Me.DsScheduleSpots.DataSetName = "dsScheduleSpots"
        Me.DsScheduleSpots.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PanelControl_Agency
        '
        Me.PanelControl_Agency.Controls.Add(Me.CheckEdit1)
        Me.PanelControl_Agency.Controls.Add(Me.chkScaleBreaks)
        Me.PanelControl_Agency.Controls.Add(Me.UcSelectCompany)
        Me.PanelControl_Agency.Controls.Add(Me.LabelControl1)
        Me.PanelControl_Agency.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl_Agency.Location = New System.Drawing.Point(0, 40)
        Me.PanelControl_Agency.Name = "PanelControl_Agency"
        Me.PanelControl_Agency.Size = New System.Drawing.Size(1645, 40)
        Me.PanelControl_Agency.TabIndex = 3
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(905, 11)
        Me.CheckEdit1.MenuManager = Me.BarManagerMain
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "CheckEdit1"
        Me.CheckEdit1.Size = New System.Drawing.Size(112, 23)
        Me.CheckEdit1.TabIndex = 7
        Me.CheckEdit1.Visible = False
        '
        'BarManagerMain
        '
        Me.BarManagerMain.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManagerMain.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerMain.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerMain.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerMain.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerMain.DockManager = Me.DockManager1
        Me.BarManagerMain.Form = Me
        Me.BarManagerMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barExportList, Me.barRefresh, Me.barcmbMonth, Me.BarStaticItem1, Me.mbarExport, Me.barExportDetails, Me.barExportSummary})
        Me.BarManagerMain.MainMenu = Me.Bar2
        Me.BarManagerMain.MaxItemId = 9
        Me.BarManagerMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ricmbMonths})
        Me.BarManagerMain.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mbarExport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.barcmbMonth, "", False, True, True, 151), New DevExpress.XtraBars.LinkPersistInfo(Me.barRefresh)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'mbarExport
        '
        Me.mbarExport.Caption = "Export"
        Me.mbarExport.Id = 4
        Me.mbarExport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barExportList), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportSummary)})
        Me.mbarExport.Name = "mbarExport"
        '
        'barExportList
        '
        Me.barExportList.Caption = "Export list"
        Me.barExportList.Id = 0
        Me.barExportList.Name = "barExportList"
        '
        'barExportDetails
        '
        Me.barExportDetails.Caption = "Export details"
        Me.barExportDetails.Id = 5
        Me.barExportDetails.Name = "barExportDetails"
        '
        'barExportSummary
        '
        Me.barExportSummary.Caption = "Export summary"
        Me.barExportSummary.Id = 7
        Me.barExportSummary.Name = "barExportSummary"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "View:"
        Me.BarStaticItem1.Id = 3
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'barcmbMonth
        '
        Me.barcmbMonth.Caption = "Month"
        Me.barcmbMonth.Edit = Me.ricmbMonths
        Me.barcmbMonth.Id = 2
        Me.barcmbMonth.Name = "barcmbMonth"
        '
        'ricmbMonths
        '
        Me.ricmbMonths.AutoHeight = False
        Me.ricmbMonths.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbMonths.Name = "ricmbMonths"
        '
        'barRefresh
        '
        Me.barRefresh.Caption = "Refresh"
        Me.barRefresh.Id = 1
        Me.barRefresh.ImageOptions.Image = My.Resources.Resources.refresh_16x16
        Me.barRefresh.ImageOptions.LargeImage = My.Resources.Resources.refresh_32x32
        Me.barRefresh.Name = "barRefresh"
        Me.barRefresh.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        Me.Bar3.Visible = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerMain
        Me.barDockControlTop.Size = New System.Drawing.Size(2008, 40)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 1129)
        Me.barDockControlBottom.Manager = Me.BarManagerMain
        Me.barDockControlBottom.Size = New System.Drawing.Size(2008, 24)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 40)
        Me.barDockControlLeft.Manager = Me.BarManagerMain
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 1089)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(2008, 40)
        Me.barDockControlRight.Manager = Me.BarManagerMain
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 1089)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManagerDetails
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel_Filter})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl", "DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl", "DevExpress.XtraBars.ToolbarForm.ToolbarFormControl"})
        '
        'BarManagerSummary
        '
        Me.BarManagerSummary.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4, Me.Bar5})
        Me.BarManagerSummary.DockControls.Add(Me.BarDockControl1)
        Me.BarManagerSummary.DockControls.Add(Me.BarDockControl2)
        Me.BarManagerSummary.DockControls.Add(Me.BarDockControl3)
        Me.BarManagerSummary.DockControls.Add(Me.BarDockControl4)
        Me.BarManagerSummary.DockManager = Me.DockManager1
        Me.BarManagerSummary.Form = Me.XtraTabPage_MediaPlan_Summary
        Me.BarManagerSummary.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barSummaryOptions, Me.barSummary_SaveLayout, Me.barSummary_LoadLayout, Me.BarButtonItem4, Me.barSummary_RowTotals, Me.barSummary_RowGrandTotals, Me.barSummary_ColumnTotals, Me.barSummary_ColumnGrandTotals, Me.barSummary_ClearLayout, Me.barSummary_AutoLoad, Me.barShowHideChart})
        Me.BarManagerSummary.MainMenu = Me.Bar4
        Me.BarManagerSummary.MaxItemId = 12
        Me.BarManagerSummary.StatusBar = Me.Bar5
        '
        'Bar4
        '
        Me.Bar4.BarName = "Main menu"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barSummaryOptions), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowHideChart)})
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DrawBorder = False
        Me.Bar4.OptionsBar.MultiLine = True
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Main menu"
        '
        'barSummaryOptions
        '
        Me.barSummaryOptions.Caption = "Options"
        Me.barSummaryOptions.Id = 1
        Me.barSummaryOptions.ImageOptions.Image = My.Resources.Resources.pagesetup_16x16
        Me.barSummaryOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_SaveLayout), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_LoadLayout), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_AutoLoad), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_ClearLayout), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_RowTotals, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_RowGrandTotals), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_ColumnTotals), New DevExpress.XtraBars.LinkPersistInfo(Me.barSummary_ColumnGrandTotals)})
        Me.barSummaryOptions.Name = "barSummaryOptions"
        Me.barSummaryOptions.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barSummary_SaveLayout
        '
        Me.barSummary_SaveLayout.Caption = "Save Layout"
        Me.barSummary_SaveLayout.Id = 2
        Me.barSummary_SaveLayout.Name = "barSummary_SaveLayout"
        '
        'barSummary_LoadLayout
        '
        Me.barSummary_LoadLayout.Caption = "Load Layout"
        Me.barSummary_LoadLayout.Id = 3
        Me.barSummary_LoadLayout.Name = "barSummary_LoadLayout"
        '
        'barSummary_AutoLoad
        '
        Me.barSummary_AutoLoad.Caption = "Auto Load Layout"
        Me.barSummary_AutoLoad.Id = 10
        Me.barSummary_AutoLoad.Name = "barSummary_AutoLoad"
        '
        'barSummary_ClearLayout
        '
        Me.barSummary_ClearLayout.Caption = "Clear Layout"
        Me.barSummary_ClearLayout.Id = 9
        Me.barSummary_ClearLayout.Name = "barSummary_ClearLayout"
        '
        'barSummary_RowTotals
        '
        Me.barSummary_RowTotals.BindableChecked = True
        Me.barSummary_RowTotals.Caption = "Show Row Totals"
        Me.barSummary_RowTotals.Checked = True
        Me.barSummary_RowTotals.Id = 5
        Me.barSummary_RowTotals.Name = "barSummary_RowTotals"
        '
        'barSummary_RowGrandTotals
        '
        Me.barSummary_RowGrandTotals.BindableChecked = True
        Me.barSummary_RowGrandTotals.Caption = "Show Row Grand Totals"
        Me.barSummary_RowGrandTotals.Checked = True
        Me.barSummary_RowGrandTotals.Id = 6
        Me.barSummary_RowGrandTotals.Name = "barSummary_RowGrandTotals"
        '
        'barSummary_ColumnTotals
        '
        Me.barSummary_ColumnTotals.Caption = "Show Colum Totals"
        Me.barSummary_ColumnTotals.Id = 7
        Me.barSummary_ColumnTotals.Name = "barSummary_ColumnTotals"
        '
        'barSummary_ColumnGrandTotals
        '
        Me.barSummary_ColumnGrandTotals.Caption = "Show Colum Grand Totals"
        Me.barSummary_ColumnGrandTotals.Id = 8
        Me.barSummary_ColumnGrandTotals.Name = "barSummary_ColumnGrandTotals"
        '
        'barShowHideChart
        '
        Me.barShowHideChart.Caption = "Show/Hide chart"
        Me.barShowHideChart.Id = 11
        Me.barShowHideChart.ImageOptions.Image = My.Resources.Resources.chart2_16x16
        Me.barShowHideChart.ImageOptions.LargeImage = My.Resources.Resources.chart2_32x32
        Me.barShowHideChart.Name = "barShowHideChart"
        Me.barShowHideChart.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'Bar5
        '
        Me.Bar5.BarName = "Status bar"
        Me.Bar5.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar5.DockCol = 0
        Me.Bar5.DockRow = 0
        Me.Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar5.OptionsBar.AllowQuickCustomization = False
        Me.Bar5.OptionsBar.DrawDragBorder = False
        Me.Bar5.OptionsBar.UseWholeRow = True
        Me.Bar5.Text = "Status bar"
        Me.Bar5.Visible = False
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.BarManagerSummary
        Me.BarDockControl1.Size = New System.Drawing.Size(1635, 40)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 986)
        Me.BarDockControl2.Manager = Me.BarManagerSummary
        Me.BarDockControl2.Size = New System.Drawing.Size(1635, 24)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 40)
        Me.BarDockControl3.Manager = Me.BarManagerSummary
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 946)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1635, 40)
        Me.BarDockControl4.Manager = Me.BarManagerSummary
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 946)
        '
        'XtraTabPage_MediaPlan_Summary
        '
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.SplitContainerControl1)
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.PanelControl_FilterDate)
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.BarDockControl3)
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.BarDockControl4)
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.BarDockControl2)
        Me.XtraTabPage_MediaPlan_Summary.Controls.Add(Me.BarDockControl1)
        Me.XtraTabPage_MediaPlan_Summary.Name = "XtraTabPage_MediaPlan_Summary"
        Me.XtraTabPage_MediaPlan_Summary.Size = New System.Drawing.Size(1635, 1010)
        Me.XtraTabPage_MediaPlan_Summary.Text = "Summary"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 88)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PivotGridControl_mediaplans)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ChartControl_Summary_GRPs)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ChartControl_Summary_NrSpots)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.lblClickDrillDown)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1635, 898)
        Me.SplitContainerControl1.SplitterPosition = 824
        Me.SplitContainerControl1.TabIndex = 5
        '
        'PivotGridControl_mediaplans
        '
        Me.PivotGridControl_mediaplans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl_mediaplans.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField1, Me.PivotGridField2, Me.PivotGridField3, Me.PivotGridField4_cm_grp, Me.PivotGridField5_sch_ID, Me.PivotGridField6, Me.PivotGridField7, Me.PivotGridField8, Me.PivotGridField9, Me.PivotGridField10, Me.PivotGridField11, Me.PivotGridField12, Me.PivotGridField13, Me.PivotGridField14, Me.PivotGridField16, Me.PivotGridField17, Me.PivotGridField18, Me.PivotGridField19, Me.PivotGridField23})
        PivotGridFormatRule1.Measure = Me.PivotGridField5_sch_ID
        PivotGridFormatRule1.Name = "Format0"
        FormatConditionRuleExpression2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression2.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression2.Expression = "[Aired] = 'NotAired' And [PivotGridField5_sch_ID] > 0"
        PivotGridFormatRule1.Rule = FormatConditionRuleExpression2
        FormatRuleTotalTypeSettings2.ApplyToCustomTotalCell = False
        FormatRuleTotalTypeSettings2.ApplyToGrandTotalCell = False
        FormatRuleTotalTypeSettings2.ApplyToTotalCell = False
        PivotGridFormatRule1.Settings = FormatRuleTotalTypeSettings2
        Me.PivotGridControl_mediaplans.FormatRules.Add(PivotGridFormatRule1)
        Me.PivotGridControl_mediaplans.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl_mediaplans.MenuManager = Me.BarManagerMain
        Me.PivotGridControl_mediaplans.Name = "PivotGridControl_mediaplans"
        Me.PivotGridControl_mediaplans.OptionsData.DataProcessingEngine = DevExpress.XtraPivotGrid.PivotDataProcessingEngine.Optimized
        Me.PivotGridControl_mediaplans.Size = New System.Drawing.Size(824, 898)
        Me.PivotGridControl_mediaplans.TabIndex = 0
        '
        'PivotGridField1
        '
        Me.PivotGridField1.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField1.AreaIndex = 0
        Me.PivotGridField1.Caption = "Channel"
        Me.PivotGridField1.FieldName = "ch_name"
        Me.PivotGridField1.Name = "PivotGridField1"
        Me.PivotGridField1.Width = 200
        '
        'PivotGridField2
        '
        Me.PivotGridField2.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField2.AreaIndex = 1
        Me.PivotGridField2.Caption = "Advertiser"
        Me.PivotGridField2.FieldName = "cl_name"
        Me.PivotGridField2.Name = "PivotGridField2"
        Me.PivotGridField2.Width = 200
        '
        'PivotGridField3
        '
        Me.PivotGridField3.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField3.AreaIndex = 1
        Me.PivotGridField3.Caption = "Campaign"
        Me.PivotGridField3.FieldName = "pr_name"
        Me.PivotGridField3.Name = "PivotGridField3"
        Me.PivotGridField3.Width = 250
        '
        'PivotGridField4_cm_grp
        '
        Me.PivotGridField4_cm_grp.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField4_cm_grp.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField4_cm_grp.AreaIndex = 0
        Me.PivotGridField4_cm_grp.Caption = "GRPs"
        Me.PivotGridField4_cm_grp.CellFormat.FormatString = "n1"
        Me.PivotGridField4_cm_grp.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4_cm_grp.FieldName = "cm_grp"
        Me.PivotGridField4_cm_grp.GrandTotalCellFormat.FormatString = "n1"
        Me.PivotGridField4_cm_grp.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4_cm_grp.Name = "PivotGridField4_cm_grp"
        Me.PivotGridField4_cm_grp.TotalCellFormat.FormatString = "n1"
        Me.PivotGridField4_cm_grp.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4_cm_grp.TotalValueFormat.FormatString = "n1"
        Me.PivotGridField4_cm_grp.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4_cm_grp.ValueFormat.FormatString = "n1"
        Me.PivotGridField4_cm_grp.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'PivotGridField6
        '
        Me.PivotGridField6.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField6.AreaIndex = 7
        Me.PivotGridField6.Caption = "InOut"
        Me.PivotGridField6.FieldName = "InOut"
        Me.PivotGridField6.Name = "PivotGridField6"
        '
        'PivotGridField7
        '
        Me.PivotGridField7.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField7.AreaIndex = 9
        Me.PivotGridField7.Caption = "Timeband"
        Me.PivotGridField7.FieldName = "Timeband"
        Me.PivotGridField7.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField7.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField7.Name = "PivotGridField7"
        '
        'PivotGridField8
        '
        Me.PivotGridField8.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField8.AreaIndex = 5
        Me.PivotGridField8.Caption = "cm_asrunh"
        Me.PivotGridField8.CellFormat.FormatString = "n0"
        Me.PivotGridField8.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField8.FieldName = "cm_asrunh"
        Me.PivotGridField8.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField8.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField8.Name = "PivotGridField8"
        Me.PivotGridField8.TotalCellFormat.FormatString = "n0"
        Me.PivotGridField8.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField8.TotalValueFormat.FormatString = "n0"
        Me.PivotGridField8.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField8.ValueFormat.FormatString = "n0"
        Me.PivotGridField8.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField8.Visible = False
        '
        'PivotGridField9
        '
        Me.PivotGridField9.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField9.AreaIndex = 2
        Me.PivotGridField9.Caption = "LengthSpots"
        Me.PivotGridField9.CellFormat.FormatString = "n0"
        Me.PivotGridField9.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField9.FieldName = "MPsplg"
        Me.PivotGridField9.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField9.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField9.Name = "PivotGridField9"
        Me.PivotGridField9.TotalCellFormat.FormatString = "n0"
        Me.PivotGridField9.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField9.TotalValueFormat.FormatString = "n0"
        Me.PivotGridField9.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField9.ValueFormat.FormatString = "n0"
        Me.PivotGridField9.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'PivotGridField10
        '
        Me.PivotGridField10.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField10.AreaIndex = 8
        Me.PivotGridField10.Caption = "MonthYear"
        Me.PivotGridField10.FieldName = "mpMonthYear"
        Me.PivotGridField10.Name = "PivotGridField10"
        '
        'PivotGridField11
        '
        Me.PivotGridField11.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField11.AreaIndex = 0
        Me.PivotGridField11.Caption = "Media"
        Me.PivotGridField11.FieldName = "m_name"
        Me.PivotGridField11.Name = "PivotGridField11"
        Me.PivotGridField11.Width = 200
        '
        'PivotGridField12
        '
        Me.PivotGridField12.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField12.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField12.AreaIndex = 0
        Me.PivotGridField12.Caption = "Aired"
        Me.PivotGridField12.Name = "PivotGridField12"
        Me.PivotGridField12.UnboundExpression = "Iif([cm_asrunh] > 0, 'Aired', 'NotAired')"
        Me.PivotGridField12.UnboundFieldName = "Aired"
        Me.PivotGridField12.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'PivotGridField13
        '
        Me.PivotGridField13.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField13.AreaIndex = 12
        Me.PivotGridField13.Caption = "Type"
        Me.PivotGridField13.FieldName = "typ_name"
        Me.PivotGridField13.Name = "PivotGridField13"
        '
        'PivotGridField14
        '
        Me.PivotGridField14.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField14.AreaIndex = 10
        Me.PivotGridField14.Caption = "Date"
        Me.PivotGridField14.CellFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField14.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField14.FieldName = "MPdate"
        Me.PivotGridField14.Name = "PivotGridField14"
        Me.PivotGridField14.ValueFormat.FormatString = "d"
        Me.PivotGridField14.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        '
        'PivotGridField16
        '
        Me.PivotGridField16.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField16.AreaIndex = 3
        Me.PivotGridField16.Caption = "monAdvertiser"
        Me.PivotGridField16.FieldName = "ar_advertiser"
        Me.PivotGridField16.Name = "PivotGridField16"
        Me.PivotGridField16.ToolTips.HeaderText = "Advertiser from monitoring company"
        '
        'PivotGridField17
        '
        Me.PivotGridField17.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField17.AreaIndex = 4
        Me.PivotGridField17.Caption = "monBrand"
        Me.PivotGridField17.FieldName = "ar_brand"
        Me.PivotGridField17.Name = "PivotGridField17"
        Me.PivotGridField17.ToolTips.HeaderText = "Brand from monitoring company"
        '
        'PivotGridField18
        '
        Me.PivotGridField18.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField18.AreaIndex = 5
        Me.PivotGridField18.Caption = "monCampaign"
        Me.PivotGridField18.FieldName = "ar_campaign"
        Me.PivotGridField18.Name = "PivotGridField18"
        Me.PivotGridField18.ToolTips.HeaderText = "Campaign from monitoring company"
        '
        'PivotGridField19
        '
        Me.PivotGridField19.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField19.AreaIndex = 6
        Me.PivotGridField19.Caption = "monModel"
        Me.PivotGridField19.FieldName = "ar_model"
        Me.PivotGridField19.Name = "PivotGridField19"
        Me.PivotGridField19.ToolTips.HeaderText = "Model from monitoring company"
        '
        'PivotGridField23
        '
        Me.PivotGridField23.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField23.AreaIndex = 11
        Me.PivotGridField23.Caption = "Week"
        Me.PivotGridField23.FieldName = "MPdate"
        Me.PivotGridField23.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateWeekYear
        Me.PivotGridField23.Name = "PivotGridField23"
        Me.PivotGridField23.UnboundFieldName = "PivotGridField23"
        '
        'ChartControl_Summary_GRPs
        '
        Me.ChartControl_Summary_GRPs.DataSource = Me.DsScheduleSpots.prcSchedule_View_MediaPlans_Spots
        XyDiagram1.AxisX.Label.TextPattern = "{A:dd.MM}"
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.AutoScaleBreaks.Enabled = True
        XyDiagram1.AxisY.AutoScaleBreaks.MaxCount = 2
        XyDiagram1.AxisY.AutoScaleBreaks.Tag = ""
        XyDiagram1.AxisY.ScaleBreakOptions.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        XyDiagram1.AxisY.ScaleBreakOptions.SizeInPixels = 20
        XyDiagram1.AxisY.ScaleBreakOptions.Style = DevExpress.XtraCharts.ScaleBreakStyle.Straight
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl_Summary_GRPs.Diagram = XyDiagram1
        Me.ChartControl_Summary_GRPs.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartControl_Summary_GRPs.Location = New System.Drawing.Point(403, 75)
        Me.ChartControl_Summary_GRPs.Name = "ChartControl_Summary_GRPs"
        Me.ChartControl_Summary_GRPs.RuntimeHitTesting = True
        Series1.ArgumentDataMember = "ch_name"
        Series1.CrosshairLabelPattern = "{A}: {V:n1}"
        Series1.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        SideBySideBarSeriesLabel1.TextPattern = "{V:n1}"
        Series1.Label = SideBySideBarSeriesLabel1
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series1.Name = "GRPs"
        Series1.QualitativeSummaryOptions.SummaryFunction = "SUM([cm_grp])"
        Series1.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series2.ArgumentDataMember = "cl_name"
        Series2.CrosshairLabelPattern = "{A}: {V:n1}"
        Series2.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        Series2.FilterString = "[ch_name] = ?"
        SideBySideBarSeriesLabel2.TextPattern = "{V:n1}"
        Series2.Label = SideBySideBarSeriesLabel2
        Series2.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series2.Name = "Series 2"
        Series2.QualitativeSummaryOptions.SummaryFunction = "SUM([cm_grp])"
        Series2.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series2.Visible = False
        Series3.ArgumentDataMember = "MPdate"
        Series3.CrosshairLabelPattern = "{A:dd MMM, ddd}: {V:n1}"
        Series3.DateTimeSummaryOptions.SummaryFunction = "SUM([cm_grp])"
        SideBySideBarSeriesLabel3.TextPattern = "{V:n1}"
        Series3.Label = SideBySideBarSeriesLabel3
        Series3.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series3.Name = "Series 1"
        Series3.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series3.Visible = False
        Me.ChartControl_Summary_GRPs.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2, Series3}
        Me.ChartControl_Summary_GRPs.Size = New System.Drawing.Size(372, 905)
        Me.ChartControl_Summary_GRPs.TabIndex = 3
        ChartTitle1.Alignment = System.Drawing.StringAlignment.Near
        ChartTitle1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle1.Text = "Back to the main view…"
        ChartTitle1.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartTitle1.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        ChartTitle2.Text = "Channels"
        ChartTitle3.Text = "Advertisers"
        ChartTitle3.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartControl_Summary_GRPs.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle1, ChartTitle2, ChartTitle3})
        Me.ChartControl_Summary_GRPs.Visible = False
        '
        'ChartControl_Summary_NrSpots
        '
        Me.ChartControl_Summary_NrSpots.DataSource = Me.DsScheduleSpots.prcSchedule_View_MediaPlans_Spots
        XyDiagram2.AxisX.Label.TextPattern = "{A:dd.MM}"
        XyDiagram2.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram2.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl_Summary_NrSpots.Diagram = XyDiagram2
        Me.ChartControl_Summary_NrSpots.Location = New System.Drawing.Point(13, 74)
        Me.ChartControl_Summary_NrSpots.Name = "ChartControl_Summary_NrSpots"
        Me.ChartControl_Summary_NrSpots.RuntimeHitTesting = True
        Series4.ArgumentDataMember = "ch_name"
        Series4.CrosshairLabelPattern = "{S}: {V:n0}"
        Series4.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        Series4.FilterString = "[cm_asrunh] <> 0L"
        StackedBarSeriesLabel1.TextPattern = "{V:n0}"
        Series4.Label = StackedBarSeriesLabel1
        Series4.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series4.Name = "Series 1"
        Series4.QualitativeSummaryOptions.SummaryFunction = "COUNT()"
        Series4.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series4.View = StackedBarSeriesView1
        Series5.ArgumentDataMember = "ch_name"
        Series5.CrosshairLabelPattern = "{S}: {V:n0}"
        Series5.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        Series5.FilterString = "[cm_asrunh] = 0L"
        StackedBarSeriesLabel2.TextPattern = "{V:n0}"
        Series5.Label = StackedBarSeriesLabel2
        Series5.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series5.Name = "Series 3"
        Series5.QualitativeSummaryOptions.SummaryFunction = "COUNT()"
        Series5.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series5.View = StackedBarSeriesView2
        Series6.ArgumentDataMember = "cl_name"
        Series6.CrosshairLabelPattern = "{S}: {V:n0}"
        Series6.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        Series6.FilterString = "[ch_name] = ?"
        StackedBarSeriesLabel3.TextPattern = "{V:n0}"
        Series6.Label = StackedBarSeriesLabel3
        Series6.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series6.Name = "Series 2"
        Series6.QualitativeSummaryOptions.SummaryFunction = "COUNT()"
        Series6.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series6.View = StackedBarSeriesView3
        Series6.Visible = False
        Series7.ArgumentDataMember = "cl_name"
        Series7.CrosshairLabelPattern = "{S}: {V:n0}"
        Series7.DataSource = Me.PrcScheduleViewMediaPlansSpotsBindingSource
        StackedBarSeriesLabel4.TextPattern = "{V:n0}"
        Series7.Label = StackedBarSeriesLabel4
        Series7.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series7.Name = "Series 4"
        Series7.QualitativeSummaryOptions.SummaryFunction = "COUNT()"
        Series7.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series7.View = StackedBarSeriesView4
        Series7.Visible = False
        Series8.ArgumentDataMember = "MPdate"
        Series8.CrosshairLabelPattern = "{S}: {V:n0}"
        Series8.DateTimeSummaryOptions.SummaryFunction = "COUNT()"
        StackedBarSeriesLabel5.TextPattern = "{V:n0}"
        Series8.Label = StackedBarSeriesLabel5
        Series8.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series8.LegendTextPattern = "{A:dd MMM, ddd}"
        Series8.Name = "Series 5"
        Series8.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series8.View = StackedBarSeriesView5
        Series8.Visible = False
        Series12.ArgumentDataMember = "MPdate"
        Series12.CrosshairLabelPattern = "{S}: {V:n0}"
        Series12.DateTimeSummaryOptions.SummaryFunction = "COUNT()"
        StackedBarSeriesLabel6.TextPattern = "{V:n0}"
        Series12.Label = StackedBarSeriesLabel6
        Series12.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series12.LegendTextPattern = "{A:dd MMM, ddd}"
        Series12.Name = "Series 6"
        Series12.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
        Series12.View = StackedBarSeriesView8
        Series12.Visible = False
        Me.ChartControl_Summary_NrSpots.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series4, Series5, Series6, Series7, Series8, Series12}
        Me.ChartControl_Summary_NrSpots.Size = New System.Drawing.Size(372, 905)
        Me.ChartControl_Summary_NrSpots.TabIndex = 0
        ChartTitle4.Alignment = System.Drawing.StringAlignment.Near
        ChartTitle4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartTitle4.Text = "Back to the main view…"
        ChartTitle4.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartTitle4.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        ChartTitle5.Text = "Channels"
        ChartTitle6.Text = "Advertiser"
        ChartTitle6.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartControl_Summary_NrSpots.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {ChartTitle4, ChartTitle5, ChartTitle6})
        '
        'lblClickDrillDown
        '
        Me.lblClickDrillDown.Appearance.BackColor = System.Drawing.Color.Navy
        Me.lblClickDrillDown.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblClickDrillDown.Appearance.Options.UseBackColor = True
        Me.lblClickDrillDown.Appearance.Options.UseForeColor = True
        Me.lblClickDrillDown.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblClickDrillDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClickDrillDown.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblClickDrillDown.Location = New System.Drawing.Point(0, 41)
        Me.lblClickDrillDown.Name = "lblClickDrillDown"
        Me.lblClickDrillDown.Padding = New System.Windows.Forms.Padding(6)
        Me.lblClickDrillDown.Size = New System.Drawing.Size(802, 31)
        Me.lblClickDrillDown.TabIndex = 4
        Me.lblClickDrillDown.Text = "Click on bars to drilldown to more detailed info"
        Me.lblClickDrillDown.ToolTip = "Click to hide"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.rgSummaryChartView)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(802, 41)
        Me.PanelControl2.TabIndex = 2
        '
        'rgSummaryChartView
        '
        Me.rgSummaryChartView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rgSummaryChartView.EditValue = "Aired/NotAired"
        Me.rgSummaryChartView.Location = New System.Drawing.Point(0, 0)
        Me.rgSummaryChartView.MenuManager = Me.BarManagerMain
        Me.rgSummaryChartView.Name = "rgSummaryChartView"
        Me.rgSummaryChartView.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgSummaryChartView.Properties.Appearance.Options.UseFont = True
        Me.rgSummaryChartView.Properties.Columns = 3
        Me.rgSummaryChartView.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Aired/NotAired", "Aired/NotAired"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GRPs", "GRPs"), New DevExpress.XtraEditors.Controls.RadioGroupItem("In/Out", "In/Out")})
        Me.rgSummaryChartView.Size = New System.Drawing.Size(802, 41)
        Me.rgSummaryChartView.TabIndex = 1
        '
        'PanelControl_FilterDate
        '
        Me.PanelControl_FilterDate.Controls.Add(Me.LabelControl2)
        Me.PanelControl_FilterDate.Controls.Add(Me.rgShowTill)
        Me.PanelControl_FilterDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl_FilterDate.Location = New System.Drawing.Point(0, 40)
        Me.PanelControl_FilterDate.Name = "PanelControl_FilterDate"
        Me.PanelControl_FilterDate.Size = New System.Drawing.Size(1635, 48)
        Me.PanelControl_FilterDate.TabIndex = 10
        Me.PanelControl_FilterDate.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(17, 14)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(45, 19)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Show:"
        '
        'rgShowTill
        '
        Me.rgShowTill.EditValue = 0
        Me.rgShowTill.Location = New System.Drawing.Point(78, 5)
        Me.rgShowTill.MenuManager = Me.BarManagerMain
        Me.rgShowTill.Name = "rgShowTill"
        Me.rgShowTill.Properties.Columns = 4
        Me.rgShowTill.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "ALL"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Till Date")})
        Me.rgShowTill.Size = New System.Drawing.Size(477, 38)
        Me.rgShowTill.TabIndex = 0
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Show Row Totals"
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'DockPanel_Filter
        '
        Me.DockPanel_Filter.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel_Filter.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel_Filter.ID = New System.Guid("452a2c7a-2381-44df-af2e-0408c6cc8433")
        Me.DockPanel_Filter.ImageOptions.Image = My.Resources.Resources.masterfilter_16x161
        Me.DockPanel_Filter.Location = New System.Drawing.Point(1645, 40)
        Me.DockPanel_Filter.Name = "DockPanel_Filter"
        Me.DockPanel_Filter.Options.ShowCloseButton = False
        Me.DockPanel_Filter.OriginalSize = New System.Drawing.Size(363, 200)
        Me.DockPanel_Filter.Size = New System.Drawing.Size(363, 1089)
        Me.DockPanel_Filter.Text = "Filter"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.XtraScrollableControl1)
        Me.DockPanel1_Container.Controls.Add(Me.cmdClearFilter)
        Me.DockPanel1_Container.Controls.Add(Me.txtFilter)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(7, 30)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(352, 1055)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.GroupControl_Campaigns)
        Me.XtraScrollableControl1.Controls.Add(Me.GroupControl_Advertisers)
        Me.XtraScrollableControl1.Controls.Add(Me.GroupControl_Channels)
        Me.XtraScrollableControl1.Controls.Add(Me.GroupControl_Media)
        Me.XtraScrollableControl1.Controls.Add(Me.chkCheckOnClick)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 65)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(352, 990)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'GroupControl_Campaigns
        '
        Me.GroupControl_Campaigns.Controls.Add(Me.lst_Campaigns)
        Me.GroupControl_Campaigns.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" clear ", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_Campaigns.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Campaigns.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Campaigns.Location = New System.Drawing.Point(0, 670)
        Me.GroupControl_Campaigns.Name = "GroupControl_Campaigns"
        Me.GroupControl_Campaigns.Size = New System.Drawing.Size(352, 295)
        Me.GroupControl_Campaigns.TabIndex = 4
        Me.GroupControl_Campaigns.Text = "Campaigns"
        '
        'lst_Campaigns
        '
        Me.lst_Campaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Campaigns.Location = New System.Drawing.Point(2, 34)
        Me.lst_Campaigns.Name = "lst_Campaigns"
        Me.lst_Campaigns.Size = New System.Drawing.Size(348, 259)
        Me.lst_Campaigns.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lst_Campaigns.TabIndex = 0
        '
        'GroupControl_Advertisers
        '
        Me.GroupControl_Advertisers.Controls.Add(Me.lst_Advertisers)
        Me.GroupControl_Advertisers.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" clear ", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_Advertisers.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Advertisers.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Advertisers.Location = New System.Drawing.Point(0, 415)
        Me.GroupControl_Advertisers.Name = "GroupControl_Advertisers"
        Me.GroupControl_Advertisers.Size = New System.Drawing.Size(352, 255)
        Me.GroupControl_Advertisers.TabIndex = 3
        Me.GroupControl_Advertisers.Text = "Advertisers"
        '
        'lst_Advertisers
        '
        Me.lst_Advertisers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Advertisers.Location = New System.Drawing.Point(2, 34)
        Me.lst_Advertisers.Name = "lst_Advertisers"
        Me.lst_Advertisers.Size = New System.Drawing.Size(348, 219)
        Me.lst_Advertisers.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lst_Advertisers.TabIndex = 0
        '
        'GroupControl_Channels
        '
        Me.GroupControl_Channels.Controls.Add(Me.lst_Channels)
        Me.GroupControl_Channels.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" clear ", True, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_Channels.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Channels.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Channels.Location = New System.Drawing.Point(0, 219)
        Me.GroupControl_Channels.Name = "GroupControl_Channels"
        Me.GroupControl_Channels.Size = New System.Drawing.Size(352, 196)
        Me.GroupControl_Channels.TabIndex = 2
        Me.GroupControl_Channels.Text = "Channels"
        '
        'lst_Channels
        '
        Me.lst_Channels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Channels.Location = New System.Drawing.Point(2, 34)
        Me.lst_Channels.Name = "lst_Channels"
        Me.lst_Channels.Size = New System.Drawing.Size(348, 160)
        Me.lst_Channels.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lst_Channels.TabIndex = 0
        '
        'GroupControl_Media
        '
        Me.GroupControl_Media.Controls.Add(Me.lst_Media)
        Me.GroupControl_Media.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" clear ", True, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_Media.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Media.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Media.Location = New System.Drawing.Point(0, 23)
        Me.GroupControl_Media.Name = "GroupControl_Media"
        Me.GroupControl_Media.Size = New System.Drawing.Size(352, 196)
        Me.GroupControl_Media.TabIndex = 1
        Me.GroupControl_Media.Text = "Media"
        '
        'lst_Media
        '
        Me.lst_Media.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Media.Location = New System.Drawing.Point(2, 34)
        Me.lst_Media.Name = "lst_Media"
        Me.lst_Media.Size = New System.Drawing.Size(348, 160)
        Me.lst_Media.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lst_Media.TabIndex = 0
        '
        'chkCheckOnClick
        '
        Me.chkCheckOnClick.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkCheckOnClick.Location = New System.Drawing.Point(0, 0)
        Me.chkCheckOnClick.MenuManager = Me.BarManagerMain
        Me.chkCheckOnClick.Name = "chkCheckOnClick"
        Me.chkCheckOnClick.Properties.Caption = "Check on Click"
        Me.chkCheckOnClick.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCheckOnClick.Size = New System.Drawing.Size(352, 23)
        Me.chkCheckOnClick.TabIndex = 6
        '
        'cmdClearFilter
        '
        Me.cmdClearFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdClearFilter.Location = New System.Drawing.Point(0, 31)
        Me.cmdClearFilter.Name = "cmdClearFilter"
        Me.cmdClearFilter.Size = New System.Drawing.Size(352, 34)
        Me.cmdClearFilter.TabIndex = 0
        Me.cmdClearFilter.Text = "Clear Filter"
        '
        'txtFilter
        '
        Me.txtFilter.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFilter.Appearance.Options.UseForeColor = True
        Me.txtFilter.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.txtFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFilter.Location = New System.Drawing.Point(0, 0)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Padding = New System.Windows.Forms.Padding(6)
        Me.txtFilter.Size = New System.Drawing.Size(352, 31)
        Me.txtFilter.TabIndex = 7
        Me.txtFilter.Text = "Filter"
        '
        'chkScaleBreaks
        '
        Me.chkScaleBreaks.Location = New System.Drawing.Point(681, 8)
        Me.chkScaleBreaks.MenuManager = Me.BarManagerMain
        Me.chkScaleBreaks.Name = "chkScaleBreaks"
        Me.chkScaleBreaks.Properties.Caption = "Scale Breaks"
        Me.chkScaleBreaks.Size = New System.Drawing.Size(112, 23)
        Me.chkScaleBreaks.TabIndex = 6
        '
        'UcSelectCompany
        '
        Me.UcSelectCompany.AddButtonVisible = False
        Me.UcSelectCompany.EditValue = Nothing
        Me.UcSelectCompany.fcolDefa = "fDefa"
        Me.UcSelectCompany.fcolExtra = ""
        Me.UcSelectCompany.fcolExtraCaption = ""
        Me.UcSelectCompany.fcolExtraVisible = False
        Me.UcSelectCompany.fcolExtraWidth = 75
        Me.UcSelectCompany.fcolID = "fID"
        Me.UcSelectCompany.fcolName = "fName"
        Me.UcSelectCompany.fcolNameCaption = "Name"
        Me.UcSelectCompany.fcolStatus = "fStatus"
        Me.UcSelectCompany.ForCompany = 0
        Me.UcSelectCompany.ForUser = False
        Me.UcSelectCompany.IsReadOnly = False
        Me.UcSelectCompany.Location = New System.Drawing.Point(104, 5)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(392, 27)
        Me.UcSelectCompany.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(58, 19)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Agency:"
        '
        'BarManagerDetails
        '
        Me.BarManagerDetails.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar7, Me.Bar8})
        Me.BarManagerDetails.DockControls.Add(Me.BarDockControl5)
        Me.BarManagerDetails.DockControls.Add(Me.BarDockControl6)
        Me.BarManagerDetails.DockControls.Add(Me.BarDockControl7)
        Me.BarManagerDetails.DockControls.Add(Me.BarDockControl8)
        Me.BarManagerDetails.DockManager = Me.DockManager1
        Me.BarManagerDetails.Form = Me.XtraTabPage_MediaPlan_Details
        Me.BarManagerDetails.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barchkShowGroupBy, Me.BarButtonItem1})
        Me.BarManagerDetails.MainMenu = Me.Bar7
        Me.BarManagerDetails.MaxItemId = 2
        Me.BarManagerDetails.StatusBar = Me.Bar8
        '
        'Bar7
        '
        Me.Bar7.BarName = "Main menu"
        Me.Bar7.DockCol = 0
        Me.Bar7.DockRow = 0
        Me.Bar7.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar7.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barchkShowGroupBy)})
        Me.Bar7.OptionsBar.AllowQuickCustomization = False
        Me.Bar7.OptionsBar.DrawDragBorder = False
        Me.Bar7.OptionsBar.MultiLine = True
        Me.Bar7.OptionsBar.UseWholeRow = True
        Me.Bar7.Text = "Main menu"
        '
        'barchkShowGroupBy
        '
        Me.barchkShowGroupBy.Caption = "Show Group By..."
        Me.barchkShowGroupBy.Id = 0
        Me.barchkShowGroupBy.ImageOptions.Image = My.Resources.Resources.group_16x16
        Me.barchkShowGroupBy.ImageOptions.LargeImage = My.Resources.Resources.group_32x32
        Me.barchkShowGroupBy.Name = "barchkShowGroupBy"
        Me.barchkShowGroupBy.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'Bar8
        '
        Me.Bar8.BarName = "Status bar"
        Me.Bar8.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar8.DockCol = 0
        Me.Bar8.DockRow = 0
        Me.Bar8.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar8.OptionsBar.AllowQuickCustomization = False
        Me.Bar8.OptionsBar.DrawDragBorder = False
        Me.Bar8.OptionsBar.UseWholeRow = True
        Me.Bar8.Text = "Status bar"
        Me.Bar8.Visible = False
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Me.BarManagerDetails
        Me.BarDockControl5.Size = New System.Drawing.Size(1635, 40)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 986)
        Me.BarDockControl6.Manager = Me.BarManagerDetails
        Me.BarDockControl6.Size = New System.Drawing.Size(1635, 24)
        '
        'BarDockControl7
        '
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 40)
        Me.BarDockControl7.Manager = Me.BarManagerDetails
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 946)
        '
        'BarDockControl8
        '
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl8.Location = New System.Drawing.Point(1635, 40)
        Me.BarDockControl8.Manager = Me.BarManagerDetails
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 946)
        '
        'XtraTabPage_MediaPlan_Details
        '
        Me.XtraTabPage_MediaPlan_Details.Controls.Add(Me.SplitContainerControlMain)
        Me.XtraTabPage_MediaPlan_Details.Controls.Add(Me.BarDockControl7)
        Me.XtraTabPage_MediaPlan_Details.Controls.Add(Me.BarDockControl8)
        Me.XtraTabPage_MediaPlan_Details.Controls.Add(Me.BarDockControl6)
        Me.XtraTabPage_MediaPlan_Details.Controls.Add(Me.BarDockControl5)
        Me.XtraTabPage_MediaPlan_Details.Name = "XtraTabPage_MediaPlan_Details"
        Me.XtraTabPage_MediaPlan_Details.Size = New System.Drawing.Size(1635, 1010)
        Me.XtraTabPage_MediaPlan_Details.Text = "Details"
        '
        'SplitContainerControlMain
        '
        Me.SplitContainerControlMain.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlMain.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlMain.Horizontal = False
        Me.SplitContainerControlMain.Location = New System.Drawing.Point(0, 40)
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        '
        'SplitContainerControlMain.Panel1
        '
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.PanelControlData)
        Me.SplitContainerControlMain.Panel1.Text = "Panel1"
        '
        'SplitContainerControlMain.Panel2
        '
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.GroupControl_mediaplan)
        Me.SplitContainerControlMain.Panel2.Text = "Panel2"
        Me.SplitContainerControlMain.Size = New System.Drawing.Size(1635, 946)
        Me.SplitContainerControlMain.SplitterPosition = 462
        Me.SplitContainerControlMain.TabIndex = 4
        '
        'PanelControlData
        '
        Me.PanelControlData.Controls.Add(Me.GridControl_mediaplans)
        Me.PanelControlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlData.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlData.Name = "PanelControlData"
        Me.PanelControlData.Size = New System.Drawing.Size(1635, 475)
        Me.PanelControlData.TabIndex = 1
        Me.PanelControlData.Visible = False
        '
        'GroupControl_mediaplan
        '
        Me.GroupControl_mediaplan.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_mediaplan.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_mediaplan.Controls.Add(Me.XtraTabControl1)
        Me.GroupControl_mediaplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl_mediaplan.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_mediaplan.Name = "GroupControl_mediaplan"
        Me.GroupControl_mediaplan.Size = New System.Drawing.Size(1635, 462)
        Me.GroupControl_mediaplan.TabIndex = 1
        Me.GroupControl_mediaplan.Text = "Media Plan"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Export ", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", Nothing, Nothing)})
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 32)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage_byDay
        Me.XtraTabControl1.Size = New System.Drawing.Size(1631, 428)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_byDay, Me.XtraTabPage_spots, Me.XtraTabPage_chart, Me.XtraTabPage_PiB})
        '
        'XtraTabPage_byDay
        '
        Me.XtraTabPage_byDay.Controls.Add(Me.GridControl_byDay)
        Me.XtraTabPage_byDay.Name = "XtraTabPage_byDay"
        Me.XtraTabPage_byDay.Size = New System.Drawing.Size(1621, 388)
        Me.XtraTabPage_byDay.Text = "byDay"
        '
        'GridControl_byDay
        '
        Me.GridControl_byDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_byDay.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_byDay.MainView = Me.GridView_byDay
        Me.GridControl_byDay.MenuManager = Me.BarManagerMain
        Me.GridControl_byDay.Name = "GridControl_byDay"
        Me.GridControl_byDay.Size = New System.Drawing.Size(1621, 388)
        Me.GridControl_byDay.TabIndex = 0
        Me.GridControl_byDay.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_byDay})
        '
        'GridView_byDay
        '
        Me.GridView_byDay.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43_percentIn, Me.GridColumn44, Me.GridColumn45_Out, Me.GridColumn69_percentAired, Me.GridColumn70, Me.GridColumn71_NotAired})
        GridFormatRule5.Column = Me.GridColumn43_percentIn
        GridFormatRule5.Name = "Format0"
        FormatConditionRuleValue5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue5.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue5.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue5.Value1 = New Decimal(New Integer() {1, 0, 0, 0})
        GridFormatRule5.Rule = FormatConditionRuleValue5
        GridFormatRule6.Column = Me.GridColumn45_Out
        GridFormatRule6.Name = "Format1"
        FormatConditionRuleValue6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue6.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue6.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue6.Value1 = 0
        GridFormatRule6.Rule = FormatConditionRuleValue6
        GridFormatRule7.Column = Me.GridColumn69_percentAired
        GridFormatRule7.Name = "Format2"
        FormatConditionRuleValue7.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue7.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue7.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue7.Value1 = New Decimal(New Integer() {1, 0, 0, 0})
        GridFormatRule7.Rule = FormatConditionRuleValue7
        GridFormatRule8.Column = Me.GridColumn71_NotAired
        GridFormatRule8.Name = "Format3"
        FormatConditionRuleValue8.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue8.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue8.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue8.Value1 = 0
        GridFormatRule8.Rule = FormatConditionRuleValue8
        Me.GridView_byDay.FormatRules.Add(GridFormatRule5)
        Me.GridView_byDay.FormatRules.Add(GridFormatRule6)
        Me.GridView_byDay.FormatRules.Add(GridFormatRule7)
        Me.GridView_byDay.FormatRules.Add(GridFormatRule8)
        Me.GridView_byDay.GridControl = Me.GridControl_byDay
        Me.GridView_byDay.Name = "GridView_byDay"
        Me.GridView_byDay.OptionsBehavior.Editable = False
        Me.GridView_byDay.OptionsBehavior.ReadOnly = True
        Me.GridView_byDay.OptionsView.ColumnAutoWidth = False
        Me.GridView_byDay.OptionsView.ShowFooter = True
        Me.GridView_byDay.OptionsView.ShowGroupPanel = False
        Me.GridView_byDay.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn40, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Date"
        Me.GridColumn40.DisplayFormat.FormatString = "dd.MM.yyyy ddd"
        Me.GridColumn40.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn40.FieldName = "MPdate"
        Me.GridColumn40.MinWidth = 30
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 0
        Me.GridColumn40.Width = 191
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "GRPs"
        Me.GridColumn41.DisplayFormat.FormatString = "n1"
        Me.GridColumn41.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn41.FieldName = "GRPs"
        Me.GridColumn41.MinWidth = 30
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GRPs", "{0:n1}")})
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 1
        Me.GridColumn41.Width = 112
        '
        'GridColumn42
        '
        Me.GridColumn42.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.Caption = "Nr"
        Me.GridColumn42.DisplayFormat.FormatString = "n0"
        Me.GridColumn42.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn42.FieldName = "Cnt"
        Me.GridColumn42.MinWidth = 30
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Cnt", "{0:n0}")})
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 2
        Me.GridColumn42.Width = 112
        '
        'GridColumn44
        '
        Me.GridColumn44.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn44.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn44.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn44.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn44.Caption = "In"
        Me.GridColumn44.DisplayFormat.FormatString = "n0"
        Me.GridColumn44.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn44.FieldName = "In"
        Me.GridColumn44.MinWidth = 30
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "In", "{0:n0}")})
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 4
        Me.GridColumn44.Width = 112
        '
        'GridColumn70
        '
        Me.GridColumn70.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn70.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn70.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn70.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn70.Caption = "Aired"
        Me.GridColumn70.DisplayFormat.FormatString = "n0"
        Me.GridColumn70.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn70.FieldName = "Aired"
        Me.GridColumn70.MinWidth = 30
        Me.GridColumn70.Name = "GridColumn70"
        Me.GridColumn70.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Aired", "{0:n0}")})
        Me.GridColumn70.Visible = True
        Me.GridColumn70.VisibleIndex = 7
        Me.GridColumn70.Width = 112
        '
        'XtraTabPage_spots
        '
        Me.XtraTabPage_spots.Controls.Add(Me.GridControl_spots)
        Me.XtraTabPage_spots.Name = "XtraTabPage_spots"
        Me.XtraTabPage_spots.Size = New System.Drawing.Size(1621, 388)
        Me.XtraTabPage_spots.Text = "Spots"
        '
        'GridControl_spots
        '
        Me.GridControl_spots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_spots.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_spots.MainView = Me.GridView_spots
        Me.GridControl_spots.MenuManager = Me.BarManagerMain
        Me.GridControl_spots.Name = "GridControl_spots"
        Me.GridControl_spots.Size = New System.Drawing.Size(1621, 388)
        Me.GridControl_spots.TabIndex = 1
        Me.GridControl_spots.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_spots})
        '
        'GridView_spots
        '
        Me.GridView_spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49_InOut, Me.GridColumn73_Aired, Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54_cmasrunh, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn61, Me.GridColumn62, Me.GridColumn63, Me.GridColumn49_sPiB, Me.GridColumn13_monPiB_NrSpinB, Me.GridColumn64, Me.GridColumn65})
        GridFormatRule9.Column = Me.GridColumn49_InOut
        GridFormatRule9.Name = "Format0"
        FormatConditionRuleValue9.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue9.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue9.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue9.Value1 = "Out"
        GridFormatRule9.Rule = FormatConditionRuleValue9
        GridFormatRule10.Column = Me.GridColumn73_Aired
        GridFormatRule10.Name = "Format1"
        FormatConditionRuleValue10.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue10.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue10.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue10.Value1 = "no"
        GridFormatRule10.Rule = FormatConditionRuleValue10
        GridFormatRule11.Column = Me.GridColumn54_cmasrunh
        GridFormatRule11.Name = "Format2"
        FormatConditionRuleValue11.Appearance.ForeColor = System.Drawing.Color.Red
        FormatConditionRuleValue11.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue11.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue11.Value1 = "00:00:00:00"
        GridFormatRule11.Rule = FormatConditionRuleValue11
        GridFormatRule12.Column = Me.GridColumn49_sPiB
        GridFormatRule12.Name = "Format3"
        FormatConditionRuleExpression1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FormatConditionRuleExpression1.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression1.Expression = "IsNullOrEmpty([sPiB]) = False"
        GridFormatRule12.Rule = FormatConditionRuleExpression1
        GridFormatRule13.Column = Me.GridColumn13_monPiB_NrSpinB
        GridFormatRule13.Name = "Format4"
        FormatConditionRuleExpression3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FormatConditionRuleExpression3.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression3.Expression = "IsNullOrEmpty([sPiB]) = False"
        GridFormatRule13.Rule = FormatConditionRuleExpression3
        Me.GridView_spots.FormatRules.Add(GridFormatRule9)
        Me.GridView_spots.FormatRules.Add(GridFormatRule10)
        Me.GridView_spots.FormatRules.Add(GridFormatRule11)
        Me.GridView_spots.FormatRules.Add(GridFormatRule12)
        Me.GridView_spots.FormatRules.Add(GridFormatRule13)
        Me.GridView_spots.GridControl = Me.GridControl_spots
        Me.GridView_spots.Name = "GridView_spots"
        Me.GridView_spots.OptionsBehavior.Editable = False
        Me.GridView_spots.OptionsBehavior.ReadOnly = True
        Me.GridView_spots.OptionsView.ColumnAutoWidth = False
        Me.GridView_spots.OptionsView.ShowFooter = True
        Me.GridView_spots.OptionsView.ShowGroupPanel = False
        Me.GridView_spots.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn46, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn48, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn49_InOut, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "Date"
        Me.GridColumn46.DisplayFormat.FormatString = "dd.MM.yyyy ddd"
        Me.GridColumn46.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn46.FieldName = "MPdate"
        Me.GridColumn46.MinWidth = 30
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 0
        Me.GridColumn46.Width = 112
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Timeband"
        Me.GridColumn47.FieldName = "Timeband"
        Me.GridColumn47.MinWidth = 30
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 1
        Me.GridColumn47.Width = 112
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Timeslot"
        Me.GridColumn48.FieldName = "Timeslot"
        Me.GridColumn48.MinWidth = 30
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 2
        Me.GridColumn48.Width = 112
        '
        'GridColumn50
        '
        Me.GridColumn50.Caption = "Spot name"
        Me.GridColumn50.FieldName = "MPspname"
        Me.GridColumn50.MinWidth = 30
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "MPspname", "{0}")})
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 5
        Me.GridColumn50.Width = 112
        '
        'GridColumn51
        '
        Me.GridColumn51.Caption = "Sp.Lg"
        Me.GridColumn51.FieldName = "MPsplg"
        Me.GridColumn51.MinWidth = 30
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 6
        Me.GridColumn51.Width = 112
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "P.Timeslot"
        Me.GridColumn52.FieldName = "DPtimeslot"
        Me.GridColumn52.MinWidth = 30
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 7
        Me.GridColumn52.Width = 112
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "Program"
        Me.GridColumn53.FieldName = "DPprogramul"
        Me.GridColumn53.MinWidth = 30
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 8
        Me.GridColumn53.Width = 112
        '
        'GridColumn55
        '
        Me.GridColumn55.Caption = "GRPs"
        Me.GridColumn55.DisplayFormat.FormatString = "n1"
        Me.GridColumn55.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn55.FieldName = "cm_grp"
        Me.GridColumn55.MinWidth = 30
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "cm_grp", "{0:n1}")})
        Me.GridColumn55.Visible = True
        Me.GridColumn55.VisibleIndex = 10
        Me.GridColumn55.Width = 112
        '
        'GridColumn56
        '
        Me.GridColumn56.Caption = "Rtg"
        Me.GridColumn56.DisplayFormat.FormatString = "n1"
        Me.GridColumn56.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn56.FieldName = "cm_rtg"
        Me.GridColumn56.MinWidth = 30
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.Visible = True
        Me.GridColumn56.VisibleIndex = 11
        Me.GridColumn56.Width = 112
        '
        'GridColumn57
        '
        Me.GridColumn57.Caption = "Spot type"
        Me.GridColumn57.FieldName = "typ_name"
        Me.GridColumn57.MinWidth = 30
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.Visible = True
        Me.GridColumn57.VisibleIndex = 12
        Me.GridColumn57.Width = 112
        '
        'GridColumn58
        '
        Me.GridColumn58.Caption = "monAdvertiser"
        Me.GridColumn58.FieldName = "ar_advertiser"
        Me.GridColumn58.MinWidth = 30
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.ToolTip = "Advertiser from monitoring company"
        Me.GridColumn58.Visible = True
        Me.GridColumn58.VisibleIndex = 13
        Me.GridColumn58.Width = 112
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "monBrand"
        Me.GridColumn59.FieldName = "ar_brand"
        Me.GridColumn59.MinWidth = 30
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.ToolTip = "Brand from monitoring company"
        Me.GridColumn59.Visible = True
        Me.GridColumn59.VisibleIndex = 14
        Me.GridColumn59.Width = 112
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "monBroadcast"
        Me.GridColumn60.FieldName = "ar_broadcast"
        Me.GridColumn60.MinWidth = 30
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.ToolTip = "Broadcast program from monitoring company"
        Me.GridColumn60.Visible = True
        Me.GridColumn60.VisibleIndex = 15
        Me.GridColumn60.Width = 112
        '
        'GridColumn61
        '
        Me.GridColumn61.Caption = "monCampaign"
        Me.GridColumn61.FieldName = "ar_campaign"
        Me.GridColumn61.MinWidth = 30
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.ToolTip = "Campaign from monitoring company"
        Me.GridColumn61.Visible = True
        Me.GridColumn61.VisibleIndex = 16
        Me.GridColumn61.Width = 112
        '
        'GridColumn62
        '
        Me.GridColumn62.Caption = "monModel"
        Me.GridColumn62.FieldName = "ar_model"
        Me.GridColumn62.MinWidth = 30
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.ToolTip = "Model from monitoring company"
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 17
        Me.GridColumn62.Width = 112
        '
        'GridColumn63
        '
        Me.GridColumn63.Caption = "monSpLg"
        Me.GridColumn63.FieldName = "ar_length"
        Me.GridColumn63.MinWidth = 30
        Me.GridColumn63.Name = "GridColumn63"
        Me.GridColumn63.ToolTip = "Spot length from monitoring company"
        Me.GridColumn63.Visible = True
        Me.GridColumn63.VisibleIndex = 18
        Me.GridColumn63.Width = 112
        '
        'GridColumn64
        '
        Me.GridColumn64.Caption = "monPiB"
        Me.GridColumn64.FieldName = "ar_pib"
        Me.GridColumn64.MinWidth = 30
        Me.GridColumn64.Name = "GridColumn64"
        Me.GridColumn64.ToolTip = "Position in break from monitoring company"
        Me.GridColumn64.Width = 112
        '
        'GridColumn65
        '
        Me.GridColumn65.Caption = "monNrSpinB"
        Me.GridColumn65.FieldName = "ar_spib"
        Me.GridColumn65.MinWidth = 30
        Me.GridColumn65.Name = "GridColumn65"
        Me.GridColumn65.ToolTip = "Nr spots in break from monitoring company"
        Me.GridColumn65.Width = 112
        '
        'XtraTabPage_chart
        '
        Me.XtraTabPage_chart.Controls.Add(Me.ChartControl_mediaplan)
        Me.XtraTabPage_chart.Controls.Add(Me.PanelControl1)
        Me.XtraTabPage_chart.Name = "XtraTabPage_chart"
        Me.XtraTabPage_chart.Size = New System.Drawing.Size(1621, 388)
        Me.XtraTabPage_chart.Text = "Chart"
        '
        'ChartControl_mediaplan
        '
        Me.ChartControl_mediaplan.DataSource = Me.DsScheduleSpots.prcSchedule_View_MediaPlans_Spots
        XyDiagram3.AxisX.Label.TextPattern = "{A:dd.MM}"
        XyDiagram3.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram3.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl_mediaplan.Diagram = XyDiagram3
        Me.ChartControl_mediaplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl_mediaplan.Location = New System.Drawing.Point(0, 41)
        Me.ChartControl_mediaplan.Name = "ChartControl_mediaplan"
        Series9.ArgumentDataMember = "MPdate"
        Series9.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series9.Name = "Series 1"
        Series9.View = StackedBarSeriesView6
        Series10.ArgumentDataMember = "MPdate"
        Series10.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series10.Name = "Series 2"
        Series10.View = StackedBarSeriesView7
        Me.ChartControl_mediaplan.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series9, Series10}
        Me.ChartControl_mediaplan.Size = New System.Drawing.Size(1621, 347)
        Me.ChartControl_mediaplan.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.rgChartView)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1621, 41)
        Me.PanelControl1.TabIndex = 1
        '
        'rgChartView
        '
        Me.rgChartView.Dock = System.Windows.Forms.DockStyle.Right
        Me.rgChartView.EditValue = "Aired/NotAired"
        Me.rgChartView.Location = New System.Drawing.Point(819, 0)
        Me.rgChartView.MenuManager = Me.BarManagerMain
        Me.rgChartView.Name = "rgChartView"
        Me.rgChartView.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgChartView.Properties.Appearance.Options.UseFont = True
        Me.rgChartView.Properties.Columns = 3
        Me.rgChartView.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Aired/NotAired", "Aired/NotAired"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GRPs", "GRPs"), New DevExpress.XtraEditors.Controls.RadioGroupItem("In/Out", "In/Out")})
        Me.rgChartView.Size = New System.Drawing.Size(802, 41)
        Me.rgChartView.TabIndex = 2
        '
        'XtraTabPage_PiB
        '
        Me.XtraTabPage_PiB.Controls.Add(Me.PivotGridControl_PiB)
        Me.XtraTabPage_PiB.Controls.Add(Me.ChartControl_PiB)
        Me.XtraTabPage_PiB.Name = "XtraTabPage_PiB"
        Me.XtraTabPage_PiB.Size = New System.Drawing.Size(1621, 388)
        Me.XtraTabPage_PiB.Text = "Position in Break"
        '
        'PivotGridControl_PiB
        '
        Me.PivotGridControl_PiB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl_PiB.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField4, Me.PivotGridField5, Me.PivotGridField15, Me.PivotGridField20, Me.PivotGridField21, Me.PivotGridField22})
        Me.PivotGridControl_PiB.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl_PiB.MenuManager = Me.BarManagerMain
        Me.PivotGridControl_PiB.Name = "PivotGridControl_PiB"
        Me.PivotGridControl_PiB.OptionsData.DataProcessingEngine = DevExpress.XtraPivotGrid.PivotDataProcessingEngine.Optimized
        Me.PivotGridControl_PiB.OptionsView.ShowColumnHeaders = False
        Me.PivotGridControl_PiB.Size = New System.Drawing.Size(1233, 388)
        Me.PivotGridControl_PiB.TabIndex = 0
        '
        'PivotGridField4
        '
        Me.PivotGridField4.AreaIndex = 0
        Me.PivotGridField4.Caption = "ar_pib"
        Me.PivotGridField4.FieldName = "ar_pib"
        Me.PivotGridField4.Name = "PivotGridField4"
        Me.PivotGridField4.Visible = False
        '
        'PivotGridField5
        '
        Me.PivotGridField5.AreaIndex = 1
        Me.PivotGridField5.Caption = "ar_spib"
        Me.PivotGridField5.FieldName = "ar_spib"
        Me.PivotGridField5.Name = "PivotGridField5"
        Me.PivotGridField5.Visible = False
        '
        'PivotGridField15
        '
        Me.PivotGridField15.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField15.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField15.AreaIndex = 0
        Me.PivotGridField15.Caption = "NrSpots"
        Me.PivotGridField15.FieldName = "sch_ID"
        Me.PivotGridField15.Name = "PivotGridField15"
        Me.PivotGridField15.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Count
        Me.PivotGridField15.Width = 116
        '
        'PivotGridField20
        '
        Me.PivotGridField20.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField20.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField20.AreaIndex = 0
        Me.PivotGridField20.Caption = "PiB"
        Me.PivotGridField20.FieldName = "PiB"
        Me.PivotGridField20.Name = "PivotGridField20"
        Me.PivotGridField20.UnboundExpression = "Iif(IsNullOrEmpty([ar_pib]), 'none', [ar_pib] = 1, 'First', [ar_pib] = [ar_spib]" &
    ", 'Last', [ar_pib] = 2, 'Second', [ar_pib] = [ar_spib] - 1, 'BeforeLast', 'none'" &
    ")"
        Me.PivotGridField20.UnboundFieldName = "PivotGridField20"
        Me.PivotGridField20.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.PivotGridField20.Width = 123
        '
        'PivotGridField21
        '
        Me.PivotGridField21.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField21.AreaIndex = 0
        Me.PivotGridField21.Caption = "monPiB/NrSpinB"
        Me.PivotGridField21.Name = "PivotGridField21"
        Me.PivotGridField21.UnboundExpression = "[ar_pib] + '/' + [ar_spib]"
        Me.PivotGridField21.UnboundFieldName = "PivotGridField21"
        Me.PivotGridField21.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'PivotGridField22
        '
        Me.PivotGridField22.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField22.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField22.AreaIndex = 1
        Me.PivotGridField22.Caption = "%"
        Me.PivotGridField22.FieldName = "sch_ID"
        Me.PivotGridField22.Name = "PivotGridField22"
        Me.PivotGridField22.SummaryDisplayType = DevExpress.Data.PivotGrid.PivotSummaryDisplayType.PercentOfColumn
        Me.PivotGridField22.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Count
        '
        'ChartControl_PiB
        '
        XyDiagram4.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram4.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl_PiB.Diagram = XyDiagram4
        Me.ChartControl_PiB.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChartControl_PiB.Legend.MaxHorizontalPercentage = 30.0R
        Me.ChartControl_PiB.Location = New System.Drawing.Point(1233, 0)
        Me.ChartControl_PiB.Name = "ChartControl_PiB"
        Series11.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series11.Name = "Series 1"
        Me.ChartControl_PiB.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series11}
        Me.ChartControl_PiB.SeriesTemplate.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
        Me.ChartControl_PiB.Size = New System.Drawing.Size(388, 388)
        Me.ChartControl_PiB.TabIndex = 1
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'XtraTabControl_Main
        '
        Me.XtraTabControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl_Main.Location = New System.Drawing.Point(0, 80)
        Me.XtraTabControl_Main.Name = "XtraTabControl_Main"
        Me.XtraTabControl_Main.SelectedTabPage = Me.XtraTabPage_MediaPlan_Summary
        Me.XtraTabControl_Main.Size = New System.Drawing.Size(1645, 1049)
        Me.XtraTabControl_Main.TabIndex = 1
        Me.XtraTabControl_Main.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_MediaPlan_Summary, Me.XtraTabPage_MediaPlan_Details})
        '
        'DsByDayBindingSource
        '
        Me.DsByDayBindingSource.DataSource = Me.DsByDay
        Me.DsByDayBindingSource.Position = 0
        '
        'DsByDay
        '
        Me.DsByDay.DataSetName = "dsByDay"
        Me.DsByDay.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TimerDockFilter
        '
        Me.TimerDockFilter.Interval = 1000
        '
        'frmScheduleMediaPlans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2008, 1153)
        Me.Controls.Add(Me.XtraTabControl_Main)
        Me.Controls.Add(Me.PanelControl_Agency)
        Me.Controls.Add(Me.DockPanel_Filter)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.puzzle_png_16
        Me.Name = "frmScheduleMediaPlans"
        Me.Text = " Schedule Mediaplans"
        CType(Me.GridView__byDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_mediaplans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView__spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_mediaplans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrcScheduleViewMediaPlansSpotsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsScheduleSpots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl_Agency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_Agency.ResumeLayout(False)
        Me.PanelControl_Agency.PerformLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbMonths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_MediaPlan_Summary.ResumeLayout(False)
        Me.XtraTabPage_MediaPlan_Summary.PerformLayout()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PivotGridControl_mediaplans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl_Summary_GRPs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl_Summary_NrSpots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.rgSummaryChartView.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl_FilterDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_FilterDate.ResumeLayout(False)
        Me.PanelControl_FilterDate.PerformLayout()
        CType(Me.rgShowTill.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel_Filter.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.GroupControl_Campaigns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Campaigns.ResumeLayout(False)
        CType(Me.lst_Campaigns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_Advertisers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Advertisers.ResumeLayout(False)
        CType(Me.lst_Advertisers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_Channels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Channels.ResumeLayout(False)
        CType(Me.lst_Channels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_Media, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Media.ResumeLayout(False)
        CType(Me.lst_Media, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckOnClick.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkScaleBreaks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_MediaPlan_Details.ResumeLayout(False)
        Me.XtraTabPage_MediaPlan_Details.PerformLayout()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.ResumeLayout(False)
        CType(Me.PanelControlData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlData.ResumeLayout(False)
        CType(Me.GroupControl_mediaplan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_mediaplan.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage_byDay.ResumeLayout(False)
        CType(Me.GridControl_byDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_byDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_spots.ResumeLayout(False)
        CType(Me.GridControl_spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_spots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_chart.ResumeLayout(False)
        CType(XyDiagram3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBarSeriesView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl_mediaplan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.rgChartView.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_PiB.ResumeLayout(False)
        CType(Me.PivotGridControl_PiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl_PiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Main.ResumeLayout(False)
        CType(Me.DsByDayBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsByDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
