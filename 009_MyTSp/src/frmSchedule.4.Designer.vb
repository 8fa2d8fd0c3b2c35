Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTreeList.Columns

Partial Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>A grid column on fieldName; a negative index leaves it hidden.</summary>
    Private Shared Sub SetColumn(ByVal c As GridColumn, ByVal fieldName As String, ByVal caption As String, ByVal index As Integer, Optional ByVal edit As DevExpress.XtraEditors.Repository.RepositoryItem = Nothing)
        c.FieldName = fieldName
        c.Caption = caption
        c.Name = "col_" & fieldName
        c.Visible = index >= 0
        c.VisibleIndex = index
        c.ColumnEdit = edit
        c.OptionsColumn.AllowEdit = TypeOf edit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    End Sub

    Private Shared Sub SetColumn(ByVal c As TreeListColumn, ByVal fieldName As String, ByVal caption As String, ByVal index As Integer, Optional ByVal edit As DevExpress.XtraEditors.Repository.RepositoryItem = Nothing)
        c.FieldName = fieldName
        c.Caption = caption
        c.Name = "tcol_" & fieldName
        c.Visible = index >= 0
        c.VisibleIndex = index
        c.ColumnEdit = edit
    End Sub

    Private Shared Sub SetField(ByVal f As PivotGridField, ByVal fieldName As String, ByVal caption As String, ByVal area As PivotArea, ByVal index As Integer, Optional ByVal summary As DevExpress.Data.PivotGrid.PivotSummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Sum)
        f.FieldName = fieldName
        f.Caption = caption
        f.Area = area
        f.AreaIndex = index
        f.SummaryType = summary
        If area = PivotArea.DataArea Then
            f.CellFormat.FormatString = "n0"
            f.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        End If
    End Sub

    Private Shared Function ButtonEdit(ByVal caption As String) As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Dim r As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit With {.AutoHeight = False, .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor}
        r.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph) With {.Caption = caption})
        Return r
    End Function

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()

        ' --- components: bars, dock, timers, workers, repository items, data
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barSHfilter = New BarButtonItem() With {.Caption = "Show/hide filter", .Name = "barSHfilter"}
        Me.barOptions = New BarSubItem() With {.Caption = "Totals", .Name = "barOptions"}
        Me.barShowRowTotals = New BarCheckItem() With {.Caption = "Row totals", .Name = "barShowRowTotals", .Checked = True}
        Me.barShowRowGrandTotals = New BarCheckItem() With {.Caption = "Row grand totals", .Name = "barShowRowGrandTotals", .Checked = True}
        Me.barShowColumTotals = New BarCheckItem() With {.Caption = "Column totals", .Name = "barShowColumTotals", .Checked = True}
        Me.barShowColumGrandTotals = New BarCheckItem() With {.Caption = "Column grand totals", .Name = "barShowColumGrandTotals", .Checked = True}
        Me.barPercentView = New BarSubItem() With {.Caption = "Percent of", .Name = "barPercentView"}
        Me.barPercentView_PercentOfRowGrandTotal = New BarButtonItem() With {.Caption = "Row grand total", .Name = "barPercentView_PercentOfRowGrandTotal"}
        Me.barPercentView_PercentOfColumnGrandTotal = New BarButtonItem() With {.Caption = "Column grand total", .Name = "barPercentView_PercentOfColumnGrandTotal"}
        Me.barLayoutSave = New BarButtonItem() With {.Caption = "Save layout", .Name = "barLayoutSave"}
        Me.barLayoutLoad = New BarButtonItem() With {.Caption = "Load layout", .Name = "barLayoutLoad"}
        Me.barExport = New BarButtonItem() With {.Caption = "Export", .Name = "barExport"}
        Me.barReplace = New BarButtonItem() With {.Caption = "Replace", .Name = "barReplace"}
        Me.barShowHideCommercials = New BarButtonItem() With {.Caption = "Show/hide requests", .Name = "barShowHideCommercials"}
        Me.barShowInventory = New BarButtonItem() With {.Caption = "Inventory", .Name = "barShowInventory"}
        Me.barCreateemailtext = New BarButtonItem() With {.Caption = "Create e-mail text", .Name = "barCreateemailtext"}
        Me.barPreviewtextforemail = New BarButtonItem() With {.Caption = "Preview e-mail text", .Name = "barPreviewtextforemail"}
        Me.barSendchangerequestwithOutlook = New BarButtonItem() With {.Caption = "Send change request with Outlook", .Name = "barSendchangerequestwithOutlook"}
        Me.barNotifyTV = New BarStaticItem() With {.Caption = "", .Name = "barNotifyTV"}
        Me.barDockControlTop = New BarDockControl()
        Me.barDockControlBottom = New BarDockControl()
        Me.barDockControlLeft = New BarDockControl()
        Me.barDockControlRight = New BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel_ChannelsDates = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.UcScheduleChannelsDates1 = New MyTSp.ucScheduleChannelsDates()
        Me.Timer_CheckDayStatus = New System.Windows.Forms.Timer(Me.components) With {.Interval = 60000}
        Me.TimerSchedule = New System.Windows.Forms.Timer(Me.components) With {.Interval = 1000}
        Me.TimerInventory = New System.Windows.Forms.Timer(Me.components) With {.Interval = 120000}
        Me.BackgroundWorker_CheckDayStatus = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerSchedule = New System.ComponentModel.BackgroundWorker()
        Me.PersistentRepository1 = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.ImageCollectionPremium = New DevExpress.Utils.ImageCollection()
        Me.ImageCollectionSpecialTypes = New DevExpress.Utils.ImageCollection()
        Me.ImageCollectionTail = New DevExpress.Utils.ImageCollection()
        Me.richkInMP = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ricmbPremium = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbPremiumProg = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.riSpecialTypes = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.riTail = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbTail = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbSpecialType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbTailInventory = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbSpecialTypeInventory = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ribeRemove = ButtonEdit("Remove")
        Me.ribeGoto = ButtonEdit("Go to")
        Me.ribeRemoveGoto = ButtonEdit("Show all")
        Me.ribeRemoveSpotInventory = ButtonEdit("Remove")
        Me.DsStatAdvertiser = New MyTSp.dsStatAdvertiser()
        Me.StatisticsBindingSource = New System.Windows.Forms.BindingSource(Me.components)

        ' --- controls
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl_Agency = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbAdvertiserGroup = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbAdvertiser = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbCampaigns = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cmdShow = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCommercialsList = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl_lblChDate = New DevExpress.XtraEditors.PanelControl()
        Me.lblChDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblOpenTill = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControlTimerBar = New DevExpress.XtraEditors.PanelControl()
        Me.UcTimerProgressBar1 = New MyTSpLibObj.ucTimerProgressBar()
        Me.GroupControl_Legend = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControlData = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Schedule = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage_Statistics = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage_StatisticsByAdvertiser = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage_StatisticsByCampaign = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl_ScheduleTab = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContainerControlSchedule = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlCommercials = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl_Schedule = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl_schedule = New DevExpress.XtraGrid.GridControl()
        Me.GridView_schedule = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl_Spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabControl_ReplacementsSoldOut = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Replacements = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage_inventory = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl_Replace = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl_Replacements = New DevExpress.XtraEditors.GroupControl()
        Me.TreeListReplace = New DevExpress.XtraTreeList.TreeList()
        Me.GroupControl_inventory = New DevExpress.XtraEditors.GroupControl()
        Me.TreeList_Inventory = New DevExpress.XtraTreeList.TreeList()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl_Statistics = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Statistics = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PivotGridControl_summary = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbTimebands_Advertiser = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_StatisticsByAdvertiser = New DevExpress.XtraGrid.GridControl()
        Me.GridView_StatisticsByAdvertiser = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ChartControl_StatisticsByAdvertiser = New DevExpress.XtraCharts.ChartControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbTimebands_Campaign = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_StatisticsByCampaign = New DevExpress.XtraGrid.GridControl()
        Me.GridView_StatisticsByCampaign = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ChartControl_StatisticsByCampaign = New DevExpress.XtraCharts.ChartControl()

        ' grid columns
        Me.GridColumn1 = New GridColumn() : Me.GridColumn_Timeband = New GridColumn() : Me.GridColumn4_InOut = New GridColumn()
        Me.GridColumn5 = New GridColumn() : Me.GridColumn6 = New GridColumn() : Me.GridColumn7 = New GridColumn() : Me.GridColumn8 = New GridColumn()
        Me.GridColumn9 = New GridColumn() : Me.GridColumn10 = New GridColumn() : Me.GridColumn11 = New GridColumn() : Me.GridColumn12 = New GridColumn()
        Me.GridColumn2_mp_id = New GridColumn() : Me.GridColumn_InMP = New GridColumn() : Me.GridColumn17 = New GridColumn() : Me.GridColumn18 = New GridColumn()
        Me.GridColumn19 = New GridColumn() : Me.GridColumn20 = New GridColumn() : Me.GridColumn21 = New GridColumn() : Me.GridColumn22 = New GridColumn()
        Me.GridColumn23 = New GridColumn() : Me.GridColumn23_replaced = New GridColumn() : Me.GridColumn42 = New GridColumn() : Me.GridColumn43 = New GridColumn()
        Me.GridColumn44 = New GridColumn() : Me.GridColumn45 = New GridColumn() : Me.GridColumn46 = New GridColumn() : Me.GridColumn47_dpb_ispremiumvalue = New GridColumn()
        Me.GridColumn47 = New GridColumn() : Me.GridColumn48_cm_istail = New GridColumn() : Me.GridColumn49 = New GridColumn() : Me.GridColumn50_cm_tandem_ID = New GridColumn()
        Me.GridColumn51 = New GridColumn() : Me.GridColumn52 = New GridColumn() : Me.GridColumn48_dpb_cod = New GridColumn() : Me.GridColumn48_cm_ignlg = New GridColumn()
        Me.GridColumn48_inv_id = New GridColumn() : Me.GridColumn48 = New GridColumn() : Me.GridColumn50_cy_id = New GridColumn() : Me.GridColumn53 = New GridColumn()
        Me.GridColumn54_cy_id = New GridColumn() : Me.GridColumn50 = New GridColumn()
        Me.GridColumn25 = New GridColumn() : Me.GridColumn28 = New GridColumn() : Me.GridColumn29 = New GridColumn() : Me.GridColumn30 = New GridColumn()
        Me.GridColumn31 = New GridColumn() : Me.GridColumn32 = New GridColumn() : Me.GridColumn34 = New GridColumn() : Me.GridColumn35 = New GridColumn()
        Me.GridColumn24_PTin = New GridColumn() : Me.GridColumn26_PTout = New GridColumn() : Me.GridColumn27_EPTin = New GridColumn()
        Me.GridColumn33_EPTout = New GridColumn() : Me.GridColumn36_NTin = New GridColumn() : Me.GridColumn37_NTout = New GridColumn() : Me.GridColumn41 = New GridColumn()
        Me.GridColumn2 = New GridColumn() : Me.GridColumn3 = New GridColumn() : Me.GridColumn4 = New GridColumn() : Me.GridColumn13 = New GridColumn()
        Me.GridColumn14 = New GridColumn() : Me.GridColumn15 = New GridColumn() : Me.GridColumn16 = New GridColumn()
        Me.GridColumn24 = New GridColumn() : Me.GridColumn26_NrIn = New GridColumn() : Me.GridColumn27_NrOut = New GridColumn() : Me.GridColumn33_SecIn = New GridColumn()
        Me.GridColumn36_SecOut = New GridColumn() : Me.GridColumn26_NrIn_percent = New GridColumn() : Me.GridColumn27_SecIn_percent = New GridColumn()
        Me.GridColumn26 = New GridColumn() : Me.GridColumn27 = New GridColumn() : Me.GridColumn33 = New GridColumn() : Me.GridColumn36 = New GridColumn()
        Me.GridColumn37 = New GridColumn() : Me.GridColumn38 = New GridColumn() : Me.GridColumn39 = New GridColumn() : Me.GridColumn40 = New GridColumn()
        ' tree list columns
        Me.TreeListColumn1 = New TreeListColumn() : Me.TreeListColumn2 = New TreeListColumn() : Me.TreeListColumn3 = New TreeListColumn() : Me.TreeListColumn4 = New TreeListColumn()
        Me.TreeListColumn5 = New TreeListColumn() : Me.TreeListColumn6 = New TreeListColumn() : Me.TreeListColumn7 = New TreeListColumn() : Me.TreeListColumn8 = New TreeListColumn()
        Me.TreeListColumn9 = New TreeListColumn() : Me.TreeListColumn10 = New TreeListColumn() : Me.TreeListColumn11 = New TreeListColumn() : Me.TreeListColumn12 = New TreeListColumn()
        Me.TreeListColumn13 = New TreeListColumn() : Me.TreeListColumn14 = New TreeListColumn() : Me.TreeListColumn15 = New TreeListColumn() : Me.TreeListColumn16 = New TreeListColumn()
        Me.TreeListColumn17 = New TreeListColumn() : Me.TreeListColumn42_done = New TreeListColumn() : Me.TreeListColumn43 = New TreeListColumn() : Me.TreeListColumn44 = New TreeListColumn()
        Me.TreeListColumn42 = New TreeListColumn()
        Me.TreeListColumn18 = New TreeListColumn() : Me.TreeListColumn19 = New TreeListColumn() : Me.TreeListColumn20 = New TreeListColumn() : Me.TreeListColumn21 = New TreeListColumn()
        Me.TreeListColumn22 = New TreeListColumn() : Me.TreeListColumn23 = New TreeListColumn() : Me.TreeListColumn24 = New TreeListColumn() : Me.TreeListColumn25 = New TreeListColumn()
        Me.TreeListColumn26_so_Timeband = New TreeListColumn() : Me.TreeListColumn26 = New TreeListColumn() : Me.TreeListColumn27 = New TreeListColumn()
        Me.TreeListColumn28_so_status = New TreeListColumn() : Me.TreeListColumn28 = New TreeListColumn() : Me.TreeListColumn29 = New TreeListColumn() : Me.TreeListColumn30 = New TreeListColumn()
        Me.TreeListColumn31 = New TreeListColumn() : Me.TreeListColumn32 = New TreeListColumn() : Me.TreeListColumn33 = New TreeListColumn() : Me.TreeListColumn34 = New TreeListColumn()
        Me.TreeListColumn35 = New TreeListColumn() : Me.TreeListColumn36 = New TreeListColumn() : Me.TreeListColumn37 = New TreeListColumn() : Me.TreeListColumn38 = New TreeListColumn()
        Me.TreeListColumn39 = New TreeListColumn() : Me.TreeListColumn40 = New TreeListColumn() : Me.TreeListColumn41 = New TreeListColumn()
        Me.TreeListColumn45_done = New TreeListColumn() : Me.TreeListColumn46 = New TreeListColumn() : Me.TreeListColumn47 = New TreeListColumn()
        ' pivot fields
        Me.PivotGridField1 = New PivotGridField() : Me.PivotGridField2 = New PivotGridField() : Me.PivotGridField3 = New PivotGridField() : Me.PivotGridField4 = New PivotGridField()
        Me.PivotGridField5 = New PivotGridField() : Me.PivotGridField6 = New PivotGridField() : Me.PivotGridField7 = New PivotGridField() : Me.PivotGridField8 = New PivotGridField()
        Me.PivotGridField9 = New PivotGridField() : Me.PivotGridField10 = New PivotGridField() : Me.field_ch_name = New PivotGridField()
        Me.field_MPsplg_Percent = New PivotGridField() : Me.field_sch_ID_Percent = New PivotGridField()

        ' --- names
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl3.Name = "LabelControl3"
        Me.XtraTabPage_Schedule.Name = "XtraTabPage_Schedule"
        Me.XtraTabPage_Statistics.Name = "XtraTabPage_Statistics"
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControlData.Name = "PanelControlData"
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraTabPage_StatisticsByAdvertiser.Name = "XtraTabPage_StatisticsByAdvertiser"
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.ChartControl_StatisticsByAdvertiser.Name = "ChartControl_StatisticsByAdvertiser"
        Me.GridControl_StatisticsByAdvertiser.Name = "GridControl_StatisticsByAdvertiser"
        Me.XtraTabPage_StatisticsByCampaign.Name = "XtraTabPage_StatisticsByCampaign"
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        Me.ChartControl_StatisticsByCampaign.Name = "ChartControl_StatisticsByCampaign"
        Me.GridControl_StatisticsByCampaign.Name = "GridControl_StatisticsByCampaign"
        Me.PanelControl6.Name = "PanelControl6"
        Me.cmbTimebands_Advertiser.Name = "cmbTimebands_Advertiser"
        Me.LabelControl9.Name = "LabelControl9"
        Me.PanelControl7.Name = "PanelControl7"
        Me.LabelControl10.Name = "LabelControl10"
        Me.cmbTimebands_Campaign.Name = "cmbTimebands_Campaign"
        Me.PanelControl_lblChDate.Name = "PanelControl_lblChDate"
        Me.GroupControl_Legend.Name = "GroupControl_Legend"
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl4.Name = "LabelControl4"
        Me.PanelControlTimerBar.Name = "PanelControlTimerBar"
        Me.UcTimerProgressBar1.Name = "UcTimerProgressBar1"
        Me.SplitContainerControlSchedule.Name = "SplitContainerControlSchedule"
        Me.XtraTabControl_ReplacementsSoldOut.Name = "XtraTabControl_ReplacementsSoldOut"
        Me.XtraTabPage_Replacements.Name = "XtraTabPage_Replacements"
        Me.XtraTabPage_inventory.Name = "XtraTabPage_inventory"
        Me.barDockControlTop.Name = "barDockControlTop"
        Me.barDockControlBottom.Name = "barDockControlBottom"
        Me.barDockControlLeft.Name = "barDockControlLeft"
        Me.barDockControlRight.Name = "barDockControlRight"
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.PanelControl_Agency.Name = "PanelControl_Agency"
        Me.PanelControl_ScheduleTab.Name = "PanelControl_ScheduleTab"
        Me.PanelControl_Replace.Name = "PanelControl_Replace"
        Me.PanelControl_Schedule.Name = "PanelControl_Schedule"
        Me.SplitContainerControlCommercials.Name = "SplitContainerControlCommercials"
        Me.GroupControl_Replacements.Name = "GroupControl_Replacements"
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl_inventory.Name = "GroupControl_inventory"
        Me.GroupControl1.Name = "GroupControl1"

        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PivotGridControl_summary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeListReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList_Inventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsStatAdvertiser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        ' --- repository items
        Me.ricmbPremium.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {})
        Me.riTail.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, -1))
        Me.riTail.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Top/Tail", 1, -1))
        For Each r In {Me.ricmbTail, Me.ricmbTailInventory}
            r.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, -1))
            r.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Top/Tail", 1, -1))
        Next
        For Each r In {Me.riSpecialTypes, Me.ricmbSpecialType, Me.ricmbSpecialTypeInventory}
            r.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, -1))
            r.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Sponsor", 1, -1))
            r.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Special", 2, -1))
        Next
        Me.PersistentRepository1.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.richkInMP, Me.ricmbPremium, Me.ricmbPremiumProg, Me.riSpecialTypes, Me.riTail, Me.ricmbTail, Me.ricmbSpecialType, Me.ricmbTailInventory, Me.ricmbSpecialTypeInventory, Me.ribeRemove, Me.ribeGoto, Me.ribeRemoveGoto, Me.ribeRemoveSpotInventory, Me.RepositoryItemCheckEdit1})

        ' --- bars
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockStyle = BarDockStyle.Top
        Me.Bar2.Text = "Tools"
        Me.barOptions.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.barShowRowTotals), New LinkPersistInfo(Me.barShowRowGrandTotals), New LinkPersistInfo(Me.barShowColumTotals), New LinkPersistInfo(Me.barShowColumGrandTotals)})
        Me.barPercentView.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.barPercentView_PercentOfRowGrandTotal), New LinkPersistInfo(Me.barPercentView_PercentOfColumnGrandTotal)})
        Me.Bar2.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.barSHfilter), New LinkPersistInfo(Me.barReplace, True), New LinkPersistInfo(Me.barShowHideCommercials), New LinkPersistInfo(Me.barShowInventory),
            New LinkPersistInfo(Me.barCreateemailtext, True), New LinkPersistInfo(Me.barPreviewtextforemail), New LinkPersistInfo(Me.barSendchangerequestwithOutlook),
            New LinkPersistInfo(Me.barOptions, True), New LinkPersistInfo(Me.barPercentView), New LinkPersistInfo(Me.barLayoutSave, True), New LinkPersistInfo(Me.barLayoutLoad), New LinkPersistInfo(Me.barExport)})
        Me.Bar3.BarName = "Status"
        Me.Bar3.DockStyle = BarDockStyle.Bottom
        Me.Bar3.Text = "Status"
        Me.Bar3.LinksPersistInfo.Add(New LinkPersistInfo(Me.barNotifyTV))
        Me.BarManager1.Bars.AddRange(New Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.StatusBar = Me.Bar3
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New BarItem() {Me.barSHfilter, Me.barOptions, Me.barShowRowTotals, Me.barShowRowGrandTotals, Me.barShowColumTotals, Me.barShowColumGrandTotals, Me.barPercentView,
            Me.barPercentView_PercentOfRowGrandTotal, Me.barPercentView_PercentOfColumnGrandTotal, Me.barLayoutSave, Me.barLayoutLoad, Me.barExport, Me.barReplace, Me.barShowHideCommercials,
            Me.barShowInventory, Me.barCreateemailtext, Me.barPreviewtextforemail, Me.barSendchangerequestwithOutlook, Me.barNotifyTV})
        Me.barDockControlTop.Dock = DockStyle.Top
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Height = 0
        Me.barDockControlBottom.Dock = DockStyle.Bottom
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Height = 0
        Me.barDockControlLeft.Dock = DockStyle.Left
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Width = 0
        Me.barDockControlRight.Dock = DockStyle.Right
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Width = 0
        Me.BarManager1.DockControls.AddRange({Me.barDockControlTop, Me.barDockControlBottom, Me.barDockControlLeft, Me.barDockControlRight})

        ' --- the channel-days dock panel
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.RootPanels.Add(Me.DockPanel_ChannelsDates)
        Me.DockPanel_ChannelsDates.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel_ChannelsDates.Name = "DockPanel_ChannelsDates"
        Me.DockPanel_ChannelsDates.Text = "Channels / dates"
        Me.DockPanel_ChannelsDates.Width = 330
        Me.DockPanel_ChannelsDates.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1_Container.Dock = DockStyle.Fill
        Me.DockPanel1_Container.Controls.Add(Me.UcScheduleChannelsDates1)
        Me.UcScheduleChannelsDates1.Dock = DockStyle.Fill
        Me.UcScheduleChannelsDates1.Name = "UcScheduleChannelsDates1"

        ' --- the filter panel (Panel1 of the main split)
        Me.SplitContainerControlMain.Dock = DockStyle.Fill
        Me.SplitContainerControlMain.Horizontal = False
        Me.SplitContainerControlMain.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        Me.SplitContainerControlMain.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel1
        Me.SplitContainerControlMain.Size = New Size(1280, 760)
        Me.SplitContainerControlMain.SplitterPosition = 104
        Me.SplitContainerControlMain.Panel1.Controls.AddRange(New Control() {Me.GroupControl_Legend, Me.PanelControl_lblChDate, Me.SimpleButton1, Me.cmdCommercialsList, Me.cmdShow, Me.cmbCampaigns, Me.LabelControl3, Me.cmbAdvertiser, Me.LabelControl2, Me.cmbAdvertiserGroup, Me.LabelControl4, Me.PanelControl_Agency})
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.PanelControlData)
        Me.PanelControl_Agency.Location = New Point(4, 4)
        Me.PanelControl_Agency.Size = New Size(330, 30)
        Me.PanelControl_Agency.Controls.AddRange(New Control() {Me.UcSelectCompany, Me.LabelControl1})
        Me.LabelControl1.Location = New Point(4, 7)
        Me.LabelControl1.Text = "Company"
        Me.UcSelectCompany.Location = New Point(70, 2)
        Me.UcSelectCompany.Size = New Size(255, 26)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.fcolID = "fID"
        Me.UcSelectCompany.fcolName = "fName"
        Me.UcSelectCompany.fcolStatus = "fStatus"
        Me.UcSelectCompany.fcolDefa = "fDefa"
        Me.UcSelectCompany.fcolNameCaption = "Name"
        Me.UcSelectCompany.AddButtonVisible = False
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.LabelControl4.Location = New Point(4, 44)
        Me.LabelControl4.Text = "Advertiser group"
        Me.cmbAdvertiserGroup.Location = New Point(95, 40)
        Me.cmbAdvertiserGroup.Size = New Size(150, 24)
        Me.cmbAdvertiserGroup.Name = "cmbAdvertiserGroup"
        Me.LabelControl2.Location = New Point(252, 44)
        Me.LabelControl2.Text = "Advertiser"
        Me.cmbAdvertiser.Location = New Point(310, 40)
        Me.cmbAdvertiser.Size = New Size(150, 24)
        Me.cmbAdvertiser.Name = "cmbAdvertiser"
        Me.LabelControl3.Location = New Point(467, 44)
        Me.LabelControl3.Text = "Campaign"
        Me.cmbCampaigns.Location = New Point(527, 40)
        Me.cmbCampaigns.Size = New Size(150, 24)
        Me.cmbCampaigns.Name = "cmbCampaigns"
        For Each cmb In {Me.cmbAdvertiserGroup, Me.cmbAdvertiser, Me.cmbCampaigns}
            cmb.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete))
        Next
        Me.cmdShow.Location = New Point(4, 72)
        Me.cmdShow.Size = New Size(70, 26)
        Me.cmdShow.Text = "Show"
        Me.cmdShow.Name = "cmdShow"
        Me.cmdCommercialsList.Location = New Point(80, 72)
        Me.cmdCommercialsList.Size = New Size(100, 26)
        Me.cmdCommercialsList.Text = "Commercials"
        Me.cmdCommercialsList.Name = "cmdCommercialsList"
        Me.SimpleButton1.Location = New Point(185, 72)
        Me.SimpleButton1.Size = New Size(70, 26)
        Me.SimpleButton1.Text = "Refresh"
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.PanelControl_lblChDate.Location = New Point(340, 4)
        Me.PanelControl_lblChDate.Size = New Size(560, 30)
        Me.PanelControl_lblChDate.Controls.AddRange(New Control() {Me.PanelControlTimerBar, Me.lblOpenTill, Me.lblChDate})
        Me.lblChDate.Location = New Point(4, 7)
        Me.lblChDate.AutoSize = True
        Me.lblChDate.Name = "lblChDate"
        Me.lblOpenTill.Location = New Point(260, 7)
        Me.lblOpenTill.AutoSize = True
        Me.lblOpenTill.Name = "lblOpenTill"
        Me.PanelControlTimerBar.Location = New Point(410, 3)
        Me.PanelControlTimerBar.Size = New Size(145, 24)
        Me.PanelControlTimerBar.Controls.Add(Me.UcTimerProgressBar1)
        Me.UcTimerProgressBar1.Dock = DockStyle.Fill
        Me.GroupControl_Legend.Location = New Point(260, 66)
        Me.GroupControl_Legend.Size = New Size(420, 36)
        Me.GroupControl_Legend.Text = "Legend"
        Me.GroupControl_Legend.Controls.AddRange(New Control() {Me.LabelControl8, Me.LabelControl7, Me.LabelControl6, Me.LabelControl5})
        Me.LabelControl5.Location = New Point(6, 16) : Me.LabelControl5.Text = "In: in the media plan"
        Me.LabelControl6.Location = New Point(130, 16) : Me.LabelControl6.Text = "Out: replaceable"
        Me.LabelControl7.Location = New Point(240, 16) : Me.LabelControl7.Text = "R: replaced"
        Me.LabelControl8.Location = New Point(300, 16) : Me.LabelControl8.Text = ""

        ' --- the tabs (Panel2 of the main split)
        Me.PanelControlData.Dock = DockStyle.Fill
        Me.PanelControlData.Controls.Add(Me.XtraTabControl1)
        Me.XtraTabControl1.Dock = DockStyle.Fill
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_Schedule, Me.XtraTabPage_Statistics, Me.XtraTabPage_StatisticsByAdvertiser, Me.XtraTabPage_StatisticsByCampaign})
        Me.XtraTabPage_Schedule.Text = "Schedule"
        Me.XtraTabPage_Statistics.Text = "Statistics"
        Me.XtraTabPage_StatisticsByAdvertiser.Text = "By advertiser"
        Me.XtraTabPage_StatisticsByCampaign.Text = "By campaign"

        ' schedule tab: schedule grid and commercials list above, replacement / inventory trees below
        Me.XtraTabPage_Schedule.Controls.Add(Me.PanelControl_ScheduleTab)
        Me.PanelControl_ScheduleTab.Dock = DockStyle.Fill
        Me.PanelControl_ScheduleTab.Controls.Add(Me.SplitContainerControlSchedule)
        Me.SplitContainerControlSchedule.Dock = DockStyle.Fill
        Me.SplitContainerControlSchedule.Horizontal = False
        Me.SplitContainerControlSchedule.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControlSchedule.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControlSchedule.Size = New Size(1270, 640)
        Me.SplitContainerControlSchedule.SplitterPosition = 380
        Me.SplitContainerControlSchedule.Panel1.Controls.Add(Me.SplitContainerControlCommercials)
        Me.SplitContainerControlSchedule.Panel2.Controls.Add(Me.XtraTabControl_ReplacementsSoldOut)
        Me.SplitContainerControlCommercials.Dock = DockStyle.Fill
        Me.SplitContainerControlCommercials.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControlCommercials.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControlCommercials.Size = New Size(1270, 380)
        Me.SplitContainerControlCommercials.SplitterPosition = 800
        Me.SplitContainerControlCommercials.Panel1.Controls.Add(Me.PanelControl_Schedule)
        Me.SplitContainerControlCommercials.Panel2.Controls.Add(Me.GroupControl2)
        Me.PanelControl_Schedule.Dock = DockStyle.Fill
        Me.PanelControl_Schedule.Controls.Add(Me.GridControl_schedule)
        Me.GridControl_schedule.Dock = DockStyle.Fill
        Me.GridControl_schedule.Name = "GridControl_schedule"
        Me.GridControl_schedule.MainView = Me.GridView_schedule
        Me.GridView_schedule.Name = "GridView_schedule"
        Me.GridView_schedule.OptionsSelection.MultiSelect = True
        SetColumn(Me.GridColumn1, "DPbrhour", "Hour", 0)
        SetColumn(Me.GridColumn_Timeband, "Timeband", "Timeband", 1)
        SetColumn(Me.GridColumn5, "Timeslot", "Timeslot", 2)
        SetColumn(Me.GridColumn6, "DPtimeslot", "P.Timeslot", 3)
        SetColumn(Me.GridColumn7, "DPprogramul", "Program", 4)
        SetColumn(Me.GridColumn8, "DPbreak", "Break", 5)
        SetColumn(Me.GridColumn4_InOut, "InOut", "InOut", 6)
        SetColumn(Me.GridColumn9, "MPspname", "Commercial", 7)
        SetColumn(Me.GridColumn10, "MPsplg", "Lg", 8)
        SetColumn(Me.GridColumn11, "as_code", "Code", 9)
        SetColumn(Me.GridColumn12, "pr_name", "Campaign", 10)
        SetColumn(Me.GridColumn17, "cl_name", "Advertiser", 11)
        SetColumn(Me.GridColumn18, "ag_name", "Agency", 12)
        SetColumn(Me.GridColumn_InMP, "InMP", "inMP", 13, Me.richkInMP)
        SetColumn(Me.GridColumn46, "dpb_ispremium", "Premium", 14, Me.ricmbPremium)
        SetColumn(Me.GridColumn47_dpb_ispremiumvalue, "dpb_ispremiumvalue", "Premium %", 15)
        SetColumn(Me.GridColumn48_cm_istail, "cm_istail", "TopTail", 16, Me.ricmbTail)
        SetColumn(Me.GridColumn49, "as_special_type", "ST", 17, Me.ricmbSpecialType)
        SetColumn(Me.GridColumn19, "cm_ct_nr", "CtrNr", 18)
        SetColumn(Me.GridColumn20, "Price", "Price", 19)
        SetColumn(Me.GridColumn21, "cm_grp", "GRP", 20)
        SetColumn(Me.GridColumn22, "as_TVDID", "TVDID", 21)
        SetColumn(Me.GridColumn42, "broadcast_id", "broadcast_id", 22)
        SetColumn(Me.GridColumn43, "typ_short", "Type", 23)
        SetColumn(Me.GridColumn48_dpb_cod, "dpb_cod", "Break code", 24)
        SetColumn(Me.GridColumn23, "cm_ID", "Show all", 25, Me.ribeRemoveGoto)
        SetColumn(Me.GridColumn2_mp_id, "mp_id", "mp_id", -1)
        SetColumn(Me.GridColumn23_replaced, "replaced", "replaced", -1)
        SetColumn(Me.GridColumn44, "ch_name", "Channel", -1)
        SetColumn(Me.GridColumn45, "MPdate", "Date", -1)
        SetColumn(Me.GridColumn47, "cm_notes1", "Notes", -1)
        SetColumn(Me.GridColumn50_cm_tandem_ID, "cm_tandem_ID", "cm_tandem_ID", -1)
        SetColumn(Me.GridColumn51, "cm_tdord", "cm_tdord", -1)
        SetColumn(Me.GridColumn52, "sch_ID", "sch_ID", -1)
        SetColumn(Me.GridColumn48_cm_ignlg, "cm_ignlg", "cm_ignlg", -1)
        SetColumn(Me.GridColumn48_inv_id, "inv_id", "inv_id", -1)
        SetColumn(Me.GridColumn48, "ct_cl_ID", "ct_cl_ID", -1)
        SetColumn(Me.GridColumn50_cy_id, "cy_id", "cy_id", -1)
        SetColumn(Me.GridColumn53, "ct_pr_ID", "ct_pr_ID", -1)
        SetColumn(Me.GridColumn54_cy_id, "cln_ID", "cln_ID", -1)
        SetColumn(Me.GridColumn50, "cm_ch_ID", "cm_ch_ID", -1)
        Me.GridView_schedule.Columns.AddRange(New GridColumn() {Me.GridColumn1, Me.GridColumn_Timeband, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn4_InOut, Me.GridColumn9,
            Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn17, Me.GridColumn18, Me.GridColumn_InMP, Me.GridColumn46, Me.GridColumn47_dpb_ispremiumvalue, Me.GridColumn48_cm_istail,
            Me.GridColumn49, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn42, Me.GridColumn43, Me.GridColumn48_dpb_cod, Me.GridColumn23, Me.GridColumn2_mp_id,
            Me.GridColumn23_replaced, Me.GridColumn44, Me.GridColumn45, Me.GridColumn47, Me.GridColumn50_cm_tandem_ID, Me.GridColumn51, Me.GridColumn52, Me.GridColumn48_cm_ignlg,
            Me.GridColumn48_inv_id, Me.GridColumn48, Me.GridColumn50_cy_id, Me.GridColumn53, Me.GridColumn54_cy_id, Me.GridColumn50})
        Me.GroupControl2.Dock = DockStyle.Fill
        Me.GroupControl2.Text = "Commercials"
        Me.GroupControl2.Controls.Add(Me.GridControl_Spots)
        Me.GridControl_Spots.Dock = DockStyle.Fill
        Me.GridControl_Spots.Name = "GridControl_Spots"
        Me.GridControl_Spots.MainView = Me.GridView_Spots
        Me.GridView_Spots.Name = "GridView_Spots"
        SetColumn(Me.GridColumn25, "SpID", "Go to", 0, Me.ribeGoto)
        SetColumn(Me.GridColumn28, "MPspname", "Commercial", 1)
        SetColumn(Me.GridColumn29, "MPsplg", "Lg", 2)
        SetColumn(Me.GridColumn24_PTin, "PTin", "PTin", 3)
        SetColumn(Me.GridColumn26_PTout, "PTout", "PTout", 4)
        SetColumn(Me.GridColumn27_EPTin, "EPTin", "EPTin", 5)
        SetColumn(Me.GridColumn33_EPTout, "EPTout", "EPTout", 6)
        SetColumn(Me.GridColumn36_NTin, "NTin", "NTin", 7)
        SetColumn(Me.GridColumn37_NTout, "NTout", "NTout", 8)
        SetColumn(Me.GridColumn30, "as_code", "Code", 9)
        SetColumn(Me.GridColumn31, "pr_name", "Campaign", 10)
        SetColumn(Me.GridColumn32, "cl_name", "Advertiser", 11)
        SetColumn(Me.GridColumn41, "cm_ct_nr", "CtrNr", 12)
        SetColumn(Me.GridColumn34, "as_TVDID", "TVDID", 13)
        SetColumn(Me.GridColumn35, "broadcast_id", "broadcast_id", 14)
        Me.GridView_Spots.Columns.AddRange(New GridColumn() {Me.GridColumn25, Me.GridColumn28, Me.GridColumn29, Me.GridColumn24_PTin, Me.GridColumn26_PTout, Me.GridColumn27_EPTin, Me.GridColumn33_EPTout,
            Me.GridColumn36_NTin, Me.GridColumn37_NTout, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn41, Me.GridColumn34, Me.GridColumn35})

        Me.XtraTabControl_ReplacementsSoldOut.Dock = DockStyle.Fill
        Me.XtraTabControl_ReplacementsSoldOut.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_Replacements, Me.XtraTabPage_inventory})
        Me.XtraTabPage_Replacements.Text = "Replacements"
        Me.XtraTabPage_inventory.Text = "Inventory"
        Me.XtraTabPage_Replacements.Controls.Add(Me.PanelControl_Replace)
        Me.PanelControl_Replace.Dock = DockStyle.Fill
        Me.PanelControl_Replace.Controls.Add(Me.GroupControl_Replacements)
        Me.GroupControl_Replacements.Dock = DockStyle.Fill
        Me.GroupControl_Replacements.Text = "Replacements"
        Me.GroupControl_Replacements.Controls.Add(Me.TreeListReplace)
        Me.TreeListReplace.Dock = DockStyle.Fill
        Me.TreeListReplace.Name = "TreeListReplace"
        SetColumn(Me.TreeListColumn1, "Tip", "Tip", -1)
        SetColumn(Me.TreeListColumn2, "Caption", "", 0)
        SetColumn(Me.TreeListColumn3, "MPspname", "Commercial", 1)
        SetColumn(Me.TreeListColumn5, "MPsplg", "Lg", 2)
        SetColumn(Me.TreeListColumn6, "as_code", "Code", 3)
        SetColumn(Me.TreeListColumn7, "DPtimeslot", "P.Timeslot", 4)
        SetColumn(Me.TreeListColumn8, "DPprogramul", "Program", 5)
        SetColumn(Me.TreeListColumn9, "DPbreak", "Break", 6)
        SetColumn(Me.TreeListColumn10, "pr_name", "Campaign", 7)
        SetColumn(Me.TreeListColumn11, "cl_name", "Advertiser", 8)
        SetColumn(Me.TreeListColumn12, "as_TVDID", "TVDID", -1)
        SetColumn(Me.TreeListColumn13, "broadcast_id", "broadcast_id", -1)
        SetColumn(Me.TreeListColumn14, "DPbrhour", "Hour", -1)
        SetColumn(Me.TreeListColumn15, "Timeslot", "Timeslot", -1)
        SetColumn(Me.TreeListColumn16, "Timeband", "Timeband", -1)
        SetColumn(Me.TreeListColumn17, "cm_ct_nr", "CtrNr", -1)
        SetColumn(Me.TreeListColumn42, "cm_ID", "cm_ID", -1)
        SetColumn(Me.TreeListColumn42_done, "done", "Done", 9)
        SetColumn(Me.TreeListColumn43, "done_by", "Done by", 10)
        SetColumn(Me.TreeListColumn44, "ItemIndex", "ItemIndex", -1)
        SetColumn(Me.TreeListColumn4, "Remove", "Remove", 11, Me.ribeRemove)
        Me.TreeListReplace.Columns.AddRange(New TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn2, Me.TreeListColumn3, Me.TreeListColumn5, Me.TreeListColumn6, Me.TreeListColumn7, Me.TreeListColumn8,
            Me.TreeListColumn9, Me.TreeListColumn10, Me.TreeListColumn11, Me.TreeListColumn12, Me.TreeListColumn13, Me.TreeListColumn14, Me.TreeListColumn15, Me.TreeListColumn16, Me.TreeListColumn17,
            Me.TreeListColumn42, Me.TreeListColumn42_done, Me.TreeListColumn43, Me.TreeListColumn44, Me.TreeListColumn4})
        Me.XtraTabPage_inventory.Controls.Add(Me.GroupControl_inventory)
        Me.GroupControl_inventory.Dock = DockStyle.Fill
        Me.GroupControl_inventory.Text = "Available inventory"
        Me.GroupControl_inventory.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {
            New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Refresh", True, Nothing, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1),
            New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Auto refresh", True, Nothing, DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_inventory.Controls.Add(Me.TreeList_Inventory)
        Me.TreeList_Inventory.Dock = DockStyle.Fill
        Me.TreeList_Inventory.Name = "TreeList_Inventory"
        Me.TreeList_Inventory.AllowDrop = True
        SetColumn(Me.TreeListColumn18, "what", "what", -1)
        SetColumn(Me.TreeListColumn19, "so_dpp_prog", "Program", 0)
        SetColumn(Me.TreeListColumn20, "so_dpphmin", "Start", 1)
        SetColumn(Me.TreeListColumn21, "so_dpphmax", "End", 2)
        SetColumn(Me.TreeListColumn26_so_Timeband, "so_Timeband", "Timeband", 3)
        SetColumn(Me.TreeListColumn25, "so_delta", "Free sec.", 4)
        SetColumn(Me.TreeListColumn38, "cm_spname", "Commercial", 5)
        SetColumn(Me.TreeListColumn39, "cm_splg", "Lg", 6)
        SetColumn(Me.TreeListColumn22, "pr_name", "Campaign", 7)
        SetColumn(Me.TreeListColumn23, "cl_name", "Advertiser", 8)
        SetColumn(Me.TreeListColumn24, "ag_name", "Agency", -1)
        SetColumn(Me.TreeListColumn41, "dpp_ispremium", "Premium", 9, Me.ricmbPremiumProg)
        SetColumn(Me.TreeListColumn29, "cm_istail", "TopTail", 10, Me.ricmbTailInventory)
        SetColumn(Me.TreeListColumn30, "inv_as_special_type", "ST", 11, Me.ricmbSpecialTypeInventory)
        SetColumn(Me.TreeListColumn28, "inv_ct_nr", "CtrNr", -1)
        SetColumn(Me.TreeListColumn28_so_status, "so_status", "Status", -1)
        SetColumn(Me.TreeListColumn26, "ID", "ID", -1)
        SetColumn(Me.TreeListColumn27, "ParentID", "ParentID", -1)
        SetColumn(Me.TreeListColumn31, "so_dpp_hmin", "so_dpp_hmin", -1)
        SetColumn(Me.TreeListColumn32, "so_dpp_ID", "so_dpp_ID", -1)
        SetColumn(Me.TreeListColumn33, "cm_tandem_ID", "cm_tandem_ID", -1)
        SetColumn(Me.TreeListColumn34, "so_id", "so_id", -1)
        SetColumn(Me.TreeListColumn35, "inv_fromShedule", "inv_fromShedule", -1)
        SetColumn(Me.TreeListColumn36, "inv_cm_dp_ID", "inv_cm_dp_ID", -1)
        SetColumn(Me.TreeListColumn37, "inv_id", "inv_id", -1)
        SetColumn(Me.TreeListColumn45_done, "done", "Done", 12)
        SetColumn(Me.TreeListColumn46, "done_by", "Done by", 13)
        SetColumn(Me.TreeListColumn47, "doneAt", "Done at", 14)
        SetColumn(Me.TreeListColumn40, "Remove", "Remove", 15, Me.ribeRemoveSpotInventory)
        Me.TreeList_Inventory.Columns.AddRange(New TreeListColumn() {Me.TreeListColumn18, Me.TreeListColumn19, Me.TreeListColumn20, Me.TreeListColumn21, Me.TreeListColumn26_so_Timeband, Me.TreeListColumn25,
            Me.TreeListColumn38, Me.TreeListColumn39, Me.TreeListColumn22, Me.TreeListColumn23, Me.TreeListColumn24, Me.TreeListColumn41, Me.TreeListColumn29, Me.TreeListColumn30, Me.TreeListColumn28,
            Me.TreeListColumn28_so_status, Me.TreeListColumn26, Me.TreeListColumn27, Me.TreeListColumn31, Me.TreeListColumn32, Me.TreeListColumn33, Me.TreeListColumn34, Me.TreeListColumn35,
            Me.TreeListColumn36, Me.TreeListColumn37, Me.TreeListColumn45_done, Me.TreeListColumn46, Me.TreeListColumn47, Me.TreeListColumn40})

        ' statistics tab: the day's In/Out totals above the pivot of the schedule
        Me.XtraTabPage_Statistics.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage_Statistics.Controls.Add(Me.PanelControl1)
        Me.PanelControl1.Dock = DockStyle.Top
        Me.PanelControl1.Height = 130
        Me.PanelControl1.Controls.Add(Me.GridControl_Statistics)
        Me.GridControl_Statistics.Dock = DockStyle.Fill
        Me.GridControl_Statistics.Name = "GridControl_Statistics"
        Me.GridControl_Statistics.MainView = Me.GridView_Statistics
        Me.GridView_Statistics.Name = "GridView_Statistics"
        SetColumn(Me.GridColumn2, "What", "", 0)
        SetColumn(Me.GridColumn3, "Nr", "Nr", 1)
        SetColumn(Me.GridColumn4, "Sec", "Seconds", 2)
        SetColumn(Me.GridColumn13, "Nr_percent", "Nr %", 3)
        SetColumn(Me.GridColumn14, "Sec_percent", "Seconds %", 4)
        SetColumn(Me.GridColumn15, "GRP", "GRP", 5)
        SetColumn(Me.GridColumn16, "Price", "Price", 6)
        Me.GridView_Statistics.Columns.AddRange(New GridColumn() {Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.GroupControl1.Dock = DockStyle.Fill
        Me.GroupControl1.Text = "Summary"
        Me.GroupControl1.Controls.Add(Me.XtraScrollableControl1)
        Me.XtraScrollableControl1.Dock = DockStyle.Fill
        Me.XtraScrollableControl1.Controls.Add(Me.PivotGridControl_summary)
        Me.PivotGridControl_summary.Dock = DockStyle.Fill
        Me.PivotGridControl_summary.Name = "PivotGridControl_summary"
        Me.PivotGridControl_summary.MenuManager = Me.BarManager1
        SetField(Me.field_ch_name, "ch_name", "Channel", PivotArea.FilterArea, 0)
        SetField(Me.PivotGridField1, "cl_name", "Advertiser", PivotArea.RowArea, 0)
        SetField(Me.PivotGridField2, "pr_name", "Campaign", PivotArea.RowArea, 1)
        SetField(Me.PivotGridField3, "MPsplg", "Duration", PivotArea.DataArea, 0)
        SetField(Me.PivotGridField4, "sch_ID", "Nr", PivotArea.DataArea, 1, DevExpress.Data.PivotGrid.PivotSummaryType.Count)
        SetField(Me.PivotGridField5, "MPspname", "Commercial", PivotArea.FilterArea, 1)
        SetField(Me.PivotGridField6, "Timeslot", "Timeslot", PivotArea.FilterArea, 2)
        SetField(Me.PivotGridField7, "Timeband", "Timeband", PivotArea.FilterArea, 3)
        SetField(Me.PivotGridField8, "InOut", "InOut", PivotArea.ColumnArea, 0)
        SetField(Me.PivotGridField9, "DPprogramul", "Program", PivotArea.FilterArea, 4)
        SetField(Me.PivotGridField10, "MPdate", "Date", PivotArea.FilterArea, 5)
        SetField(Me.field_MPsplg_Percent, "MPsplg", "Duration%", PivotArea.FilterArea, 6)
        SetField(Me.field_sch_ID_Percent, "sch_ID", "Nr%", PivotArea.FilterArea, 7, DevExpress.Data.PivotGrid.PivotSummaryType.Count)
        For Each f In {Me.field_MPsplg_Percent, Me.field_sch_ID_Percent}
            f.Options.ShowGrandTotal = False
            f.SummaryDisplayType = DevExpress.Data.PivotGrid.PivotSummaryDisplayType.PercentOfRowGrandTotal
        Next
        Me.PivotGridControl_summary.Fields.AddRange(New PivotGridField() {Me.field_ch_name, Me.PivotGridField1, Me.PivotGridField2, Me.PivotGridField3, Me.PivotGridField4, Me.PivotGridField5,
            Me.PivotGridField6, Me.PivotGridField7, Me.PivotGridField8, Me.PivotGridField9, Me.PivotGridField10, Me.field_MPsplg_Percent, Me.field_sch_ID_Percent})
        For Each f As PivotGridField In Me.PivotGridControl_summary.Fields
            f.Name = If(f.Name <> "", f.Name, "field_" & f.FieldName & "_" & f.Caption)
        Next

        ' by advertiser / by campaign tabs: timeband choice, the table and its chart
        Me.StatisticsBindingSource.DataSource = Me.DsStatAdvertiser
        Me.StatisticsBindingSource.DataMember = "Statistics"
        Me.XtraTabPage_StatisticsByAdvertiser.Controls.Add(Me.SplitContainerControl2)
        Me.XtraTabPage_StatisticsByAdvertiser.Controls.Add(Me.PanelControl6)
        Me.PanelControl6.Dock = DockStyle.Top
        Me.PanelControl6.Height = 32
        Me.PanelControl6.Controls.AddRange(New Control() {Me.cmbTimebands_Advertiser, Me.LabelControl9})
        Me.LabelControl9.Location = New Point(6, 8)
        Me.LabelControl9.Text = "Timeband"
        Me.cmbTimebands_Advertiser.Location = New Point(70, 4)
        Me.cmbTimebands_Advertiser.Size = New Size(160, 24)
        Me.cmbTimebands_Advertiser.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.SplitContainerControl2.Dock = DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl2.Size = New Size(1270, 600)
        Me.SplitContainerControl2.SplitterPosition = 560
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.GridControl_StatisticsByAdvertiser)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ChartControl_StatisticsByAdvertiser)
        Me.GridControl_StatisticsByAdvertiser.Dock = DockStyle.Fill
        Me.GridControl_StatisticsByAdvertiser.MainView = Me.GridView_StatisticsByAdvertiser
        SetColumn(Me.GridColumn24, "Name", "Advertiser", 0)
        SetColumn(Me.GridColumn26_NrIn, "NrIn", "Nr In", 1)
        SetColumn(Me.GridColumn27_NrOut, "NrOut", "Nr Out", 2)
        SetColumn(Me.GridColumn26_NrIn_percent, "NrIn_percent", "Nr In %", 3)
        SetColumn(Me.GridColumn33_SecIn, "SecIn", "Sec In", 4)
        SetColumn(Me.GridColumn36_SecOut, "SecOut", "Sec Out", 5)
        SetColumn(Me.GridColumn27_SecIn_percent, "SecIn_percent", "Sec In %", 6)
        Me.GridView_StatisticsByAdvertiser.Columns.AddRange(New GridColumn() {Me.GridColumn24, Me.GridColumn26_NrIn, Me.GridColumn27_NrOut, Me.GridColumn26_NrIn_percent, Me.GridColumn33_SecIn, Me.GridColumn36_SecOut, Me.GridColumn27_SecIn_percent})
        Me.XtraTabPage_StatisticsByCampaign.Controls.Add(Me.SplitContainerControl3)
        Me.XtraTabPage_StatisticsByCampaign.Controls.Add(Me.PanelControl7)
        Me.PanelControl7.Dock = DockStyle.Top
        Me.PanelControl7.Height = 32
        Me.PanelControl7.Controls.AddRange(New Control() {Me.cmbTimebands_Campaign, Me.LabelControl10})
        Me.LabelControl10.Location = New Point(6, 8)
        Me.LabelControl10.Text = "Timeband"
        Me.cmbTimebands_Campaign.Location = New Point(70, 4)
        Me.cmbTimebands_Campaign.Size = New Size(160, 24)
        Me.cmbTimebands_Campaign.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.SplitContainerControl3.Dock = DockStyle.Fill
        Me.SplitContainerControl3.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl3.Size = New Size(1270, 600)
        Me.SplitContainerControl3.SplitterPosition = 560
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.GridControl_StatisticsByCampaign)
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.ChartControl_StatisticsByCampaign)
        Me.GridControl_StatisticsByCampaign.Dock = DockStyle.Fill
        Me.GridControl_StatisticsByCampaign.MainView = Me.GridView_StatisticsByCampaign
        SetColumn(Me.GridColumn26, "Name", "Campaign", 0)
        SetColumn(Me.GridColumn27, "NrIn", "Nr In", 1)
        SetColumn(Me.GridColumn33, "NrOut", "Nr Out", 2)
        SetColumn(Me.GridColumn36, "NrIn_percent", "Nr In %", 3)
        SetColumn(Me.GridColumn37, "SecIn", "Sec In", 4)
        SetColumn(Me.GridColumn38, "SecOut", "Sec Out", 5)
        SetColumn(Me.GridColumn39, "SecIn_percent", "Sec In %", 6)
        SetColumn(Me.GridColumn40, "Timeband", "Timeband", -1)
        Me.GridView_StatisticsByCampaign.Columns.AddRange(New GridColumn() {Me.GridColumn26, Me.GridColumn27, Me.GridColumn33, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40})
        For Each ch In {Me.ChartControl_StatisticsByAdvertiser, Me.ChartControl_StatisticsByCampaign}
            ch.Dock = DockStyle.Fill
            Dim sIn As New DevExpress.XtraCharts.Series With {.Name = "In", .ArgumentDataMember = "Name", .View = New DevExpress.XtraCharts.StackedBarSeriesView}
            sIn.ValueDataMembers.AddRange(New String() {"SecIn"})
            sIn.QualitativeSummaryOptions.SummaryFunction = "SUM([SecIn])"
            Dim sOut As New DevExpress.XtraCharts.Series With {.Name = "Out", .ArgumentDataMember = "Name", .View = New DevExpress.XtraCharts.StackedBarSeriesView}
            sOut.ValueDataMembers.AddRange(New String() {"SecOut"})
            sOut.QualitativeSummaryOptions.SummaryFunction = "SUM([SecOut])"
            ch.SeriesSerializable = New DevExpress.XtraCharts.Series() {sIn, sOut}
            ch.Titles.AddRange(New DevExpress.XtraCharts.ChartTitle() {New DevExpress.XtraCharts.ChartTitle With {.Text = "Seconds In / Out"}})
        Next

        ' --- the form
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainerControlMain)
        Me.Controls.Add(Me.DockPanel_ChannelsDates)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmSchedule"
        Me.Text = "Schedule"
        CType(Me.DsStatAdvertiser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList_Inventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeListReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PivotGridControl_summary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
