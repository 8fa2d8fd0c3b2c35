<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleStatistics
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cmdLastMonth = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdThisMonth = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTomorrow = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdToday = New DevExpress.XtraEditors.SimpleButton()
        Me.UcDropDownSelect1 = New MyTSpLibObj.ucDropDownSelect()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.UcPeriodEx1 = New MyTSpLibObj.ucPeriodEx()
        Me.cmdShow = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControlData = New DevExpress.XtraEditors.PanelControl()
        Me.PivotGridControl_summary = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField4 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField5 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField6 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField7 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField8 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.field_ch_name = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField10 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.field_MPsplg_Percent = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.field_sch_ID_Percent = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barSHfilter = New DevExpress.XtraBars.BarButtonItem()
        Me.barOptions = New DevExpress.XtraBars.BarSubItem()
        Me.barLayoutSave = New DevExpress.XtraBars.BarButtonItem()
        Me.barLayoutLoad = New DevExpress.XtraBars.BarButtonItem()
        Me.barShowRowTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barShowRowGrandTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barShowColumTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barShowColumGrandTotals = New DevExpress.XtraBars.BarCheckItem()
        Me.barPercentView = New DevExpress.XtraBars.BarSubItem()
        Me.barPercentView_PercentOfRowGrandTotal = New DevExpress.XtraBars.BarButtonItem()
        Me.barPercentView_PercentOfColumnGrandTotal = New DevExpress.XtraBars.BarButtonItem()
        Me.barExport = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.PanelControlAgency = New DevExpress.XtraEditors.PanelControl()
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel2.SuspendLayout()
        Me.SplitContainerControlMain.SuspendLayout()
        CType(Me.PanelControlData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlData.SuspendLayout()
        CType(Me.PivotGridControl_summary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControlAgency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlAgency.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerControlMain
        '
        Me.SplitContainerControlMain.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlMain.Horizontal = False
        Me.SplitContainerControlMain.Location = New System.Drawing.Point(0, 37)
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        '
        'SplitContainerControlMain.Panel1
        '
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdLastMonth)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdThisMonth)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdTomorrow)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdToday)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.UcDropDownSelect1)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl5)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.UcPeriodEx1)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdShow)
        Me.SplitContainerControlMain.Panel1.Text = "Panel1"
        '
        'SplitContainerControlMain.Panel2
        '
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.PanelControlData)
        Me.SplitContainerControlMain.Panel2.Text = "Panel2"
        Me.SplitContainerControlMain.Size = New System.Drawing.Size(1549, 639)
        Me.SplitContainerControlMain.SplitterPosition = 91
        Me.SplitContainerControlMain.TabIndex = 0
        '
        'cmdLastMonth
        '
        Me.cmdLastMonth.Location = New System.Drawing.Point(880, 42)
        Me.cmdLastMonth.Name = "cmdLastMonth"
        Me.cmdLastMonth.Size = New System.Drawing.Size(112, 28)
        Me.cmdLastMonth.TabIndex = 25
        Me.cmdLastMonth.Text = "Last Month"
        '
        'cmdThisMonth
        '
        Me.cmdThisMonth.Location = New System.Drawing.Point(880, 8)
        Me.cmdThisMonth.Name = "cmdThisMonth"
        Me.cmdThisMonth.Size = New System.Drawing.Size(112, 28)
        Me.cmdThisMonth.TabIndex = 24
        Me.cmdThisMonth.Text = "This Month"
        '
        'cmdTomorrow
        '
        Me.cmdTomorrow.Location = New System.Drawing.Point(762, 39)
        Me.cmdTomorrow.Name = "cmdTomorrow"
        Me.cmdTomorrow.Size = New System.Drawing.Size(112, 28)
        Me.cmdTomorrow.TabIndex = 23
        Me.cmdTomorrow.Text = "Tomorrow"
        '
        'cmdToday
        '
        Me.cmdToday.Location = New System.Drawing.Point(762, 8)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(112, 28)
        Me.cmdToday.TabIndex = 22
        Me.cmdToday.Text = "Today"
        '
        'UcDropDownSelect1
        '
        Me.UcDropDownSelect1.EnableAppearanceEvenRow = False
        Me.UcDropDownSelect1.EnableAppearanceOddRow = False
        Me.UcDropDownSelect1.fcolDefa = "fDefa"
        Me.UcDropDownSelect1.fcolExtra = "fExtra"
        Me.UcDropDownSelect1.fcolExtraBoolean = False
        Me.UcDropDownSelect1.fcolExtraCaption = "Media"
        Me.UcDropDownSelect1.fcolExtraVisible = True
        Me.UcDropDownSelect1.fcolExtraWidth = 120
        Me.UcDropDownSelect1.fcolID = "fID"
        Me.UcDropDownSelect1.fcolName = "fName"
        Me.UcDropDownSelect1.fcolNameCaption = "Name"
        Me.UcDropDownSelect1.fcolStatus = "fStatus"
        Me.UcDropDownSelect1.Location = New System.Drawing.Point(108, 9)
        Me.UcDropDownSelect1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UcDropDownSelect1.MultipleSelect = True
        Me.UcDropDownSelect1.Name = "UcDropDownSelect1"
        Me.UcDropDownSelect1.Procedure = "prcChannels_ForSelect"
        Me.UcDropDownSelect1.ShowSHdisabled = True
        Me.UcDropDownSelect1.ShowStatus = True
        Me.UcDropDownSelect1.ShowToolTip = False
        Me.UcDropDownSelect1.Size = New System.Drawing.Size(624, 27)
        Me.UcDropDownSelect1.TabIndex = 21
        Me.UcDropDownSelect1.ToolTip = ""
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(24, 13)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl5.TabIndex = 20
        Me.LabelControl5.Text = "Channel:"
        '
        'UcPeriodEx1
        '
        Me.UcPeriodEx1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.UcPeriodEx1.ButtonAddDaysVisible = False
        Me.UcPeriodEx1.ButtonEqualVisible = True
        Me.UcPeriodEx1.ButtonsMinusPlusVisible = True
        Me.UcPeriodEx1.CaptionEnd = "End:"
        Me.UcPeriodEx1.CaptionEndVisible = True
        Me.UcPeriodEx1.CaptionEndWidth = 33
        Me.UcPeriodEx1.CaptionPosition = MyTSpLibObj.Utils.ModuleUtils.enmDockTopLeft.Left
        Me.UcPeriodEx1.CaptionStart = "Start:"
        Me.UcPeriodEx1.CaptionStartVisible = True
        Me.UcPeriodEx1.CaptionStartWidth = 39
        Me.UcPeriodEx1.DateDispalyFormat = "dd MMM yyyy"
        Me.UcPeriodEx1.DateEditFormat = "dd/MM/yyyy"
        Me.UcPeriodEx1.DateEnd = New Date(CType(0, Long))
        Me.UcPeriodEx1.DateEndEditValue = Nothing
        Me.UcPeriodEx1.DateEndTicks = CType(0, Long)
        Me.UcPeriodEx1.DateExEnd = New Date(CType(0, Long))
        Me.UcPeriodEx1.DateExEndTicks = CType(0, Long)
        Me.UcPeriodEx1.DateExStart = New Date(CType(0, Long))
        Me.UcPeriodEx1.DateExStartTicks = CType(0, Long)
        Me.UcPeriodEx1.DateStart = New Date(CType(0, Long))
        Me.UcPeriodEx1.DateStartEditValue = Nothing
        Me.UcPeriodEx1.DateStartTicks = CType(0, Long)
        Me.UcPeriodEx1.EndDateToolTipText = Nothing
        Me.UcPeriodEx1.EndDateToolTipTitle = Nothing
        Me.UcPeriodEx1.Horizontal = True
        Me.UcPeriodEx1.Indent = 0
        Me.UcPeriodEx1.Location = New System.Drawing.Point(24, 51)
        Me.UcPeriodEx1.Margin = New System.Windows.Forms.Padding(4)
        Me.UcPeriodEx1.Name = "UcPeriodEx1"
        Me.UcPeriodEx1.Separator = False
        Me.UcPeriodEx1.Size = New System.Drawing.Size(708, 28)
        Me.UcPeriodEx1.Space = 7
        Me.UcPeriodEx1.StartDateToolTipText = Nothing
        Me.UcPeriodEx1.StartDateToolTipTitle = Nothing
        Me.UcPeriodEx1.TabIndex = 18
        '
        'cmdShow
        '
        Me.cmdShow.Location = New System.Drawing.Point(1008, 9)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(112, 61)
        Me.cmdShow.TabIndex = 17
        Me.cmdShow.Text = "Show"
        '
        'PanelControlData
        '
        Me.PanelControlData.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControlData.Controls.Add(Me.PivotGridControl_summary)
        Me.PanelControlData.Controls.Add(Me.barDockControlLeft)
        Me.PanelControlData.Controls.Add(Me.barDockControlRight)
        Me.PanelControlData.Controls.Add(Me.barDockControlBottom)
        Me.PanelControlData.Controls.Add(Me.barDockControlTop)
        Me.PanelControlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlData.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlData.Name = "PanelControlData"
        Me.PanelControlData.Size = New System.Drawing.Size(1549, 539)
        Me.PanelControlData.TabIndex = 6
        Me.PanelControlData.Visible = False
        '
        'PivotGridControl_summary
        '
        Me.PivotGridControl_summary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl_summary.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField1, Me.PivotGridField2, Me.PivotGridField3, Me.PivotGridField4, Me.PivotGridField5, Me.PivotGridField6, Me.PivotGridField7, Me.PivotGridField8, Me.field_ch_name, Me.PivotGridField10, Me.field_MPsplg_Percent, Me.field_sch_ID_Percent})
        Me.PivotGridControl_summary.Location = New System.Drawing.Point(0, 40)
        Me.PivotGridControl_summary.Name = "PivotGridControl_summary"
        Me.PivotGridControl_summary.OptionsData.DataProcessingEngine = DevExpress.XtraPivotGrid.PivotDataProcessingEngine.Legacy
        Me.PivotGridControl_summary.Size = New System.Drawing.Size(1549, 475)
        Me.PivotGridControl_summary.TabIndex = 1
        '
        'PivotGridField1
        '
        Me.PivotGridField1.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField1.AreaIndex = 1
        Me.PivotGridField1.Caption = "Advertiser"
        Me.PivotGridField1.FieldName = "cl_name"
        Me.PivotGridField1.Name = "PivotGridField1"
        '
        'PivotGridField2
        '
        Me.PivotGridField2.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField2.AreaIndex = 2
        Me.PivotGridField2.Caption = "Campaign"
        Me.PivotGridField2.FieldName = "pr_name"
        Me.PivotGridField2.Name = "PivotGridField2"
        '
        'PivotGridField3
        '
        Me.PivotGridField3.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField3.AreaIndex = 0
        Me.PivotGridField3.Caption = "Duration"
        Me.PivotGridField3.CellFormat.FormatString = "n0"
        Me.PivotGridField3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField3.FieldName = "MPsplg"
        Me.PivotGridField3.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField3.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField3.Name = "PivotGridField3"
        Me.PivotGridField3.TotalCellFormat.FormatString = "n0"
        Me.PivotGridField3.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField3.TotalValueFormat.FormatString = "n0"
        Me.PivotGridField3.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField3.ValueFormat.FormatString = "n0"
        Me.PivotGridField3.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'PivotGridField4
        '
        Me.PivotGridField4.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField4.AreaIndex = 1
        Me.PivotGridField4.Caption = "Nr"
        Me.PivotGridField4.CellFormat.FormatString = "n0"
        Me.PivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4.FieldName = "sch_ID"
        Me.PivotGridField4.GrandTotalCellFormat.FormatString = "n0"
        Me.PivotGridField4.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4.Name = "PivotGridField4"
        Me.PivotGridField4.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Count
        Me.PivotGridField4.TotalCellFormat.FormatString = "n0"
        Me.PivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4.TotalValueFormat.FormatString = "n0"
        Me.PivotGridField4.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField4.ValueFormat.FormatString = "n0"
        Me.PivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'PivotGridField5
        '
        Me.PivotGridField5.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField5.AreaIndex = 0
        Me.PivotGridField5.Caption = "Commercial"
        Me.PivotGridField5.FieldName = "MPspname"
        Me.PivotGridField5.Name = "PivotGridField5"
        '
        'PivotGridField6
        '
        Me.PivotGridField6.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField6.AreaIndex = 2
        Me.PivotGridField6.Caption = "Timeslot"
        Me.PivotGridField6.FieldName = "Timeslot"
        Me.PivotGridField6.Name = "PivotGridField6"
        '
        'PivotGridField7
        '
        Me.PivotGridField7.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField7.AreaIndex = 3
        Me.PivotGridField7.Caption = "Timeband"
        Me.PivotGridField7.FieldName = "Timeband"
        Me.PivotGridField7.Name = "PivotGridField7"
        '
        'PivotGridField8
        '
        Me.PivotGridField8.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField8.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField8.AreaIndex = 0
        Me.PivotGridField8.Caption = "InOut"
        Me.PivotGridField8.FieldName = "InOut"
        Me.PivotGridField8.Name = "PivotGridField8"
        '
        'field_ch_name
        '
        Me.field_ch_name.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.field_ch_name.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.field_ch_name.AreaIndex = 0
        Me.field_ch_name.Caption = "Channel"
        Me.field_ch_name.FieldName = "ch_name"
        Me.field_ch_name.Name = "field_ch_name"
        '
        'PivotGridField10
        '
        Me.PivotGridField10.AllowedAreas = CType(((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.RowArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.ColumnArea) _
            Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.PivotGridField10.AreaIndex = 1
        Me.PivotGridField10.Caption = "Date"
        Me.PivotGridField10.FieldName = "MPdate"
        Me.PivotGridField10.Name = "PivotGridField10"
        '
        'field_MPsplg_Percent
        '
        Me.field_MPsplg_Percent.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.field_MPsplg_Percent.AreaIndex = 3
        Me.field_MPsplg_Percent.Caption = "Duration%"
        Me.field_MPsplg_Percent.FieldName = "MPsplg"
        Me.field_MPsplg_Percent.Name = "field_MPsplg_Percent"
        Me.field_MPsplg_Percent.Options.ShowGrandTotal = False
        Me.field_MPsplg_Percent.SummaryDisplayType = DevExpress.Data.PivotGrid.PivotSummaryDisplayType.PercentOfRowGrandTotal
        '
        'field_sch_ID_Percent
        '
        Me.field_sch_ID_Percent.AllowedAreas = CType((DevExpress.XtraPivotGrid.PivotGridAllowedAreas.FilterArea Or DevExpress.XtraPivotGrid.PivotGridAllowedAreas.DataArea), DevExpress.XtraPivotGrid.PivotGridAllowedAreas)
        Me.field_sch_ID_Percent.AreaIndex = 4
        Me.field_sch_ID_Percent.Caption = "Nr%"
        Me.field_sch_ID_Percent.FieldName = "sch_ID"
        Me.field_sch_ID_Percent.Name = "field_sch_ID_Percent"
        Me.field_sch_ID_Percent.Options.ShowGrandTotal = False
        Me.field_sch_ID_Percent.SummaryDisplayType = DevExpress.Data.PivotGrid.PivotSummaryDisplayType.PercentOfRowGrandTotal
        Me.field_sch_ID_Percent.SummaryType = DevExpress.Data.PivotGrid.PivotSummaryType.Count
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 40)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 475)
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me.SplitContainerControlMain.Panel2
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barOptions, Me.barShowColumTotals, Me.barShowColumGrandTotals, Me.barShowRowGrandTotals, Me.barShowRowTotals, Me.barPercentView, Me.barPercentView_PercentOfRowGrandTotal, Me.barPercentView_PercentOfColumnGrandTotal, Me.barLayoutSave, Me.barLayoutLoad, Me.barExport, Me.barSHfilter})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 12
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barSHfilter), New DevExpress.XtraBars.LinkPersistInfo(Me.barOptions), New DevExpress.XtraBars.LinkPersistInfo(Me.barExport)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barSHfilter
        '
        Me.barSHfilter.Caption = "Show/Hide filter"
        Me.barSHfilter.Id = 11
        Me.barSHfilter.ImageOptions.Image = My.Resources.Resources.masterfilter_16x16
        Me.barSHfilter.Name = "barSHfilter"
        '
        'barOptions
        '
        Me.barOptions.Caption = "Options"
        Me.barOptions.Id = 0
        Me.barOptions.ImageOptions.Image = My.Resources.Resources.pagesetup_16x16
        Me.barOptions.ImageOptions.LargeImage = My.Resources.Resources.pagesetup_32x32
        Me.barOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barLayoutSave), New DevExpress.XtraBars.LinkPersistInfo(Me.barLayoutLoad), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowRowTotals, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowRowGrandTotals), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowColumTotals), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowColumGrandTotals), New DevExpress.XtraBars.LinkPersistInfo(Me.barPercentView, True)})
        Me.barOptions.Name = "barOptions"
        Me.barOptions.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barLayoutSave
        '
        Me.barLayoutSave.Caption = "Save Layout"
        Me.barLayoutSave.Id = 8
        Me.barLayoutSave.Name = "barLayoutSave"
        '
        'barLayoutLoad
        '
        Me.barLayoutLoad.Caption = "Load Layout"
        Me.barLayoutLoad.Id = 9
        Me.barLayoutLoad.Name = "barLayoutLoad"
        '
        'barShowRowTotals
        '
        Me.barShowRowTotals.Caption = "Show Row Totals"
        Me.barShowRowTotals.Id = 4
        Me.barShowRowTotals.Name = "barShowRowTotals"
        '
        'barShowRowGrandTotals
        '
        Me.barShowRowGrandTotals.Caption = "Show Row Grand Totals"
        Me.barShowRowGrandTotals.Id = 3
        Me.barShowRowGrandTotals.Name = "barShowRowGrandTotals"
        '
        'barShowColumTotals
        '
        Me.barShowColumTotals.Caption = "Show Colum Totals"
        Me.barShowColumTotals.Id = 1
        Me.barShowColumTotals.Name = "barShowColumTotals"
        '
        'barShowColumGrandTotals
        '
        Me.barShowColumGrandTotals.BindableChecked = True
        Me.barShowColumGrandTotals.Caption = "Show Colum Grand Totals"
        Me.barShowColumGrandTotals.Checked = True
        Me.barShowColumGrandTotals.Id = 2
        Me.barShowColumGrandTotals.Name = "barShowColumGrandTotals"
        '
        'barPercentView
        '
        Me.barPercentView.Caption = "Duration Nr %"
        Me.barPercentView.Id = 5
        Me.barPercentView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barPercentView_PercentOfRowGrandTotal), New DevExpress.XtraBars.LinkPersistInfo(Me.barPercentView_PercentOfColumnGrandTotal)})
        Me.barPercentView.Name = "barPercentView"
        '
        'barPercentView_PercentOfRowGrandTotal
        '
        Me.barPercentView_PercentOfRowGrandTotal.Caption = "Percent of Row Grand Total"
        Me.barPercentView_PercentOfRowGrandTotal.Id = 6
        Me.barPercentView_PercentOfRowGrandTotal.Name = "barPercentView_PercentOfRowGrandTotal"
        '
        'barPercentView_PercentOfColumnGrandTotal
        '
        Me.barPercentView_PercentOfColumnGrandTotal.Caption = "Percent of Column Grand Total"
        Me.barPercentView_PercentOfColumnGrandTotal.Id = 7
        Me.barPercentView_PercentOfColumnGrandTotal.Name = "barPercentView_PercentOfColumnGrandTotal"
        '
        'barExport
        '
        Me.barExport.Caption = "Export"
        Me.barExport.Id = 10
        Me.barExport.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barExport.ImageOptions.LargeImage = My.Resources.Resources.print_32x32
        Me.barExport.Name = "barExport"
        Me.barExport.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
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
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1549, 40)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 515)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1549, 24)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1549, 40)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 475)
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(22, 7)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 19)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Agency:"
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
        Me.UcSelectCompany.Location = New System.Drawing.Point(108, 4)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(624, 27)
        Me.UcSelectCompany.TabIndex = 8
        '
        'PanelControlAgency
        '
        Me.PanelControlAgency.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControlAgency.Controls.Add(Me.UcSelectCompany)
        Me.PanelControlAgency.Controls.Add(Me.LabelControl2)
        Me.PanelControlAgency.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControlAgency.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlAgency.Name = "PanelControlAgency"
        Me.PanelControlAgency.Size = New System.Drawing.Size(1549, 37)
        Me.PanelControlAgency.TabIndex = 1
        '
        'frmScheduleStatistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1549, 676)
        Me.Controls.Add(Me.SplitContainerControlMain)
        Me.Controls.Add(Me.PanelControlAgency)
        Me.IconOptions.Image = My.Resources.Resources.puzzle_png_16
        Me.Name = "frmScheduleStatistics"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Schedule Statistics"
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel1.ResumeLayout(False)
        Me.SplitContainerControlMain.Panel1.PerformLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.ResumeLayout(False)
        CType(Me.PanelControlData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlData.ResumeLayout(False)
        Me.PanelControlData.PerformLayout()
        CType(Me.PivotGridControl_summary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControlAgency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlAgency.ResumeLayout(False)
        Me.PanelControlAgency.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControlMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCompany As MyTSpLibObj.ucSelect01
    Friend WithEvents PivotGridControl_summary As DevExpress.XtraPivotGrid.PivotGridControl
    Friend WithEvents PivotGridField1 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField2 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField3 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField4 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField5 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField6 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField7 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField8 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents cmdShow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UcPeriodEx1 As MyTSpLibObj.ucPeriodEx
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcDropDownSelect1 As MyTSpLibObj.ucDropDownSelect
    Friend WithEvents field_ch_name As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents PivotGridField10 As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barShowRowTotals As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barShowRowGrandTotals As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barShowColumTotals As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barShowColumGrandTotals As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents field_MPsplg_Percent As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents field_sch_ID_Percent As DevExpress.XtraPivotGrid.PivotGridField
    Friend WithEvents barPercentView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barPercentView_PercentOfRowGrandTotal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barPercentView_PercentOfColumnGrandTotal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControlData As DevExpress.XtraEditors.PanelControl
    Friend WithEvents barLayoutSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barLayoutLoad As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdLastMonth As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdThisMonth As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTomorrow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdToday As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSHfilter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControlAgency As DevExpress.XtraEditors.PanelControl
End Class
