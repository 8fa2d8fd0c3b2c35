Imports DevExpress.Utils.Menu

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Partial Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.rowRange = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.riGet = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rowDate = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowStartTime_C = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.XtraTabControl_Template = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Template = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl_Template = New DevExpress.XtraEditors.GroupControl()
        Me.SpreadsheetControlTemplateExample = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barExportMediaPlanGrid = New DevExpress.XtraBars.BarButtonItem()
        Me.barExportMediaPlanSpots = New DevExpress.XtraBars.BarButtonItem()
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
        Me.brExportMediaPlanList = New DevExpress.XtraBars.BarButtonItem()
        Me.brExportMediaPlanListAndGoToImport = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.XtraTabControl_Results = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage__MediaPlanList = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_GetData_MediaPlanList = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_MediaPlanList = New DevExpress.XtraGrid.Views.Grid.GridView()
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
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riYesNoString = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_GetData_Spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_Spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riSpotEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage_Details = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SpreadsheetControl2 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.SpreadsheetFormulaBar2 = New DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar()
        Me.GridControl_GetData_MediaPlan = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_MediaPlanGrid = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl_Attention = New DevExpress.XtraEditors.GroupControl()
        Me.htmlGetDataMessage = New DevExpress.XtraEditors.HtmlContentControl()
        Me.ribeText = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.SpreadsheetControlTemplate = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.XtraTabPage_TemplateHelp = New DevExpress.XtraTab.XtraTabPage()
        Me.MemoEditTemplateHelp = New DevExpress.XtraRichEdit.RichEditControl()
        Me.WizardPage_File = New DevExpress.XtraWizard.WizardPage()
        Me.SplitContainerControl_SpreadsheetControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SpreadsheetControl1 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCultureSpreadsheetControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControlZoom1 = New DevExpress.XtraEditors.PanelControl()
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.lblZoom = New DevExpress.XtraEditors.LabelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.SpreadsheetFormulaBar1 = New DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar()
        Me.VGridControl1 = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.riProgDuration = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbimgTimeFormat = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbTimeFormat = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ricmningDateFormat = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbDateSeparator = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.categoryRange = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowLength = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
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
        Me.categoryOptionalQuantity = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowBuyingRtg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowBuyingGRP = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowRtg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTRP = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryOptionalQuality = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowPositionInBreak = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTail = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowTailNotes = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowChooseBreak = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowSoloSpot = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowSplitScreen = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowGraphicInsertion = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowNonPremiumProg = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.categoryOther = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rowSourceID = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rowid = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lbl_colorit = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.lbl_clear_colors = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMediaPlanRange = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtDateStart = New MyTSpLibObj.ucDateEx()
        Me.UcSelectTemplate = New MyTSpLibObj.ucSelect01()
        Me.cmdGetTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSaveTemplate = New DevExpress.XtraEditors.SimpleButton()
        Me.pcFile = New DevExpress.XtraEditors.PanelControl()
        Me.chkUseTemplate = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblColDateNr = New DevExpress.XtraEditors.LabelControl()
        Me.lblColumn = New DevExpress.XtraEditors.LabelControl()
        Me.txtColDateNr = New DevExpress.XtraEditors.SpinEdit()
        Me.SaveFileDialogTemplate = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.WelcomeWizardPage1.SuspendLayout()
        CType(Me.XtraTabControl_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Template.SuspendLayout()
        Me.XtraTabPage_Template.SuspendLayout()
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Template.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditPiB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditTailNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditSpotNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CompletionWizardPage1.SuspendLayout()
        CType(Me.XtraTabControl_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Results.SuspendLayout()
        Me.XtraTabPage__MediaPlanList.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel2.SuspendLayout()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.GridControl_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riYesNoString, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_GetData_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riSpotEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_Details.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_MediaPlanGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Attention.SuspendLayout()
        CType(Me.htmlGetDataMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_TemplateHelp.SuspendLayout()
        Me.WizardPage_File.SuspendLayout()
        CType(Me.SplitContainerControl_SpreadsheetControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_SpreadsheetControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl_SpreadsheetControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl_SpreadsheetControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControlZoom1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlZoom1.SuspendLayout()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.txtMediaPlanRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcFile.SuspendLayout()
        CType(Me.chkUseTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColDateNr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rowRange
        '
        Me.rowRange.Name = "rowRange"
        Me.rowRange.Properties.Caption = "Media plan Range"
        Me.rowRange.Properties.FieldName = "Range"
        Me.rowRange.Properties.RowEdit = Me.riGet
        Me.rowRange.Visible = False
        '
        'riGet
        '
        Me.riGet.AutoHeight = False
        Me.riGet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", "get", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", "select", Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.riGet.Name = "riGet"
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
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WelcomeWizardPage1)
        Me.WizardControl1.Controls.Add(Me.WizardPage_File)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPage1)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.ImageOptions.ImageWidth = 2
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.WizardPage_File, Me.CompletionWizardPage1})
        Me.WizardControl1.Size = New System.Drawing.Size(1416, 1112)
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.Controls.Add(Me.XtraTabControl_Template)
        Me.WelcomeWizardPage1.IntroductionText = "This wizard helps you to convert Grid format Media Plan to List format Media Plan" &
    " used to import Media Plans"
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(1366, 913)
        Me.WelcomeWizardPage1.Text = "Welcome to Grid to List Media Plan convertor wizard"
        '
        'XtraTabControl_Template
        '
        Me.XtraTabControl_Template.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabControl_Template.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Don't show template step anymore  ", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject13, "", True, Nothing)})
        Me.XtraTabControl_Template.Location = New System.Drawing.Point(0, 40)
        Me.XtraTabControl_Template.Name = "XtraTabControl_Template"
        Me.XtraTabControl_Template.SelectedTabPage = Me.XtraTabPage_Template
        Me.XtraTabControl_Template.Size = New System.Drawing.Size(1363, 847)
        Me.XtraTabControl_Template.TabIndex = 1
        Me.XtraTabControl_Template.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_Template, Me.XtraTabPage_TemplateHelp})
        '
        'XtraTabPage_Template
        '
        Me.XtraTabPage_Template.Controls.Add(Me.GroupControl_Template)
        Me.XtraTabPage_Template.Name = "XtraTabPage_Template"
        Me.XtraTabPage_Template.Size = New System.Drawing.Size(1353, 807)
        Me.XtraTabPage_Template.Text = "Template"
        '
        'GroupControl_Template
        '
        Me.GroupControl_Template.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Template.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplateExample)
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplate)
        ButtonImageOptions1.Image = My.Resources.Resources.save_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.save_16x16
        Me.GroupControl_Template.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save example", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, 1, -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save template", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, 0, -1)})
        Me.GroupControl_Template.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.GroupControl_Template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl_Template.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_Template.Name = "GroupControl_Template"
        Me.GroupControl_Template.Size = New System.Drawing.Size(1353, 807)
        Me.GroupControl_Template.TabIndex = 0
        Me.GroupControl_Template.Text = " "
        '
        'SpreadsheetControlTemplateExample
        '
        Me.SpreadsheetControlTemplateExample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControlTemplateExample.Location = New System.Drawing.Point(2, 234)
        Me.SpreadsheetControlTemplateExample.MenuManager = Me.BarManager1
        Me.SpreadsheetControlTemplateExample.Name = "SpreadsheetControlTemplateExample"
        Me.SpreadsheetControlTemplateExample.Size = New System.Drawing.Size(1349, 571)
        Me.SpreadsheetControlTemplateExample.TabIndex = 1
        Me.SpreadsheetControlTemplateExample.Text = "SpreadsheetControl1"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me.CompletionWizardPage1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.brExportMediaPlanList, Me.barExportMediaPlanGrid, Me.barExportMediaPlanSpots, Me.barSetFieldValues, Me.bar_choosebreak_ON, Me.bar_choosebreak_Off, Me.bar_solospot_ON, Me.bar_solospot_Off, Me.bar_splitscreen_ON, Me.bar_splitscreen_Off, Me.bar_graphicinsertion_ON, Me.bar_graphicinsertion_Off, Me.bar_nonpremiumprog_ON, Me.bar_nonpremiumprog_Off, Me.bar_PiB, Me.bar_tail_ON, Me.bar_tail_Off, Me.bar_TailNotes, Me.bar_Notes, Me.brExportMediaPlanListAndGoToImport})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 21
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ribeText, Me.RepositoryItemTextEditTailNotes, Me.RepositoryItemTextEditPiB, Me.RepositoryItemTextEditSpotNotes})
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barExportMediaPlanGrid), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportMediaPlanSpots), New DevExpress.XtraBars.LinkPersistInfo(Me.barSetFieldValues, True), New DevExpress.XtraBars.LinkPersistInfo(Me.brExportMediaPlanList, True), New DevExpress.XtraBars.LinkPersistInfo(Me.brExportMediaPlanListAndGoToImport)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barExportMediaPlanGrid
        '
        Me.barExportMediaPlanGrid.Caption = "Export Media Plan Grid"
        Me.barExportMediaPlanGrid.Id = 1
        Me.barExportMediaPlanGrid.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.barExportMediaPlanGrid.Name = "barExportMediaPlanGrid"
        '
        'barExportMediaPlanSpots
        '
        Me.barExportMediaPlanSpots.Caption = "Export Media Plan Spots"
        Me.barExportMediaPlanSpots.Id = 2
        Me.barExportMediaPlanSpots.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.barExportMediaPlanSpots.Name = "barExportMediaPlanSpots"
        '
        'barSetFieldValues
        '
        Me.barSetFieldValues.Caption = "Set Field Values"
        Me.barSetFieldValues.Id = 3
        Me.barSetFieldValues.ImageOptions.Image = My.Resources.Resources.pencolor_16x16
        Me.barSetFieldValues.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bar_PiB), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_choosebreak_ON), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_choosebreak_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_solospot_ON), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_solospot_Off, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_splitscreen_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_splitscreen_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_graphicinsertion_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_graphicinsertion_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_nonpremiumprog_ON, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_nonpremiumprog_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_tail_ON), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_tail_Off), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_TailNotes), New DevExpress.XtraBars.LinkPersistInfo(Me.bar_Notes)})
        Me.barSetFieldValues.Name = "barSetFieldValues"
        Me.barSetFieldValues.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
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
        'brExportMediaPlanList
        '
        Me.brExportMediaPlanList.Caption = "Export Media Plan List"
        Me.brExportMediaPlanList.Id = 0
        Me.brExportMediaPlanList.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.brExportMediaPlanList.Name = "brExportMediaPlanList"
        Me.brExportMediaPlanList.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'brExportMediaPlanListAndGoToImport
        '
        Me.brExportMediaPlanListAndGoToImport.Caption = "Export Media Plan List and go to Import"
        Me.brExportMediaPlanListAndGoToImport.Id = 20
        Me.brExportMediaPlanListAndGoToImport.ImageOptions.Image = My.Resources.Resources.export_16x16
        Me.brExportMediaPlanListAndGoToImport.Name = "brExportMediaPlanListAndGoToImport"
        Me.brExportMediaPlanListAndGoToImport.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1366, 40)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 913)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1366, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 40)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 873)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1366, 40)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 873)
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Controls.Add(Me.XtraTabControl_Results)
        Me.CompletionWizardPage1.Controls.Add(Me.GroupControl_Attention)
        Me.CompletionWizardPage1.Controls.Add(Me.barDockControlLeft)
        Me.CompletionWizardPage1.Controls.Add(Me.barDockControlRight)
        Me.CompletionWizardPage1.Controls.Add(Me.barDockControlBottom)
        Me.CompletionWizardPage1.Controls.Add(Me.barDockControlTop)
        Me.CompletionWizardPage1.FinishText = ""
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.ProceedText = ""
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(1366, 913)
        '
        'XtraTabControl_Results
        '
        Me.XtraTabControl_Results.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl_Results.Location = New System.Drawing.Point(0, 201)
        Me.XtraTabControl_Results.Name = "XtraTabControl_Results"
        Me.XtraTabControl_Results.SelectedTabPage = Me.XtraTabPage__MediaPlanList
        Me.XtraTabControl_Results.Size = New System.Drawing.Size(1366, 712)
        Me.XtraTabControl_Results.TabIndex = 5
        Me.XtraTabControl_Results.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage__MediaPlanList, Me.XtraTabPage_Details})
        '
        'XtraTabPage__MediaPlanList
        '
        Me.XtraTabPage__MediaPlanList.Controls.Add(Me.SplitContainerControl2)
        Me.XtraTabPage__MediaPlanList.Name = "XtraTabPage__MediaPlanList"
        Me.XtraTabPage__MediaPlanList.Size = New System.Drawing.Size(1356, 673)
        Me.XtraTabPage__MediaPlanList.Text = "Media Plan LIST"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.GridControl_GetData_MediaPlanList)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.GridControl_GetData_Spots)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl4)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1356, 673)
        Me.SplitContainerControl2.SplitterPosition = 292
        Me.SplitContainerControl2.TabIndex = 3
        '
        'GridControl_GetData_MediaPlanList
        '
        Me.GridControl_GetData_MediaPlanList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_MediaPlanList.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_MediaPlanList.MainView = Me.GridView_GetData_MediaPlanList
        Me.GridControl_GetData_MediaPlanList.Name = "GridControl_GetData_MediaPlanList"
        Me.GridControl_GetData_MediaPlanList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riYesNoString})
        Me.GridControl_GetData_MediaPlanList.Size = New System.Drawing.Size(1356, 372)
        Me.GridControl_GetData_MediaPlanList.TabIndex = 2
        Me.GridControl_GetData_MediaPlanList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_MediaPlanList})
        '
        'GridView_GetData_MediaPlanList
        '
        Me.GridView_GetData_MediaPlanList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29})
        Me.GridView_GetData_MediaPlanList.GridControl = Me.GridControl_GetData_MediaPlanList
        Me.GridView_GetData_MediaPlanList.Name = "GridView_GetData_MediaPlanList"
        Me.GridView_GetData_MediaPlanList.OptionsSelection.MultiSelect = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowFooter = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_MediaPlanList.OptionsView.ShowGroupPanel = False
        Me.GridView_GetData_MediaPlanList.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn9, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Date"
        Me.GridColumn8.FieldName = "date"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "date", "{0}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "StartTime"
        Me.GridColumn9.FieldName = "starttime"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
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
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 112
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
        'GridColumn14
        '
        Me.GridColumn14.Caption = "SpotCode"
        Me.GridColumn14.FieldName = "spotcode"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        Me.GridColumn14.Width = 112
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
        'GridColumn16
        '
        Me.GridColumn16.Caption = "SourceID"
        Me.GridColumn16.FieldName = "sourceid"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 8
        Me.GridColumn16.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Notes"
        Me.GridColumn17.FieldName = "notes"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 9
        Me.GridColumn17.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "BuyingRtg"
        Me.GridColumn18.FieldName = "buyingrtg"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 10
        Me.GridColumn18.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "BuyingGRP"
        Me.GridColumn19.FieldName = "buyinggrp"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 11
        Me.GridColumn19.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Rtg"
        Me.GridColumn20.FieldName = "rtg"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 12
        Me.GridColumn20.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "TRP"
        Me.GridColumn21.FieldName = "trp"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 13
        Me.GridColumn21.Width = 112
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "PositionInBreak"
        Me.GridColumn22.FieldName = "positioninbreak"
        Me.GridColumn22.MinWidth = 30
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 14
        Me.GridColumn22.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Tail"
        Me.GridColumn23.ColumnEdit = Me.riYesNoString
        Me.GridColumn23.FieldName = "tail"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 15
        Me.GridColumn23.Width = 112
        '
        'riYesNoString
        '
        Me.riYesNoString.AutoHeight = False
        Me.riYesNoString.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.Custom
        Me.riYesNoString.DisplayValueChecked = "x"
        Me.riYesNoString.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.riYesNoString.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.riYesNoString.Name = "riYesNoString"
        Me.riYesNoString.ValueChecked = 1
        Me.riYesNoString.ValueUnchecked = 0
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "TailNotes"
        Me.GridColumn24.FieldName = "tailnotes"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 16
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "ChooseBreak"
        Me.GridColumn25.ColumnEdit = Me.riYesNoString
        Me.GridColumn25.FieldName = "choosebreak"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 17
        Me.GridColumn25.Width = 112
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "SoloSpot"
        Me.GridColumn26.ColumnEdit = Me.riYesNoString
        Me.GridColumn26.FieldName = "solospot"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 18
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "SplitScreen"
        Me.GridColumn27.ColumnEdit = Me.riYesNoString
        Me.GridColumn27.FieldName = "splitscreen"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 19
        Me.GridColumn27.Width = 112
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "GraphicInsertion"
        Me.GridColumn28.ColumnEdit = Me.riYesNoString
        Me.GridColumn28.FieldName = "graphicinsertion"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 20
        Me.GridColumn28.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "NonPremiumProg"
        Me.GridColumn29.ColumnEdit = Me.riYesNoString
        Me.GridColumn29.FieldName = "nonpremiumprog"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 21
        Me.GridColumn29.Width = 112
        '
        'GridControl_GetData_Spots
        '
        Me.GridControl_GetData_Spots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_Spots.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_Spots.MainView = Me.GridView_GetData_Spots
        Me.GridControl_GetData_Spots.Name = "GridControl_GetData_Spots"
        Me.GridControl_GetData_Spots.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riSpotEdit})
        Me.GridControl_GetData_Spots.Size = New System.Drawing.Size(1356, 253)
        Me.GridControl_GetData_Spots.TabIndex = 1
        Me.GridControl_GetData_Spots.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_Spots})
        '
        'GridView_GetData_Spots
        '
        Me.GridView_GetData_Spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn30, Me.GridColumn6, Me.GridColumn7})
        Me.GridView_GetData_Spots.GridControl = Me.GridControl_GetData_Spots
        Me.GridView_GetData_Spots.Name = "GridView_GetData_Spots"
        Me.GridView_GetData_Spots.OptionsBehavior.ReadOnly = True
        Me.GridView_GetData_Spots.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_Spots.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_Spots.OptionsView.ShowFooter = True
        Me.GridView_GetData_Spots.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_Spots.OptionsView.ShowGroupPanel = False
        Me.GridView_GetData_Spots.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Crt"
        Me.GridColumn1.FieldName = "id"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "id", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 55
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "HasIssues"
        Me.GridColumn2.FieldName = "hasissues"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 98
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "SpotName"
        Me.GridColumn3.FieldName = "spotname"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "spotname", "{0}")})
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 347
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "SpotDuration"
        Me.GridColumn4.FieldName = "spotduration"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 109
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "SpotCode"
        Me.GridColumn5.FieldName = "spotcode"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 94
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Edit"
        Me.GridColumn30.ColumnEdit = Me.riSpotEdit
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 5
        Me.GridColumn30.Width = 80
        '
        'riSpotEdit
        '
        Me.riSpotEdit.AutoHeight = False
        Me.riSpotEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "edit", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, SerializableAppearanceObject17, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.riSpotEdit.Name = "riSpotEdit"
        Me.riSpotEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "broadcast_id"
        Me.GridColumn6.FieldName = "broadcast_id"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 188
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Issues"
        Me.GridColumn7.FieldName = "issues"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 7
        Me.GridColumn7.Width = 450
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelControl4.Location = New System.Drawing.Point(0, 253)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(10)
        Me.LabelControl4.Size = New System.Drawing.Size(1356, 39)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "*Edit Spot name, Duration and broadcast_id(optional) before export"
        '
        'XtraTabPage_Details
        '
        Me.XtraTabPage_Details.Controls.Add(Me.SplitContainerControl1)
        Me.XtraTabPage_Details.Name = "XtraTabPage_Details"
        Me.XtraTabPage_Details.Size = New System.Drawing.Size(1356, 713)
        Me.XtraTabPage_Details.Text = "Details"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SpreadsheetControl2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SplitterControl2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SpreadsheetFormulaBar2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControl_GetData_MediaPlan)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1356, 713)
        Me.SplitContainerControl1.SplitterPosition = 395
        Me.SplitContainerControl1.TabIndex = 3
        '
        'SpreadsheetControl2
        '
        Me.SpreadsheetControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl2.Location = New System.Drawing.Point(0, 43)
        Me.SpreadsheetControl2.MenuManager = Me.BarManager1
        Me.SpreadsheetControl2.Name = "SpreadsheetControl2"
        Me.SpreadsheetControl2.Size = New System.Drawing.Size(1356, 352)
        Me.SpreadsheetControl2.TabIndex = 3
        Me.SpreadsheetControl2.Text = "SpreadsheetControl2"
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl2.Location = New System.Drawing.Point(0, 34)
        Me.SplitterControl2.MinSize = 20
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(1356, 9)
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
        Me.SpreadsheetFormulaBar2.Size = New System.Drawing.Size(1356, 34)
        Me.SpreadsheetFormulaBar2.SpreadsheetControl = Me.SpreadsheetControl2
        Me.SpreadsheetFormulaBar2.TabIndex = 5
        '
        'GridControl_GetData_MediaPlan
        '
        Me.GridControl_GetData_MediaPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_MediaPlan.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_MediaPlan.MainView = Me.GridView_GetData_MediaPlanGrid
        Me.GridControl_GetData_MediaPlan.Name = "GridControl_GetData_MediaPlan"
        Me.GridControl_GetData_MediaPlan.Size = New System.Drawing.Size(1356, 309)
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
        'GroupControl_Attention
        '
        Me.GroupControl_Attention.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Attention.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupControl_Attention.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Attention.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl_Attention.Controls.Add(Me.htmlGetDataMessage)
        Me.GroupControl_Attention.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Attention.Location = New System.Drawing.Point(0, 40)
        Me.GroupControl_Attention.Name = "GroupControl_Attention"
        Me.GroupControl_Attention.Size = New System.Drawing.Size(1366, 161)
        Me.GroupControl_Attention.TabIndex = 3
        Me.GroupControl_Attention.Text = "ATTENTION!"
        '
        'htmlGetDataMessage
        '
        Me.htmlGetDataMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.htmlGetDataMessage.Location = New System.Drawing.Point(2, 32)
        Me.htmlGetDataMessage.Name = "htmlGetDataMessage"
        Me.htmlGetDataMessage.Size = New System.Drawing.Size(1362, 127)
        Me.htmlGetDataMessage.TabIndex = 1
        '
        'ribeText
        '
        Me.ribeText.AutoHeight = False
        Me.ribeText.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "apply", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, SerializableAppearanceObject21, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.ribeText.Name = "ribeText"
        '
        'SpreadsheetControlTemplate
        '
        Me.SpreadsheetControlTemplate.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetControlTemplate.Location = New System.Drawing.Point(2, 34)
        Me.SpreadsheetControlTemplate.MenuManager = Me.BarManager1
        Me.SpreadsheetControlTemplate.Name = "SpreadsheetControlTemplate"
        Me.SpreadsheetControlTemplate.Size = New System.Drawing.Size(1349, 200)
        Me.SpreadsheetControlTemplate.TabIndex = 0
        Me.SpreadsheetControlTemplate.Text = "SpreadsheetControl1"
        '
        'XtraTabPage_TemplateHelp
        '
        Me.XtraTabPage_TemplateHelp.Controls.Add(Me.MemoEditTemplateHelp)
        Me.XtraTabPage_TemplateHelp.Name = "XtraTabPage_TemplateHelp"
        Me.XtraTabPage_TemplateHelp.Size = New System.Drawing.Size(1353, 807)
        Me.XtraTabPage_TemplateHelp.Text = "Help"
        '
        'MemoEditTemplateHelp
        '
        Me.MemoEditTemplateHelp.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.MemoEditTemplateHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEditTemplateHelp.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.MemoEditTemplateHelp.Location = New System.Drawing.Point(0, 0)
        Me.MemoEditTemplateHelp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MemoEditTemplateHelp.MenuManager = Me.BarManager1
        Me.MemoEditTemplateHelp.Name = "MemoEditTemplateHelp"
        Me.MemoEditTemplateHelp.Options.Behavior.CreateNew = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Cut = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Drag = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Open = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Paste = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.MemoEditTemplateHelp.ReadOnly = True
        Me.MemoEditTemplateHelp.Size = New System.Drawing.Size(1353, 807)
        Me.MemoEditTemplateHelp.TabIndex = 12
        Me.MemoEditTemplateHelp.Views.DraftView.BackColor = System.Drawing.Color.Azure
        '
        'WizardPage_File
        '
        Me.WizardPage_File.Controls.Add(Me.SplitContainerControl_SpreadsheetControl1)
        Me.WizardPage_File.Controls.Add(Me.pcFile)
        Me.WizardPage_File.DescriptionText = "Select file to convert"
        Me.WizardPage_File.Name = "WizardPage_File"
        Me.WizardPage_File.Size = New System.Drawing.Size(1368, 895)
        Me.WizardPage_File.Text = "File to convert"
        '
        'SplitContainerControl_SpreadsheetControl1
        '
        Me.SplitContainerControl_SpreadsheetControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl_SpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_SpreadsheetControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_SpreadsheetControl1.Location = New System.Drawing.Point(0, 129)
        Me.SplitContainerControl_SpreadsheetControl1.Name = "SplitContainerControl_SpreadsheetControl1"
        '
        'SplitContainerControl_SpreadsheetControl1.Panel1
        '
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.Controls.Add(Me.SpreadsheetControl1)
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.Controls.Add(Me.SplitterControl1)
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.Controls.Add(Me.SpreadsheetFormulaBar1)
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl_SpreadsheetControl1.Panel2
        '
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.Controls.Add(Me.VGridControl1)
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.Controls.Add(Me.PanelControl3)
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl_SpreadsheetControl1.Size = New System.Drawing.Size(1368, 766)
        Me.SplitContainerControl_SpreadsheetControl1.SplitterPosition = 474
        Me.SplitContainerControl_SpreadsheetControl1.TabIndex = 4
        Me.SplitContainerControl_SpreadsheetControl1.Visible = False
        '
        'SpreadsheetControl1
        '
        Me.SpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl1.Location = New System.Drawing.Point(0, 43)
        Me.SpreadsheetControl1.MenuManager = Me.BarManager1
        Me.SpreadsheetControl1.Name = "SpreadsheetControl1"
        Me.SpreadsheetControl1.Size = New System.Drawing.Size(885, 682)
        Me.SpreadsheetControl1.TabIndex = 2
        Me.SpreadsheetControl1.Text = "SpreadsheetControl1"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.lblCultureSpreadsheetControl1)
        Me.PanelControl2.Controls.Add(Me.PanelControlZoom1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 725)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(885, 41)
        Me.PanelControl2.TabIndex = 3
        '
        'lblCultureSpreadsheetControl1
        '
        Me.lblCultureSpreadsheetControl1.AllowHtmlString = True
        Me.lblCultureSpreadsheetControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblCultureSpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCultureSpreadsheetControl1.Location = New System.Drawing.Point(0, 0)
        Me.lblCultureSpreadsheetControl1.Name = "lblCultureSpreadsheetControl1"
        Me.lblCultureSpreadsheetControl1.Padding = New System.Windows.Forms.Padding(4)
        Me.lblCultureSpreadsheetControl1.Size = New System.Drawing.Size(465, 27)
        Me.lblCultureSpreadsheetControl1.TabIndex = 13
        Me.lblCultureSpreadsheetControl1.Text = "culture"
        '
        'PanelControlZoom1
        '
        Me.PanelControlZoom1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControlZoom1.Controls.Add(Me.ZoomTrackBarControl1)
        Me.PanelControlZoom1.Controls.Add(Me.lblZoom)
        Me.PanelControlZoom1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControlZoom1.Location = New System.Drawing.Point(465, 0)
        Me.PanelControlZoom1.Name = "PanelControlZoom1"
        Me.PanelControlZoom1.Size = New System.Drawing.Size(420, 41)
        Me.PanelControlZoom1.TabIndex = 12
        '
        'ZoomTrackBarControl1
        '
        Me.ZoomTrackBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoomTrackBarControl1.EditValue = 10
        Me.ZoomTrackBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.ZoomTrackBarControl1.MenuManager = Me.BarManager1
        Me.ZoomTrackBarControl1.Name = "ZoomTrackBarControl1"
        Me.ZoomTrackBarControl1.Properties.LargeChange = 10
        Me.ZoomTrackBarControl1.Properties.Maximum = 200
        Me.ZoomTrackBarControl1.Properties.Middle = 105
        Me.ZoomTrackBarControl1.Properties.Minimum = 10
        Me.ZoomTrackBarControl1.Properties.SmallChange = 10
        Me.ZoomTrackBarControl1.Size = New System.Drawing.Size(369, 41)
        Me.ZoomTrackBarControl1.TabIndex = 10
        Me.ZoomTrackBarControl1.Value = 10
        '
        'lblZoom
        '
        Me.lblZoom.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblZoom.Location = New System.Drawing.Point(369, 0)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Padding = New System.Windows.Forms.Padding(4)
        Me.lblZoom.Size = New System.Drawing.Size(51, 27)
        Me.lblZoom.TabIndex = 11
        Me.lblZoom.Text = "100%"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 34)
        Me.SplitterControl1.MinSize = 20
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(885, 9)
        Me.SplitterControl1.TabIndex = 4
        Me.SplitterControl1.TabStop = False
        '
        'SpreadsheetFormulaBar1
        '
        Me.SpreadsheetFormulaBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetFormulaBar1.Location = New System.Drawing.Point(0, 0)
        Me.SpreadsheetFormulaBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SpreadsheetFormulaBar1.MinimumSize = New System.Drawing.Size(0, 34)
        Me.SpreadsheetFormulaBar1.Name = "SpreadsheetFormulaBar1"
        Me.SpreadsheetFormulaBar1.Size = New System.Drawing.Size(885, 34)
        Me.SpreadsheetFormulaBar1.SpreadsheetControl = Me.SpreadsheetControl1
        Me.SpreadsheetFormulaBar1.TabIndex = 5
        '
        'VGridControl1
        '
        Me.VGridControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.VGridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridControl1.Location = New System.Drawing.Point(0, 180)
        Me.VGridControl1.Name = "VGridControl1"
        Me.VGridControl1.OptionsFilter.AllowFilter = False
        Me.VGridControl1.RecordWidth = 200
        Me.VGridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riGet, Me.riProgDuration, Me.ricmbimgTimeFormat, Me.ricmbTimeFormat, Me.ricmningDateFormat, Me.ricmbDateSeparator})
        Me.VGridControl1.RowHeaderWidth = 229
        Me.VGridControl1.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.categoryRange, Me.categoryStartTime, Me.categoryProgDuration, Me.categoryOptionalQuantity, Me.categoryOptionalQuality, Me.categoryOther, Me.rowid})
        Me.VGridControl1.ShowButtonMode = DevExpress.XtraVerticalGrid.ShowButtonModeEnum.[Default]
        Me.VGridControl1.Size = New System.Drawing.Size(474, 586)
        Me.VGridControl1.TabIndex = 2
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
        'categoryRange
        '
        Me.categoryRange.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowRange, Me.rowDate, Me.rowStartTime_C, Me.rowCode, Me.rowLength})
        Me.categoryRange.Name = "categoryRange"
        Me.categoryRange.Properties.Caption = "Mandatory"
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
        'categoryOptionalQuantity
        '
        Me.categoryOptionalQuantity.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowBuyingRtg, Me.rowBuyingGRP, Me.rowRtg, Me.rowTRP})
        Me.categoryOptionalQuantity.Name = "categoryOptionalQuantity"
        Me.categoryOptionalQuantity.Properties.Caption = "Optional Quantity"
        '
        'rowBuyingRtg
        '
        Me.rowBuyingRtg.Name = "rowBuyingRtg"
        Me.rowBuyingRtg.Properties.Caption = "Buying Rtg"
        Me.rowBuyingRtg.Properties.FieldName = "BuyingRtg"
        Me.rowBuyingRtg.Properties.RowEdit = Me.riGet
        '
        'rowBuyingGRP
        '
        Me.rowBuyingGRP.Name = "rowBuyingGRP"
        Me.rowBuyingGRP.Properties.Caption = "Buying GRP"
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
        'categoryOptionalQuality
        '
        Me.categoryOptionalQuality.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowPositionInBreak, Me.rowTail, Me.rowTailNotes, Me.rowChooseBreak, Me.rowSoloSpot, Me.rowSplitScreen, Me.rowGraphicInsertion, Me.rowNonPremiumProg})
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
        Me.rowSourceID.Properties.ToolTip = "Internal ID from software that generated this media plan"
        '
        'rowid
        '
        Me.rowid.Name = "rowid"
        Me.rowid.Properties.Caption = "id"
        Me.rowid.Properties.FieldName = "id"
        Me.rowid.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.lbl_colorit)
        Me.PanelControl1.Controls.Add(Me.lbl_clear_colors)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 150)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(474, 30)
        Me.PanelControl1.TabIndex = 4
        '
        'lbl_colorit
        '
        Me.lbl_colorit.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_colorit.Location = New System.Drawing.Point(329, 0)
        Me.lbl_colorit.Name = "lbl_colorit"
        Me.lbl_colorit.Padding = New System.Windows.Forms.Padding(4)
        Me.lbl_colorit.Size = New System.Drawing.Size(57, 27)
        Me.lbl_colorit.TabIndex = 15
        Me.lbl_colorit.Text = "color it"
        '
        'lbl_clear_colors
        '
        Me.lbl_clear_colors.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_clear_colors.Location = New System.Drawing.Point(386, 0)
        Me.lbl_clear_colors.Name = "lbl_clear_colors"
        Me.lbl_clear_colors.Padding = New System.Windows.Forms.Padding(4)
        Me.lbl_clear_colors.Size = New System.Drawing.Size(88, 27)
        Me.lbl_clear_colors.TabIndex = 16
        Me.lbl_clear_colors.Text = "clear colors"
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Controls.Add(Me.txtMediaPlanRange)
        Me.PanelControl3.Controls.Add(Me.txtDateStart)
        Me.PanelControl3.Controls.Add(Me.UcSelectTemplate)
        Me.PanelControl3.Controls.Add(Me.cmdGetTemplate)
        Me.PanelControl3.Controls.Add(Me.cmdSaveTemplate)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(474, 150)
        Me.PanelControl3.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 83)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(126, 19)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "MediaPlan Range:"
        '
        'txtMediaPlanRange
        '
        Me.txtMediaPlanRange.Location = New System.Drawing.Point(158, 80)
        Me.txtMediaPlanRange.MenuManager = Me.BarManager1
        Me.txtMediaPlanRange.Name = "txtMediaPlanRange"
        Me.txtMediaPlanRange.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMediaPlanRange.Properties.Appearance.Options.UseBackColor = True
        Me.txtMediaPlanRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, SerializableAppearanceObject25, "Clear", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, SerializableAppearanceObject29, "", "get", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, SerializableAppearanceObject33, "Show column", "show", Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtMediaPlanRange.Size = New System.Drawing.Size(291, 28)
        Me.txtMediaPlanRange.TabIndex = 11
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
        Me.txtDateStart.DateTimeTicks = 0
        Me.txtDateStart.EditValue = Nothing
        Me.txtDateStart.Indent = 0
        Me.txtDateStart.LinkedDateEx = Nothing
        Me.txtDateStart.Location = New System.Drawing.Point(15, 116)
        Me.txtDateStart.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDateStart.Name = "txtDateStart"
        Me.txtDateStart.Size = New System.Drawing.Size(434, 27)
        Me.txtDateStart.TabIndex = 10
        Me.txtDateStart.ToolTipText = Nothing
        Me.txtDateStart.ToolTipTitle = Nothing
        '
        'UcSelectTemplate
        '
        Me.UcSelectTemplate.AddButtonVisible = False
        Me.UcSelectTemplate.EditValue = Nothing
        Me.UcSelectTemplate.fcolDefa = "fDefa"
        Me.UcSelectTemplate.fcolExtra = "fExtra"
        Me.UcSelectTemplate.fcolExtraCaption = "Description"
        Me.UcSelectTemplate.fcolExtraVisible = True
        Me.UcSelectTemplate.fcolExtraWidth = 120
        Me.UcSelectTemplate.fcolID = "fID"
        Me.UcSelectTemplate.fcolName = "fName"
        Me.UcSelectTemplate.fcolNameCaption = "Name"
        Me.UcSelectTemplate.fcolStatus = "fStatus"
        Me.UcSelectTemplate.ForCompany = 0
        Me.UcSelectTemplate.ForUser = True
        Me.UcSelectTemplate.IsReadOnly = False
        Me.UcSelectTemplate.Location = New System.Drawing.Point(15, 9)
        Me.UcSelectTemplate.Name = "UcSelectTemplate"
        Me.UcSelectTemplate.PopupFormWidth = 0
        Me.UcSelectTemplate.Procedure = "prcConvertTemplatesSettings_ForSelectForUser_Grid"
        Me.UcSelectTemplate.ShowAllEnabled = True
        Me.UcSelectTemplate.Size = New System.Drawing.Size(434, 27)
        Me.UcSelectTemplate.TabIndex = 3
        '
        'cmdGetTemplate
        '
        Me.cmdGetTemplate.Location = New System.Drawing.Point(302, 42)
        Me.cmdGetTemplate.Name = "cmdGetTemplate"
        Me.cmdGetTemplate.Size = New System.Drawing.Size(69, 27)
        Me.cmdGetTemplate.TabIndex = 6
        Me.cmdGetTemplate.Text = "Get"
        Me.cmdGetTemplate.ToolTip = "Get Template"
        '
        'cmdSaveTemplate
        '
        Me.cmdSaveTemplate.Location = New System.Drawing.Point(377, 42)
        Me.cmdSaveTemplate.Name = "cmdSaveTemplate"
        Me.cmdSaveTemplate.Size = New System.Drawing.Size(72, 27)
        Me.cmdSaveTemplate.TabIndex = 7
        Me.cmdSaveTemplate.Text = "Save"
        Me.cmdSaveTemplate.ToolTip = "Save Template"
        '
        'pcFile
        '
        Me.pcFile.AllowDrop = True
        Me.pcFile.Controls.Add(Me.chkUseTemplate)
        Me.pcFile.Controls.Add(Me.LabelControl2)
        Me.pcFile.Controls.Add(Me.LabelControl1)
        Me.pcFile.Controls.Add(Me.txtFile)
        Me.pcFile.Controls.Add(Me.lblColDateNr)
        Me.pcFile.Controls.Add(Me.lblColumn)
        Me.pcFile.Controls.Add(Me.txtColDateNr)
        Me.pcFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcFile.Location = New System.Drawing.Point(0, 0)
        Me.pcFile.Name = "pcFile"
        Me.pcFile.Size = New System.Drawing.Size(1368, 129)
        Me.pcFile.TabIndex = 1
        '
        'chkUseTemplate
        '
        Me.chkUseTemplate.Location = New System.Drawing.Point(184, 69)
        Me.chkUseTemplate.MenuManager = Me.BarManager1
        Me.chkUseTemplate.Name = "chkUseTemplate"
        Me.chkUseTemplate.Properties.Caption = "Use template"
        Me.chkUseTemplate.Size = New System.Drawing.Size(164, 23)
        Me.chkUseTemplate.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(1219, 106)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(144, 17)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Drag and Drop file here"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(154, 19)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "File to import (Excel):"
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.Location = New System.Drawing.Point(184, 26)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "select file", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, SerializableAppearanceObject37, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtFile.Size = New System.Drawing.Size(1159, 28)
        Me.txtFile.TabIndex = 0
        '
        'lblColDateNr
        '
        Me.lblColDateNr.Location = New System.Drawing.Point(363, 71)
        Me.lblColDateNr.Name = "lblColDateNr"
        Me.lblColDateNr.Size = New System.Drawing.Size(179, 19)
        Me.lblColDateNr.TabIndex = 0
        Me.lblColDateNr.Text = "1st date column number:"
        Me.lblColDateNr.Visible = False
        '
        'lblColumn
        '
        Me.lblColumn.Location = New System.Drawing.Point(724, 73)
        Me.lblColumn.Name = "lblColumn"
        Me.lblColumn.Size = New System.Drawing.Size(80, 19)
        Me.lblColumn.TabIndex = 2
        Me.lblColumn.Text = "(column H)"
        Me.lblColumn.Visible = False
        '
        'txtColDateNr
        '
        Me.txtColDateNr.EditValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.txtColDateNr.Location = New System.Drawing.Point(559, 66)
        Me.txtColDateNr.Name = "txtColDateNr"
        Me.txtColDateNr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, SerializableAppearanceObject41, "", "combo", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, SerializableAppearanceObject45, "", "get", Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtColDateNr.Size = New System.Drawing.Size(150, 30)
        Me.txtColDateNr.TabIndex = 1
        Me.txtColDateNr.Visible = False
        '
        'SaveFileDialogTemplate
        '
        Me.SaveFileDialogTemplate.Filter = "Excel|*.xlsx"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "MediaPlanFile"
        Me.OpenFileDialog1.Filter = "Excel|*.xlsx;*xls"
        '
        'ucConvertMPGridToList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.WizardControl1)
        Me.Name = "ucConvertMPGridToList"
        Me.Size = New System.Drawing.Size(1416, 1112)
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.WelcomeWizardPage1.ResumeLayout(False)
        CType(Me.XtraTabControl_Template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Template.ResumeLayout(False)
        Me.XtraTabPage_Template.ResumeLayout(False)
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Template.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditPiB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditTailNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditSpotNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CompletionWizardPage1.ResumeLayout(False)
        Me.CompletionWizardPage1.PerformLayout()
        CType(Me.XtraTabControl_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Results.ResumeLayout(False)
        Me.XtraTabPage__MediaPlanList.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.GridControl_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_MediaPlanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riYesNoString, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_GetData_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riSpotEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_Details.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_MediaPlanGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Attention.ResumeLayout(False)
        CType(Me.htmlGetDataMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_TemplateHelp.ResumeLayout(False)
        Me.WizardPage_File.ResumeLayout(False)
        CType(Me.SplitContainerControl_SpreadsheetControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_SpreadsheetControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl_SpreadsheetControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_SpreadsheetControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl_SpreadsheetControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_SpreadsheetControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControlZoom1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlZoom1.ResumeLayout(False)
        Me.PanelControlZoom1.PerformLayout()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.txtMediaPlanRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcFile.ResumeLayout(False)
        Me.pcFile.PerformLayout()
        CType(Me.chkUseTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColDateNr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub



End Class
