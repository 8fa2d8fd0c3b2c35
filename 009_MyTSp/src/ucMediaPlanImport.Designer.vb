Partial Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions6 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMediaPlanImport))
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_MP_HasIssues = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.XtraTabControl_Template = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Template = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl_Template = New DevExpress.XtraEditors.GroupControl()
        Me.SpreadsheetControlTemplateExample = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SpreadsheetControlTemplate = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.XtraTabPage_TemplateHelp = New DevExpress.XtraTab.XtraTabPage()
        Me.MemoEditTemplateHelp = New DevExpress.XtraRichEdit.RichEditControl()
        Me.WizardPage_File = New DevExpress.XtraWizard.WizardPage()
        Me.SpreadsheetControlFileToImport = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.pcFile = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.GridControl_ImportResults = New DevExpress.XtraGrid.GridControl()
        Me.GridView_ImportResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riTesNoInt = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.WizardPage_DataFromFile = New DevExpress.XtraWizard.WizardPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_GetData_MediaPlan = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_MediaPlan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riYesNoInt = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_GetData_Spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_GetData_Spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl_Attention = New DevExpress.XtraEditors.GroupControl()
        Me.txtGetDataMessage = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage_MediaPlanHeader = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCompany = New MyTSpLibObj.ucSelect01()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.UcSelectAdvertiser = New MyTSpLibObj.ucSelect01()
        Me.UcSelectChannel = New MyTSpLibObj.ucSelect01()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.UcSelectCampaign = New MyTSpLibObj.ucSelect01()
        Me.gcUpdateOptions = New DevExpress.XtraEditors.GroupControl()
        Me.rgUpdateOptions = New DevExpress.XtraEditors.RadioGroup()
        Me.txtUpdateOptionsDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblUpdateOptionsInfo = New DevExpress.XtraEditors.LabelControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogTemplate = New System.Windows.Forms.SaveFileDialog()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.WelcomeWizardPage1.SuspendLayout()
        CType(Me.XtraTabControl_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl_Template.SuspendLayout()
        Me.XtraTabPage_Template.SuspendLayout()
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Template.SuspendLayout()
        Me.XtraTabPage_TemplateHelp.SuspendLayout()
        Me.WizardPage_File.SuspendLayout()
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcFile.SuspendLayout()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CompletionWizardPage1.SuspendLayout()
        CType(Me.GridControl_ImportResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_ImportResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riTesNoInt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage_DataFromFile.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riYesNoInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_GetData_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_GetData_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Attention.SuspendLayout()
        CType(Me.txtGetDataMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_MediaPlanHeader.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcUpdateOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUpdateOptions.SuspendLayout()
        CType(Me.rgUpdateOptions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateOptionsDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn35
        '
        Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.Caption = "HasIssues"
        Me.GridColumn35.FieldName = "hasissues"
        Me.GridColumn35.MinWidth = 30
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 2
        Me.GridColumn35.Width = 112
        '
        'GridColumn_MP_HasIssues
        '
        Me.GridColumn_MP_HasIssues.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn_MP_HasIssues.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_MP_HasIssues.Caption = "HasIssues"
        Me.GridColumn_MP_HasIssues.FieldName = "hasissues"
        Me.GridColumn_MP_HasIssues.MinWidth = 30
        Me.GridColumn_MP_HasIssues.Name = "GridColumn_MP_HasIssues"
        Me.GridColumn_MP_HasIssues.Visible = True
        Me.GridColumn_MP_HasIssues.VisibleIndex = 2
        Me.GridColumn_MP_HasIssues.Width = 112
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WelcomeWizardPage1)
        Me.WizardControl1.Controls.Add(Me.WizardPage_File)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPage1)
        Me.WizardControl1.Controls.Add(Me.WizardPage_DataFromFile)
        Me.WizardControl1.Controls.Add(Me.XtraTabPage_MediaPlanHeader)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.ImageOptions.ImageWidth = 2
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.WizardPage_File, Me.WizardPage_DataFromFile, Me.XtraTabPage_MediaPlanHeader, Me.CompletionWizardPage1})
        Me.WizardControl1.Size = New System.Drawing.Size(2917, 1112)
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.Controls.Add(Me.XtraTabControl_Template)
        Me.WelcomeWizardPage1.IntroductionText = "Template excel"
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(2867, 913)
        Me.WelcomeWizardPage1.Text = "Welcome to the Media Plan Import wizard"
        '
        'XtraTabControl_Template
        '
        Me.XtraTabControl_Template.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabControl_Template.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Don't show template step anymore  ", -1, True, True, ButtonImageOptions2, SerializableAppearanceObject2, "", CObj(True), Nothing)})
        Me.XtraTabControl_Template.Location = New System.Drawing.Point(2, 33)
        Me.XtraTabControl_Template.Name = "XtraTabControl_Template"
        Me.XtraTabControl_Template.SelectedTabPage = Me.XtraTabPage_Template
        Me.XtraTabControl_Template.Size = New System.Drawing.Size(2864, 847)
        Me.XtraTabControl_Template.TabIndex = 2
        Me.XtraTabControl_Template.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_Template, Me.XtraTabPage_TemplateHelp})
        '
        'XtraTabPage_Template
        '
        Me.XtraTabPage_Template.Controls.Add(Me.GroupControl_Template)
        Me.XtraTabPage_Template.Name = "XtraTabPage_Template"
        Me.XtraTabPage_Template.Size = New System.Drawing.Size(2854, 807)
        Me.XtraTabPage_Template.Text = "Template"
        '
        'GroupControl_Template
        '
        Me.GroupControl_Template.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Template.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplateExample)
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplate)
        ButtonImageOptions4.Image = My.Resources.Resources.save_16x16
        ButtonImageOptions6.Image = My.Resources.Resources.save_16x16
        Me.GroupControl_Template.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save example", True, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, CType(1, Object), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save template", True, ButtonImageOptions6, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, CType(0, Object), -1)})
        Me.GroupControl_Template.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl_Template.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_Template.Name = "GroupControl_Template"
        Me.GroupControl_Template.Size = New System.Drawing.Size(2854, 807)
        Me.GroupControl_Template.TabIndex = 0
        Me.GroupControl_Template.Text = " "
        '
        'SpreadsheetControlTemplateExample
        '
        Me.SpreadsheetControlTemplateExample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControlTemplateExample.Location = New System.Drawing.Point(2, 234)
        Me.SpreadsheetControlTemplateExample.Name = "SpreadsheetControlTemplateExample"
        Me.SpreadsheetControlTemplateExample.Size = New System.Drawing.Size(2850, 571)
        Me.SpreadsheetControlTemplateExample.TabIndex = 1
        Me.SpreadsheetControlTemplateExample.Text = "SpreadsheetControl1"
        '
        'SpreadsheetControlTemplate
        '
        Me.SpreadsheetControlTemplate.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetControlTemplate.Location = New System.Drawing.Point(2, 34)
        Me.SpreadsheetControlTemplate.Name = "SpreadsheetControlTemplate"
        Me.SpreadsheetControlTemplate.Size = New System.Drawing.Size(2850, 200)
        Me.SpreadsheetControlTemplate.TabIndex = 0
        Me.SpreadsheetControlTemplate.Text = "SpreadsheetControl1"
        '
        'XtraTabPage_TemplateHelp
        '
        Me.XtraTabPage_TemplateHelp.Controls.Add(Me.MemoEditTemplateHelp)
        Me.XtraTabPage_TemplateHelp.Name = "XtraTabPage_TemplateHelp"
        Me.XtraTabPage_TemplateHelp.Size = New System.Drawing.Size(2854, 807)
        Me.XtraTabPage_TemplateHelp.Text = "Help"
        '
        'MemoEditTemplateHelp
        '
        Me.MemoEditTemplateHelp.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.MemoEditTemplateHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEditTemplateHelp.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.MemoEditTemplateHelp.Location = New System.Drawing.Point(0, 0)
        Me.MemoEditTemplateHelp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MemoEditTemplateHelp.Name = "MemoEditTemplateHelp"
        Me.MemoEditTemplateHelp.Options.Behavior.CreateNew = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Cut = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Drag = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Open = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.Behavior.Paste = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.MemoEditTemplateHelp.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.MemoEditTemplateHelp.ReadOnly = True
        Me.MemoEditTemplateHelp.Size = New System.Drawing.Size(2854, 807)
        Me.MemoEditTemplateHelp.TabIndex = 12
        Me.MemoEditTemplateHelp.Views.DraftView.BackColor = System.Drawing.Color.Azure
        '
        'WizardPage_File
        '
        Me.WizardPage_File.Controls.Add(Me.SpreadsheetControlFileToImport)
        Me.WizardPage_File.Controls.Add(Me.pcFile)
        Me.WizardPage_File.DescriptionText = "Select file to import"
        Me.WizardPage_File.Name = "WizardPage_File"
        Me.WizardPage_File.Size = New System.Drawing.Size(2869, 895)
        Me.WizardPage_File.Text = "Get file"
        '
        'SpreadsheetControlFileToImport
        '
        Me.SpreadsheetControlFileToImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControlFileToImport.Location = New System.Drawing.Point(0, 83)
        Me.SpreadsheetControlFileToImport.Name = "SpreadsheetControlFileToImport"
        Me.SpreadsheetControlFileToImport.Size = New System.Drawing.Size(2869, 812)
        Me.SpreadsheetControlFileToImport.TabIndex = 1
        Me.SpreadsheetControlFileToImport.Text = "SpreadsheetControl1"
        '
        'pcFile
        '
        Me.pcFile.AllowDrop = True
        Me.pcFile.Controls.Add(Me.LabelControl2)
        Me.pcFile.Controls.Add(Me.LabelControl1)
        Me.pcFile.Controls.Add(Me.txtFile)
        Me.pcFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcFile.Location = New System.Drawing.Point(0, 0)
        Me.pcFile.Name = "pcFile"
        Me.pcFile.Size = New System.Drawing.Size(2869, 83)
        Me.pcFile.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(2720, 60)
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
        Me.txtFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "select file", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject3, SerializableAppearanceObject4, SerializableAppearanceObject5, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFile.Size = New System.Drawing.Size(2660, 28)
        Me.txtFile.TabIndex = 0
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Controls.Add(Me.GridControl_ImportResults)
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(2867, 913)
        '
        'GridControl_ImportResults
        '
        Me.GridControl_ImportResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ImportResults.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ImportResults.MainView = Me.GridView_ImportResults
        Me.GridControl_ImportResults.Name = "GridControl_ImportResults"
        Me.GridControl_ImportResults.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riTesNoInt})
        Me.GridControl_ImportResults.Size = New System.Drawing.Size(2867, 913)
        Me.GridControl_ImportResults.TabIndex = 1
        Me.GridControl_ImportResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_ImportResults})
        '
        'GridView_ImportResults
        '
        Me.GridView_ImportResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumn35
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = True
        GridFormatRule1.Rule = FormatConditionRuleValue1
        Me.GridView_ImportResults.FormatRules.Add(GridFormatRule1)
        Me.GridView_ImportResults.GridControl = Me.GridControl_ImportResults
        Me.GridView_ImportResults.Name = "GridView_ImportResults"
        Me.GridView_ImportResults.OptionsBehavior.Editable = False
        Me.GridView_ImportResults.OptionsView.AutoCalcPreviewLineCount = True
        Me.GridView_ImportResults.OptionsView.ColumnAutoWidth = False
        Me.GridView_ImportResults.OptionsView.ShowAutoFilterRow = True
        Me.GridView_ImportResults.OptionsView.ShowFooter = True
        Me.GridView_ImportResults.OptionsView.ShowGroupedColumns = True
        Me.GridView_ImportResults.OptionsView.ShowGroupPanel = False
        Me.GridView_ImportResults.OptionsView.ShowPreview = True
        Me.GridView_ImportResults.PreviewFieldName = "issues"
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Crt"
        Me.GridColumn10.FieldName = "id"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "id", "{0}")})
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        Me.GridColumn10.Width = 112
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "Status"
        Me.GridColumn34.FieldName = "status"
        Me.GridColumn34.MinWidth = 30
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 1
        Me.GridColumn34.Width = 112
        '
        'GridColumn36
        '
        Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.Caption = "Issues"
        Me.GridColumn36.FieldName = "issues"
        Me.GridColumn36.MinWidth = 30
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Width = 112
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "Date"
        Me.GridColumn37.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn37.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn37.FieldName = "date"
        Me.GridColumn37.MinWidth = 30
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 3
        Me.GridColumn37.Width = 112
        '
        'GridColumn38
        '
        Me.GridColumn38.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.Caption = "StartTime"
        Me.GridColumn38.FieldName = "starttime"
        Me.GridColumn38.MinWidth = 30
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 4
        Me.GridColumn38.Width = 112
        '
        'GridColumn39
        '
        Me.GridColumn39.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "EndTime"
        Me.GridColumn39.FieldName = "endtime"
        Me.GridColumn39.MinWidth = 30
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 5
        Me.GridColumn39.Width = 112
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Program"
        Me.GridColumn40.FieldName = "program"
        Me.GridColumn40.MinWidth = 30
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 6
        Me.GridColumn40.Width = 112
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "SpotName"
        Me.GridColumn41.FieldName = "spotname"
        Me.GridColumn41.MinWidth = 30
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 7
        Me.GridColumn41.Width = 112
        '
        'GridColumn42
        '
        Me.GridColumn42.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.Caption = "SpotDuration"
        Me.GridColumn42.FieldName = "spotduration"
        Me.GridColumn42.MinWidth = 30
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 8
        Me.GridColumn42.Width = 112
        '
        'GridColumn43
        '
        Me.GridColumn43.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn43.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn43.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn43.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn43.Caption = "SpotCode"
        Me.GridColumn43.FieldName = "spotcode"
        Me.GridColumn43.MinWidth = 30
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 9
        Me.GridColumn43.Width = 112
        '
        'GridColumn44
        '
        Me.GridColumn44.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn44.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn44.Caption = "broadcast_id"
        Me.GridColumn44.FieldName = "broadcast_id"
        Me.GridColumn44.MinWidth = 30
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 10
        Me.GridColumn44.Width = 112
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.Caption = "SourceID"
        Me.GridColumn45.FieldName = "sourceid"
        Me.GridColumn45.MinWidth = 30
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 11
        Me.GridColumn45.Width = 112
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "Notes"
        Me.GridColumn46.FieldName = "notes"
        Me.GridColumn46.MinWidth = 30
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 12
        Me.GridColumn46.Width = 112
        '
        'GridColumn47
        '
        Me.GridColumn47.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.Caption = "BuyingRtg"
        Me.GridColumn47.FieldName = "buyingrtg"
        Me.GridColumn47.MinWidth = 30
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 13
        Me.GridColumn47.Width = 112
        '
        'GridColumn48
        '
        Me.GridColumn48.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.Caption = "buyingGRP"
        Me.GridColumn48.FieldName = "buyinggrp"
        Me.GridColumn48.MinWidth = 30
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 14
        Me.GridColumn48.Width = 112
        '
        'GridColumn49
        '
        Me.GridColumn49.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.Caption = "Rtg"
        Me.GridColumn49.FieldName = "rtg"
        Me.GridColumn49.MinWidth = 30
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 15
        Me.GridColumn49.Width = 112
        '
        'GridColumn50
        '
        Me.GridColumn50.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.Caption = "TRP"
        Me.GridColumn50.FieldName = "trp"
        Me.GridColumn50.MinWidth = 30
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 16
        Me.GridColumn50.Width = 112
        '
        'GridColumn51
        '
        Me.GridColumn51.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn51.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn51.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn51.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn51.Caption = "PositionInBreak"
        Me.GridColumn51.FieldName = "positioninbreak"
        Me.GridColumn51.MinWidth = 30
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 17
        Me.GridColumn51.Width = 112
        '
        'GridColumn52
        '
        Me.GridColumn52.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn52.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn52.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn52.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn52.Caption = "Tail"
        Me.GridColumn52.ColumnEdit = Me.riTesNoInt
        Me.GridColumn52.FieldName = "tail"
        Me.GridColumn52.MinWidth = 30
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 18
        Me.GridColumn52.Width = 112
        '
        'riTesNoInt
        '
        Me.riTesNoInt.AutoHeight = False
        Me.riTesNoInt.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle2
        Me.riTesNoInt.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.riTesNoInt.Name = "riTesNoInt"
        Me.riTesNoInt.ValueChecked = 1
        Me.riTesNoInt.ValueUnchecked = 0
        '
        'GridColumn53
        '
        Me.GridColumn53.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn53.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn53.Caption = "TailNotes"
        Me.GridColumn53.FieldName = "tailnotes"
        Me.GridColumn53.MinWidth = 30
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 19
        Me.GridColumn53.Width = 112
        '
        'GridColumn54
        '
        Me.GridColumn54.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn54.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn54.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn54.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn54.Caption = "ChooseBreak"
        Me.GridColumn54.ColumnEdit = Me.riTesNoInt
        Me.GridColumn54.FieldName = "choosebreak"
        Me.GridColumn54.MinWidth = 30
        Me.GridColumn54.Name = "GridColumn54"
        Me.GridColumn54.Visible = True
        Me.GridColumn54.VisibleIndex = 20
        Me.GridColumn54.Width = 112
        '
        'GridColumn55
        '
        Me.GridColumn55.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn55.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn55.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn55.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn55.Caption = "SoloSpot"
        Me.GridColumn55.ColumnEdit = Me.riTesNoInt
        Me.GridColumn55.FieldName = "solospot"
        Me.GridColumn55.MinWidth = 30
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.Visible = True
        Me.GridColumn55.VisibleIndex = 21
        Me.GridColumn55.Width = 112
        '
        'GridColumn56
        '
        Me.GridColumn56.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn56.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn56.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn56.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn56.Caption = "SplitScreen"
        Me.GridColumn56.ColumnEdit = Me.riTesNoInt
        Me.GridColumn56.FieldName = "splitscreen"
        Me.GridColumn56.MinWidth = 30
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.Visible = True
        Me.GridColumn56.VisibleIndex = 22
        Me.GridColumn56.Width = 112
        '
        'GridColumn57
        '
        Me.GridColumn57.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn57.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn57.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn57.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn57.Caption = "GraphicInsertion"
        Me.GridColumn57.ColumnEdit = Me.riTesNoInt
        Me.GridColumn57.FieldName = "graphicinsertion"
        Me.GridColumn57.MinWidth = 30
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.Visible = True
        Me.GridColumn57.VisibleIndex = 23
        Me.GridColumn57.Width = 112
        '
        'GridColumn58
        '
        Me.GridColumn58.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn58.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn58.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn58.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn58.Caption = "NonPremiumProg"
        Me.GridColumn58.ColumnEdit = Me.riTesNoInt
        Me.GridColumn58.FieldName = "nonpremiumprog"
        Me.GridColumn58.MinWidth = 30
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.Visible = True
        Me.GridColumn58.VisibleIndex = 24
        Me.GridColumn58.Width = 112
        '
        'WizardPage_DataFromFile
        '
        Me.WizardPage_DataFromFile.Controls.Add(Me.SplitContainerControl1)
        Me.WizardPage_DataFromFile.Controls.Add(Me.GroupControl_Attention)
        Me.WizardPage_DataFromFile.DescriptionText = "Media Plan items and spot's list identified in file"
        Me.WizardPage_DataFromFile.Name = "WizardPage_DataFromFile"
        Me.WizardPage_DataFromFile.Size = New System.Drawing.Size(2869, 895)
        Me.WizardPage_DataFromFile.Text = "Data from file"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 161)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControl_GetData_MediaPlan)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControl_GetData_Spots)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(2869, 734)
        Me.SplitContainerControl1.SplitterPosition = 254
        Me.SplitContainerControl1.TabIndex = 0
        '
        'GridControl_GetData_MediaPlan
        '
        Me.GridControl_GetData_MediaPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_MediaPlan.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_MediaPlan.MainView = Me.GridView_GetData_MediaPlan
        Me.GridControl_GetData_MediaPlan.Name = "GridControl_GetData_MediaPlan"
        Me.GridControl_GetData_MediaPlan.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riYesNoInt})
        Me.GridControl_GetData_MediaPlan.Size = New System.Drawing.Size(2869, 471)
        Me.GridControl_GetData_MediaPlan.TabIndex = 0
        Me.GridControl_GetData_MediaPlan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_MediaPlan})
        '
        'GridView_GetData_MediaPlan
        '
        Me.GridView_GetData_MediaPlan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn_MP_HasIssues, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33})
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.GridColumn_MP_HasIssues
        GridFormatRule2.Name = "Format0"
        FormatConditionRuleValue2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue2.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = True
        GridFormatRule2.Rule = FormatConditionRuleValue2
        Me.GridView_GetData_MediaPlan.FormatRules.Add(GridFormatRule2)
        Me.GridView_GetData_MediaPlan.GridControl = Me.GridControl_GetData_MediaPlan
        Me.GridView_GetData_MediaPlan.Name = "GridView_GetData_MediaPlan"
        Me.GridView_GetData_MediaPlan.OptionsBehavior.Editable = False
        Me.GridView_GetData_MediaPlan.OptionsView.AutoCalcPreviewLineCount = True
        Me.GridView_GetData_MediaPlan.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_MediaPlan.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_MediaPlan.OptionsView.ShowFooter = True
        Me.GridView_GetData_MediaPlan.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_MediaPlan.OptionsView.ShowGroupPanel = False
        Me.GridView_GetData_MediaPlan.OptionsView.ShowPreview = True
        Me.GridView_GetData_MediaPlan.PreviewFieldName = "issues"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Crt"
        Me.GridColumn8.FieldName = "id"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "id", "{0}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Status"
        Me.GridColumn9.FieldName = "status"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 112
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Issues"
        Me.GridColumn11.FieldName = "issues"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Width = 112
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Date"
        Me.GridColumn12.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn12.FieldName = "date"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        Me.GridColumn12.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "StartTime"
        Me.GridColumn13.FieldName = "starttime"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 4
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "EndTime"
        Me.GridColumn14.FieldName = "endtime"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 5
        Me.GridColumn14.Width = 112
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Program"
        Me.GridColumn15.FieldName = "program"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 6
        Me.GridColumn15.Width = 112
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "SpotName"
        Me.GridColumn16.FieldName = "spotname"
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 7
        Me.GridColumn16.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "SpotDuration"
        Me.GridColumn17.FieldName = "spotduration"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 8
        Me.GridColumn17.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "SpotCode"
        Me.GridColumn18.FieldName = "spotcode"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 9
        Me.GridColumn18.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "broadcast_id"
        Me.GridColumn19.FieldName = "broadcast_id"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 10
        Me.GridColumn19.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "SourceID"
        Me.GridColumn20.FieldName = "sourceid"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 11
        Me.GridColumn20.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Notes"
        Me.GridColumn21.FieldName = "notes"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 12
        Me.GridColumn21.Width = 112
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "BuyingRtg"
        Me.GridColumn22.FieldName = "buyingrtg"
        Me.GridColumn22.MinWidth = 30
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 13
        Me.GridColumn22.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "buyingGRP"
        Me.GridColumn23.FieldName = "buyinggrp"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 14
        Me.GridColumn23.Width = 112
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Rtg"
        Me.GridColumn24.FieldName = "rtg"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 15
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "TRP"
        Me.GridColumn25.FieldName = "trp"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 16
        Me.GridColumn25.Width = 112
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "PositionInBreak"
        Me.GridColumn26.FieldName = "positioninbreak"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 17
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Tail"
        Me.GridColumn27.ColumnEdit = Me.riYesNoInt
        Me.GridColumn27.FieldName = "tail"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 18
        Me.GridColumn27.Width = 112
        '
        'riYesNoInt
        '
        Me.riYesNoInt.AutoHeight = False
        Me.riYesNoInt.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle2
        Me.riYesNoInt.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.riYesNoInt.Name = "riYesNoInt"
        Me.riYesNoInt.ValueChecked = 1
        Me.riYesNoInt.ValueUnchecked = 0
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "TailNotes"
        Me.GridColumn28.FieldName = "tailnotes"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 19
        Me.GridColumn28.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "ChooseBreak"
        Me.GridColumn29.ColumnEdit = Me.riYesNoInt
        Me.GridColumn29.FieldName = "choosebreak"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 20
        Me.GridColumn29.Width = 112
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "SoloSpot"
        Me.GridColumn30.ColumnEdit = Me.riYesNoInt
        Me.GridColumn30.FieldName = "solospot"
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 21
        Me.GridColumn30.Width = 112
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "SplitScreen"
        Me.GridColumn31.ColumnEdit = Me.riYesNoInt
        Me.GridColumn31.FieldName = "splitscreen"
        Me.GridColumn31.MinWidth = 30
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 22
        Me.GridColumn31.Width = 112
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "GraphicInsertion"
        Me.GridColumn32.ColumnEdit = Me.riYesNoInt
        Me.GridColumn32.FieldName = "graphicinsertion"
        Me.GridColumn32.MinWidth = 30
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 23
        Me.GridColumn32.Width = 112
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "NonPremiumProg"
        Me.GridColumn33.ColumnEdit = Me.riYesNoInt
        Me.GridColumn33.FieldName = "nonpremiumprog"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 24
        Me.GridColumn33.Width = 112
        '
        'GridControl_GetData_Spots
        '
        Me.GridControl_GetData_Spots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_GetData_Spots.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_GetData_Spots.MainView = Me.GridView_GetData_Spots
        Me.GridControl_GetData_Spots.Name = "GridControl_GetData_Spots"
        Me.GridControl_GetData_Spots.Size = New System.Drawing.Size(2869, 254)
        Me.GridControl_GetData_Spots.TabIndex = 1
        Me.GridControl_GetData_Spots.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_GetData_Spots})
        '
        'GridView_GetData_Spots
        '
        Me.GridView_GetData_Spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.GridView_GetData_Spots.GridControl = Me.GridControl_GetData_Spots
        Me.GridView_GetData_Spots.Name = "GridView_GetData_Spots"
        Me.GridView_GetData_Spots.OptionsBehavior.Editable = False
        Me.GridView_GetData_Spots.OptionsView.ColumnAutoWidth = False
        Me.GridView_GetData_Spots.OptionsView.ShowAutoFilterRow = True
        Me.GridView_GetData_Spots.OptionsView.ShowFooter = True
        Me.GridView_GetData_Spots.OptionsView.ShowGroupedColumns = True
        Me.GridView_GetData_Spots.OptionsView.ShowGroupPanel = False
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
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "broadcast_id"
        Me.GridColumn6.FieldName = "broadcast_id"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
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
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 450
        '
        'GroupControl_Attention
        '
        Me.GroupControl_Attention.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Attention.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupControl_Attention.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Attention.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl_Attention.Controls.Add(Me.txtGetDataMessage)
        Me.GroupControl_Attention.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_Attention.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_Attention.Name = "GroupControl_Attention"
        Me.GroupControl_Attention.Size = New System.Drawing.Size(2869, 161)
        Me.GroupControl_Attention.TabIndex = 1
        Me.GroupControl_Attention.Text = "ATTENTION!"
        '
        'txtGetDataMessage
        '
        Me.txtGetDataMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGetDataMessage.Location = New System.Drawing.Point(2, 32)
        Me.txtGetDataMessage.Name = "txtGetDataMessage"
        Me.txtGetDataMessage.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtGetDataMessage.Properties.ReadOnly = True
        Me.txtGetDataMessage.Size = New System.Drawing.Size(2865, 127)
        Me.txtGetDataMessage.TabIndex = 0
        '
        'XtraTabPage_MediaPlanHeader
        '
        Me.XtraTabPage_MediaPlanHeader.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage_MediaPlanHeader.Controls.Add(Me.gcUpdateOptions)
        Me.XtraTabPage_MediaPlanHeader.Name = "XtraTabPage_MediaPlanHeader"
        Me.XtraTabPage_MediaPlanHeader.Size = New System.Drawing.Size(2869, 895)
        Me.XtraTabPage_MediaPlanHeader.Text = "Media Plan Header"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.UcSelectCompany)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.txtNotes)
        Me.GroupControl1.Controls.Add(Me.UcSelectAdvertiser)
        Me.GroupControl1.Controls.Add(Me.UcSelectChannel)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.UcSelectCampaign)
        Me.GroupControl1.Location = New System.Drawing.Point(15, 14)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1180, 275)
        Me.GroupControl1.TabIndex = 23
        Me.GroupControl1.Text = "Media Plan Header"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(23, 60)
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
        Me.UcSelectCompany.Location = New System.Drawing.Point(123, 57)
        Me.UcSelectCompany.Name = "UcSelectCompany"
        Me.UcSelectCompany.PopupFormWidth = 0
        Me.UcSelectCompany.Procedure = "prcCompany_ForSelect"
        Me.UcSelectCompany.ShowAllEnabled = True
        Me.UcSelectCompany.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCompany.TabIndex = 8
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(636, 60)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 19)
        Me.LabelControl7.TabIndex = 16
        Me.LabelControl7.Text = "Notes:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(23, 108)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Advertiser:"
        '
        'txtNotes
        '
        Me.txtNotes.EditValue = ""
        Me.txtNotes.Location = New System.Drawing.Point(636, 95)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(483, 131)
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
        Me.UcSelectAdvertiser.Location = New System.Drawing.Point(123, 105)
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
        Me.UcSelectChannel.Location = New System.Drawing.Point(123, 199)
        Me.UcSelectChannel.Name = "UcSelectChannel"
        Me.UcSelectChannel.PopupFormWidth = 0
        Me.UcSelectChannel.Procedure = "prcChannels_ForSelect"
        Me.UcSelectChannel.ShowAllEnabled = True
        Me.UcSelectChannel.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectChannel.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(23, 158)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 19)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Campaign:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(23, 202)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "Channel:"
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
        Me.UcSelectCampaign.Location = New System.Drawing.Point(123, 155)
        Me.UcSelectCampaign.Name = "UcSelectCampaign"
        Me.UcSelectCampaign.PopupFormWidth = 0
        Me.UcSelectCampaign.Procedure = "prcCampaign_ForSelectForCompany"
        Me.UcSelectCampaign.ShowAllEnabled = True
        Me.UcSelectCampaign.Size = New System.Drawing.Size(483, 27)
        Me.UcSelectCampaign.TabIndex = 12
        '
        'gcUpdateOptions
        '
        Me.gcUpdateOptions.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gcUpdateOptions.AppearanceCaption.Options.UseFont = True
        Me.gcUpdateOptions.Controls.Add(Me.rgUpdateOptions)
        Me.gcUpdateOptions.Controls.Add(Me.txtUpdateOptionsDate)
        Me.gcUpdateOptions.Controls.Add(Me.lblUpdateOptionsInfo)
        Me.gcUpdateOptions.Location = New System.Drawing.Point(15, 306)
        Me.gcUpdateOptions.Name = "gcUpdateOptions"
        Me.gcUpdateOptions.Size = New System.Drawing.Size(1180, 232)
        Me.gcUpdateOptions.TabIndex = 22
        Me.gcUpdateOptions.Text = "What do you want to do?"
        '
        'rgUpdateOptions
        '
        Me.rgUpdateOptions.EditValue = 0
        Me.rgUpdateOptions.Location = New System.Drawing.Point(20, 53)
        Me.rgUpdateOptions.Name = "rgUpdateOptions"
        Me.rgUpdateOptions.Properties.Columns = 2
        Me.rgUpdateOptions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Add items to Media Plan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Replace items starting with date")})
        Me.rgUpdateOptions.Size = New System.Drawing.Size(567, 46)
        Me.rgUpdateOptions.TabIndex = 17
        '
        'txtUpdateOptionsDate
        '
        Me.txtUpdateOptionsDate.EditValue = Nothing
        Me.txtUpdateOptionsDate.Enabled = False
        Me.txtUpdateOptionsDate.Location = New System.Drawing.Point(614, 63)
        Me.txtUpdateOptionsDate.Name = "txtUpdateOptionsDate"
        Me.txtUpdateOptionsDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtUpdateOptionsDate.Size = New System.Drawing.Size(179, 27)
        Me.txtUpdateOptionsDate.TabIndex = 21
        '
        'lblUpdateOptionsInfo
        '
        Me.lblUpdateOptionsInfo.AllowHtmlString = True
        Me.lblUpdateOptionsInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblUpdateOptionsInfo.Location = New System.Drawing.Point(20, 115)
        Me.lblUpdateOptionsInfo.Name = "lblUpdateOptionsInfo"
        Me.lblUpdateOptionsInfo.Size = New System.Drawing.Size(1148, 95)
        Me.lblUpdateOptionsInfo.TabIndex = 18
        Me.lblUpdateOptionsInfo.Text = resources.GetString("lblUpdateOptionsInfo.Text")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "MediaPlanFile"
        Me.OpenFileDialog1.Filter = "Excel|*.xlsx;*xls"
        '
        'SaveFileDialogTemplate
        '
        Me.SaveFileDialogTemplate.Filter = "Excel|*.xlsx"
        '
        'ucMediaPlanImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WizardControl1)
        Me.Name = "ucMediaPlanImport"
        Me.Size = New System.Drawing.Size(2917, 1112)
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.WelcomeWizardPage1.ResumeLayout(False)
        CType(Me.XtraTabControl_Template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl_Template.ResumeLayout(False)
        Me.XtraTabPage_Template.ResumeLayout(False)
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Template.ResumeLayout(False)
        Me.XtraTabPage_TemplateHelp.ResumeLayout(False)
        Me.WizardPage_File.ResumeLayout(False)
        CType(Me.pcFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcFile.ResumeLayout(False)
        Me.pcFile.PerformLayout()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CompletionWizardPage1.ResumeLayout(False)
        CType(Me.GridControl_ImportResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_ImportResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riTesNoInt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage_DataFromFile.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_MediaPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riYesNoInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_GetData_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_GetData_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_Attention, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Attention.ResumeLayout(False)
        CType(Me.txtGetDataMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_MediaPlanHeader.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcUpdateOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUpdateOptions.ResumeLayout(False)
        CType(Me.rgUpdateOptions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateOptionsDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateOptionsDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
