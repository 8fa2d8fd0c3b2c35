Partial Class ucMediaPlan
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMediaPlan))
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue3 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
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
        Dim GroupBoxButton1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GridColumn_mp_imported = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riicmbImported = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionImported = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridColumn_mp_deleted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.richk01yesno = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridControl_mediaplan = New DevExpress.XtraGrid.GridControl()
        Me.GridView_mediaplan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riEditbroadcast_id = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn_EditSpot = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riEditSpots = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlSecond = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtNotes = New DevExpress.XtraEditors.MemoExEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barClose = New DevExpress.XtraBars.BarButtonItem()
        Me.barExportMediaPlanList = New DevExpress.XtraBars.BarButtonItem()
        Me.barExportMediaPlanGrid = New DevExpress.XtraBars.BarButtonItem()
        Me.barRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectAdvertiser = New MyTSpLibObj.ucSelect01()
        Me.UcSelectChannel = New MyTSpLibObj.ucSelect01()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblChannel = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCampaign = New MyTSpLibObj.ucSelect01()
        Me.XtraTabControlMP = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_list = New DevExpress.XtraTab.XtraTabPage()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager2 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.barImportMP = New DevExpress.XtraBars.BarButtonItem()
        Me.barDeleteSelected = New DevExpress.XtraBars.BarButtonItem()
        Me.barDeleteBetween = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupControlContainerDeleteBetween = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.txtDeleteTo = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdCancelDeleteBetween = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDeleteBetween = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDeleteFrom = New DevExpress.XtraEditors.DateEdit()
        Me.barSetFieldValues = New DevExpress.XtraBars.BarSubItem()
        Me.bar_PiB = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEditPiB = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.bar_choosebreak_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_choosebreak_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_solospot_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_solospot_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_splitscreen_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_splitscreen_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_graphicinsertion_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_graphicinsertion_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_nonpremiumprog_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_nonpremiumprog_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_tail_ON = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_tail_Off = New DevExpress.XtraBars.BarButtonItem()
        Me.bar_TailNotes = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEditTailNotes = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.bar_Notes = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEditSpotNotes = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.barRefreshJos = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.ribeText = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.XtraTabPage_grid = New DevExpress.XtraTab.XtraTabPage()
        Me.UcMediaPlanViewGrid1 = New MyTSp.ucMediaPlanViewGrid()
        Me.barShowHideDeleted = New DevExpress.XtraBars.BarCheckItem()
        CType(Me.riicmbImported, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionImported, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richk01yesno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_mediaplan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_mediaplan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riEditbroadcast_id, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riEditSpots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.Panel2.SuspendLayout()
        Me.SplitContainerControlMain.SuspendLayout()
        CType(Me.SplitContainerControlSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlSecond.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlSecond.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlSecond.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlSecond.Panel2.SuspendLayout()
        Me.SplitContainerControlSecond.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControlMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlMP.SuspendLayout()
        Me.XtraTabPage_list.SuspendLayout()
        CType(Me.BarManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupControlContainerDeleteBetween, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupControlContainerDeleteBetween.SuspendLayout()
        CType(Me.txtDeleteTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeleteTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeleteFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeleteFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditPiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditTailNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditSpotNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_grid.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridColumn_mp_imported
        '
        Me.GridColumn_mp_imported.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn_mp_imported.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_mp_imported.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn_mp_imported.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_mp_imported.Caption = "Imp"
        Me.GridColumn_mp_imported.ColumnEdit = Me.riicmbImported
        Me.GridColumn_mp_imported.FieldName = "mp_imported"
        Me.GridColumn_mp_imported.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn_mp_imported.MinWidth = 30
        Me.GridColumn_mp_imported.Name = "GridColumn_mp_imported"
        Me.GridColumn_mp_imported.OptionsColumn.AllowEdit = False
        Me.GridColumn_mp_imported.ToolTip = "Imported by Media"
        Me.GridColumn_mp_imported.Visible = True
        Me.GridColumn_mp_imported.VisibleIndex = 0
        Me.GridColumn_mp_imported.Width = 112
        '
        'riicmbImported
        '
        Me.riicmbImported.AutoHeight = False
        Me.riicmbImported.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riicmbImported.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("no", CType(0, Object), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("yes", CType(1, Object), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("add by Media", CType(2, Object), 2)})
        Me.riicmbImported.Name = "riicmbImported"
        Me.riicmbImported.SmallImages = Me.ImageCollectionImported
        '
        'ImageCollectionImported
        '
        Me.ImageCollectionImported.ImageStream = CType(resources.GetObject("ImageCollectionImported.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionImported.InsertImage(My.Resources.Resources.delete_16x16, "delete_16x16", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionImported.Images.SetKeyName(0, "delete_16x16")
        Me.ImageCollectionImported.InsertImage(My.Resources.Resources.iconsetsymbols3_16x16, "iconsetsymbols3_16x16", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionImported.Images.SetKeyName(1, "iconsetsymbols3_16x16")
        Me.ImageCollectionImported.InsertImage(My.Resources.Resources.add_16x16, "add_16x16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionImported.Images.SetKeyName(2, "add_16x16")
        '
        'GridColumn_mp_deleted
        '
        Me.GridColumn_mp_deleted.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn_mp_deleted.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_mp_deleted.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn_mp_deleted.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_mp_deleted.Caption = "Deleted"
        Me.GridColumn_mp_deleted.FieldName = "mp_deleted"
        Me.GridColumn_mp_deleted.MinWidth = 30
        Me.GridColumn_mp_deleted.Name = "GridColumn_mp_deleted"
        Me.GridColumn_mp_deleted.OptionsColumn.AllowEdit = False
        Me.GridColumn_mp_deleted.Visible = True
        Me.GridColumn_mp_deleted.VisibleIndex = 30
        Me.GridColumn_mp_deleted.Width = 112
        '
        'richk01yesno
        '
        Me.richk01yesno.AutoHeight = False
        Me.richk01yesno.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.CheckBox
        Me.richk01yesno.DisplayValueChecked = "yes"
        Me.richk01yesno.DisplayValueUnchecked = " "
        Me.richk01yesno.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.richk01yesno.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.richk01yesno.Name = "richk01yesno"
        Me.richk01yesno.ValueChecked = CType(1, Long)
        Me.richk01yesno.ValueUnchecked = CType(0, Long)
        '
        'GridControl_mediaplan
        '
        Me.GridControl_mediaplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_mediaplan.Location = New System.Drawing.Point(0, 40)
        Me.GridControl_mediaplan.MainView = Me.GridView_mediaplan
        Me.GridControl_mediaplan.Name = "GridControl_mediaplan"
        Me.GridControl_mediaplan.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.richk01yesno, Me.riicmbImported})
        Me.GridControl_mediaplan.Size = New System.Drawing.Size(1827, 339)
        Me.GridControl_mediaplan.TabIndex = 0
        Me.GridControl_mediaplan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_mediaplan})
        '
        'GridView_mediaplan
        '
        Me.GridView_mediaplan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn_mp_imported, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn28, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn38, Me.GridColumn33, Me.GridColumn39, Me.GridColumn34, Me.GridColumn_mp_deleted, Me.GridColumn36, Me.GridColumn37})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumn_mp_imported
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Appearance.Options.UseFont = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = 1
        GridFormatRule1.Rule = FormatConditionRuleValue1
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.GridColumn_mp_imported
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleValue2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue2.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = 2
        GridFormatRule2.Rule = FormatConditionRuleValue2
        GridFormatRule3.ApplyToRow = True
        GridFormatRule3.Column = Me.GridColumn_mp_deleted
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleValue3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        FormatConditionRuleValue3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        FormatConditionRuleValue3.Appearance.Options.UseFont = True
        FormatConditionRuleValue3.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue3.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue3.Value1 = 1
        GridFormatRule3.Rule = FormatConditionRuleValue3
        Me.GridView_mediaplan.FormatRules.Add(GridFormatRule1)
        Me.GridView_mediaplan.FormatRules.Add(GridFormatRule2)
        Me.GridView_mediaplan.FormatRules.Add(GridFormatRule3)
        Me.GridView_mediaplan.GridControl = Me.GridControl_mediaplan
        Me.GridView_mediaplan.Name = "GridView_mediaplan"
        Me.GridView_mediaplan.OptionsSelection.MultiSelect = True
        Me.GridView_mediaplan.OptionsView.ColumnAutoWidth = False
        Me.GridView_mediaplan.OptionsView.ShowAutoFilterRow = True
        Me.GridView_mediaplan.OptionsView.ShowFooter = True
        Me.GridView_mediaplan.OptionsView.ShowGroupedColumns = True
        Me.GridView_mediaplan.OptionsView.ShowGroupPanel = False
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Date"
        Me.GridColumn8.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn8.FieldName = "mp_date"
        Me.GridColumn8.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "mp_date", "{0}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Start"
        Me.GridColumn9.DisplayFormat.FormatString = "0#.#0"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "mp_starttime"
        Me.GridColumn9.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 112
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "End"
        Me.GridColumn10.DisplayFormat.FormatString = "0#.#0"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "mp_endtime"
        Me.GridColumn10.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 112
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Program"
        Me.GridColumn11.FieldName = "mp_program"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        Me.GridColumn11.Width = 112
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Spot name"
        Me.GridColumn12.FieldName = "mp_spotname"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 5
        Me.GridColumn12.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Dur"
        Me.GridColumn13.FieldName = "mp_spotduration"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 6
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Code"
        Me.GridColumn14.FieldName = "mp_spotcode"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 7
        Me.GridColumn14.Width = 112
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "PiB"
        Me.GridColumn15.FieldName = "mp_pib"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.ToolTip = "Position in Break"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 8
        Me.GridColumn15.Width = 112
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Brk"
        Me.GridColumn16.ColumnEdit = Me.richk01yesno
        Me.GridColumn16.FieldName = "mp_choose_break"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.ToolTip = "Fix break"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 9
        Me.GridColumn16.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "SSB"
        Me.GridColumn17.ColumnEdit = Me.richk01yesno
        Me.GridColumn17.FieldName = "mp_solospot"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.ToolTip = "Solo Spot Break"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 10
        Me.GridColumn17.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "SS"
        Me.GridColumn18.ColumnEdit = Me.richk01yesno
        Me.GridColumn18.FieldName = "mp_splitscreen"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.ToolTip = "Split Screen"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 11
        Me.GridColumn18.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "GI"
        Me.GridColumn19.ColumnEdit = Me.richk01yesno
        Me.GridColumn19.FieldName = "mp_graphicinsertion"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.ToolTip = "Graphic Insertion"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 12
        Me.GridColumn19.Width = 112
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "NonP"
        Me.GridColumn28.ColumnEdit = Me.richk01yesno
        Me.GridColumn28.FieldName = "mp_nonpremiumprog"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowEdit = False
        Me.GridColumn28.ToolTip = "No Premium Programs"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 13
        Me.GridColumn28.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Tail"
        Me.GridColumn20.ColumnEdit = Me.richk01yesno
        Me.GridColumn20.FieldName = "mp_tail"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 14
        Me.GridColumn20.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Top&Tail notes"
        Me.GridColumn21.FieldName = "mp_tail_notes"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 15
        Me.GridColumn21.Width = 112
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Notes"
        Me.GridColumn22.FieldName = "mp_notes"
        Me.GridColumn22.MinWidth = 30
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 16
        Me.GridColumn22.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "bRtg"
        Me.GridColumn23.DisplayFormat.FormatString = "n2"
        Me.GridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn23.FieldName = "mp_buying_rtg"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.ReadOnly = True
        Me.GridColumn23.ToolTip = "Buying Rating"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 17
        Me.GridColumn23.Width = 112
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "bGRP"
        Me.GridColumn24.DisplayFormat.FormatString = "n2"
        Me.GridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn24.FieldName = "mp_buying_grp"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ReadOnly = True
        Me.GridColumn24.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "mp_buying_grp", "{0:0.##}")})
        Me.GridColumn24.ToolTip = "Buying GRP"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 18
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "Rtg"
        Me.GridColumn25.DisplayFormat.FormatString = "n2"
        Me.GridColumn25.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn25.FieldName = "mp_rtg"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.ReadOnly = True
        Me.GridColumn25.ToolTip = "Advertiser Target Rating"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 19
        Me.GridColumn25.Width = 112
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "TRP"
        Me.GridColumn26.DisplayFormat.FormatString = "n2"
        Me.GridColumn26.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn26.FieldName = "mp_trp"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.ReadOnly = True
        Me.GridColumn26.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "mp_trp", "{0:0.##}")})
        Me.GridColumn26.ToolTip = "Advertiser Target GRP"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 20
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "broadcast_id"
        Me.GridColumn27.FieldName = "mp_broadcast_id"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 21
        Me.GridColumn27.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "ImpDate"
        Me.GridColumn29.FieldName = "mp_imported_date"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowEdit = False
        Me.GridColumn29.ToolTip = "Imported Date"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 22
        Me.GridColumn29.Width = 112
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Year"
        Me.GridColumn30.FieldName = "mp_year"
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.OptionsColumn.AllowEdit = False
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 23
        Me.GridColumn30.Width = 112
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "Month"
        Me.GridColumn31.FieldName = "mp_month"
        Me.GridColumn31.MinWidth = 30
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.AllowEdit = False
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 24
        Me.GridColumn31.Width = 112
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Created at"
        Me.GridColumn32.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.GridColumn32.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn32.FieldName = "created_at"
        Me.GridColumn32.MinWidth = 30
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.OptionsColumn.AllowEdit = False
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 25
        Me.GridColumn32.Width = 112
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Created by"
        Me.GridColumn38.FieldName = "created_by"
        Me.GridColumn38.MinWidth = 30
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.OptionsColumn.AllowEdit = False
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 26
        Me.GridColumn38.Width = 112
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "Updated at"
        Me.GridColumn33.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.GridColumn33.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn33.FieldName = "updated_at"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.AllowEdit = False
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 27
        Me.GridColumn33.Width = 112
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Updated by"
        Me.GridColumn39.FieldName = "updated_by"
        Me.GridColumn39.MinWidth = 30
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowEdit = False
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 28
        Me.GridColumn39.Width = 112
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "ID"
        Me.GridColumn34.FieldName = "mp_id"
        Me.GridColumn34.MinWidth = 30
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsColumn.AllowEdit = False
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 29
        Me.GridColumn34.Width = 112
        '
        'GridColumn36
        '
        Me.GridColumn36.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.Caption = "Mark"
        Me.GridColumn36.FieldName = "mp_marker"
        Me.GridColumn36.MinWidth = 30
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 31
        Me.GridColumn36.Width = 112
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "SourceID"
        Me.GridColumn37.FieldName = "mp_source_id"
        Me.GridColumn37.MinWidth = 30
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 32
        Me.GridColumn37.Width = 112
        '
        'GridControl_spots
        '
        Me.GridControl_spots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_spots.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_spots.MainView = Me.GridView_spots
        Me.GridControl_spots.Name = "GridControl_spots"
        Me.GridControl_spots.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riEditSpots, Me.riEditbroadcast_id})
        Me.GridControl_spots.Size = New System.Drawing.Size(1180, 241)
        Me.GridControl_spots.TabIndex = 1
        Me.GridControl_spots.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_spots})
        '
        'GridView_spots
        '
        Me.GridView_spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn_EditSpot, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.GridView_spots.GridControl = Me.GridControl_spots
        Me.GridView_spots.Name = "GridView_spots"
        Me.GridView_spots.OptionsBehavior.ReadOnly = True
        Me.GridView_spots.OptionsView.ColumnAutoWidth = False
        Me.GridView_spots.OptionsView.ShowAutoFilterRow = True
        Me.GridView_spots.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridView_spots.OptionsView.ShowFooter = True
        Me.GridView_spots.OptionsView.ShowGroupedColumns = True
        Me.GridView_spots.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Name"
        Me.GridColumn1.FieldName = "mp_spotname"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "mp_spotname", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Duration"
        Me.GridColumn2.FieldName = "mp_spotduration"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 112
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Code"
        Me.GridColumn3.FieldName = "mp_spotcode"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 112
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "broadcast_id"
        Me.GridColumn4.ColumnEdit = Me.riEditbroadcast_id
        Me.GridColumn4.FieldName = "mp_broadcast_id"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 7
        Me.GridColumn4.Width = 227
        '
        'riEditbroadcast_id
        '
        Me.riEditbroadcast_id.AutoHeight = False
        EditorButtonImageOptions1.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        EditorButtonImageOptions1.Image = My.Resources.Resources.trash_16x16
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        SerializableAppearanceObject1.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject1.Options.UseBackColor = True
        SerializableAppearanceObject2.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject2.Options.UseBackColor = True
        SerializableAppearanceObject3.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject3.Options.UseBackColor = True
        SerializableAppearanceObject4.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject4.Options.UseBackColor = True
        Me.riEditbroadcast_id.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "edit", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Edit broadcast_id", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riEditbroadcast_id.Name = "riEditbroadcast_id"
        '
        'GridColumn_EditSpot
        '
        Me.GridColumn_EditSpot.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn_EditSpot.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_EditSpot.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn_EditSpot.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_EditSpot.Caption = "edit"
        Me.GridColumn_EditSpot.ColumnEdit = Me.riEditSpots
        Me.GridColumn_EditSpot.FieldName = "GridColumn38"
        Me.GridColumn_EditSpot.MinWidth = 30
        Me.GridColumn_EditSpot.Name = "GridColumn_EditSpot"
        Me.GridColumn_EditSpot.UnboundDataType = GetType(Integer)
        Me.GridColumn_EditSpot.Visible = True
        Me.GridColumn_EditSpot.VisibleIndex = 4
        Me.GridColumn_EditSpot.Width = 74
        '
        'riEditSpots
        '
        Me.riEditSpots.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.edit_16x16
        SerializableAppearanceObject5.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject5.Options.UseBackColor = True
        SerializableAppearanceObject6.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject6.Options.UseBackColor = True
        SerializableAppearanceObject7.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject7.Options.UseBackColor = True
        SerializableAppearanceObject8.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject8.Options.UseBackColor = True
        Me.riEditSpots.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "edit", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Edit Spot", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riEditSpots.Name = "riEditSpots"
        Me.riEditSpots.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "nrUsed"
        Me.GridColumn5.FieldName = "howmany"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Start date"
        Me.GridColumn6.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "startdate"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 112
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "End date"
        Me.GridColumn7.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "enddate"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 112
        '
        'SplitContainerControlMain
        '
        Me.SplitContainerControlMain.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControlMain.Horizontal = False
        Me.SplitContainerControlMain.Location = New System.Drawing.Point(0, 217)
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        '
        'SplitContainerControlMain.Panel1
        '
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.SplitContainerControlSecond)
        Me.SplitContainerControlMain.Panel1.Text = "Panel1"
        '
        'SplitContainerControlMain.Panel2
        '
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.XtraTabControlMP)
        Me.SplitContainerControlMain.Panel2.Text = "Panel2"
        Me.SplitContainerControlMain.Size = New System.Drawing.Size(1837, 692)
        Me.SplitContainerControlMain.SplitterPosition = 241
        Me.SplitContainerControlMain.TabIndex = 2
        '
        'SplitContainerControlSecond
        '
        Me.SplitContainerControlSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlSecond.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlSecond.Name = "SplitContainerControlSecond"
        '
        'SplitContainerControlSecond.Panel1
        '
        Me.SplitContainerControlSecond.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControlSecond.Panel1.Text = "Panel1"
        '
        'SplitContainerControlSecond.Panel2
        '
        Me.SplitContainerControlSecond.Panel2.Controls.Add(Me.GridControl_spots)
        Me.SplitContainerControlSecond.Panel2.Text = "Panel2"
        Me.SplitContainerControlSecond.Size = New System.Drawing.Size(1837, 241)
        Me.SplitContainerControlSecond.SplitterPosition = 648
        Me.SplitContainerControlSecond.TabIndex = 2
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.txtNotes)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.UcSelectCompany)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.UcSelectAdvertiser)
        Me.GroupControl1.Controls.Add(Me.UcSelectChannel)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.lblChannel)
        Me.GroupControl1.Controls.Add(Me.UcSelectCampaign)
        GroupBoxButton1.Image = My.Resources.Resources.save_16x16
        Me.GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save", True, GroupBoxButton1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Save Media Plan Header", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(648, 241)
        Me.GroupControl1.TabIndex = 24
        Me.GroupControl1.Text = "Media Plan Header"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(123, 193)
        Me.txtNotes.MenuManager = Me.BarManager1
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtNotes.Properties.ShowIcon = False
        Me.txtNotes.Size = New System.Drawing.Size(483, 27)
        Me.txtNotes.TabIndex = 17
        '
        'BarManager1
        '
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barClose, Me.barExportMediaPlanList, Me.barExportMediaPlanGrid, Me.barRefresh})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 6
        Me.BarManager1.MdiMenuMergeStyle = DevExpress.XtraBars.BarMdiMenuMergeStyle.Never
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barClose), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportMediaPlanList), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportMediaPlanGrid), New DevExpress.XtraBars.LinkPersistInfo(Me.barRefresh, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barClose
        '
        Me.barClose.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barClose.Caption = "Close"
        Me.barClose.Id = 0
        Me.barClose.ImageOptions.Image = My.Resources.Resources.close_16x16
        Me.barClose.ImageOptions.LargeImage = My.Resources.Resources.close_32x32
        Me.barClose.Name = "barClose"
        Me.barClose.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barExportMediaPlanList
        '
        Me.barExportMediaPlanList.Caption = "Export List"
        Me.barExportMediaPlanList.Id = 1
        Me.barExportMediaPlanList.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.barExportMediaPlanList.ImageOptions.LargeImage = My.Resources.Resources.export_32x32
        Me.barExportMediaPlanList.Name = "barExportMediaPlanList"
        '
        'barExportMediaPlanGrid
        '
        Me.barExportMediaPlanGrid.Caption = "Export Grid"
        Me.barExportMediaPlanGrid.Id = 2
        Me.barExportMediaPlanGrid.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.barExportMediaPlanGrid.Name = "barExportMediaPlanGrid"
        '
        'barRefresh
        '
        Me.barRefresh.Caption = "Refresh"
        Me.barRefresh.Id = 4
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
        Me.Bar3.Visible = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1852, 40)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 915)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1852, 24)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 40)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 875)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1852, 40)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 875)
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(23, 46)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(58, 19)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Agency:"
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
        Me.UcSelectCompany.Location = New System.Drawing.Point(123, 43)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCompany.TabIndex = 8
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(23, 196)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 19)
        Me.LabelControl7.TabIndex = 16
        Me.LabelControl7.Text = "Notes:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(23, 83)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Advertiser:"
        '
        'UcSelectAdvertiser
        '
        Me.UcSelectAdvertiser.AddButtonVisible = True
        Me.UcSelectAdvertiser.EditValue = Nothing
        Me.UcSelectAdvertiser.fcolDefa = "fDefa"
        Me.UcSelectAdvertiser.fcolExtra = "fExtra"
        Me.UcSelectAdvertiser.fcolExtraCaption = "Company"
        Me.UcSelectAdvertiser.fcolExtraVisible = True
        Me.UcSelectAdvertiser.fcolExtraWidth = 200
        Me.UcSelectAdvertiser.fcolID = "fID"
        Me.UcSelectAdvertiser.fcolName = "fName"
        Me.UcSelectAdvertiser.fcolNameCaption = "Name"
        Me.UcSelectAdvertiser.fcolStatus = "fStatus"
        Me.UcSelectAdvertiser.ForCompany = 0
        Me.UcSelectAdvertiser.ForUser = False
        Me.UcSelectAdvertiser.IsReadOnly = False
        Me.UcSelectAdvertiser.Location = New System.Drawing.Point(123, 80)
        Me.UcSelectAdvertiser.Name = "UcSelectAdvertiser"
        Me.UcSelectAdvertiser.PopupFormWidth = 0
        Me.UcSelectAdvertiser.Procedure = "prcAdvertisers_ForSelectForCompany"
        Me.UcSelectAdvertiser.ShowAllEnabled = True
        Me.UcSelectAdvertiser.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectAdvertiser.TabIndex = 10
        '
        'UcSelectChannel
        '
        Me.UcSelectChannel.AddButtonVisible = False
        Me.UcSelectChannel.EditValue = Nothing
        Me.UcSelectChannel.fcolDefa = "fDefa"
        Me.UcSelectChannel.fcolExtra = "fExtra"
        Me.UcSelectChannel.fcolExtraCaption = "Media Group"
        Me.UcSelectChannel.fcolExtraVisible = True
        Me.UcSelectChannel.fcolExtraWidth = 150
        Me.UcSelectChannel.fcolID = "fID"
        Me.UcSelectChannel.fcolName = "fName"
        Me.UcSelectChannel.fcolNameCaption = "Name"
        Me.UcSelectChannel.fcolStatus = "fStatus"
        Me.UcSelectChannel.ForCompany = 0
        Me.UcSelectChannel.ForUser = False
        Me.UcSelectChannel.IsReadOnly = False
        Me.UcSelectChannel.Location = New System.Drawing.Point(123, 154)
        Me.UcSelectChannel.Name = "UcSelectChannel"
        Me.UcSelectChannel.PopupFormWidth = 0
        Me.UcSelectChannel.Procedure = "prcChannels_ForSelect"
        Me.UcSelectChannel.ShowAllEnabled = True
        Me.UcSelectChannel.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectChannel.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(23, 120)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 19)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Campaign:"
        '
        'lblChannel
        '
        Me.lblChannel.Location = New System.Drawing.Point(23, 157)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(63, 19)
        Me.lblChannel.TabIndex = 13
        Me.lblChannel.Text = "Channel:"
        '
        'UcSelectCampaign
        '
        Me.UcSelectCampaign.AddButtonVisible = True
        Me.UcSelectCampaign.EditValue = Nothing
        Me.UcSelectCampaign.fcolDefa = "fDefa"
        Me.UcSelectCampaign.fcolExtra = "fExtra"
        Me.UcSelectCampaign.fcolExtraCaption = "Company"
        Me.UcSelectCampaign.fcolExtraVisible = True
        Me.UcSelectCampaign.fcolExtraWidth = 200
        Me.UcSelectCampaign.fcolID = "fID"
        Me.UcSelectCampaign.fcolName = "fName"
        Me.UcSelectCampaign.fcolNameCaption = "Name"
        Me.UcSelectCampaign.fcolStatus = "fStatus"
        Me.UcSelectCampaign.ForCompany = 0
        Me.UcSelectCampaign.ForUser = False
        Me.UcSelectCampaign.IsReadOnly = False
        Me.UcSelectCampaign.Location = New System.Drawing.Point(123, 117)
        Me.UcSelectCampaign.Name = "UcSelectCampaign"
        Me.UcSelectCampaign.PopupFormWidth = 0
        Me.UcSelectCampaign.Procedure = "prcCampaign_ForSelectForCompany"
        Me.UcSelectCampaign.ShowAllEnabled = True
        Me.UcSelectCampaign.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCampaign.TabIndex = 12
        '
        'XtraTabControlMP
        '
        Me.XtraTabControlMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlMP.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControlMP.Name = "XtraTabControlMP"
        Me.XtraTabControlMP.SelectedTabPage = Me.XtraTabPage_list
        Me.XtraTabControlMP.Size = New System.Drawing.Size(1837, 442)
        Me.XtraTabControlMP.TabIndex = 1
        Me.XtraTabControlMP.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_list, Me.XtraTabPage_grid})
        '
        'XtraTabPage_list
        '
        Me.XtraTabPage_list.Controls.Add(Me.GridControl_mediaplan)
        Me.XtraTabPage_list.Controls.Add(Me.BarDockControl3)
        Me.XtraTabPage_list.Controls.Add(Me.BarDockControl4)
        Me.XtraTabPage_list.Controls.Add(Me.BarDockControl2)
        Me.XtraTabPage_list.Controls.Add(Me.BarDockControl1)
        Me.XtraTabPage_list.Name = "XtraTabPage_list"
        Me.XtraTabPage_list.Size = New System.Drawing.Size(1827, 403)
        Me.XtraTabPage_list.Text = "List"
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 40)
        Me.BarDockControl3.Manager = Me.BarManager2
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 339)
        '
        'BarManager2
        '
        Me.BarManager2.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4, Me.Bar5})
        Me.BarManager2.DockControls.Add(Me.BarDockControl1)
        Me.BarManager2.DockControls.Add(Me.BarDockControl2)
        Me.BarManager2.DockControls.Add(Me.BarDockControl3)
        Me.BarManager2.DockControls.Add(Me.BarDockControl4)
        Me.BarManager2.Form = Me.XtraTabPage_list
        Me.BarManager2.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barDeleteSelected, Me.barImportMP, Me.barDeleteBetween, Me.barSetFieldValues, Me.bar_choosebreak_ON, Me.bar_choosebreak_Off, Me.bar_solospot_ON, Me.bar_solospot_Off, Me.bar_splitscreen_ON, Me.bar_splitscreen_Off, Me.bar_graphicinsertion_ON, Me.bar_graphicinsertion_Off, Me.bar_nonpremiumprog_ON, Me.bar_nonpremiumprog_Off, Me.bar_PiB, Me.bar_tail_ON, Me.bar_tail_Off, Me.bar_TailNotes, Me.bar_Notes, Me.barRefreshJos, Me.barShowHideDeleted})
        Me.BarManager2.MainMenu = Me.Bar4
        Me.BarManager2.MaxItemId = 5
        Me.BarManager2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ribeText, Me.RepositoryItemTextEditTailNotes, Me.RepositoryItemTextEditPiB, Me.RepositoryItemTextEditSpotNotes})
        Me.BarManager2.StatusBar = Me.Bar5
        '
        'Bar4
        '
        Me.Bar4.BarName = "Main menu"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barImportMP), New DevExpress.XtraBars.LinkPersistInfo(Me.barDeleteSelected, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barDeleteBetween), New DevExpress.XtraBars.LinkPersistInfo(Me.barSetFieldValues, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barShowHideDeleted, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barRefreshJos)})
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.MultiLine = True
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Main menu"
        '
        'barImportMP
        '
        Me.barImportMP.Caption = "Import"
        Me.barImportMP.Id = 1
        Me.barImportMP.ImageOptions.Image = My.Resources.Resources.importmap_16x16
        Me.barImportMP.Name = "barImportMP"
        '
        'barDeleteSelected
        '
        Me.barDeleteSelected.Caption = "Delete"
        Me.barDeleteSelected.Id = 0
        Me.barDeleteSelected.ImageOptions.Image = My.Resources.Resources.deletelist_16x16
        Me.barDeleteSelected.Name = "barDeleteSelected"
        ToolTipTitleItem1.Text = "Delete"
        ToolTipItem1.Text = "ATTENTION: spots added by Media can't be deleted by you. Only Media can delete th" &
    "em"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barDeleteSelected.SuperTip = SuperToolTip1
        '
        'barDeleteBetween
        '
        Me.barDeleteBetween.ActAsDropDown = True
        Me.barDeleteBetween.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.barDeleteBetween.Caption = "Delete between"
        Me.barDeleteBetween.DropDownControl = Me.PopupControlContainerDeleteBetween
        Me.barDeleteBetween.Id = 2
        Me.barDeleteBetween.ImageOptions.Image = My.Resources.Resources.deletetablerows_16x16
        Me.barDeleteBetween.ImageOptions.LargeImage = My.Resources.Resources.deletetablerows_32x32
        Me.barDeleteBetween.Name = "barDeleteBetween"
        '
        'PopupControlContainerDeleteBetween
        '
        Me.PopupControlContainerDeleteBetween.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.txtDeleteTo)
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.LabelControl2)
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.LabelControl1)
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.cmdCancelDeleteBetween)
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.cmdDeleteBetween)
        Me.PopupControlContainerDeleteBetween.Controls.Add(Me.txtDeleteFrom)
        Me.PopupControlContainerDeleteBetween.Location = New System.Drawing.Point(469, 64)
        Me.PopupControlContainerDeleteBetween.Manager = Me.BarManager1
        Me.PopupControlContainerDeleteBetween.Name = "PopupControlContainerDeleteBetween"
        Me.PopupControlContainerDeleteBetween.Size = New System.Drawing.Size(448, 115)
        Me.PopupControlContainerDeleteBetween.TabIndex = 7
        Me.PopupControlContainerDeleteBetween.Visible = False
        '
        'txtDeleteTo
        '
        Me.txtDeleteTo.EditValue = Nothing
        Me.txtDeleteTo.Location = New System.Drawing.Point(274, 14)
        Me.txtDeleteTo.MenuManager = Me.BarManager1
        Me.txtDeleteTo.Name = "txtDeleteTo"
        Me.txtDeleteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDeleteTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDeleteTo.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.txtDeleteTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtDeleteTo.Size = New System.Drawing.Size(150, 27)
        Me.txtDeleteTo.TabIndex = 6
        Me.txtDeleteTo.ToolTip = "Day.Month.Year"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(239, 17)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(20, 19)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "to:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(17, 17)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(43, 19)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "From:"
        '
        'cmdCancelDeleteBetween
        '
        Me.cmdCancelDeleteBetween.Location = New System.Drawing.Point(312, 62)
        Me.cmdCancelDeleteBetween.Name = "cmdCancelDeleteBetween"
        Me.cmdCancelDeleteBetween.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancelDeleteBetween.TabIndex = 3
        Me.cmdCancelDeleteBetween.Text = "Cancel"
        '
        'cmdDeleteBetween
        '
        Me.cmdDeleteBetween.Location = New System.Drawing.Point(188, 62)
        Me.cmdDeleteBetween.Name = "cmdDeleteBetween"
        Me.cmdDeleteBetween.Size = New System.Drawing.Size(112, 34)
        ToolTipTitleItem2.Text = "Delete"
        ToolTipItem2.Text = "ATTENTION: spots added by Media can't be deleted by you. Only Media can delete th" &
    "em"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.cmdDeleteBetween.SuperTip = SuperToolTip2
        Me.cmdDeleteBetween.TabIndex = 2
        Me.cmdDeleteBetween.Text = "Delete"
        '
        'txtDeleteFrom
        '
        Me.txtDeleteFrom.EditValue = Nothing
        Me.txtDeleteFrom.Location = New System.Drawing.Point(79, 14)
        Me.txtDeleteFrom.MenuManager = Me.BarManager1
        Me.txtDeleteFrom.Name = "txtDeleteFrom"
        Me.txtDeleteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDeleteFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDeleteFrom.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.txtDeleteFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtDeleteFrom.Size = New System.Drawing.Size(150, 27)
        Me.txtDeleteFrom.TabIndex = 0
        Me.txtDeleteFrom.ToolTip = "Day.Month.Year"
        '
        'barSetFieldValues
        '
        Me.barSetFieldValues.Caption = "Set Field Values"
        Me.barSetFieldValues.Id = 3
        Me.barSetFieldValues.ImageOptions.Image = My.Resources.Resources.pencolor_16x16
        Me.barSetFieldValues.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bar_PiB), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_choosebreak_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_choosebreak_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_solospot_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_solospot_Off, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_splitscreen_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_splitscreen_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_graphicinsertion_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_graphicinsertion_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_nonpremiumprog_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_nonpremiumprog_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_tail_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_tail_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_TailNotes), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_Notes, True)})
        Me.barSetFieldValues.Name = "barSetFieldValues"
        Me.barSetFieldValues.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'bar_PiB
        '
        Me.bar_PiB.Caption = "PiB:"
        Me.bar_PiB.Edit = Me.RepositoryItemTextEditPiB
        Me.bar_PiB.Id = 14
        Me.bar_PiB.Name = "bar_PiB"
        '
        'RepositoryItemTextEditPiB
        '
        Me.RepositoryItemTextEditPiB.AutoHeight = False
        Me.RepositoryItemTextEditPiB.Name = "RepositoryItemTextEditPiB"
        '
        'bar_choosebreak_ON
        '
        Me.bar_choosebreak_ON.Caption = "Choose Break ON"
        Me.bar_choosebreak_ON.Id = 4
        Me.bar_choosebreak_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_choosebreak_ON.Name = "bar_choosebreak_ON"
        Me.bar_choosebreak_ON.Tag = "choosebreak_on"
        '
        'bar_choosebreak_Off
        '
        Me.bar_choosebreak_Off.Caption = "Choose Break Off"
        Me.bar_choosebreak_Off.Id = 5
        Me.bar_choosebreak_Off.Name = "bar_choosebreak_Off"
        Me.bar_choosebreak_Off.Tag = "choosebreak_off"
        '
        'bar_solospot_ON
        '
        Me.bar_solospot_ON.Caption = "Solo Spot ON"
        Me.bar_solospot_ON.Id = 6
        Me.bar_solospot_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_solospot_ON.Name = "bar_solospot_ON"
        '
        'bar_solospot_Off
        '
        Me.bar_solospot_Off.Caption = "Solo Spot Off"
        Me.bar_solospot_Off.Id = 7
        Me.bar_solospot_Off.Name = "bar_solospot_Off"
        '
        'bar_splitscreen_ON
        '
        Me.bar_splitscreen_ON.Caption = "Split Screen ON"
        Me.bar_splitscreen_ON.Id = 8
        Me.bar_splitscreen_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_splitscreen_ON.Name = "bar_splitscreen_ON"
        '
        'bar_splitscreen_Off
        '
        Me.bar_splitscreen_Off.Caption = "Split Screen Off"
        Me.bar_splitscreen_Off.Id = 9
        Me.bar_splitscreen_Off.Name = "bar_splitscreen_Off"
        '
        'bar_graphicinsertion_ON
        '
        Me.bar_graphicinsertion_ON.Caption = "Graphic Insertion ON"
        Me.bar_graphicinsertion_ON.Id = 10
        Me.bar_graphicinsertion_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_graphicinsertion_ON.Name = "bar_graphicinsertion_ON"
        '
        'bar_graphicinsertion_Off
        '
        Me.bar_graphicinsertion_Off.Caption = "Graphic Insertion Off"
        Me.bar_graphicinsertion_Off.Id = 11
        Me.bar_graphicinsertion_Off.Name = "bar_graphicinsertion_Off"
        '
        'bar_nonpremiumprog_ON
        '
        Me.bar_nonpremiumprog_ON.Caption = "Non Premium Program ON"
        Me.bar_nonpremiumprog_ON.Id = 12
        Me.bar_nonpremiumprog_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_nonpremiumprog_ON.Name = "bar_nonpremiumprog_ON"
        '
        'bar_nonpremiumprog_Off
        '
        Me.bar_nonpremiumprog_Off.Caption = "Non Premium Program Off"
        Me.bar_nonpremiumprog_Off.Id = 13
        Me.bar_nonpremiumprog_Off.Name = "bar_nonpremiumprog_Off"
        '
        'bar_tail_ON
        '
        Me.bar_tail_ON.Caption = "Tail ON"
        Me.bar_tail_ON.Id = 15
        Me.bar_tail_ON.ImageOptions.Image = My.Resources.Resources.iconsetsymbols3_16x16
        Me.bar_tail_ON.Name = "bar_tail_ON"
        '
        'bar_tail_Off
        '
        Me.bar_tail_Off.Caption = "Tail Off"
        Me.bar_tail_Off.Id = 16
        Me.bar_tail_Off.Name = "bar_tail_Off"
        '
        'bar_TailNotes
        '
        Me.bar_TailNotes.Caption = "Tail notes:"
        Me.bar_TailNotes.Edit = Me.RepositoryItemTextEditTailNotes
        Me.bar_TailNotes.Id = 17
        Me.bar_TailNotes.Name = "bar_TailNotes"
        '
        'RepositoryItemTextEditTailNotes
        '
        Me.RepositoryItemTextEditTailNotes.AutoHeight = False
        Me.RepositoryItemTextEditTailNotes.Name = "RepositoryItemTextEditTailNotes"
        '
        'bar_Notes
        '
        Me.bar_Notes.Caption = "Spot notes:"
        Me.bar_Notes.Edit = Me.RepositoryItemTextEditSpotNotes
        Me.bar_Notes.Id = 19
        Me.bar_Notes.Name = "bar_Notes"
        '
        'RepositoryItemTextEditSpotNotes
        '
        Me.RepositoryItemTextEditSpotNotes.AutoHeight = False
        Me.RepositoryItemTextEditSpotNotes.Name = "RepositoryItemTextEditSpotNotes"
        '
        'barRefreshJos
        '
        Me.barRefreshJos.Caption = "Refresh"
        Me.barRefreshJos.Id = 3
        Me.barRefreshJos.ImageOptions.Image = My.Resources.Resources.recurrence_16x16
        Me.barRefreshJos.Name = "barRefreshJos"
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
        Me.BarDockControl1.Manager = Me.BarManager2
        Me.BarDockControl1.Size = New System.Drawing.Size(1827, 40)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 379)
        Me.BarDockControl2.Manager = Me.BarManager2
        Me.BarDockControl2.Size = New System.Drawing.Size(1827, 24)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1827, 40)
        Me.BarDockControl4.Manager = Me.BarManager2
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 339)
        '
        'ribeText
        '
        Me.ribeText.AutoHeight = False
        EditorButtonImageOptions3.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        SerializableAppearanceObject9.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject9.Options.UseBackColor = True
        SerializableAppearanceObject10.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject10.Options.UseBackColor = True
        SerializableAppearanceObject11.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject11.Options.UseBackColor = True
        SerializableAppearanceObject12.BackColor = System.Drawing.Color.Transparent
        SerializableAppearanceObject12.Options.UseBackColor = True
        Me.ribeText.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "apply", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeText.Name = "ribeText"
        '
        'XtraTabPage_grid
        '
        Me.XtraTabPage_grid.Controls.Add(Me.UcMediaPlanViewGrid1)
        Me.XtraTabPage_grid.Name = "XtraTabPage_grid"
        Me.XtraTabPage_grid.Size = New System.Drawing.Size(1827, 403)
        Me.XtraTabPage_grid.Text = "Grid"
        '
        'UcMediaPlanViewGrid1
        '
        Me.UcMediaPlanViewGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcMediaPlanViewGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UcMediaPlanViewGrid1.Name = "UcMediaPlanViewGrid1"
        Me.UcMediaPlanViewGrid1.Size = New System.Drawing.Size(1827, 403)
        Me.UcMediaPlanViewGrid1.TabIndex = 0
        '
        'barShowHideDeleted
        '
        Me.barShowHideDeleted.Caption = "Show/Hide deleted"
        Me.barShowHideDeleted.Id = 4
        Me.barShowHideDeleted.ImageOptions.Image = My.Resources.Resources.trash_16x16
        Me.barShowHideDeleted.Name = "barShowHideDeleted"
        '
        'ucMediaPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PopupControlContainerDeleteBetween)
        Me.Controls.Add(Me.SplitContainerControlMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ucMediaPlan"
        Me.Size = New System.Drawing.Size(1852, 939)
        CType(Me.riicmbImported, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionImported, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richk01yesno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_mediaplan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_mediaplan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riEditbroadcast_id, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riEditSpots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControlMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.ResumeLayout(False)
        CType(Me.SplitContainerControlSecond.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlSecond.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControlSecond.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlSecond.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlSecond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlSecond.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControlMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlMP.ResumeLayout(False)
        Me.XtraTabPage_list.ResumeLayout(False)
        Me.XtraTabPage_list.PerformLayout()
        CType(Me.BarManager2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupControlContainerDeleteBetween, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupControlContainerDeleteBetween.ResumeLayout(False)
        Me.PopupControlContainerDeleteBetween.PerformLayout()
        CType(Me.txtDeleteTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeleteTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeleteFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeleteFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditPiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditTailNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditSpotNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_grid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
