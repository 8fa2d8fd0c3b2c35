<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMediaPlans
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
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression2 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.BandedGridColumn9_mpc_status = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkShowOnlyMine = New DevExpress.XtraEditors.CheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barFilter = New DevExpress.XtraBars.BarButtonItem()
        Me.barImportMediaPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.barSHcolumns = New DevExpress.XtraBars.BarButtonItem()
        Me.barBestfitcolumns = New DevExpress.XtraBars.BarButtonItem()
        Me.barInfoActions = New DevExpress.XtraBars.BarCheckItem()
        Me.barViewMediaPlan = New DevExpress.XtraBars.BarButtonItem()
        Me.barDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.barView = New DevExpress.XtraBars.BarButtonItem()
        Me.barEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.barRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.XtraTabPage_List = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_mediaplans = New DevExpress.XtraGrid.GridControl()
        Me.GridView_mediaplans = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn18 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.riAtext = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand7 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand8 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn17 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.riAsetready = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.riAwhoready = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.riAwhoreceived = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridControl_actions = New DevExpress.XtraGrid.GridControl()
        Me.GridView_actions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtYearEnd = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtYearStart = New DevExpress.XtraEditors.SpinEdit()
        Me.cmdShow = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCampaigns = New MyTSpLibObj.ucSelect01()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectAdvertisers = New MyTSpLibObj.ucSelect01()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.XtraTabControl_Main = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Properties = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel2.SuspendLayout()
        Me.SplitContainerControlMain.SuspendLayout()
        CType(Me.chkShowOnlyMine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_List.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl_mediaplans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_mediaplans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAtext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAsetready, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAwhoready, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAwhoreceived, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_actions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_actions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYearEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYearStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'BandedGridColumn9_mpc_status
        '
        Me.BandedGridColumn9_mpc_status.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn9_mpc_status.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BandedGridColumn9_mpc_status.AutoFillDown = True
        Me.BandedGridColumn9_mpc_status.Caption = "status"
        Me.BandedGridColumn9_mpc_status.FieldName = "mpc_status"
        Me.BandedGridColumn9_mpc_status.MinWidth = 30
        Me.BandedGridColumn9_mpc_status.Name = "BandedGridColumn9_mpc_status"
        Me.BandedGridColumn9_mpc_status.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn9_mpc_status.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.BandedGridColumn9_mpc_status.Width = 112
        '
        'SplitContainerControlMain
        '
        Me.SplitContainerControlMain.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlMain.Horizontal = False
        Me.SplitContainerControlMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        '
        'SplitContainerControlMain.Panel1
        '
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.chkShowOnlyMine)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl5)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.txtYearEnd)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl4)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.txtYearStart)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.cmdShow)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl3)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.UcSelectCampaigns)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl2)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.UcSelectAdvertisers)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.LabelControl1)
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.UcSelectCompany)
        Me.SplitContainerControlMain.Panel1.Text = "Panel1"
        '
        'SplitContainerControlMain.Panel2
        '
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.XtraTabControl_Main)
        Me.SplitContainerControlMain.Panel2.Text = "Panel2"
        Me.SplitContainerControlMain.Size = New System.Drawing.Size(2149, 935)
        Me.SplitContainerControlMain.SplitterPosition = 129
        Me.SplitContainerControlMain.TabIndex = 0
        '
        'chkShowOnlyMine
        '
        Me.chkShowOnlyMine.Location = New System.Drawing.Point(582, 87)
        Me.chkShowOnlyMine.MenuManager = Me.BarManager1
        Me.chkShowOnlyMine.Name = "chkShowOnlyMine"
        Me.chkShowOnlyMine.Properties.Caption = "Show only mine"
        Me.chkShowOnlyMine.Size = New System.Drawing.Size(175, 23)
        Me.chkShowOnlyMine.TabIndex = 11
        '
        'BarManager1
        '
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me.XtraTabPage_List
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barFilter, Me.barImportMediaPlan, Me.barViewMediaPlan, Me.barInfoActions, Me.barEdit, Me.barView, Me.barSHcolumns, Me.barBestfitcolumns, Me.barRefresh, Me.barDelete})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 10
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Tools"
        Me.Bar1.Visible = False
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barFilter), New DevExpress.XtraBars.LinkPersistInfo(Me.barImportMediaPlan, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barSHcolumns, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barBestfitcolumns), New DevExpress.XtraBars.LinkPersistInfo(Me.barInfoActions), New DevExpress.XtraBars.LinkPersistInfo(Me.barViewMediaPlan), New DevExpress.XtraBars.LinkPersistInfo(Me.barDelete, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barView), New DevExpress.XtraBars.LinkPersistInfo(Me.barEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.barRefresh, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barFilter
        '
        Me.barFilter.Caption = "Filter"
        Me.barFilter.Id = 0
        Me.barFilter.ImageOptions.Image = My.Resources.Resources.masterfilter_16x16
        Me.barFilter.ImageOptions.LargeImage = My.Resources.Resources.masterfilter_32x32
        Me.barFilter.Name = "barFilter"
        '
        'barImportMediaPlan
        '
        Me.barImportMediaPlan.Caption = "Import Media Plan"
        Me.barImportMediaPlan.Id = 1
        Me.barImportMediaPlan.ImageOptions.Image = My.Resources.Resources.importmap_16x16
        Me.barImportMediaPlan.ImageOptions.LargeImage = My.Resources.Resources.importmap_32x32
        Me.barImportMediaPlan.Name = "barImportMediaPlan"
        '
        'barSHcolumns
        '
        Me.barSHcolumns.Caption = "Show/Hide columns"
        Me.barSHcolumns.Id = 6
        Me.barSHcolumns.ImageOptions.Image = My.Resources.Resources.customizegrid_16x16
        Me.barSHcolumns.ImageOptions.LargeImage = My.Resources.Resources.customizegrid_32x32
        Me.barSHcolumns.Name = "barSHcolumns"
        '
        'barBestfitcolumns
        '
        Me.barBestfitcolumns.Caption = "Best fit columns"
        Me.barBestfitcolumns.Id = 7
        Me.barBestfitcolumns.ImageOptions.Image = My.Resources.Resources.bestfit_16x16
        Me.barBestfitcolumns.ImageOptions.LargeImage = My.Resources.Resources.bestfit_32x32
        Me.barBestfitcolumns.Name = "barBestfitcolumns"
        '
        'barInfoActions
        '
        Me.barInfoActions.Caption = "Info actions"
        Me.barInfoActions.Id = 3
        Me.barInfoActions.ImageOptions.Image = My.Resources.Resources.pageinfo_16x16
        Me.barInfoActions.ImageOptions.LargeImage = My.Resources.Resources.pageinfo_32x32
        Me.barInfoActions.Name = "barInfoActions"
        '
        'barViewMediaPlan
        '
        Me.barViewMediaPlan.Caption = "View Media Plan"
        Me.barViewMediaPlan.Id = 2
        Me.barViewMediaPlan.ImageOptions.Image = My.Resources.Resources.grid_16x16
        Me.barViewMediaPlan.Name = "barViewMediaPlan"
        '
        'barDelete
        '
        Me.barDelete.Caption = "Delete"
        Me.barDelete.Id = 9
        Me.barDelete.ImageOptions.Image = My.Resources.Resources.delete_16x16
        Me.barDelete.ImageOptions.LargeImage = My.Resources.Resources.delete_32x32
        Me.barDelete.Name = "barDelete"
        '
        'barView
        '
        Me.barView.Caption = "View"
        Me.barView.Id = 5
        Me.barView.ImageOptions.Image = My.Resources.Resources.show_16x16
        Me.barView.Name = "barView"
        '
        'barEdit
        '
        Me.barEdit.Caption = "Edit"
        Me.barEdit.Id = 4
        Me.barEdit.ImageOptions.Image = My.Resources.Resources.pencolor_16x16
        Me.barEdit.Name = "barEdit"
        '
        'barRefresh
        '
        Me.barRefresh.Caption = "Refresh"
        Me.barRefresh.Id = 8
        Me.barRefresh.ImageOptions.Image = My.Resources.Resources.recurrence_16x16
        Me.barRefresh.Name = "barRefresh"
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
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(2139, 67)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 734)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(2139, 24)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 67)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 667)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(2139, 67)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 667)
        '
        'XtraTabPage_List
        '
        Me.XtraTabPage_List.Controls.Add(Me.SplitContainerControl1)
        Me.XtraTabPage_List.Controls.Add(Me.barDockControlLeft)
        Me.XtraTabPage_List.Controls.Add(Me.barDockControlRight)
        Me.XtraTabPage_List.Controls.Add(Me.barDockControlBottom)
        Me.XtraTabPage_List.Controls.Add(Me.barDockControlTop)
        Me.XtraTabPage_List.Name = "XtraTabPage_List"
        Me.XtraTabPage_List.Size = New System.Drawing.Size(2139, 758)
        Me.XtraTabPage_List.Text = "List"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 67)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControl_mediaplans)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControl_actions)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(2139, 667)
        Me.SplitContainerControl1.SplitterPosition = 228
        Me.SplitContainerControl1.TabIndex = 5
        '
        'GridControl_mediaplans
        '
        Me.GridControl_mediaplans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_mediaplans.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_mediaplans.MainView = Me.GridView_mediaplans
        Me.GridControl_mediaplans.MenuManager = Me.BarManager1
        Me.GridControl_mediaplans.Name = "GridControl_mediaplans"
        Me.GridControl_mediaplans.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riAtext, Me.riAsetready, Me.riAwhoready, Me.riAwhoreceived})
        Me.GridControl_mediaplans.Size = New System.Drawing.Size(2139, 430)
        Me.GridControl_mediaplans.TabIndex = 0
        Me.GridControl_mediaplans.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_mediaplans})
        '
        'GridView_mediaplans
        '
        Me.GridView_mediaplans.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand5, Me.GridBand1, Me.gridBand7, Me.gridBand2, Me.gridBand3, Me.gridBand4, Me.gridBand8, Me.gridBand6})
        Me.GridView_mediaplans.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GridColumn1, Me.GridColumn2, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.BandedGridColumn17, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn8, Me.BandedGridColumn7, Me.BandedGridColumn9_mpc_status, Me.BandedGridColumn16, Me.BandedGridColumn15, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.BandedGridColumn13, Me.BandedGridColumn14, Me.BandedGridColumn9, Me.BandedGridColumn18})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.BandedGridColumn9_mpc_status
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = 1
        GridFormatRule1.Rule = FormatConditionRuleValue1
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.BandedGridColumn9_mpc_status
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleExpression1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        FormatConditionRuleExpression1.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression1.Expression = "[mpc_status] = 2 And [nr_items] <> [nr_items_imported]"
        GridFormatRule2.Rule = FormatConditionRuleExpression1
        GridFormatRule3.ApplyToRow = True
        GridFormatRule3.Column = Me.BandedGridColumn9_mpc_status
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleExpression2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression2.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression2.Expression = "[mpc_status] = 2 And [nr_items] = [nr_items_imported]"
        GridFormatRule3.Rule = FormatConditionRuleExpression2
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule1)
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule2)
        Me.GridView_mediaplans.FormatRules.Add(GridFormatRule3)
        Me.GridView_mediaplans.GridControl = Me.GridControl_mediaplans
        Me.GridView_mediaplans.IndicatorWidth = 50
        Me.GridView_mediaplans.Name = "GridView_mediaplans"
        Me.GridView_mediaplans.OptionsBehavior.ReadOnly = True
        Me.GridView_mediaplans.OptionsFind.AlwaysVisible = True
        Me.GridView_mediaplans.OptionsView.ShowAutoFilterRow = True
        Me.GridView_mediaplans.OptionsView.ShowFooter = True
        Me.GridView_mediaplans.OptionsView.ShowGroupPanel = False
        '
        'gridBand5
        '
        Me.gridBand5.Caption = "Status"
        Me.gridBand5.Columns.Add(Me.BandedGridColumn9_mpc_status)
        Me.gridBand5.Columns.Add(Me.BandedGridColumn18)
        Me.gridBand5.Columns.Add(Me.BandedGridColumn16)
        Me.gridBand5.Columns.Add(Me.BandedGridColumn15)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.VisibleIndex = 0
        Me.gridBand5.Width = 210
        '
        'BandedGridColumn18
        '
        Me.BandedGridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn18.Caption = "-"
        Me.BandedGridColumn18.FieldName = "isNew"
        Me.BandedGridColumn18.MinWidth = 30
        Me.BandedGridColumn18.Name = "BandedGridColumn18"
        Me.BandedGridColumn18.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn18.UnboundDataType = GetType(String)
        Me.BandedGridColumn18.UnboundExpression = "Iif(GetDate([mpi_cr_date]) = Today(), 'New', '')"
        Me.BandedGridColumn18.Width = 44
        '
        'BandedGridColumn16
        '
        Me.BandedGridColumn16.Caption = "Status"
        Me.BandedGridColumn16.FieldName = "mpc_status_unbound"
        Me.BandedGridColumn16.MinWidth = 30
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn16.UnboundDataType = GetType(String)
        Me.BandedGridColumn16.Visible = True
        Me.BandedGridColumn16.Width = 112
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.AutoFillDown = True
        Me.BandedGridColumn15.Caption = "Actions"
        Me.BandedGridColumn15.ColumnEdit = Me.riAtext
        Me.BandedGridColumn15.FieldName = "mpc_status_actions"
        Me.BandedGridColumn15.MinWidth = 30
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn15.UnboundDataType = GetType(Integer)
        Me.BandedGridColumn15.Visible = True
        Me.BandedGridColumn15.Width = 98
        '
        'riAtext
        '
        Me.riAtext.AllowFocused = False
        Me.riAtext.AutoHeight = False
        Me.riAtext.Name = "riAtext"
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "Media Plan Info"
        Me.GridBand1.Columns.Add(Me.GridColumn1)
        Me.GridBand1.Columns.Add(Me.GridColumn2)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand1.Columns.Add(Me.GridColumn3)
        Me.GridBand1.Columns.Add(Me.GridColumn4)
        Me.GridBand1.Columns.Add(Me.GridColumn5)
        Me.GridBand1.Columns.Add(Me.GridColumn6)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 1
        Me.GridBand1.Width = 1232
        '
        'GridColumn1
        '
        Me.GridColumn1.AutoFillDown = True
        Me.GridColumn1.Caption = "Campaign"
        Me.GridColumn1.FieldName = "cmp_name"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.AutoFillDown = True
        Me.GridColumn2.Caption = "Advertiser"
        Me.GridColumn2.FieldName = "adv_name"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.Width = 112
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AutoFillDown = True
        Me.BandedGridColumn1.Caption = "Channel"
        Me.BandedGridColumn1.FieldName = "ch_name"
        Me.BandedGridColumn1.MinWidth = 30
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 112
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AutoFillDown = True
        Me.BandedGridColumn2.Caption = "Media Group"
        Me.BandedGridColumn2.FieldName = "m_name"
        Me.BandedGridColumn2.MinWidth = 30
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 112
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Agency"
        Me.BandedGridColumn9.FieldName = "cy_name"
        Me.BandedGridColumn9.MinWidth = 30
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 112
        '
        'GridColumn3
        '
        Me.GridColumn3.AutoFillDown = True
        Me.GridColumn3.Caption = "YM start"
        Me.GridColumn3.FieldName = "mpi_ym_start"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.GridColumn3.ToolTip = "Year Month start"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.Width = 112
        '
        'GridColumn4
        '
        Me.GridColumn4.AutoFillDown = True
        Me.GridColumn4.Caption = "YM end"
        Me.GridColumn4.FieldName = "mpi_ym_end"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.GridColumn4.ToolTip = "Year Month end"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.Width = 112
        '
        'GridColumn5
        '
        Me.GridColumn5.AutoFillDown = True
        Me.GridColumn5.Caption = "Date start"
        Me.GridColumn5.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn5.FieldName = "mpi_date_start"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.AutoFillDown = True
        Me.GridColumn6.Caption = "Date end"
        Me.GridColumn6.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "mpi_date_end"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.Width = 112
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.AutoFillDown = True
        Me.BandedGridColumn10.Caption = "nrItems"
        Me.BandedGridColumn10.FieldName = "nr_items"
        Me.BandedGridColumn10.MinWidth = 30
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn10.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.BandedGridColumn10.Visible = True
        Me.BandedGridColumn10.Width = 112
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.AutoFillDown = True
        Me.BandedGridColumn11.Caption = "Imported"
        Me.BandedGridColumn11.FieldName = "nr_items_imported"
        Me.BandedGridColumn11.MinWidth = 30
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn11.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.BandedGridColumn11.Visible = True
        Me.BandedGridColumn11.Width = 112
        '
        'gridBand7
        '
        Me.gridBand7.Caption = "Notes"
        Me.gridBand7.Columns.Add(Me.BandedGridColumn14)
        Me.gridBand7.Name = "gridBand7"
        Me.gridBand7.VisibleIndex = 2
        Me.gridBand7.Width = 112
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.AutoFillDown = True
        Me.BandedGridColumn14.Caption = "Notes"
        Me.BandedGridColumn14.FieldName = "mpc_notes"
        Me.BandedGridColumn14.MinWidth = 30
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 112
        '
        'gridBand2
        '
        Me.gridBand2.Caption = "Media plan life info"
        Me.gridBand2.Columns.Add(Me.GridColumn8)
        Me.gridBand2.Columns.Add(Me.GridColumn7)
        Me.gridBand2.Columns.Add(Me.GridColumn10)
        Me.gridBand2.Columns.Add(Me.GridColumn9)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 3
        Me.gridBand2.Width = 448
        '
        'GridColumn8
        '
        Me.GridColumn8.AutoFillDown = True
        Me.GridColumn8.Caption = "Created by"
        Me.GridColumn8.FieldName = "mpi_created_by"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.Width = 112
        '
        'GridColumn7
        '
        Me.GridColumn7.AutoFillDown = True
        Me.GridColumn7.Caption = "Created at"
        Me.GridColumn7.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "mpi_cr_date"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.Width = 112
        '
        'GridColumn10
        '
        Me.GridColumn10.AutoFillDown = True
        Me.GridColumn10.Caption = "Updated by"
        Me.GridColumn10.FieldName = "mpi_udpated_by"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.ToolTip = "Last update date"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.AutoFillDown = True
        Me.GridColumn9.Caption = "Upated at"
        Me.GridColumn9.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn9.FieldName = "mpi_md_date"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.ToolTip = "Last update date"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.Width = 112
        '
        'gridBand3
        '
        Me.gridBand3.Caption = "Broadcast ready"
        Me.gridBand3.Columns.Add(Me.BandedGridColumn7)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn8)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 4
        Me.gridBand3.Width = 224
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.AutoFillDown = True
        Me.BandedGridColumn7.Caption = "BroadcastReady by"
        Me.BandedGridColumn7.FieldName = "broadcastready_by"
        Me.BandedGridColumn7.MinWidth = 30
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 112
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.AutoFillDown = True
        Me.BandedGridColumn8.Caption = "BroadcastReady at"
        Me.BandedGridColumn8.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.BandedGridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn8.FieldName = "broadcastready_at"
        Me.BandedGridColumn8.MinWidth = 30
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 112
        '
        'gridBand4
        '
        Me.gridBand4.Caption = "Received"
        Me.gridBand4.Columns.Add(Me.BandedGridColumn13)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn12)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 5
        Me.gridBand4.Width = 224
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.AutoFillDown = True
        Me.BandedGridColumn13.Caption = "Received by"
        Me.BandedGridColumn13.FieldName = "received_by"
        Me.BandedGridColumn13.MinWidth = 30
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn13.Visible = True
        Me.BandedGridColumn13.Width = 112
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.AutoFillDown = True
        Me.BandedGridColumn12.Caption = "Received at"
        Me.BandedGridColumn12.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.BandedGridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn12.FieldName = "received_at"
        Me.BandedGridColumn12.MinWidth = 30
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 112
        '
        'gridBand8
        '
        Me.gridBand8.Caption = "ID"
        Me.gridBand8.Columns.Add(Me.BandedGridColumn17)
        Me.gridBand8.Columns.Add(Me.GridColumn11)
        Me.gridBand8.Name = "gridBand8"
        Me.gridBand8.Visible = False
        Me.gridBand8.VisibleIndex = -1
        Me.gridBand8.Width = 224
        '
        'BandedGridColumn17
        '
        Me.BandedGridColumn17.Caption = "ID"
        Me.BandedGridColumn17.FieldName = "mpi_id"
        Me.BandedGridColumn17.MinWidth = 30
        Me.BandedGridColumn17.Name = "BandedGridColumn17"
        Me.BandedGridColumn17.Visible = True
        Me.BandedGridColumn17.Width = 112
        '
        'GridColumn11
        '
        Me.GridColumn11.AutoFillDown = True
        Me.GridColumn11.Caption = "IDc"
        Me.GridColumn11.FieldName = "mpc_id"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.Width = 112
        '
        'gridBand6
        '
        Me.gridBand6.Caption = "Version life info"
        Me.gridBand6.Columns.Add(Me.BandedGridColumn3)
        Me.gridBand6.Columns.Add(Me.BandedGridColumn5)
        Me.gridBand6.Columns.Add(Me.BandedGridColumn4)
        Me.gridBand6.Columns.Add(Me.BandedGridColumn6)
        Me.gridBand6.Name = "gridBand6"
        Me.gridBand6.Visible = False
        Me.gridBand6.VisibleIndex = -1
        Me.gridBand6.Width = 224
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AutoFillDown = True
        Me.BandedGridColumn3.Caption = "Ver Created at"
        Me.BandedGridColumn3.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.BandedGridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn3.FieldName = "ver_created_at"
        Me.BandedGridColumn3.MinWidth = 30
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 112
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AutoFillDown = True
        Me.BandedGridColumn5.Caption = "Ver Updated at"
        Me.BandedGridColumn5.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.BandedGridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn5.FieldName = "updated_at"
        Me.BandedGridColumn5.MinWidth = 30
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 112
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AutoFillDown = True
        Me.BandedGridColumn4.Caption = "Ver Created by"
        Me.BandedGridColumn4.FieldName = "mpc_created_by"
        Me.BandedGridColumn4.MinWidth = 30
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn4.RowIndex = 1
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 112
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.AutoFillDown = True
        Me.BandedGridColumn6.Caption = "Ver Updated by"
        Me.BandedGridColumn6.FieldName = "mpc_udpated_by"
        Me.BandedGridColumn6.MinWidth = 30
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.RowIndex = 1
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 112
        '
        'riAsetready
        '
        Me.riAsetready.AutoHeight = False
        Me.riAsetready.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "set ready", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Set broadcast ready", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riAsetready.Name = "riAsetready"
        Me.riAsetready.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'riAwhoready
        '
        Me.riAwhoready.AutoHeight = False
        Me.riAwhoready.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "by who?", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Who set it as broadcast ready", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riAwhoready.Name = "riAwhoready"
        Me.riAwhoready.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'riAwhoreceived
        '
        Me.riAwhoreceived.AutoHeight = False
        Me.riAwhoreceived.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "by who?", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "Who received it?", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riAwhoreceived.Name = "riAwhoreceived"
        Me.riAwhoreceived.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridControl_actions
        '
        Me.GridControl_actions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_actions.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_actions.MainView = Me.GridView_actions
        Me.GridControl_actions.MenuManager = Me.BarManager1
        Me.GridControl_actions.Name = "GridControl_actions"
        Me.GridControl_actions.Size = New System.Drawing.Size(2139, 228)
        Me.GridControl_actions.TabIndex = 0
        Me.GridControl_actions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_actions})
        '
        'GridView_actions
        '
        Me.GridView_actions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.GridView_actions.GridControl = Me.GridControl_actions
        Me.GridView_actions.Name = "GridView_actions"
        Me.GridView_actions.OptionsBehavior.Editable = False
        Me.GridView_actions.OptionsView.ColumnAutoWidth = False
        Me.GridView_actions.OptionsView.ShowFooter = True
        Me.GridView_actions.OptionsView.ShowGroupedColumns = True
        Me.GridView_actions.OptionsView.ShowGroupPanel = False
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Action"
        Me.GridColumn12.FieldName = "mpa_action"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 0
        Me.GridColumn12.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Date"
        Me.GridColumn13.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn13.FieldName = "mpa_cr_date"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Action done by"
        Me.GridColumn14.FieldName = "mpa_created_by"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        Me.GridColumn14.Width = 112
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "File"
        Me.GridColumn15.FieldName = "mpa_file"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        Me.GridColumn15.Width = 112
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Notes"
        Me.GridColumn16.FieldName = "mpa_notes"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        Me.GridColumn16.Width = 112
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(695, 17)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(6, 19)
        Me.LabelControl5.TabIndex = 10
        Me.LabelControl5.Text = "-"
        '
        'txtYearEnd
        '
        Me.txtYearEnd.EditValue = New Decimal(New Integer() {1967, 0, 0, 0})
        Me.txtYearEnd.Location = New System.Drawing.Point(707, 12)
        Me.txtYearEnd.MenuManager = Me.BarManager1
        Me.txtYearEnd.Name = "txtYearEnd"
        Me.txtYearEnd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtYearEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Clear value", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtYearEnd.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtYearEnd.Properties.MinValue = New Decimal(New Integer() {1967, 0, 0, 0})
        Me.txtYearEnd.Size = New System.Drawing.Size(110, 30)
        Me.txtYearEnd.TabIndex = 9
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(498, 17)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 19)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Year:"
        '
        'txtYearStart
        '
        Me.txtYearStart.EditValue = New Decimal(New Integer() {1967, 0, 0, 0})
        Me.txtYearStart.Location = New System.Drawing.Point(582, 12)
        Me.txtYearStart.MenuManager = Me.BarManager1
        Me.txtYearStart.Name = "txtYearStart"
        Me.txtYearStart.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtYearStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "Clear value", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtYearStart.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtYearStart.Properties.MinValue = New Decimal(New Integer() {1967, 0, 0, 0})
        Me.txtYearStart.Size = New System.Drawing.Size(107, 30)
        Me.txtYearStart.TabIndex = 7
        '
        'cmdShow
        '
        Me.cmdShow.Location = New System.Drawing.Point(772, 81)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(202, 34)
        Me.cmdShow.TabIndex = 6
        Me.cmdShow.Text = "Show Media Plans"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(498, 53)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(77, 19)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Campaign:"
        '
        'UcSelectCampaigns
        '
        Me.UcSelectCampaigns.AddButtonVisible = False
        Me.UcSelectCampaigns.EditValue = Nothing
        Me.UcSelectCampaigns.fcolDefa = "fDefa"
        Me.UcSelectCampaigns.fcolExtra = "fExtra"
        Me.UcSelectCampaigns.fcolExtraCaption = "Company"
        Me.UcSelectCampaigns.fcolExtraVisible = True
        Me.UcSelectCampaigns.fcolExtraWidth = 200
        Me.UcSelectCampaigns.fcolID = "fID"
        Me.UcSelectCampaigns.fcolName = "fName"
        Me.UcSelectCampaigns.fcolNameCaption = "Name"
        Me.UcSelectCampaigns.fcolStatus = "fStatus"
        Me.UcSelectCampaigns.ForCompany = 0
        Me.UcSelectCampaigns.ForUser = False
        Me.UcSelectCampaigns.IsReadOnly = False
        Me.UcSelectCampaigns.Location = New System.Drawing.Point(582, 48)
        Me.UcSelectCampaigns.Name = "UcSelectCampaigns"
        Me.UcSelectCampaigns.PopupFormWidth = 0
        Me.UcSelectCampaigns.Procedure = "prcCampaign_ForSelectForCompany"
        Me.UcSelectCampaigns.ShowAllEnabled = True
        Me.UcSelectCampaigns.Size = New System.Drawing.Size(392, 27)
        Me.UcSelectCampaigns.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Advertiser:"
        '
        'UcSelectAdvertisers
        '
        Me.UcSelectAdvertisers.AddButtonVisible = False
        Me.UcSelectAdvertisers.EditValue = Nothing
        Me.UcSelectAdvertisers.fcolDefa = "fDefa"
        Me.UcSelectAdvertisers.fcolExtra = "fExtra"
        Me.UcSelectAdvertisers.fcolExtraCaption = "Company"
        Me.UcSelectAdvertisers.fcolExtraVisible = True
        Me.UcSelectAdvertisers.fcolExtraWidth = 200
        Me.UcSelectAdvertisers.fcolID = "fID"
        Me.UcSelectAdvertisers.fcolName = "fName"
        Me.UcSelectAdvertisers.fcolNameCaption = "Name"
        Me.UcSelectAdvertisers.fcolStatus = "fStatus"
        Me.UcSelectAdvertisers.ForCompany = 0
        Me.UcSelectAdvertisers.ForUser = False
        Me.UcSelectAdvertisers.IsReadOnly = False
        Me.UcSelectAdvertisers.Location = New System.Drawing.Point(96, 48)
        Me.UcSelectAdvertisers.Name = "UcSelectAdvertisers"
        Me.UcSelectAdvertisers.PopupFormWidth = 0
        Me.UcSelectAdvertisers.Procedure = "prcAdvertisers_ForSelectForCompany"
        Me.UcSelectAdvertisers.ShowAllEnabled = True
        Me.UcSelectAdvertisers.Size = New System.Drawing.Size(392, 27)
        Me.UcSelectAdvertisers.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 20)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(58, 19)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Agency:"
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
        Me.UcSelectCompany.Location = New System.Drawing.Point(96, 15)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(392, 27)
        Me.UcSelectCompany.TabIndex = 0
        '
        'XtraTabControl_Main
        '
        Me.XtraTabControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl_Main.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl_Main.Name = "XtraTabControl_Main"
        Me.XtraTabControl_Main.SelectedTabPage = Me.XtraTabPage_List
        Me.XtraTabControl_Main.Size = New System.Drawing.Size(2149, 797)
        Me.XtraTabControl_Main.TabIndex = 1
        Me.XtraTabControl_Main.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_List, Me.XtraTabPage_Properties})
        '
        'XtraTabPage_Properties
        '
        Me.XtraTabPage_Properties.Name = "XtraTabPage_Properties"
        Me.XtraTabPage_Properties.Size = New System.Drawing.Size(2139, 758)
        Me.XtraTabPage_Properties.Text = "Properties"
        '
        'frmMediaPlans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2149, 935)
        Me.Controls.Add(Me.SplitContainerControlMain)
        Me.IconOptions.Image = My.Resources.Resources.grid_16x16
        Me.Name = "frmMediaPlans"
        Me.Text = " Media Plans"
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel1.ResumeLayout(False)
        Me.SplitContainerControlMain.Panel1.PerformLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.ResumeLayout(False)
        CType(Me.chkShowOnlyMine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_List.ResumeLayout(False)
        Me.XtraTabPage_List.PerformLayout()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl_mediaplans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_mediaplans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAtext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAsetready, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAwhoready, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAwhoreceived, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_actions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_actions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYearEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYearStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Main.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControlMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barFilter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCompany As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCampaigns As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectAdvertisers As MyTSpLibObj.ucSelect01
    Friend WithEvents cmdShow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtYearStart As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GridControl_mediaplans As DevExpress.XtraGrid.GridControl
    Friend WithEvents XtraTabControl_Main As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage_List As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage_Properties As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents barImportMediaPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridView_mediaplans As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9_mpc_status As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents barViewMediaPlan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl_actions As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_actions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents barInfoActions As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtYearEnd As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkShowOnlyMine As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents barEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSHcolumns As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents riAtext As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents riAsetready As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents riAwhoready As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents riAwhoreceived As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents barBestfitcolumns As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn17 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents barDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gridBand5 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn18 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand7 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand8 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand6 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
End Class
