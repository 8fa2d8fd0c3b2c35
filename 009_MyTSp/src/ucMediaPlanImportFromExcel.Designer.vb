Partial Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression2 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression3 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule4 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression4 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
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
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule5 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression5 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule6 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression6 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule7 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression7 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule8 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule9 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression8 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule10 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMediaPlanImportFromExcel))
        Dim ButtonImageOptions5 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GridFormatRule11 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression9 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule12 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression10 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule13 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression11 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule14 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression12 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Me.GridColumn9_starttime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10_endtime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8_date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62_spid = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14_spotcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2_SpName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1_SpDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67_hasissues = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51_SpID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40_AttSpNew = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WizardPage_File = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.SplitContainerControl_main = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SpreadsheetControl0 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.BarManager_MediaPlanList = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barMediaPlanList_SetFieldValues = New DevExpress.XtraBars.BarSubItem()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.XtraTabPage__MediaPlanList = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl_GetData_MediaPlanList = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_MediaPlanList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riYesNoString = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32_starttime_orig = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33_endtime_orig = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34_date_orig = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCultureSpreadsheetControl0 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControlZoom1 = New DevExpress.XtraEditors.PanelControl()
        Me.ZoomTrackBarControl0 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.lblZoom0 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdScreenShot = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.SpreadsheetFormulaBar1 = New DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.VGridControl1 = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.riGet = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.riProgDuration = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbimgTimeFormat = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbTimeFormat = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ricmningDateFormat = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbDateSeparator = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ricmbimgStartEndTimeCols = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.categoryRange = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowRange = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowDate = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowStartTime_C = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowLength = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowStartEndTimeCols = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryStartTime = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowEndTime_C = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowSpot = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowProgram = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowNotes = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowbroadcast_id = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryProgDuration = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowProgDuration = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowDateFormat = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowDateSeparator = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTimeFormat = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryOptionalQuality = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowPositionInBreak = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTail = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTailNotes = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowChooseBreak = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowSoloSpot = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowSplitScreen = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowGraphicInsertion = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowNonPremiumProg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowBuyingRtg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowBuyingGRP = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowRtg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTRP = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryOther = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowSourceID = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowid = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.lbl_clear = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.lbl_colorit = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.lbl_clear_colors = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.txtDateStart = New MyTSpLibObj.ucDateEx()
        Me.chkHasHeader = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControlTemplate = New DevExpress.XtraEditors.GroupControl()
        Me.chkTShowImages = New DevExpress.XtraEditors.CheckEdit()
        Me.cmbTemplates = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_ctgl_image = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ripeT_image = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.richk_Owner = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ricmbimg_ctgl_public = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.cmdSaveTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGetTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMediaPlanRange = New DevExpress.XtraEditors.ButtonEdit()
        Me.pcTemplates = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.chkTemplateL = New DevExpress.XtraEditors.CheckEdit()
        Me.chkTemplateG = New DevExpress.XtraEditors.CheckEdit()
        Me.chkTemplate1 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkTemplate4 = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControlFile = New DevExpress.XtraEditors.GroupControl()
        Me.pcFile = New DevExpress.XtraEditors.PanelControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.lblTutorial = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControlHeader = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl2 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCampaign = New MyTSpLibObj.ucSelect01()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectChannel = New MyTSpLibObj.ucSelect01()
        Me.txtNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.UcSelectAdvertiser = New MyTSpLibObj.ucSelect01()
        Me.WizardPage_ReadFileResult = New DevExpress.XtraWizard.WizardPage()
        Me.XtraTabControl_Results = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Details = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControlDetails = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SpreadsheetControl1 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.SpreadsheetFormulaBar2 = New DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCultureSpreadsheetControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblRotateView = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.lblZoom1 = New DevExpress.XtraEditors.LabelControl()
        Me.GridControl_GetData_MediaPlan = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_MediaPlanGrid = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContainerControl_view = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControlSp = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riSpotSpecialType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riPiB = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ricmb_sPiB = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.richkTail = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riIgnLg = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riSpot = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdBestFitColumnsSpots = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl_Attention = New DevExpress.XtraEditors.GroupControl()
        Me.htmlGetDataMessage = New DevExpress.XtraEditors.HtmlContentControl()
        Me.htmlGetDataMessageText = New DevExpress.XtraEditors.TextEdit()
        Me.XtraScrollableControl3 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.GridControl_ImportResults = New DevExpress.XtraGrid.GridControl()
        Me.GridView_ImportResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.WizardPage_UpdateOptions = New DevExpress.XtraWizard.WizardPage()
        Me.gcUpdateOptions = New DevExpress.XtraEditors.GroupControl()
        Me.rgUpdateOptions = New DevExpress.XtraEditors.RadioGroup()
        Me.lblUpdateOptionsInfo = New DevExpress.XtraEditors.LabelControl()
        Me.txtUpdateOptionsDate = New DevExpress.XtraEditors.DateEdit()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStripMediaPlanList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.WizardPage_File.SuspendLayout()
        CType(Me.SplitContainerControl_main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_main.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_main.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl_main.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_main.Panel2.SuspendLayout()
        Me.SplitContainerControl_main.SuspendLayout()
        CType(Me.BarManager_MediaPlanList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage__MediaPlanList.SuspendLayout()
        CType(Me.GridControl_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riYesNoString, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControlZoom1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlZoom1.SuspendLayout()
        CType(Me.ZoomTrackBarControl0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimgStartEndTimeCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkHasHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlTemplate.SuspendLayout()
        CType(Me.chkTShowImages.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTemplates.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripeT_image, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richk_Owner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimg_ctgl_public, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMediaPlanRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcTemplates.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.chkTemplateL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTemplateG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTemplate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTemplate4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlFile.SuspendLayout()
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcFile.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlHeader.SuspendLayout()
        Me.XtraScrollableControl2.SuspendLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage_ReadFileResult.SuspendLayout()
        CType(Me.XtraTabControl_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Results.SuspendLayout()
        Me.XtraTabPage_Details.SuspendLayout()
        CType(Me.SplitContainerControlDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlDetails.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlDetails.Panel1.SuspendLayout()
        CType(Me.SplitContainerControlDetails.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlDetails.Panel2.SuspendLayout()
        Me.SplitContainerControlDetails.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_MediaPlanGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.SplitContainerControl_view, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_view.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_view.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl_view.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_view.Panel2.SuspendLayout()
        Me.SplitContainerControl_view.SuspendLayout()
        CType(Me.GridControlSp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riSpotSpecialType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riPiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmb_sPiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richkTail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riIgnLg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riSpot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl11.SuspendLayout()
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Attention.SuspendLayout()
        CType(Me.htmlGetDataMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.htmlGetDataMessageText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CompletionWizardPage1.SuspendLayout()
        CType(Me.GridControl_ImportResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_ImportResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage_UpdateOptions.SuspendLayout()
        CType(Me.gcUpdateOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUpdateOptions.SuspendLayout()
        CType(Me.rgUpdateOptions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateOptionsDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn9_starttime
        '
        Me.GridColumn9_starttime.Caption = "StartTime"
        Me.GridColumn9_starttime.FieldName = "starttime"
        Me.GridColumn9_starttime.MinWidth = 30
        Me.GridColumn9_starttime.Name = "GridColumn9_starttime"
        Me.GridColumn9_starttime.OptionsColumn.AllowEdit = False
        Me.GridColumn9_starttime.Visible = True
        Me.GridColumn9_starttime.VisibleIndex = 1
        Me.GridColumn9_starttime.Width = 112
        '
        'GridColumn10_endtime
        '
        Me.GridColumn10_endtime.Caption = "EndTime"
        Me.GridColumn10_endtime.FieldName = "endtime"
        Me.GridColumn10_endtime.MinWidth = 30
        Me.GridColumn10_endtime.Name = "GridColumn10_endtime"
        Me.GridColumn10_endtime.OptionsColumn.AllowEdit = False
        Me.GridColumn10_endtime.Visible = True
        Me.GridColumn10_endtime.VisibleIndex = 2
        Me.GridColumn10_endtime.Width = 112
        '
        'GridColumn8_date
        '
        Me.GridColumn8_date.Caption = "Date"
        Me.GridColumn8_date.FieldName = "date"
        Me.GridColumn8_date.MinWidth = 30
        Me.GridColumn8_date.Name = "GridColumn8_date"
        Me.GridColumn8_date.OptionsColumn.AllowEdit = False
        Me.GridColumn8_date.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "date", "{0}")})
        Me.GridColumn8_date.Visible = True
        Me.GridColumn8_date.VisibleIndex = 0
        Me.GridColumn8_date.Width = 112
        '
        'GridColumn62_spid
        '
        Me.GridColumn62_spid.Caption = "spid"
        Me.GridColumn62_spid.FieldName = "spid"
        Me.GridColumn62_spid.MinWidth = 30
        Me.GridColumn62_spid.Name = "GridColumn62_spid"
        Me.GridColumn62_spid.Visible = True
        Me.GridColumn62_spid.VisibleIndex = 20
        Me.GridColumn62_spid.Width = 112
        '
        'GridColumn14_spotcode
        '
        Me.GridColumn14_spotcode.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14_spotcode.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14_spotcode.Caption = "SpotCode"
        Me.GridColumn14_spotcode.FieldName = "spotcode"
        Me.GridColumn14_spotcode.MinWidth = 30
        Me.GridColumn14_spotcode.Name = "GridColumn14_spotcode"
        Me.GridColumn14_spotcode.OptionsColumn.AllowEdit = False
        Me.GridColumn14_spotcode.Visible = True
        Me.GridColumn14_spotcode.VisibleIndex = 6
        Me.GridColumn14_spotcode.Width = 112
        '
        'GridColumn2_SpName
        '
        Me.GridColumn2_SpName.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2_SpName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2_SpName.Caption = "Spot Name"
        Me.GridColumn2_SpName.FieldName = "SpName"
        Me.GridColumn2_SpName.MinWidth = 30
        Me.GridColumn2_SpName.Name = "GridColumn2_SpName"
        Me.GridColumn2_SpName.OptionsColumn.AllowEdit = False
        Me.GridColumn2_SpName.Visible = True
        Me.GridColumn2_SpName.VisibleIndex = 0
        Me.GridColumn2_SpName.Width = 269
        '
        'GridColumn1_SpDuration
        '
        Me.GridColumn1_SpDuration.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1_SpDuration.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn1_SpDuration.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1_SpDuration.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1_SpDuration.Caption = "Duration"
        Me.GridColumn1_SpDuration.FieldName = "SpDuration"
        Me.GridColumn1_SpDuration.MinWidth = 30
        Me.GridColumn1_SpDuration.Name = "GridColumn1_SpDuration"
        Me.GridColumn1_SpDuration.OptionsColumn.AllowEdit = False
        Me.GridColumn1_SpDuration.Visible = True
        Me.GridColumn1_SpDuration.VisibleIndex = 1
        Me.GridColumn1_SpDuration.Width = 47
        '
        'GridColumn67_hasissues
        '
        Me.GridColumn67_hasissues.Caption = "hasissues"
        Me.GridColumn67_hasissues.FieldName = "hasissues"
        Me.GridColumn67_hasissues.MinWidth = 30
        Me.GridColumn67_hasissues.Name = "GridColumn67_hasissues"
        Me.GridColumn67_hasissues.OptionsColumn.AllowEdit = False
        Me.GridColumn67_hasissues.Width = 112
        '
        'GridColumn51_SpID
        '
        Me.GridColumn51_SpID.Caption = "SpID"
        Me.GridColumn51_SpID.FieldName = "SpID"
        Me.GridColumn51_SpID.MinWidth = 30
        Me.GridColumn51_SpID.Name = "GridColumn51_SpID"
        Me.GridColumn51_SpID.OptionsColumn.AllowEdit = False
        Me.GridColumn51_SpID.OptionsColumn.ReadOnly = True
        Me.GridColumn51_SpID.Width = 112
        '
        'GridColumn40_AttSpNew
        '
        Me.GridColumn40_AttSpNew.Caption = "Src"
        Me.GridColumn40_AttSpNew.FieldName = "AttSpNew"
        Me.GridColumn40_AttSpNew.MinWidth = 30
        Me.GridColumn40_AttSpNew.Name = "GridColumn40_AttSpNew"
        Me.GridColumn40_AttSpNew.OptionsColumn.AllowEdit = False
        Me.GridColumn40_AttSpNew.UnboundDataType = GetType(String)
        Me.GridColumn40_AttSpNew.UnboundExpression = "Iif(ToInt([SpID]) <= 0, 'AttSp', 'New')"
        Me.GridColumn40_AttSpNew.Visible = True
        Me.GridColumn40_AttSpNew.VisibleIndex = 4
        Me.GridColumn40_AttSpNew.Width = 56
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "StartTime"
        Me.GridColumn9.FieldName = "starttime"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        Me.GridColumn9.Width = 112
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "EndTime"
        Me.GridColumn10.FieldName = "endtime"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        Me.GridColumn10.Width = 112
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Date"
        Me.GridColumn5.FieldName = "date"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "date", "{0}")})
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 112
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "spid"
        Me.GridColumn46.FieldName = "spid"
        Me.GridColumn46.MinWidth = 30
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 22
        Me.GridColumn46.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "SpotCode"
        Me.GridColumn20.FieldName = "spotcode"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 8
        Me.GridColumn20.Width = 112
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WizardPage_File)
        Me.WizardControl1.Controls.Add(Me.WizardPage_ReadFileResult)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPage1)
        Me.WizardControl1.Controls.Add(Me.WizardPage_UpdateOptions)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.ImageOptions.ImageWidth = 1
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WizardPage_File, Me.WizardPage_ReadFileResult, Me.WizardPage_UpdateOptions, Me.CompletionWizardPage1})
        Me.WizardControl1.Size = New System.Drawing.Size(1739, 1741)
        '
        'WizardPage_File
        '
        Me.WizardPage_File.Controls.Add(Me.SplitContainerControl_main)
        Me.WizardPage_File.Controls.Add(Me.pcTemplates)
        Me.WizardPage_File.Controls.Add(Me.GroupControlFile)
        Me.WizardPage_File.Controls.Add(Me.GroupControlHeader)
        Me.WizardPage_File.Name = "WizardPage_File"
        Me.WizardPage_File.Size = New System.Drawing.Size(1690, 1542)
        Me.WizardPage_File.Text = "Import Media Plan from Excel"
        '
        'SplitContainerControl_main
        '
        Me.SplitContainerControl_main.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_main.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_main.Location = New System.Drawing.Point(0, 296)
        Me.SplitContainerControl_main.Name = "SplitContainerControl_main"
        '
        'SplitContainerControl_main.Panel1
        '
        Me.SplitContainerControl_main.Panel1.Controls.Add(Me.SpreadsheetControl0)
        Me.SplitContainerControl_main.Panel1.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl_main.Panel1.Controls.Add(Me.SplitterControl1)
        Me.SplitContainerControl_main.Panel1.Controls.Add(Me.SpreadsheetFormulaBar1)
        Me.SplitContainerControl_main.Panel1.Text = "Panel1"
        '
        'SplitContainerControl_main.Panel2
        '
        Me.SplitContainerControl_main.Panel2.Controls.Add(Me.PanelControl8)
        Me.SplitContainerControl_main.Panel2.Controls.Add(Me.PanelControl3)
        Me.SplitContainerControl_main.Panel2.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl_main.Panel2.Text = "Panel2"
        Me.SplitContainerControl_main.Size = New System.Drawing.Size(1690, 1246)
        Me.SplitContainerControl_main.SplitterPosition = 507
        Me.SplitContainerControl_main.TabIndex = 0
        '
        'SpreadsheetControl0
        '
        Me.SpreadsheetControl0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl0.Location = New System.Drawing.Point(0, 43)
        Me.SpreadsheetControl0.MenuManager = Me.BarManager_MediaPlanList
        Me.SpreadsheetControl0.Name = "SpreadsheetControl0"
        Me.SpreadsheetControl0.Size = New System.Drawing.Size(1174, 1162)
        Me.SpreadsheetControl0.TabIndex = 6
        Me.SpreadsheetControl0.Text = "SpreadsheetControl0"
        '
        'BarManager_MediaPlanList
        '
        Me.BarManager_MediaPlanList.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3, Me.Bar4})
        Me.BarManager_MediaPlanList.DockControls.Add(Me.BarDockControl5)
        Me.BarManager_MediaPlanList.DockControls.Add(Me.BarDockControl6)
        Me.BarManager_MediaPlanList.DockControls.Add(Me.BarDockControl7)
        Me.BarManager_MediaPlanList.DockControls.Add(Me.BarDockControl8)
        Me.BarManager_MediaPlanList.Form = Me.XtraTabPage__MediaPlanList
        Me.BarManager_MediaPlanList.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barMediaPlanList_SetFieldValues})
        Me.BarManager_MediaPlanList.MainMenu = Me.Bar3
        Me.BarManager_MediaPlanList.MaxItemId = 2
        Me.BarManager_MediaPlanList.StatusBar = Me.Bar4
        '
        'Bar3
        '
        Me.Bar3.BarName = "Main menu"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barMediaPlanList_SetFieldValues)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawBorder = False
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Main menu"
        '
        'barMediaPlanList_SetFieldValues
        '
        Me.barMediaPlanList_SetFieldValues.Caption = "Set field values"
        Me.barMediaPlanList_SetFieldValues.Id = 0
        Me.barMediaPlanList_SetFieldValues.Name = "barMediaPlanList_SetFieldValues"
        '
        'Bar4
        '
        Me.Bar4.BarName = "Status bar"
        Me.Bar4.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Status bar"
        Me.Bar4.Visible = False
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Me.BarManager_MediaPlanList
        Me.BarDockControl5.Size = New System.Drawing.Size(1681, 34)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 1192)
        Me.BarDockControl6.Manager = Me.BarManager_MediaPlanList
        Me.BarDockControl6.Size = New System.Drawing.Size(1681, 24)
        '
        'BarDockControl7
        '
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 34)
        Me.BarDockControl7.Manager = Me.BarManager_MediaPlanList
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 1158)
        '
        'BarDockControl8
        '
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl8.Location = New System.Drawing.Point(1681, 34)
        Me.BarDockControl8.Manager = Me.BarManager_MediaPlanList
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 1158)
        '
        'XtraTabPage__MediaPlanList
        '
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.GridControl_GetData_MediaPlanList)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl3)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl4)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl2)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl1)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl7)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl8)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl6)
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.BarDockControl5)
        Me.XtraTabPage__MediaPlanList.Name = "XtraTabPage__MediaPlanList"
        Me.XtraTabPage__MediaPlanList.Size = New System.Drawing.Size(1681, 1216)
        Me.XtraTabPage__MediaPlanList.Text = "Media Plan LIST"
        '
        'GridControl_GetData_MediaPlanList
        '
        Me.GridControl_GetData_MediaPlanList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_MediaPlanList.Location = New System.Drawing.Point(0, 34)
        Me.GridControl_GetData_MediaPlanList.MainView = Me.GridView_GetData_MediaPlanList
        Me.GridControl_GetData_MediaPlanList.Name = "GridControl_GetData_MediaPlanList"
        Me.GridControl_GetData_MediaPlanList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riYesNoString})
        Me.GridControl_GetData_MediaPlanList.Size = New System.Drawing.Size(1681, 1158)
        Me.GridControl_GetData_MediaPlanList.TabIndex = 2
        Me.GridControl_GetData_MediaPlanList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_MediaPlanList})
        '
        'GridView_GetData_MediaPlanList
        '
        Me.GridView_GetData_MediaPlanList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8_date, Me.GridColumn9_starttime, Me.GridColumn10_endtime, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14_spotcode, Me.GridColumn15, Me.GridColumn17, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32_starttime_orig, Me.GridColumn33_endtime_orig, Me.GridColumn34_date_orig, Me.GridColumn61, Me.GridColumn62_spid})
        GridFormatRule1.Column = Me.GridColumn9_starttime
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleExpression1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression1.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression1.Expression = "[starttime] <> [starttime_orig]"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        GridFormatRule2.Column = Me.GridColumn10_endtime
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleExpression2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression2.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression2.Expression = "[endtime] <> [endtime_orig]"
        GridFormatRule2.Rule = FormatConditionRuleExpression2
        GridFormatRule3.Column = Me.GridColumn8_date
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleExpression3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression3.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression3.Expression = "[date] <> [date_orig]"
        GridFormatRule3.Rule = FormatConditionRuleExpression3
        GridFormatRule4.Column = Me.GridColumn62_spid
        GridFormatRule4.ColumnApplyTo = Me.GridColumn14_spotcode
        GridFormatRule4.Name = "Format3"
        FormatConditionRuleExpression4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression4.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression4.Expression = "ToInt([spid]) <= 0"
        GridFormatRule4.Rule = FormatConditionRuleExpression4
        Me.GridView_GetData_MediaPlanList.FormatRules.Add(GridFormatRule1)
        Me.GridView_GetData_MediaPlanList.FormatRules.Add(GridFormatRule2)
        Me.GridView_GetData_MediaPlanList.FormatRules.Add(GridFormatRule3)
        Me.GridView_GetData_MediaPlanList.FormatRules.Add(GridFormatRule4)
        Me.GridView_GetData_MediaPlanList.GridControl = Me.GridControl_GetData_MediaPlanList
        Me.GridView_GetData_MediaPlanList.Name = "GridView_GetData_MediaPlanList"
        Me.GridView_GetData_MediaPlanList.OptionsSelection.MultiSelect = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowFooter = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowGroupPanel = False
        Me.GridView_GetData_MediaPlanList.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8_date, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn9_starttime, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Program"
        Me.GridColumn11.FieldName = "program"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        Me.GridColumn11.Width = 112
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "SpotName"
        Me.GridColumn12.FieldName = "spotname"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        Me.GridColumn12.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "SpotDuration"
        Me.GridColumn13.FieldName = "spotduration"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 5
        Me.GridColumn13.Width = 112
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "broadcast_id"
        Me.GridColumn15.FieldName = "broadcast_id"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 7
        Me.GridColumn15.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Notes"
        Me.GridColumn17.FieldName = "notes"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 8
        Me.GridColumn17.Width = 112
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "PositionInBreak"
        Me.GridColumn24.FieldName = "positioninbreak"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 9
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Tail"
        Me.GridColumn25.ColumnEdit = Me.riYesNoString
        Me.GridColumn25.FieldName = "tail"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 10
        Me.GridColumn25.Width = 112
        '
        'riYesNoString
        '
        Me.riYesNoString.AutoHeight = False
        Me.riYesNoString.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.riYesNoString.DisplayValueChecked = "x"
        Me.riYesNoString.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.riYesNoString.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.riYesNoString.Name = "riYesNoString"
        Me.riYesNoString.ValueChecked = 1
        Me.riYesNoString.ValueUnchecked = 0
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "TailNotes"
        Me.GridColumn26.FieldName = "tailnotes"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 11
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "ChooseBreak"
        Me.GridColumn27.ColumnEdit = Me.riYesNoString
        Me.GridColumn27.FieldName = "choosebreak"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 12
        Me.GridColumn27.Width = 112
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "SoloSpot"
        Me.GridColumn28.ColumnEdit = Me.riYesNoString
        Me.GridColumn28.FieldName = "solospot"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 13
        Me.GridColumn28.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "SplitScreen"
        Me.GridColumn29.ColumnEdit = Me.riYesNoString
        Me.GridColumn29.FieldName = "splitscreen"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 14
        Me.GridColumn29.Width = 112
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "GraphicInsertion"
        Me.GridColumn30.ColumnEdit = Me.riYesNoString
        Me.GridColumn30.FieldName = "graphicinsertion"
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 15
        Me.GridColumn30.Width = 112
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "NonPremiumProg"
        Me.GridColumn31.ColumnEdit = Me.riYesNoString
        Me.GridColumn31.FieldName = "nonpremiumprog"
        Me.GridColumn31.MinWidth = 30
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 16
        Me.GridColumn31.Width = 112
        '
        'GridColumn32_starttime_orig
        '
        Me.GridColumn32_starttime_orig.Caption = "StartTimeOrig"
        Me.GridColumn32_starttime_orig.FieldName = "starttime_orig"
        Me.GridColumn32_starttime_orig.MinWidth = 30
        Me.GridColumn32_starttime_orig.Name = "GridColumn32_starttime_orig"
        Me.GridColumn32_starttime_orig.OptionsColumn.AllowEdit = False
        Me.GridColumn32_starttime_orig.Visible = True
        Me.GridColumn32_starttime_orig.VisibleIndex = 17
        Me.GridColumn32_starttime_orig.Width = 112
        '
        'GridColumn33_endtime_orig
        '
        Me.GridColumn33_endtime_orig.Caption = "EndTimeOrig"
        Me.GridColumn33_endtime_orig.FieldName = "endtime_orig"
        Me.GridColumn33_endtime_orig.MinWidth = 30
        Me.GridColumn33_endtime_orig.Name = "GridColumn33_endtime_orig"
        Me.GridColumn33_endtime_orig.OptionsColumn.AllowEdit = False
        Me.GridColumn33_endtime_orig.Visible = True
        Me.GridColumn33_endtime_orig.VisibleIndex = 18
        Me.GridColumn33_endtime_orig.Width = 112
        '
        'GridColumn34_date_orig
        '
        Me.GridColumn34_date_orig.Caption = "DateOrig"
        Me.GridColumn34_date_orig.FieldName = "date_orig"
        Me.GridColumn34_date_orig.MinWidth = 30
        Me.GridColumn34_date_orig.Name = "GridColumn34_date_orig"
        Me.GridColumn34_date_orig.OptionsColumn.AllowEdit = False
        Me.GridColumn34_date_orig.Visible = True
        Me.GridColumn34_date_orig.VisibleIndex = 19
        Me.GridColumn34_date_orig.Width = 112
        '
        'GridColumn61
        '
        Me.GridColumn61.Caption = "hasissues"
        Me.GridColumn61.FieldName = "hasissues"
        Me.GridColumn61.MinWidth = 30
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.Width = 112
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 34)
        Me.BarDockControl3.Manager = Nothing
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 1158)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1681, 34)
        Me.BarDockControl4.Manager = Nothing
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 1158)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 1192)
        Me.BarDockControl2.Manager = Nothing
        Me.BarDockControl2.Size = New System.Drawing.Size(1681, 0)
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 34)
        Me.BarDockControl1.Manager = Nothing
        Me.BarDockControl1.Size = New System.Drawing.Size(1681, 0)
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.lblCultureSpreadsheetControl0)
        Me.PanelControl1.Controls.Add(Me.PanelControlZoom1)
        Me.PanelControl1.Controls.Add(Me.cmdScreenShot)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 1205)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1174, 41)
        Me.PanelControl1.TabIndex = 5
        '
        'lblCultureSpreadsheetControl0
        '
        Me.lblCultureSpreadsheetControl0.AllowHtmlString = True
        Me.lblCultureSpreadsheetControl0.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblCultureSpreadsheetControl0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCultureSpreadsheetControl0.Location = New System.Drawing.Point(0, 0)
        Me.lblCultureSpreadsheetControl0.Name = "lblCultureSpreadsheetControl0"
        Me.lblCultureSpreadsheetControl0.Padding = New System.Windows.Forms.Padding(4)
        Me.lblCultureSpreadsheetControl0.Size = New System.Drawing.Size(726, 27)
        Me.lblCultureSpreadsheetControl0.TabIndex = 13
        Me.lblCultureSpreadsheetControl0.Text = "culture"
        '
        'PanelControlZoom1
        '
        Me.PanelControlZoom1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControlZoom1.Controls.Add(Me.ZoomTrackBarControl0)
        Me.PanelControlZoom1.Controls.Add(Me.lblZoom0)
        Me.PanelControlZoom1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControlZoom1.Location = New System.Drawing.Point(726, 0)
        Me.PanelControlZoom1.Name = "PanelControlZoom1"
        Me.PanelControlZoom1.Size = New System.Drawing.Size(420, 41)
        Me.PanelControlZoom1.TabIndex = 12
        '
        'ZoomTrackBarControl0
        '
        Me.ZoomTrackBarControl0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoomTrackBarControl0.EditValue = 10
        Me.ZoomTrackBarControl0.Location = New System.Drawing.Point(0, 0)
        Me.ZoomTrackBarControl0.Name = "ZoomTrackBarControl0"
        Me.ZoomTrackBarControl0.Properties.LargeChange = 10
        Me.ZoomTrackBarControl0.Properties.Maximum = 190
        Me.ZoomTrackBarControl0.Properties.Middle = 100
        Me.ZoomTrackBarControl0.Properties.Minimum = 10
        Me.ZoomTrackBarControl0.Properties.SmallChange = 10
        Me.ZoomTrackBarControl0.Size = New System.Drawing.Size(369, 41)
        Me.ZoomTrackBarControl0.TabIndex = 10
        Me.ZoomTrackBarControl0.Value = 10
        '
        'lblZoom0
        '
        Me.lblZoom0.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblZoom0.Location = New System.Drawing.Point(369, 0)
        Me.lblZoom0.Name = "lblZoom0"
        Me.lblZoom0.Padding = New System.Windows.Forms.Padding(4)
        Me.lblZoom0.Size = New System.Drawing.Size(51, 27)
        Me.lblZoom0.TabIndex = 11
        Me.lblZoom0.Text = "100%"
        '
        'cmdScreenShot
        '
        Me.cmdScreenShot.AutoSize = True
        Me.cmdScreenShot.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdScreenShot.ImageOptions.Image = My.Resources.Resources.image_16x16
        Me.cmdScreenShot.Location = New System.Drawing.Point(1146, 0)
        Me.cmdScreenShot.Name = "cmdScreenShot"
        Me.cmdScreenShot.Size = New System.Drawing.Size(28, 41)
        Me.cmdScreenShot.TabIndex = 20
        Me.cmdScreenShot.ToolTip = "Take Screenshot"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 34)
        Me.SplitterControl1.MinSize = 20
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(1174, 9)
        Me.SplitterControl1.TabIndex = 7
        Me.SplitterControl1.TabStop = False
        '
        'SpreadsheetFormulaBar1
        '
        Me.SpreadsheetFormulaBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetFormulaBar1.Location = New System.Drawing.Point(0, 0)
        Me.SpreadsheetFormulaBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SpreadsheetFormulaBar1.MinimumSize = New System.Drawing.Size(0, 34)
        Me.SpreadsheetFormulaBar1.Name = "SpreadsheetFormulaBar1"
        Me.SpreadsheetFormulaBar1.Size = New System.Drawing.Size(1174, 34)
        Me.SpreadsheetFormulaBar1.SpreadsheetControl = Me.SpreadsheetControl0
        Me.SpreadsheetFormulaBar1.TabIndex = 8
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.VGridControl1)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl8.Location = New System.Drawing.Point(0, 278)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(507, 968)
        Me.PanelControl8.TabIndex = 8
        '
        'VGridControl1
        '
        Me.VGridControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.VGridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridControl1.Location = New System.Drawing.Point(2, 2)
        Me.VGridControl1.Name = "VGridControl1"
        Me.VGridControl1.OptionsFilter.AllowFilter = False
        Me.VGridControl1.RecordWidth = 200
        Me.VGridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riGet, Me.riProgDuration, Me.ricmbimgTimeFormat, Me.ricmbTimeFormat, Me.ricmningDateFormat, Me.ricmbDateSeparator, Me.ricmbimgStartEndTimeCols})
        Me.VGridControl1.RowHeaderWidth = 229
        Me.VGridControl1.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.categoryRange, Me.categoryStartTime, Me.categoryProgDuration, Me.categoryOptionalQuality, Me.categoryOther, Me.rowid})
        Me.VGridControl1.ShowButtonMode = DevExpress.XtraVerticalGrid.ShowButtonModeEnum.ShowAlways
        Me.VGridControl1.Size = New System.Drawing.Size(503, 964)
        Me.VGridControl1.TabIndex = 6
        '
        'riGet
        '
        Me.riGet.AutoHeight = False
        Me.riGet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", "get", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", "select", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riGet.Name = "riGet"
        '
        'riProgDuration
        '
        Me.riProgDuration.AutoHeight = False
        Me.riProgDuration.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riProgDuration.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("59 minutes", 59, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("29 minutes", 29, -1)})
        Me.riProgDuration.Name = "riProgDuration"
        '
        'ricmbimgTimeFormat
        '
        Me.ricmbimgTimeFormat.AutoHeight = False
        Me.ricmbimgTimeFormat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbimgTimeFormat.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Excel DateTime", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Numeric (nn)", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("String (HH:mm)", 2, -1)})
        Me.ricmbimgTimeFormat.Name = "ricmbimgTimeFormat"
        '
        'ricmbTimeFormat
        '
        Me.ricmbTimeFormat.AutoHeight = False
        Me.ricmbTimeFormat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbTimeFormat.Items.AddRange(New Object() {"Excel DateTime", "Numeric (nn)", "String (HH:mm)"})
        Me.ricmbTimeFormat.Name = "ricmbTimeFormat"
        '
        'ricmningDateFormat
        '
        Me.ricmningDateFormat.AutoHeight = False
        Me.ricmningDateFormat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmningDateFormat.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Excel DateTime", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("dd/MM/yyyy (string)", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("MM/dd/yyyy (string)", 2, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("yyyy/MM/dd/ (string)", 3, -1)})
        Me.ricmningDateFormat.Name = "ricmningDateFormat"
        '
        'ricmbDateSeparator
        '
        Me.ricmbDateSeparator.AutoHeight = False
        Me.ricmbDateSeparator.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbDateSeparator.Items.AddRange(New Object() {"/", "-", "."})
        Me.ricmbDateSeparator.Name = "ricmbDateSeparator"
        '
        'ricmbimgStartEndTimeCols
        '
        Me.ricmbimgStartEndTimeCols.AutoHeight = False
        Me.ricmbimgStartEndTimeCols.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbimgStartEndTimeCols.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("HH:mm | HH:mm (2 cols)", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("HH:mm-HH:mm (1 col)", 1, -1)})
        Me.ricmbimgStartEndTimeCols.Name = "ricmbimgStartEndTimeCols"
        '
        'categoryRange
        '
        Me.categoryRange.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowRange, Me.rowDate, Me.rowStartTime_C, Me.rowCode, Me.rowLength, Me.rowStartEndTimeCols})
        Me.categoryRange.Name = "categoryRange"
        Me.categoryRange.Properties.Caption = "Mandatory"
        '
        'rowRange
        '
        Me.rowRange.Name = "rowRange"
        Me.rowRange.Properties.Caption = "Media plan Range"
        Me.rowRange.Properties.FieldName = "Range"
        Me.rowRange.Properties.RowEdit = Me.riGet
        Me.rowRange.Visible = False
        '
        'rowDate
        '
        Me.rowDate.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rowDate.AppearanceCell.Options.UseBackColor = True
        Me.rowDate.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rowDate.AppearanceHeader.Options.UseBackColor = True
        Me.rowDate.Name = "rowDate"
        Me.rowDate.Properties.Caption = "Date Column"
        Me.rowDate.Properties.FieldName = "Date1st"
        Me.rowDate.Properties.RowEdit = Me.riGet
        '
        'rowStartTime_C
        '
        Me.rowStartTime_C.Name = "rowStartTime_C"
        Me.rowStartTime_C.Properties.Caption = "Start Time"
        Me.rowStartTime_C.Properties.FieldName = "StartTime"
        Me.rowStartTime_C.Properties.RowEdit = Me.riGet
        '
        'rowCode
        '
        Me.rowCode.Name = "rowCode"
        Me.rowCode.Properties.Caption = "Spot Code"
        Me.rowCode.Properties.FieldName = "Code"
        Me.rowCode.Properties.RowEdit = Me.riGet
        '
        'rowLength
        '
        Me.rowLength.Name = "rowLength"
        Me.rowLength.Properties.Caption = "Spot Length"
        Me.rowLength.Properties.FieldName = "Length"
        Me.rowLength.Properties.RowEdit = Me.riGet
        '
        'rowStartEndTimeCols
        '
        Me.rowStartEndTimeCols.Name = "rowStartEndTimeCols"
        Me.rowStartEndTimeCols.Properties.Caption = "StartEndCols"
        Me.rowStartEndTimeCols.Properties.FieldName = "StartEndTimeCols"
        Me.rowStartEndTimeCols.Properties.RowEdit = Me.ricmbimgStartEndTimeCols
        '
        'categoryStartTime
        '
        Me.categoryStartTime.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowEndTime_C, Me.rowSpot, Me.rowProgram, Me.rowNotes, Me.rowbroadcast_id})
        Me.categoryStartTime.Name = "categoryStartTime"
        Me.categoryStartTime.Properties.Caption = "Nice to have"
        Me.categoryStartTime.ShowCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        '
        'rowEndTime_C
        '
        Me.rowEndTime_C.Name = "rowEndTime_C"
        Me.rowEndTime_C.Properties.Caption = "End Time"
        Me.rowEndTime_C.Properties.FieldName = "EndTime"
        Me.rowEndTime_C.Properties.RowEdit = Me.riGet
        '
        'rowSpot
        '
        Me.rowSpot.Name = "rowSpot"
        Me.rowSpot.Properties.Caption = "Spot Name"
        Me.rowSpot.Properties.FieldName = "Spot"
        Me.rowSpot.Properties.RowEdit = Me.riGet
        '
        'rowProgram
        '
        Me.rowProgram.Name = "rowProgram"
        Me.rowProgram.Properties.Caption = "Program"
        Me.rowProgram.Properties.FieldName = "Program"
        Me.rowProgram.Properties.RowEdit = Me.riGet
        '
        'rowNotes
        '
        Me.rowNotes.Name = "rowNotes"
        Me.rowNotes.Properties.Caption = "Notes"
        Me.rowNotes.Properties.FieldName = "Notes"
        Me.rowNotes.Properties.RowEdit = Me.riGet
        '
        'rowbroadcast_id
        '
        Me.rowbroadcast_id.Name = "rowbroadcast_id"
        Me.rowbroadcast_id.Properties.Caption = "broadcast_id"
        Me.rowbroadcast_id.Properties.FieldName = "broadcast_id"
        Me.rowbroadcast_id.Properties.RowEdit = Me.riGet
        '
        'categoryProgDuration
        '
        Me.categoryProgDuration.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowProgDuration, Me.rowDateFormat, Me.rowDateSeparator, Me.rowTimeFormat})
        Me.categoryProgDuration.Height = 24
        Me.categoryProgDuration.Name = "categoryProgDuration"
        Me.categoryProgDuration.Properties.Caption = "Prog.Duration"
        Me.categoryProgDuration.Properties.ToolTip = "Program default duration if End Time is missing"
        Me.categoryProgDuration.ShowCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        '
        'rowProgDuration
        '
        Me.rowProgDuration.Name = "rowProgDuration"
        Me.rowProgDuration.Properties.Caption = "Prog.Duration"
        Me.rowProgDuration.Properties.FieldName = "ProgDuration"
        Me.rowProgDuration.Properties.RowEdit = Me.riProgDuration
        Me.rowProgDuration.Properties.ToolTip = "Program default duration if End Time is missing"
        '
        'rowDateFormat
        '
        Me.rowDateFormat.Name = "rowDateFormat"
        Me.rowDateFormat.Properties.Caption = "Date Format"
        Me.rowDateFormat.Properties.FieldName = "DateFormat"
        Me.rowDateFormat.Properties.RowEdit = Me.ricmningDateFormat
        '
        'rowDateSeparator
        '
        Me.rowDateSeparator.Name = "rowDateSeparator"
        Me.rowDateSeparator.Properties.Caption = "Date Separator"
        Me.rowDateSeparator.Properties.FieldName = "DateSeparator"
        Me.rowDateSeparator.Properties.RowEdit = Me.ricmbDateSeparator
        '
        'rowTimeFormat
        '
        Me.rowTimeFormat.Name = "rowTimeFormat"
        Me.rowTimeFormat.Properties.Caption = "Time Format"
        Me.rowTimeFormat.Properties.FieldName = "TimeFormat"
        Me.rowTimeFormat.Properties.RowEdit = Me.ricmbimgTimeFormat
        '
        'categoryOptionalQuality
        '
        Me.categoryOptionalQuality.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowPositionInBreak, Me.rowTail, Me.rowTailNotes, Me.rowChooseBreak, Me.rowSoloSpot, Me.rowSplitScreen, Me.rowGraphicInsertion, Me.rowNonPremiumProg, Me.rowBuyingRtg, Me.rowBuyingGRP, Me.rowRtg, Me.rowTRP})
        Me.categoryOptionalQuality.Name = "categoryOptionalQuality"
        Me.categoryOptionalQuality.Properties.Caption = "Optional Quality"
        '
        'rowPositionInBreak
        '
        Me.rowPositionInBreak.Name = "rowPositionInBreak"
        Me.rowPositionInBreak.Properties.Caption = "PositionInBreak"
        Me.rowPositionInBreak.Properties.FieldName = "PositionInBreak"
        Me.rowPositionInBreak.Properties.RowEdit = Me.riGet
        '
        'rowTail
        '
        Me.rowTail.Name = "rowTail"
        Me.rowTail.Properties.Caption = "Tail"
        Me.rowTail.Properties.FieldName = "Tail"
        Me.rowTail.Properties.RowEdit = Me.riGet
        '
        'rowTailNotes
        '
        Me.rowTailNotes.Name = "rowTailNotes"
        Me.rowTailNotes.Properties.Caption = "TailNotes"
        Me.rowTailNotes.Properties.FieldName = "TailNotes"
        Me.rowTailNotes.Properties.RowEdit = Me.riGet
        '
        'rowChooseBreak
        '
        Me.rowChooseBreak.Name = "rowChooseBreak"
        Me.rowChooseBreak.Properties.Caption = "ChooseBreak"
        Me.rowChooseBreak.Properties.FieldName = "ChooseBreak"
        Me.rowChooseBreak.Properties.RowEdit = Me.riGet
        '
        'rowSoloSpot
        '
        Me.rowSoloSpot.Name = "rowSoloSpot"
        Me.rowSoloSpot.Properties.Caption = "SoloSpot"
        Me.rowSoloSpot.Properties.FieldName = "SoloSpot"
        Me.rowSoloSpot.Properties.RowEdit = Me.riGet
        '
        'rowSplitScreen
        '
        Me.rowSplitScreen.Height = 28
        Me.rowSplitScreen.Name = "rowSplitScreen"
        Me.rowSplitScreen.Properties.Caption = "SplitScreen"
        Me.rowSplitScreen.Properties.FieldName = "SplitScreen"
        Me.rowSplitScreen.Properties.RowEdit = Me.riGet
        '
        'rowGraphicInsertion
        '
        Me.rowGraphicInsertion.Name = "rowGraphicInsertion"
        Me.rowGraphicInsertion.Properties.Caption = "GraphicInsertion"
        Me.rowGraphicInsertion.Properties.FieldName = "GraphicInsertion"
        Me.rowGraphicInsertion.Properties.RowEdit = Me.riGet
        '
        'rowNonPremiumProg
        '
        Me.rowNonPremiumProg.Name = "rowNonPremiumProg"
        Me.rowNonPremiumProg.Properties.Caption = "NonPremiumProg"
        Me.rowNonPremiumProg.Properties.FieldName = "NonPremiumProg"
        Me.rowNonPremiumProg.Properties.RowEdit = Me.riGet
        '
        'rowBuyingRtg
        '
        Me.rowBuyingRtg.Name = "rowBuyingRtg"
        Me.rowBuyingRtg.Properties.Caption = "BuyingRtg"
        Me.rowBuyingRtg.Properties.FieldName = "BuyingRtg"
        Me.rowBuyingRtg.Properties.RowEdit = Me.riGet
        '
        'rowBuyingGRP
        '
        Me.rowBuyingGRP.Name = "rowBuyingGRP"
        Me.rowBuyingGRP.Properties.Caption = "BuyingGRP"
        Me.rowBuyingGRP.Properties.FieldName = "BuyingGRP"
        Me.rowBuyingGRP.Properties.RowEdit = Me.riGet
        '
        'rowRtg
        '
        Me.rowRtg.Name = "rowRtg"
        Me.rowRtg.Properties.Caption = "Rtg"
        Me.rowRtg.Properties.FieldName = "Rtg"
        Me.rowRtg.Properties.RowEdit = Me.riGet
        '
        'rowTRP
        '
        Me.rowTRP.Name = "rowTRP"
        Me.rowTRP.Properties.Caption = "TRP"
        Me.rowTRP.Properties.FieldName = "TRP"
        Me.rowTRP.Properties.RowEdit = Me.riGet
        '
        'categoryOther
        '
        Me.categoryOther.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowSourceID})
        Me.categoryOther.Name = "categoryOther"
        Me.categoryOther.Properties.Caption = "Other"
        '
        'rowSourceID
        '
        Me.rowSourceID.Name = "rowSourceID"
        Me.rowSourceID.Properties.Caption = "SourceID"
        Me.rowSourceID.Properties.FieldName = "SourceID"
        Me.rowSourceID.Properties.RowEdit = Me.riGet
        '
        'rowid
        '
        Me.rowid.Name = "rowid"
        Me.rowid.Properties.Caption = "id"
        Me.rowid.Properties.FieldName = "id"
        Me.rowid.Visible = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.lbl_clear)
        Me.PanelControl3.Controls.Add(Me.lbl_colorit)
        Me.PanelControl3.Controls.Add(Me.lbl_clear_colors)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 248)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(507, 30)
        Me.PanelControl3.TabIndex = 6
        '
        'lbl_clear
        '
        Me.lbl_clear.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_clear.Location = New System.Drawing.Point(319, 2)
        Me.lbl_clear.Name = "lbl_clear"
        Me.lbl_clear.Padding = New System.Windows.Forms.Padding(4, 2, 4, 7)
        Me.lbl_clear.Size = New System.Drawing.Size(41, 28)
        Me.lbl_clear.TabIndex = 17
        Me.lbl_clear.Text = "clear"
        Me.lbl_clear.ToolTip = "clear values"
        '
        'lbl_colorit
        '
        Me.lbl_colorit.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_colorit.Location = New System.Drawing.Point(360, 2)
        Me.lbl_colorit.Name = "lbl_colorit"
        Me.lbl_colorit.Padding = New System.Windows.Forms.Padding(4, 2, 4, 7)
        Me.lbl_colorit.Size = New System.Drawing.Size(57, 28)
        Me.lbl_colorit.TabIndex = 15
        Me.lbl_colorit.Text = "color it"
        '
        'lbl_clear_colors
        '
        Me.lbl_clear_colors.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_clear_colors.Location = New System.Drawing.Point(417, 2)
        Me.lbl_clear_colors.Name = "lbl_clear_colors"
        Me.lbl_clear_colors.Padding = New System.Windows.Forms.Padding(4, 2, 4, 7)
        Me.lbl_clear_colors.Size = New System.Drawing.Size(88, 28)
        Me.lbl_clear_colors.TabIndex = 16
        Me.lbl_clear_colors.Text = "clear colors"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.txtDateStart)
        Me.PanelControl2.Controls.Add(Me.chkHasHeader)
        Me.PanelControl2.Controls.Add(Me.GroupControlTemplate)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.txtMediaPlanRange)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(507, 248)
        Me.PanelControl2.TabIndex = 1
        '
        'txtDateStart
        '
        Me.txtDateStart.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtDateStart.ButtonAddDaysVisible = True
        Me.txtDateStart.ButtonEqualVisible = False
        Me.txtDateStart.ButtonsMinusPlusVisible = True
        Me.txtDateStart.Caption = "Start date:"
        Me.txtDateStart.CaptionPosition = MyTSpLibObj.Utils.ModuleUtils.enmDockTopLeft.Left
        Me.txtDateStart.CaptionVisible = True
        Me.txtDateStart.CaptionWidth = 74
        Me.txtDateStart.DateDispalyFormat = "dd MMM yyyy"
        Me.txtDateStart.DateEditFormat = "dd/MM/yyyy"
        Me.txtDateStart.DateTime = New Date(CType(0, Long))
        Me.txtDateStart.DateTimeTicks = CType(0, Long)
        Me.txtDateStart.EditValue = Nothing
        Me.txtDateStart.Indent = 0
        Me.txtDateStart.LinkedDateEx = Nothing
        Me.txtDateStart.Location = New System.Drawing.Point(36, 163)
        Me.txtDateStart.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDateStart.Name = "txtDateStart"
        Me.txtDateStart.Size = New System.Drawing.Size(464, 27)
        Me.txtDateStart.TabIndex = 21
        Me.txtDateStart.ToolTipText = Nothing
        Me.txtDateStart.ToolTipTitle = Nothing
        '
        'chkHasHeader
        '
        Me.chkHasHeader.Location = New System.Drawing.Point(36, 203)
        Me.chkHasHeader.Name = "chkHasHeader"
        Me.chkHasHeader.Properties.Caption = "There is HEADER on first row"
        Me.chkHasHeader.Size = New System.Drawing.Size(250, 23)
        Me.chkHasHeader.TabIndex = 20
        '
        'GroupControlTemplate
        '
        Me.GroupControlTemplate.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControlTemplate.AppearanceCaption.Options.UseFont = True
        Me.GroupControlTemplate.Controls.Add(Me.chkTShowImages)
        Me.GroupControlTemplate.Controls.Add(Me.cmbTemplates)
        Me.GroupControlTemplate.Controls.Add(Me.cmdSaveTemplate)
        Me.GroupControlTemplate.Controls.Add(Me.cmdGetTemplate)
        Me.GroupControlTemplate.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" set as default", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Set selected Template as default", -1, True, Nothing, True, False, True, "set_defa", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" clear defa ", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Clear default selected Template", -1, True, Nothing, True, False, True, "clear_defa", -1)})
        Me.GroupControlTemplate.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControlTemplate.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControlTemplate.Location = New System.Drawing.Point(2, 2)
        Me.GroupControlTemplate.Name = "GroupControlTemplate"
        Me.GroupControlTemplate.Size = New System.Drawing.Size(503, 111)
        Me.GroupControlTemplate.TabIndex = 19
        Me.GroupControlTemplate.Text = "Template"
        '
        'chkTShowImages
        '
        Me.chkTShowImages.Location = New System.Drawing.Point(34, 75)
        Me.chkTShowImages.Name = "chkTShowImages"
        Me.chkTShowImages.Properties.Caption = "Show preview images"
        Me.chkTShowImages.Size = New System.Drawing.Size(199, 23)
        Me.chkTShowImages.TabIndex = 20
        '
        'cmbTemplates
        '
        Me.cmbTemplates.Location = New System.Drawing.Point(34, 44)
        Me.cmbTemplates.Name = "cmbTemplates"
        Me.cmbTemplates.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", "combo", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "Reload list", "redo", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "View image", "image", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "Clear value", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cmbTemplates.Properties.DisplayMember = "fName"
        Me.cmbTemplates.Properties.PopupFormMinSize = New System.Drawing.Size(700, 0)
        Me.cmbTemplates.Properties.PopupView = Me.GridLookUpEdit1View
        Me.cmbTemplates.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ripeT_image, Me.richk_Owner, Me.ricmbimg_ctgl_public})
        Me.cmbTemplates.Properties.ValueMember = "fID"
        Me.cmbTemplates.Size = New System.Drawing.Size(434, 27)
        Me.cmbTemplates.TabIndex = 19
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn_ctgl_image, Me.GridColumn59, Me.GridColumn60, Me.GridColumn22, Me.GridColumn1})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsCustomization.AllowRowSizing = True
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.RowAutoHeight = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridLookUpEdit1View.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'GridColumn_ctgl_image
        '
        Me.GridColumn_ctgl_image.Caption = "Image"
        Me.GridColumn_ctgl_image.ColumnEdit = Me.ripeT_image
        Me.GridColumn_ctgl_image.FieldName = "ctgl_image"
        Me.GridColumn_ctgl_image.Name = "GridColumn_ctgl_image"
        Me.GridColumn_ctgl_image.OptionsColumn.ReadOnly = True
        Me.GridColumn_ctgl_image.Width = 60
        '
        'ripeT_image
        '
        Me.ripeT_image.Name = "ripeT_image"
        Me.ripeT_image.NullText = " "
        Me.ripeT_image.ReadOnly = True
        Me.ripeT_image.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "Name"
        Me.GridColumn59.FieldName = "fName"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.Visible = True
        Me.GridColumn59.VisibleIndex = 0
        Me.GridColumn59.Width = 190
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "Type"
        Me.GridColumn60.FieldName = "fExtra"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.Visible = True
        Me.GridColumn60.VisibleIndex = 1
        Me.GridColumn60.Width = 96
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Owner"
        Me.GridColumn22.ColumnEdit = Me.richk_Owner
        Me.GridColumn22.FieldName = "fOwner"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        Me.GridColumn22.Width = 26
        '
        'richk_Owner
        '
        Me.richk_Owner.AutoHeight = False
        Me.richk_Owner.Caption = "owner"
        Me.richk_Owner.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.richk_Owner.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.richk_Owner.Name = "richk_Owner"
        Me.richk_Owner.ValueChecked = 1
        Me.richk_Owner.ValueUnchecked = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Visibility"
        Me.GridColumn1.ColumnEdit = Me.ricmbimg_ctgl_public
        Me.GridColumn1.FieldName = "ctgl_public"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 3
        Me.GridColumn1.Width = 25
        '
        'ricmbimg_ctgl_public
        '
        Me.ricmbimg_ctgl_public.AutoHeight = False
        Me.ricmbimg_ctgl_public.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbimg_ctgl_public.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Private", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Agency", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Everybody", 2, -1)})
        Me.ricmbimg_ctgl_public.Name = "ricmbimg_ctgl_public"
        '
        'cmdSaveTemplate
        '
        Me.cmdSaveTemplate.Enabled = False
        Me.cmdSaveTemplate.Location = New System.Drawing.Point(396, 75)
        Me.cmdSaveTemplate.Name = "cmdSaveTemplate"
        Me.cmdSaveTemplate.Size = New System.Drawing.Size(72, 27)
        Me.cmdSaveTemplate.TabIndex = 14
        Me.cmdSaveTemplate.Text = "Save"
        Me.cmdSaveTemplate.ToolTip = "Save Template"
        '
        'cmdGetTemplate
        '
        Me.cmdGetTemplate.Enabled = False
        Me.cmdGetTemplate.Location = New System.Drawing.Point(321, 75)
        Me.cmdGetTemplate.Name = "cmdGetTemplate"
        Me.cmdGetTemplate.Size = New System.Drawing.Size(69, 27)
        Me.cmdGetTemplate.TabIndex = 13
        Me.cmdGetTemplate.Text = "Get"
        Me.cmdGetTemplate.ToolTip = "Get Template"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(36, 131)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(126, 19)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "MediaPlan Range:"
        '
        'txtMediaPlanRange
        '
        Me.txtMediaPlanRange.Location = New System.Drawing.Point(179, 128)
        Me.txtMediaPlanRange.Name = "txtMediaPlanRange"
        Me.txtMediaPlanRange.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMediaPlanRange.Properties.Appearance.Options.UseBackColor = True
        Me.txtMediaPlanRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "Clear value", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "Get value", "get", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "Show column", "show", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtMediaPlanRange.Size = New System.Drawing.Size(291, 28)
        Me.txtMediaPlanRange.TabIndex = 15
        '
        'pcTemplates
        '
        Me.pcTemplates.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.pcTemplates.AppearanceCaption.Options.UseFont = True
        Me.pcTemplates.Controls.Add(Me.PanelControl4)
        Me.pcTemplates.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.pcTemplates.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcTemplates.Location = New System.Drawing.Point(0, 199)
        Me.pcTemplates.Name = "pcTemplates"
        Me.pcTemplates.Size = New System.Drawing.Size(1690, 97)
        Me.pcTemplates.TabIndex = 34
        Me.pcTemplates.Text = "Template Model"
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl4.Appearance.Options.UseBackColor = True
        Me.PanelControl4.Controls.Add(Me.chkTemplateL)
        Me.PanelControl4.Controls.Add(Me.chkTemplateG)
        Me.PanelControl4.Controls.Add(Me.chkTemplate1)
        Me.PanelControl4.Controls.Add(Me.chkTemplate4)
        Me.PanelControl4.Location = New System.Drawing.Point(33, 41)
        Me.PanelControl4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(629, 46)
        Me.PanelControl4.TabIndex = 27
        '
        'chkTemplateL
        '
        Me.chkTemplateL.Location = New System.Drawing.Point(117, 11)
        Me.chkTemplateL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTemplateL.Name = "chkTemplateL"
        Me.chkTemplateL.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTemplateL.Properties.Appearance.Options.UseForeColor = True
        Me.chkTemplateL.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Silver
        Me.chkTemplateL.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkTemplateL.Properties.Caption = "List"
        Me.chkTemplateL.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkTemplateL.Properties.RadioGroupIndex = 10
        Me.chkTemplateL.Size = New System.Drawing.Size(90, 23)
        ToolTipTitleItem1.Text = "Template 8 - List"
        SuperToolTip4.Items.Add(ToolTipTitleItem1)
        Me.chkTemplateL.SuperTip = SuperToolTip4
        Me.chkTemplateL.TabIndex = 27
        Me.chkTemplateL.TabStop = False
        Me.chkTemplateL.Tag = "8"
        '
        'chkTemplateG
        '
        Me.chkTemplateG.Location = New System.Drawing.Point(19, 11)
        Me.chkTemplateG.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTemplateG.Name = "chkTemplateG"
        Me.chkTemplateG.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTemplateG.Properties.Appearance.Options.UseForeColor = True
        Me.chkTemplateG.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Silver
        Me.chkTemplateG.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkTemplateG.Properties.Caption = "Grid"
        Me.chkTemplateG.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkTemplateG.Properties.RadioGroupIndex = 10
        Me.chkTemplateG.Size = New System.Drawing.Size(90, 23)
        ToolTipTitleItem2.Text = "Template 7 - Grid"
        SuperToolTip5.Items.Add(ToolTipTitleItem2)
        Me.chkTemplateG.SuperTip = SuperToolTip5
        Me.chkTemplateG.TabIndex = 26
        Me.chkTemplateG.TabStop = False
        Me.chkTemplateG.Tag = "7"
        '
        'chkTemplate1
        '
        Me.chkTemplate1.Location = New System.Drawing.Point(273, 10)
        Me.chkTemplate1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTemplate1.Name = "chkTemplate1"
        Me.chkTemplate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkTemplate1.Properties.Appearance.Options.UseFont = True
        Me.chkTemplate1.Properties.Caption = "Standard Grid"
        Me.chkTemplate1.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkTemplate1.Properties.RadioGroupIndex = 10
        Me.chkTemplate1.Size = New System.Drawing.Size(157, 25)
        ToolTipTitleItem3.Text = "Template 1"
        ToolTipItem1.Appearance.Options.UseImage = True
        ToolTipItem1.LeftIndent = 6
        SuperToolTip6.Items.Add(ToolTipTitleItem3)
        SuperToolTip6.Items.Add(ToolTipItem1)
        Me.chkTemplate1.SuperTip = SuperToolTip6
        Me.chkTemplate1.TabIndex = 20
        Me.chkTemplate1.TabStop = False
        Me.chkTemplate1.Tag = "1"
        '
        'chkTemplate4
        '
        Me.chkTemplate4.Location = New System.Drawing.Point(451, 11)
        Me.chkTemplate4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTemplate4.Name = "chkTemplate4"
        Me.chkTemplate4.Properties.Caption = "Standard List"
        Me.chkTemplate4.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkTemplate4.Properties.RadioGroupIndex = 10
        Me.chkTemplate4.Size = New System.Drawing.Size(157, 23)
        ToolTipTitleItem4.Text = "Template 4"
        ToolTipItem2.Appearance.Options.UseImage = True
        ToolTipItem2.LeftIndent = 6
        SuperToolTip7.Items.Add(ToolTipTitleItem4)
        SuperToolTip7.Items.Add(ToolTipItem2)
        Me.chkTemplate4.SuperTip = SuperToolTip7
        Me.chkTemplate4.TabIndex = 24
        Me.chkTemplate4.TabStop = False
        Me.chkTemplate4.Tag = "4"
        '
        'GroupControlFile
        '
        Me.GroupControlFile.AllowHtmlText = True
        Me.GroupControlFile.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControlFile.AppearanceCaption.Options.UseFont = True
        Me.GroupControlFile.Controls.Add(Me.pcFile)
        Me.GroupControlFile.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" view <b>Standard Grid</b> template ", True, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "viewGrid", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" view <b>Standard List</b> template ", True, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "viewList", -1)})
        Me.GroupControlFile.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControlFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControlFile.Location = New System.Drawing.Point(0, 115)
        Me.GroupControlFile.Name = "GroupControlFile"
        Me.GroupControlFile.Size = New System.Drawing.Size(1690, 84)
        Me.GroupControlFile.TabIndex = 33
        Me.GroupControlFile.Text = "Import file"
        '
        'pcFile
        '
        Me.pcFile.AllowDrop = True
        Me.pcFile.Controls.Add(Me.XtraScrollableControl1)
        Me.pcFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcFile.Location = New System.Drawing.Point(2, 34)
        Me.pcFile.Name = "pcFile"
        Me.pcFile.Size = New System.Drawing.Size(1686, 48)
        Me.pcFile.TabIndex = 31
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.lblTutorial)
        Me.XtraScrollableControl1.Controls.Add(Me.LabelControl1)
        Me.XtraScrollableControl1.Controls.Add(Me.txtFile)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(1682, 44)
        Me.XtraScrollableControl1.TabIndex = 28
        '
        'lblTutorial
        '
        Me.lblTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTutorial.Location = New System.Drawing.Point(1624, 3)
        Me.lblTutorial.Name = "lblTutorial"
        Me.lblTutorial.Size = New System.Drawing.Size(55, 19)
        Me.lblTutorial.TabIndex = 33
        Me.lblTutorial.Text = "Tutorial"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(45, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(154, 19)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "File to import (Excel):"
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.Location = New System.Drawing.Point(218, 10)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "Reload file", "reload", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " select file ", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", "select", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFile.Size = New System.Drawing.Size(1352, 28)
        Me.txtFile.TabIndex = 2
        '
        'GroupControlHeader
        '
        Me.GroupControlHeader.AllowHtmlText = True
        Me.GroupControlHeader.Controls.Add(Me.XtraScrollableControl2)
        Me.GroupControlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControlHeader.Location = New System.Drawing.Point(0, 0)
        Me.GroupControlHeader.Name = "GroupControlHeader"
        Me.GroupControlHeader.Size = New System.Drawing.Size(1690, 115)
        Me.GroupControlHeader.TabIndex = 32
        Me.GroupControlHeader.Text = "<b>Media Plan Header</b> (click to expand/collapse)"
        '
        'XtraScrollableControl2
        '
        Me.XtraScrollableControl2.Controls.Add(Me.UcSelectCompany)
        Me.XtraScrollableControl2.Controls.Add(Me.LabelControl2)
        Me.XtraScrollableControl2.Controls.Add(Me.UcSelectCampaign)
        Me.XtraScrollableControl2.Controls.Add(Me.LabelControl8)
        Me.XtraScrollableControl2.Controls.Add(Me.LabelControl7)
        Me.XtraScrollableControl2.Controls.Add(Me.LabelControl6)
        Me.XtraScrollableControl2.Controls.Add(Me.LabelControl5)
        Me.XtraScrollableControl2.Controls.Add(Me.UcSelectChannel)
        Me.XtraScrollableControl2.Controls.Add(Me.txtNotes)
        Me.XtraScrollableControl2.Controls.Add(Me.UcSelectAdvertiser)
        Me.XtraScrollableControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl2.Location = New System.Drawing.Point(2, 32)
        Me.XtraScrollableControl2.Name = "XtraScrollableControl2"
        Me.XtraScrollableControl2.Size = New System.Drawing.Size(1686, 81)
        Me.XtraScrollableControl2.TabIndex = 17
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
        Me.UcSelectCompany.Location = New System.Drawing.Point(118, 8)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCompany.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(18, 11)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 19)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Agency:"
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
        Me.UcSelectCampaign.Location = New System.Drawing.Point(724, 8)
        Me.UcSelectCampaign.Name = "UcSelectCampaign"
        Me.UcSelectCampaign.PopupFormWidth = 0
        Me.UcSelectCampaign.Procedure = "prcCampaign_ForSelectForCompany"
        Me.UcSelectCampaign.ShowAllEnabled = True
        Me.UcSelectCampaign.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCampaign.TabIndex = 12
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(624, 44)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl8.TabIndex = 13
        Me.LabelControl8.Text = "Channel:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(1258, 11)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 19)
        Me.LabelControl7.TabIndex = 16
        Me.LabelControl7.Text = "Notes:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(624, 11)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(77, 19)
        Me.LabelControl6.TabIndex = 11
        Me.LabelControl6.Text = "Campaign:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(18, 44)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Advertiser:"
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
        Me.UcSelectChannel.Location = New System.Drawing.Point(724, 41)
        Me.UcSelectChannel.Name = "UcSelectChannel"
        Me.UcSelectChannel.PopupFormWidth = 0
        Me.UcSelectChannel.Procedure = "prcChannels_ForSelect"
        Me.UcSelectChannel.ShowAllEnabled = True
        Me.UcSelectChannel.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectChannel.TabIndex = 14
        '
        'txtNotes
        '
        Me.txtNotes.EditValue = ""
        Me.txtNotes.Location = New System.Drawing.Point(1310, 7)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(341, 60)
        Me.txtNotes.TabIndex = 15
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
        Me.UcSelectAdvertiser.Location = New System.Drawing.Point(118, 41)
        Me.UcSelectAdvertiser.Name = "UcSelectAdvertiser"
        Me.UcSelectAdvertiser.PopupFormWidth = 0
        Me.UcSelectAdvertiser.Procedure = "prcAdvertisers_ForSelectForCompany"
        Me.UcSelectAdvertiser.ShowAllEnabled = True
        Me.UcSelectAdvertiser.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectAdvertiser.TabIndex = 10
        '
        'WizardPage_ReadFileResult
        '
        Me.WizardPage_ReadFileResult.Controls.Add(Me.XtraTabControl_Results)
        Me.WizardPage_ReadFileResult.Controls.Add(Me.PanelControl5)
        Me.WizardPage_ReadFileResult.DescriptionText = ""
        Me.WizardPage_ReadFileResult.Name = "WizardPage_ReadFileResult"
        Me.WizardPage_ReadFileResult.Size = New System.Drawing.Size(1691, 1524)
        Me.WizardPage_ReadFileResult.Text = "Data from file"
        '
        'XtraTabControl_Results
        '
        Me.XtraTabControl_Results.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " json ", -1, True, True, EditorButtonImageOptions13, SerializableAppearanceObject49, "", "json", Nothing)})
        Me.XtraTabControl_Results.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl_Results.Location = New System.Drawing.Point(0, 268)
        Me.XtraTabControl_Results.Name = "XtraTabControl_Results"
        Me.XtraTabControl_Results.SelectedTabPage = Me.XtraTabPage__MediaPlanList
        Me.XtraTabControl_Results.Size = New System.Drawing.Size(1691, 1256)
        Me.XtraTabControl_Results.TabIndex = 7
        Me.XtraTabControl_Results.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage__MediaPlanList, Me.XtraTabPage_Details})
        '
        'XtraTabPage_Details
        '
        Me.XtraTabPage_Details.Controls.Add(Me.SplitContainerControlDetails)
        Me.XtraTabPage_Details.Name = "XtraTabPage_Details"
        Me.XtraTabPage_Details.Size = New System.Drawing.Size(1681, 1216)
        Me.XtraTabPage_Details.Text = "Details"
        '
        'SplitContainerControlDetails
        '
        Me.SplitContainerControlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlDetails.Horizontal = False
        Me.SplitContainerControlDetails.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlDetails.Name = "SplitContainerControlDetails"
        '
        'SplitContainerControlDetails.Panel1
        '
        Me.SplitContainerControlDetails.Panel1.Controls.Add(Me.SpreadsheetControl1)
        Me.SplitContainerControlDetails.Panel1.Controls.Add(Me.SplitterControl2)
        Me.SplitContainerControlDetails.Panel1.Controls.Add(Me.SpreadsheetFormulaBar2)
        Me.SplitContainerControlDetails.Panel1.Controls.Add(Me.PanelControl6)
        Me.SplitContainerControlDetails.Panel1.Text = "Panel1"
        '
        'SplitContainerControlDetails.Panel2
        '
        Me.SplitContainerControlDetails.Panel2.Controls.Add(Me.GridControl_GetData_MediaPlan)
        Me.SplitContainerControlDetails.Panel2.Text = "Panel2"
        Me.SplitContainerControlDetails.Size = New System.Drawing.Size(1681, 1216)
        Me.SplitContainerControlDetails.SplitterPosition = 395
        Me.SplitContainerControlDetails.TabIndex = 3
        '
        'SpreadsheetControl1
        '
        Me.SpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl1.Location = New System.Drawing.Point(0, 43)
        Me.SpreadsheetControl1.MenuManager = Me.BarManager_MediaPlanList
        Me.SpreadsheetControl1.Name = "SpreadsheetControl1"
        Me.SpreadsheetControl1.Size = New System.Drawing.Size(1681, 311)
        Me.SpreadsheetControl1.TabIndex = 3
        Me.SpreadsheetControl1.Text = "SpreadsheetControl2"
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl2.Location = New System.Drawing.Point(0, 34)
        Me.SplitterControl2.MinSize = 20
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(1681, 9)
        Me.SplitterControl2.TabIndex = 4
        Me.SplitterControl2.TabStop = False
        '
        'SpreadsheetFormulaBar2
        '
        Me.SpreadsheetFormulaBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetFormulaBar2.Location = New System.Drawing.Point(0, 0)
        Me.SpreadsheetFormulaBar2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SpreadsheetFormulaBar2.MinimumSize = New System.Drawing.Size(0, 34)
        Me.SpreadsheetFormulaBar2.Name = "SpreadsheetFormulaBar2"
        Me.SpreadsheetFormulaBar2.Size = New System.Drawing.Size(1681, 34)
        Me.SpreadsheetFormulaBar2.SpreadsheetControl = Me.SpreadsheetControl1
        Me.SpreadsheetFormulaBar2.TabIndex = 5
        '
        'PanelControl6
        '
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.lblCultureSpreadsheetControl1)
        Me.PanelControl6.Controls.Add(Me.lblRotateView)
        Me.PanelControl6.Controls.Add(Me.PanelControl7)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl6.Location = New System.Drawing.Point(0, 354)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(1681, 41)
        Me.PanelControl6.TabIndex = 6
        '
        'lblCultureSpreadsheetControl1
        '
        Me.lblCultureSpreadsheetControl1.AllowHtmlString = True
        Me.lblCultureSpreadsheetControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblCultureSpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCultureSpreadsheetControl1.Location = New System.Drawing.Point(0, 0)
        Me.lblCultureSpreadsheetControl1.Name = "lblCultureSpreadsheetControl1"
        Me.lblCultureSpreadsheetControl1.Padding = New System.Windows.Forms.Padding(4)
        Me.lblCultureSpreadsheetControl1.Size = New System.Drawing.Size(1157, 27)
        Me.lblCultureSpreadsheetControl1.TabIndex = 13
        Me.lblCultureSpreadsheetControl1.Text = "culture"
        '
        'lblRotateView
        '
        Me.lblRotateView.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblRotateView.Location = New System.Drawing.Point(1157, 0)
        Me.lblRotateView.Name = "lblRotateView"
        Me.lblRotateView.Padding = New System.Windows.Forms.Padding(10, 7, 10, 0)
        Me.lblRotateView.Size = New System.Drawing.Size(104, 26)
        Me.lblRotateView.TabIndex = 14
        Me.lblRotateView.Text = "Rotate View"
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.ZoomTrackBarControl1)
        Me.PanelControl7.Controls.Add(Me.lblZoom1)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(1261, 0)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(420, 41)
        Me.PanelControl7.TabIndex = 12
        '
        'ZoomTrackBarControl1
        '
        Me.ZoomTrackBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoomTrackBarControl1.EditValue = 10
        Me.ZoomTrackBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.ZoomTrackBarControl1.Name = "ZoomTrackBarControl1"
        Me.ZoomTrackBarControl1.Properties.LargeChange = 10
        Me.ZoomTrackBarControl1.Properties.Maximum = 190
        Me.ZoomTrackBarControl1.Properties.Middle = 100
        Me.ZoomTrackBarControl1.Properties.Minimum = 10
        Me.ZoomTrackBarControl1.Properties.SmallChange = 10
        Me.ZoomTrackBarControl1.Size = New System.Drawing.Size(369, 41)
        Me.ZoomTrackBarControl1.TabIndex = 10
        Me.ZoomTrackBarControl1.Value = 10
        '
        'lblZoom1
        '
        Me.lblZoom1.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblZoom1.Location = New System.Drawing.Point(369, 0)
        Me.lblZoom1.Name = "lblZoom1"
        Me.lblZoom1.Padding = New System.Windows.Forms.Padding(4)
        Me.lblZoom1.Size = New System.Drawing.Size(51, 27)
        Me.lblZoom1.TabIndex = 11
        Me.lblZoom1.Text = "100%"
        '
        'GridControl_GetData_MediaPlan
        '
        Me.GridControl_GetData_MediaPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_MediaPlan.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_MediaPlan.MainView = Me.GridView_GetData_MediaPlanGrid
        Me.GridControl_GetData_MediaPlan.Name = "GridControl_GetData_MediaPlan"
        Me.GridControl_GetData_MediaPlan.Size = New System.Drawing.Size(1681, 812)
        Me.GridControl_GetData_MediaPlan.TabIndex = 0
        Me.GridControl_GetData_MediaPlan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_MediaPlanGrid})
        '
        'GridView_GetData_MediaPlanGrid
        '
        Me.GridView_GetData_MediaPlanGrid.GridControl = Me.GridControl_GetData_MediaPlan
        Me.GridView_GetData_MediaPlanGrid.Name = "GridView_GetData_MediaPlanGrid"
        Me.GridView_GetData_MediaPlanGrid.OptionsBehavior.Editable = False
        Me.GridView_GetData_MediaPlanGrid.OptionsView.AutoCalcPreviewLineCount = True
        Me.GridView_GetData_MediaPlanGrid.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_MediaPlanGrid.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_MediaPlanGrid.OptionsView.ShowFooter = True
        Me.GridView_GetData_MediaPlanGrid.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_MediaPlanGrid.OptionsView.ShowGroupPanel = False
        Me.GridView_GetData_MediaPlanGrid.PreviewFieldName = "issues"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.SplitContainerControl_view)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(1691, 268)
        Me.PanelControl5.TabIndex = 1
        '
        'SplitContainerControl_view
        '
        Me.SplitContainerControl_view.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl_view.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_view.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_view.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainerControl_view.Name = "SplitContainerControl_view"
        '
        'SplitContainerControl_view.Panel1
        '
        Me.SplitContainerControl_view.Panel1.Controls.Add(Me.GridControlSp)
        Me.SplitContainerControl_view.Panel1.Controls.Add(Me.PanelControl11)
        Me.SplitContainerControl_view.Panel1.Text = "Panel1"
        '
        'SplitContainerControl_view.Panel2
        '
        Me.SplitContainerControl_view.Panel2.Controls.Add(Me.GroupControl_Attention)
        Me.SplitContainerControl_view.Panel2.Controls.Add(Me.XtraScrollableControl3)
        Me.SplitContainerControl_view.Panel2.Text = "Panel2"
        Me.SplitContainerControl_view.Size = New System.Drawing.Size(1687, 264)
        Me.SplitContainerControl_view.SplitterPosition = 664
        Me.SplitContainerControl_view.TabIndex = 0
        '
        'GridControlSp
        '
        Me.GridControlSp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlSp.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridControlSp.Location = New System.Drawing.Point(0, 0)
        Me.GridControlSp.MainView = Me.GridViewSp
        Me.GridControlSp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridControlSp.Name = "GridControlSp"
        Me.GridControlSp.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riSpot, Me.riIgnLg, Me.riPiB, Me.ricmb_sPiB, Me.richkTail, Me.riSpotSpecialType})
        Me.GridControlSp.Size = New System.Drawing.Size(1014, 231)
        Me.GridControlSp.TabIndex = 5
        Me.GridControlSp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSp})
        '
        'GridViewSp
        '
        Me.GridViewSp.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2_SpName, Me.GridColumn1_SpDuration, Me.GridColumn45, Me.GridColumn68, Me.GridColumn40_AttSpNew, Me.GridColumn19, Me.GridColumn6, Me.GridColumn2, Me.GridColumn4, Me.GridColumn8, Me.GridColumn3, Me.GridColumn65, Me.GridColumn66, Me.GridColumn39, Me.GridColumn51_SpID, Me.GridColumn67_hasissues, Me.GridColumn7})
        Me.GridViewSp.DetailHeight = 512
        GridFormatRule5.Column = Me.GridColumn2_SpName
        GridFormatRule5.Name = "Format0"
        FormatConditionRuleExpression5.Appearance.BackColor = System.Drawing.Color.SeaShell
        FormatConditionRuleExpression5.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression5.Expression = "[as_tape] <> ''"
        GridFormatRule5.Rule = FormatConditionRuleExpression5
        GridFormatRule6.Column = Me.GridColumn1_SpDuration
        GridFormatRule6.Name = "Format1"
        FormatConditionRuleExpression6.Appearance.BackColor = System.Drawing.Color.SeaShell
        FormatConditionRuleExpression6.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression6.Expression = "[as_tape] <> ''"
        GridFormatRule6.Rule = FormatConditionRuleExpression6
        GridFormatRule7.Name = "Format2"
        FormatConditionRuleExpression7.Appearance.BackColor = System.Drawing.Color.SeaShell
        FormatConditionRuleExpression7.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression7.Expression = "[as_tape] <> ''"
        GridFormatRule7.Rule = FormatConditionRuleExpression7
        GridFormatRule8.ApplyToRow = True
        GridFormatRule8.Column = Me.GridColumn67_hasissues
        GridFormatRule8.Name = "Format3"
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = True
        GridFormatRule8.Rule = FormatConditionRuleValue1
        GridFormatRule9.ApplyToRow = True
        GridFormatRule9.Column = Me.GridColumn51_SpID
        GridFormatRule9.Name = "Format4"
        FormatConditionRuleExpression8.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression8.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression8.Expression = "ToInt([SpID]) <= 0"
        GridFormatRule9.Rule = FormatConditionRuleExpression8
        GridFormatRule10.Column = Me.GridColumn40_AttSpNew
        GridFormatRule10.Name = "Format5"
        FormatConditionRuleValue2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        FormatConditionRuleValue2.Appearance.Options.UseFont = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = "New"
        GridFormatRule10.Rule = FormatConditionRuleValue2
        Me.GridViewSp.FormatRules.Add(GridFormatRule5)
        Me.GridViewSp.FormatRules.Add(GridFormatRule6)
        Me.GridViewSp.FormatRules.Add(GridFormatRule7)
        Me.GridViewSp.FormatRules.Add(GridFormatRule8)
        Me.GridViewSp.FormatRules.Add(GridFormatRule9)
        Me.GridViewSp.FormatRules.Add(GridFormatRule10)
        Me.GridViewSp.GridControl = Me.GridControlSp
        Me.GridViewSp.Name = "GridViewSp"
        Me.GridViewSp.OptionsView.ColumnAutoWidth = False
        Me.GridViewSp.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridViewSp.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridViewSp.OptionsView.ShowGroupPanel = False
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.Caption = "Code"
        Me.GridColumn45.FieldName = "SpCode"
        Me.GridColumn45.MinWidth = 30
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowEdit = False
        Me.GridColumn45.ToolTip = "Attached Spot Code"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 2
        Me.GridColumn45.Width = 59
        '
        'GridColumn68
        '
        Me.GridColumn68.Caption = "Issues"
        Me.GridColumn68.FieldName = "issues"
        Me.GridColumn68.MinWidth = 30
        Me.GridColumn68.Name = "GridColumn68"
        Me.GridColumn68.OptionsColumn.AllowEdit = False
        Me.GridColumn68.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Type"
        Me.GridColumn19.FieldName = "SpTypeID"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Width = 74
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "SpecialType"
        Me.GridColumn6.ColumnEdit = Me.riSpotSpecialType
        Me.GridColumn6.FieldName = "SpecialType"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Width = 69
        '
        'riSpotSpecialType
        '
        Me.riSpotSpecialType.AutoHeight = False
        Me.riSpotSpecialType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riSpotSpecialType.Name = "riSpotSpecialType"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "PiB"
        Me.GridColumn2.ColumnEdit = Me.riPiB
        Me.GridColumn2.FieldName = "PiB"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Width = 112
        '
        'riPiB
        '
        Me.riPiB.AutoHeight = False
        Me.riPiB.Mask.EditMask = "[123apu]+"
        Me.riPiB.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.riPiB.Name = "riPiB"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "sPiB"
        Me.GridColumn4.ColumnEdit = Me.ricmb_sPiB
        Me.GridColumn4.FieldName = "sPiB"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Width = 112
        '
        'ricmb_sPiB
        '
        Me.ricmb_sPiB.AutoHeight = False
        Me.ricmb_sPiB.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmb_sPiB.Name = "ricmb_sPiB"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "isTail"
        Me.GridColumn8.ColumnEdit = Me.richkTail
        Me.GridColumn8.FieldName = "isTail"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Width = 112
        '
        'richkTail
        '
        Me.richkTail.AutoHeight = False
        Me.richkTail.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.richkTail.ImageOptions.ImageChecked = My.Resources.Resources.footprint_png_16
        Me.richkTail.Name = "richkTail"
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "IgnLg"
        Me.GridColumn3.ColumnEdit = Me.riIgnLg
        Me.GridColumn3.FieldName = "SpIgnLg"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 43
        '
        'riIgnLg
        '
        Me.riIgnLg.AutoHeight = False
        Me.riIgnLg.Caption = "Check"
        Me.riIgnLg.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.riIgnLg.ImageOptions.ImageChecked = CType(resources.GetObject("riIgnLg.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.riIgnLg.Name = "riIgnLg"
        '
        'GridColumn65
        '
        Me.GridColumn65.Caption = "TVDID"
        Me.GridColumn65.FieldName = "as_TVDID"
        Me.GridColumn65.MinWidth = 30
        Me.GridColumn65.Name = "GridColumn65"
        Me.GridColumn65.OptionsColumn.AllowEdit = False
        Me.GridColumn65.Width = 112
        '
        'GridColumn66
        '
        Me.GridColumn66.Caption = "broadcast_id"
        Me.GridColumn66.FieldName = "broadcast_id"
        Me.GridColumn66.MinWidth = 30
        Me.GridColumn66.Name = "GridColumn66"
        Me.GridColumn66.Visible = True
        Me.GridColumn66.VisibleIndex = 3
        Me.GridColumn66.Width = 112
        '
        'GridColumn39
        '
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "Notes"
        Me.GridColumn39.FieldName = "Notes"
        Me.GridColumn39.MinWidth = 30
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowEdit = False
        Me.GridColumn39.Width = 95
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "remove"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Width = 30
        '
        'riSpot
        '
        Me.riSpot.AutoHeight = False
        Me.riSpot.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riSpot.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fName", "Spot", 129, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("as_length", "Lg", 26, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("fID", "ID", 26, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.riSpot.DisplayMember = "fName"
        Me.riSpot.Name = "riSpot"
        Me.riSpot.ValueMember = "fID"
        '
        'PanelControl11
        '
        Me.PanelControl11.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl11.Controls.Add(Me.cmdBestFitColumnsSpots)
        Me.PanelControl11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl11.Location = New System.Drawing.Point(0, 231)
        Me.PanelControl11.Name = "PanelControl11"
        Me.PanelControl11.Size = New System.Drawing.Size(1014, 33)
        Me.PanelControl11.TabIndex = 247
        '
        'cmdBestFitColumnsSpots
        '
        Me.cmdBestFitColumnsSpots.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdBestFitColumnsSpots.Location = New System.Drawing.Point(939, 0)
        Me.cmdBestFitColumnsSpots.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdBestFitColumnsSpots.Name = "cmdBestFitColumnsSpots"
        Me.cmdBestFitColumnsSpots.Size = New System.Drawing.Size(75, 33)
        Me.cmdBestFitColumnsSpots.TabIndex = 247
        Me.cmdBestFitColumnsSpots.Text = "BestFit"
        Me.cmdBestFitColumnsSpots.ToolTip = "BestFit columns"
        '
        'GroupControl_Attention
        '
        Me.GroupControl_Attention.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Attention.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupControl_Attention.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Attention.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl_Attention.Controls.Add(Me.htmlGetDataMessage)
        Me.GroupControl_Attention.Controls.Add(Me.htmlGetDataMessageText)
        Me.GroupControl_Attention.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" copy ", True, ButtonImageOptions5, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "copy", -1)})
        Me.GroupControl_Attention.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Attention.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl_Attention.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_Attention.Name = "GroupControl_Attention"
        Me.GroupControl_Attention.Size = New System.Drawing.Size(664, 264)
        Me.GroupControl_Attention.TabIndex = 4
        Me.GroupControl_Attention.Text = "ATTENTION!"
        '
        'htmlGetDataMessage
        '
        Me.htmlGetDataMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.htmlGetDataMessage.Location = New System.Drawing.Point(2, 34)
        Me.htmlGetDataMessage.Name = "htmlGetDataMessage"
        Me.htmlGetDataMessage.Size = New System.Drawing.Size(660, 201)
        Me.htmlGetDataMessage.TabIndex = 1
        '
        'htmlGetDataMessageText
        '
        Me.htmlGetDataMessageText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.htmlGetDataMessageText.Location = New System.Drawing.Point(2, 235)
        Me.htmlGetDataMessageText.Name = "htmlGetDataMessageText"
        Me.htmlGetDataMessageText.Size = New System.Drawing.Size(660, 27)
        Me.htmlGetDataMessageText.TabIndex = 2
        Me.htmlGetDataMessageText.Visible = False
        '
        'XtraScrollableControl3
        '
        Me.XtraScrollableControl3.Location = New System.Drawing.Point(473, 57)
        Me.XtraScrollableControl3.Name = "XtraScrollableControl3"
        Me.XtraScrollableControl3.Size = New System.Drawing.Size(609, 203)
        Me.XtraScrollableControl3.TabIndex = 245
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Controls.Add(Me.GridControl_ImportResults)
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(1690, 1542)
        '
        'GridControl_ImportResults
        '
        Me.GridControl_ImportResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ImportResults.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ImportResults.MainView = Me.GridView_ImportResults
        Me.GridControl_ImportResults.Name = "GridControl_ImportResults"
        Me.GridControl_ImportResults.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControl_ImportResults.Size = New System.Drawing.Size(1690, 1542)
        Me.GridControl_ImportResults.TabIndex = 3
        Me.GridControl_ImportResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_ImportResults})
        '
        'GridView_ImportResults
        '
        Me.GridView_ImportResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn47, Me.GridColumn48, Me.GridColumn5, Me.GridColumn9, Me.GridColumn10, Me.GridColumn14, Me.GridColumn16, Me.GridColumn18, Me.GridColumn20, Me.GridColumn21, Me.GridColumn23, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn46})
        GridFormatRule11.Column = Me.GridColumn9
        GridFormatRule11.Name = "Format0"
        FormatConditionRuleExpression9.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression9.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression9.Expression = "[starttime] <> [starttime_orig]"
        GridFormatRule11.Rule = FormatConditionRuleExpression9
        GridFormatRule12.Column = Me.GridColumn10
        GridFormatRule12.Name = "Format1"
        FormatConditionRuleExpression10.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression10.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression10.Expression = "[endtime] <> [endtime_orig]"
        GridFormatRule12.Rule = FormatConditionRuleExpression10
        GridFormatRule13.Column = Me.GridColumn5
        GridFormatRule13.Name = "Format2"
        FormatConditionRuleExpression11.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression11.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression11.Expression = "[date] <> [date_orig]"
        GridFormatRule13.Rule = FormatConditionRuleExpression11
        GridFormatRule14.Column = Me.GridColumn46
        GridFormatRule14.ColumnApplyTo = Me.GridColumn20
        GridFormatRule14.Name = "Format3"
        FormatConditionRuleExpression12.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleExpression12.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression12.Expression = "ToInt([spid]) <= 0"
        GridFormatRule14.Rule = FormatConditionRuleExpression12
        Me.GridView_ImportResults.FormatRules.Add(GridFormatRule11)
        Me.GridView_ImportResults.FormatRules.Add(GridFormatRule12)
        Me.GridView_ImportResults.FormatRules.Add(GridFormatRule13)
        Me.GridView_ImportResults.FormatRules.Add(GridFormatRule14)
        Me.GridView_ImportResults.GridControl = Me.GridControl_ImportResults
        Me.GridView_ImportResults.Name = "GridView_ImportResults"
        Me.GridView_ImportResults.OptionsBehavior.Editable = False
        Me.GridView_ImportResults.OptionsSelection.MultiSelect = True
        Me.GridView_ImportResults.OptionsView.ColumnAutoWidth = False
        Me.GridView_ImportResults.OptionsView.ShowAutoFilterRow = True
        Me.GridView_ImportResults.OptionsView.ShowFooter = True
        Me.GridView_ImportResults.OptionsView.ShowGroupedColumns = True
        Me.GridView_ImportResults.OptionsView.ShowGroupPanel = False
        Me.GridView_ImportResults.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn9, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Status"
        Me.GridColumn47.FieldName = "status"
        Me.GridColumn47.MinWidth = 30
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 0
        Me.GridColumn47.Width = 112
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Issues"
        Me.GridColumn48.FieldName = "issues"
        Me.GridColumn48.MinWidth = 30
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 1
        Me.GridColumn48.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Program"
        Me.GridColumn14.FieldName = "program"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 5
        Me.GridColumn14.Width = 112
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "SpotName"
        Me.GridColumn16.FieldName = "spotname"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 6
        Me.GridColumn16.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "SpotDuration"
        Me.GridColumn18.FieldName = "spotduration"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 7
        Me.GridColumn18.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "broadcast_id"
        Me.GridColumn21.FieldName = "broadcast_id"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 9
        Me.GridColumn21.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Notes"
        Me.GridColumn23.FieldName = "notes"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 10
        Me.GridColumn23.Width = 112
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "PositionInBreak"
        Me.GridColumn32.FieldName = "positioninbreak"
        Me.GridColumn32.MinWidth = 30
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 11
        Me.GridColumn32.Width = 112
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Tail"
        Me.GridColumn33.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn33.FieldName = "tail"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 12
        Me.GridColumn33.Width = 112
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.RepositoryItemCheckEdit1.DisplayValueChecked = "x"
        Me.RepositoryItemCheckEdit1.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = 1
        Me.RepositoryItemCheckEdit1.ValueUnchecked = 0
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "TailNotes"
        Me.GridColumn34.FieldName = "tailnotes"
        Me.GridColumn34.MinWidth = 30
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 13
        Me.GridColumn34.Width = 112
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "ChooseBreak"
        Me.GridColumn35.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn35.FieldName = "choosebreak"
        Me.GridColumn35.MinWidth = 30
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 14
        Me.GridColumn35.Width = 112
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "SoloSpot"
        Me.GridColumn36.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn36.FieldName = "solospot"
        Me.GridColumn36.MinWidth = 30
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 15
        Me.GridColumn36.Width = 112
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "SplitScreen"
        Me.GridColumn37.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn37.FieldName = "splitscreen"
        Me.GridColumn37.MinWidth = 30
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 16
        Me.GridColumn37.Width = 112
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "GraphicInsertion"
        Me.GridColumn38.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn38.FieldName = "graphicinsertion"
        Me.GridColumn38.MinWidth = 30
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 17
        Me.GridColumn38.Width = 112
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "NonPremiumProg"
        Me.GridColumn40.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn40.FieldName = "nonpremiumprog"
        Me.GridColumn40.MinWidth = 30
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 18
        Me.GridColumn40.Width = 112
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "StartTimeOrig"
        Me.GridColumn41.FieldName = "starttime_orig"
        Me.GridColumn41.MinWidth = 30
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.OptionsColumn.AllowEdit = False
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 19
        Me.GridColumn41.Width = 112
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "EndTimeOrig"
        Me.GridColumn42.FieldName = "endtime_orig"
        Me.GridColumn42.MinWidth = 30
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.OptionsColumn.AllowEdit = False
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 20
        Me.GridColumn42.Width = 112
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "DateOrig"
        Me.GridColumn43.FieldName = "date_orig"
        Me.GridColumn43.MinWidth = 30
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.OptionsColumn.AllowEdit = False
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 21
        Me.GridColumn43.Width = 112
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "hasissues"
        Me.GridColumn44.FieldName = "hasissues"
        Me.GridColumn44.MinWidth = 30
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Width = 112
        '
        'WizardPage_UpdateOptions
        '
        Me.WizardPage_UpdateOptions.Controls.Add(Me.gcUpdateOptions)
        Me.WizardPage_UpdateOptions.DescriptionText = ""
        Me.WizardPage_UpdateOptions.Name = "WizardPage_UpdateOptions"
        Me.WizardPage_UpdateOptions.Size = New System.Drawing.Size(1691, 1524)
        Me.WizardPage_UpdateOptions.Text = "What do you want to do?"
        '
        'gcUpdateOptions
        '
        Me.gcUpdateOptions.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gcUpdateOptions.AppearanceCaption.Options.UseFont = True
        Me.gcUpdateOptions.Controls.Add(Me.rgUpdateOptions)
        Me.gcUpdateOptions.Controls.Add(Me.lblUpdateOptionsInfo)
        Me.gcUpdateOptions.Controls.Add(Me.txtUpdateOptionsDate)
        Me.gcUpdateOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcUpdateOptions.Location = New System.Drawing.Point(0, 0)
        Me.gcUpdateOptions.Name = "gcUpdateOptions"
        Me.gcUpdateOptions.Size = New System.Drawing.Size(1691, 227)
        Me.gcUpdateOptions.TabIndex = 25
        Me.gcUpdateOptions.Text = "What do you want to do?"
        '
        'rgUpdateOptions
        '
        Me.rgUpdateOptions.EditValue = 0
        Me.rgUpdateOptions.Location = New System.Drawing.Point(21, 47)
        Me.rgUpdateOptions.Name = "rgUpdateOptions"
        Me.rgUpdateOptions.Properties.Columns = 2
        Me.rgUpdateOptions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Add items to Media Plan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Replace items starting with date")})
        Me.rgUpdateOptions.Size = New System.Drawing.Size(567, 46)
        Me.rgUpdateOptions.TabIndex = 22
        '
        'lblUpdateOptionsInfo
        '
        Me.lblUpdateOptionsInfo.AllowHtmlString = True
        Me.lblUpdateOptionsInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblUpdateOptionsInfo.Location = New System.Drawing.Point(21, 109)
        Me.lblUpdateOptionsInfo.Name = "lblUpdateOptionsInfo"
        Me.lblUpdateOptionsInfo.Size = New System.Drawing.Size(1148, 95)
        Me.lblUpdateOptionsInfo.TabIndex = 23
        Me.lblUpdateOptionsInfo.Text = resources.GetString("lblUpdateOptionsInfo.Text")
        '
        'txtUpdateOptionsDate
        '
        Me.txtUpdateOptionsDate.EditValue = Nothing
        Me.txtUpdateOptionsDate.Enabled = False
        Me.txtUpdateOptionsDate.Location = New System.Drawing.Point(615, 57)
        Me.txtUpdateOptionsDate.Name = "txtUpdateOptionsDate"
        Me.txtUpdateOptionsDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtUpdateOptionsDate.Size = New System.Drawing.Size(179, 27)
        Me.txtUpdateOptionsDate.TabIndex = 24
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "MediaPlanFile"
        Me.OpenFileDialog1.Filter = "Excel|*.xlsx;*xls"
        '
        'ContextMenuStripMediaPlanList
        '
        Me.ContextMenuStripMediaPlanList.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStripMediaPlanList.Name = "ContextMenuStripMediaPlanList"
        Me.ContextMenuStripMediaPlanList.Size = New System.Drawing.Size(61, 4)
        '
        'ucMediaPlanImportFromExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WizardControl1)
        Me.Name = "ucMediaPlanImportFromExcel"
        Me.Size = New System.Drawing.Size(1739, 1741)
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.WizardPage_File.ResumeLayout(False)
        CType(Me.SplitContainerControl_main.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_main.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl_main.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_main.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_main.ResumeLayout(False)
        CType(Me.BarManager_MediaPlanList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage__MediaPlanList.ResumeLayout(False)
        Me.XtraTabPage__MediaPlanList.PerformLayout()
        CType(Me.GridControl_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riYesNoString, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControlZoom1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlZoom1.ResumeLayout(False)
        Me.PanelControlZoom1.PerformLayout()
        CType(Me.ZoomTrackBarControl0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimgStartEndTimeCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.chkHasHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlTemplate.ResumeLayout(False)
        CType(Me.chkTShowImages.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTemplates.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripeT_image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richk_Owner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimg_ctgl_public, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMediaPlanRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcTemplates.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.chkTemplateL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTemplateG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTemplate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTemplate4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlFile.ResumeLayout(False)
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcFile.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.XtraScrollableControl1.PerformLayout()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlHeader.ResumeLayout(False)
        Me.XtraScrollableControl2.ResumeLayout(False)
        Me.XtraScrollableControl2.PerformLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage_ReadFileResult.ResumeLayout(False)
        CType(Me.XtraTabControl_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Results.ResumeLayout(False)
        Me.XtraTabPage_Details.ResumeLayout(False)
        CType(Me.SplitContainerControlDetails.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlDetails.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControlDetails.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlDetails.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControlDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlDetails.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.PanelControl7.PerformLayout()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_MediaPlanGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.SplitContainerControl_view.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_view.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl_view.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_view.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl_view, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_view.ResumeLayout(False)
        CType(Me.GridControlSp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riSpotSpecialType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riPiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmb_sPiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richkTail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riIgnLg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riSpot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl11.ResumeLayout(False)
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Attention.ResumeLayout(False)
        CType(Me.htmlGetDataMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.htmlGetDataMessageText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CompletionWizardPage1.ResumeLayout(False)
        CType(Me.GridControl_ImportResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_ImportResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage_UpdateOptions.ResumeLayout(False)
        CType(Me.gcUpdateOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUpdateOptions.ResumeLayout(False)
        CType(Me.rgUpdateOptions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateOptionsDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
