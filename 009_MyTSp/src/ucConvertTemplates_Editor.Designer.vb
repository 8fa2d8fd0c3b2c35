<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConvertTemplates_Editor
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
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
        Me.MDTsettingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsConvertTemplates_Grid = New MyTSp.dsConvertTemplates_Grid()
        Me.SpreadsheetControl1 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.CommonBar1 = New DevExpress.XtraSpreadsheet.UI.CommonBar()
        Me.SpreadsheetCommandBarButtonItem2 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.barColorCells = New DevExpress.XtraBars.BarButtonItem()
        Me.barFillInExample = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.SpreadsheetFormulaBar1 = New DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar()
        Me.SpreadsheetCommandBarButtonItem1 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem3 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem4 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem5 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem6 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem7 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem8 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem9 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem10 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.SpreadsheetCommandBarButtonItem11 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem()
        Me.barSaveExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.SpreadsheetBarController1 = New DevExpress.XtraSpreadsheet.UI.SpreadsheetBarController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblAction = New DevExpress.XtraEditors.LabelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.UcConvertTemplates_Edit1 = New MyTSp.ucConvertTemplates_Edit()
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
        CType(Me.MDTsettingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsConvertTemplates_Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.SpreadsheetBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbimgStartEndTimeCols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MDTsettingsBindingSource
        '
        Me.MDTsettingsBindingSource.DataMember = "mDTsettings"
        Me.MDTsettingsBindingSource.DataSource = Me.DsConvertTemplates_Grid
        '
        'DsConvertTemplates_Grid
        '
        Me.DsConvertTemplates_Grid.DataSetName = "dsConvertTemplates_Grid"
        Me.DsConvertTemplates_Grid.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SpreadsheetControl1
        '
        Me.SpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl1.Location = New System.Drawing.Point(0, 81)
        Me.SpreadsheetControl1.MenuManager = Me.BarManager1
        Me.SpreadsheetControl1.Name = "SpreadsheetControl1"
        Me.SpreadsheetControl1.Size = New System.Drawing.Size(744, 808)
        Me.SpreadsheetControl1.TabIndex = 2
        Me.SpreadsheetControl1.Text = "SpreadsheetControl1"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.CommonBar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me.SplitContainerControl1.Panel2
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SpreadsheetCommandBarButtonItem1, Me.SpreadsheetCommandBarButtonItem2, Me.SpreadsheetCommandBarButtonItem3, Me.SpreadsheetCommandBarButtonItem4, Me.SpreadsheetCommandBarButtonItem5, Me.SpreadsheetCommandBarButtonItem6, Me.SpreadsheetCommandBarButtonItem7, Me.SpreadsheetCommandBarButtonItem8, Me.SpreadsheetCommandBarButtonItem9, Me.SpreadsheetCommandBarButtonItem10, Me.SpreadsheetCommandBarButtonItem11, Me.barColorCells, Me.barFillInExample, Me.barSaveExcel})
        Me.BarManager1.MaxItemId = 14
        '
        'CommonBar1
        '
        Me.CommonBar1.Control = Me.SpreadsheetControl1
        Me.CommonBar1.DockCol = 0
        Me.CommonBar1.DockRow = 0
        Me.CommonBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.CommonBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SpreadsheetCommandBarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.barColorCells, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barFillInExample, True)})
        Me.CommonBar1.OptionsBar.AllowQuickCustomization = False
        Me.CommonBar1.OptionsBar.DrawDragBorder = False
        Me.CommonBar1.OptionsBar.UseWholeRow = True
        '
        'SpreadsheetCommandBarButtonItem2
        '
        Me.SpreadsheetCommandBarButtonItem2.CommandName = "FileOpen"
        Me.SpreadsheetCommandBarButtonItem2.Id = 1
        Me.SpreadsheetCommandBarButtonItem2.Name = "SpreadsheetCommandBarButtonItem2"
        Me.SpreadsheetCommandBarButtonItem2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barColorCells
        '
        Me.barColorCells.Caption = "Color"
        Me.barColorCells.Description = "Color cells"
        Me.barColorCells.Id = 11
        Me.barColorCells.ImageOptions.Image = My.Resources.Resources.palette_16x16
        Me.barColorCells.ImageOptions.LargeImage = My.Resources.Resources.palette_32x32
        Me.barColorCells.Name = "barColorCells"
        '
        'barFillInExample
        '
        Me.barFillInExample.Caption = "Fill in example"
        Me.barFillInExample.Hint = "Fill in example"
        Me.barFillInExample.Id = 12
        Me.barFillInExample.ImageOptions.Image = My.Resources.Resources.circleinvaliddata_16x16
        Me.barFillInExample.ImageOptions.LargeImage = My.Resources.Resources.circleinvaliddata_32x32
        Me.barFillInExample.Name = "barFillInExample"
        Me.barFillInExample.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Fill in example"
        ToolTipItem1.Text = "Fill in with random values"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barFillInExample.SuperTip = SuperToolTip1
        Me.barFillInExample.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(744, 38)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 889)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(744, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 38)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 851)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(744, 38)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 851)
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 294)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.VGridControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SpreadsheetControl1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitterControl1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SpreadsheetFormulaBar1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.barDockControlLeft)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.barDockControlRight)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.barDockControlBottom)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.barDockControlTop)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1227, 889)
        Me.SplitContainerControl1.SplitterPosition = 474
        Me.SplitContainerControl1.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(6)
        Me.LabelControl1.Size = New System.Drawing.Size(190, 31)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Select first cell with value"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 72)
        Me.SplitterControl1.MinSize = 20
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(744, 9)
        Me.SplitterControl1.TabIndex = 3
        Me.SplitterControl1.TabStop = False
        '
        'SpreadsheetFormulaBar1
        '
        Me.SpreadsheetFormulaBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetFormulaBar1.Location = New System.Drawing.Point(0, 38)
        Me.SpreadsheetFormulaBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SpreadsheetFormulaBar1.MinimumSize = New System.Drawing.Size(0, 34)
        Me.SpreadsheetFormulaBar1.Name = "SpreadsheetFormulaBar1"
        Me.SpreadsheetFormulaBar1.Size = New System.Drawing.Size(744, 34)
        Me.SpreadsheetFormulaBar1.SpreadsheetControl = Me.SpreadsheetControl1
        Me.SpreadsheetFormulaBar1.TabIndex = 4
        '
        'SpreadsheetCommandBarButtonItem1
        '
        Me.SpreadsheetCommandBarButtonItem1.CommandName = "FileNew"
        Me.SpreadsheetCommandBarButtonItem1.Id = 0
        Me.SpreadsheetCommandBarButtonItem1.Name = "SpreadsheetCommandBarButtonItem1"
        '
        'SpreadsheetCommandBarButtonItem3
        '
        Me.SpreadsheetCommandBarButtonItem3.CommandName = "FileSave"
        Me.SpreadsheetCommandBarButtonItem3.Id = 2
        Me.SpreadsheetCommandBarButtonItem3.Name = "SpreadsheetCommandBarButtonItem3"
        '
        'SpreadsheetCommandBarButtonItem4
        '
        Me.SpreadsheetCommandBarButtonItem4.CommandName = "FileSaveAs"
        Me.SpreadsheetCommandBarButtonItem4.Id = 3
        Me.SpreadsheetCommandBarButtonItem4.Name = "SpreadsheetCommandBarButtonItem4"
        Me.SpreadsheetCommandBarButtonItem4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SpreadsheetCommandBarButtonItem5
        '
        Me.SpreadsheetCommandBarButtonItem5.CommandName = "FileQuickPrint"
        Me.SpreadsheetCommandBarButtonItem5.Id = 4
        Me.SpreadsheetCommandBarButtonItem5.Name = "SpreadsheetCommandBarButtonItem5"
        '
        'SpreadsheetCommandBarButtonItem6
        '
        Me.SpreadsheetCommandBarButtonItem6.CommandName = "FilePrint"
        Me.SpreadsheetCommandBarButtonItem6.Id = 5
        Me.SpreadsheetCommandBarButtonItem6.Name = "SpreadsheetCommandBarButtonItem6"
        '
        'SpreadsheetCommandBarButtonItem7
        '
        Me.SpreadsheetCommandBarButtonItem7.CommandName = "FilePrintPreview"
        Me.SpreadsheetCommandBarButtonItem7.Id = 6
        Me.SpreadsheetCommandBarButtonItem7.Name = "SpreadsheetCommandBarButtonItem7"
        '
        'SpreadsheetCommandBarButtonItem8
        '
        Me.SpreadsheetCommandBarButtonItem8.CommandName = "FileUndo"
        Me.SpreadsheetCommandBarButtonItem8.Id = 7
        Me.SpreadsheetCommandBarButtonItem8.Name = "SpreadsheetCommandBarButtonItem8"
        '
        'SpreadsheetCommandBarButtonItem9
        '
        Me.SpreadsheetCommandBarButtonItem9.CommandName = "FileRedo"
        Me.SpreadsheetCommandBarButtonItem9.Id = 8
        Me.SpreadsheetCommandBarButtonItem9.Name = "SpreadsheetCommandBarButtonItem9"
        '
        'SpreadsheetCommandBarButtonItem10
        '
        Me.SpreadsheetCommandBarButtonItem10.CommandName = "FileEncrypt"
        Me.SpreadsheetCommandBarButtonItem10.Id = 9
        Me.SpreadsheetCommandBarButtonItem10.Name = "SpreadsheetCommandBarButtonItem10"
        '
        'SpreadsheetCommandBarButtonItem11
        '
        Me.SpreadsheetCommandBarButtonItem11.CommandName = "FileShowDocumentProperties"
        Me.SpreadsheetCommandBarButtonItem11.Id = 10
        Me.SpreadsheetCommandBarButtonItem11.Name = "SpreadsheetCommandBarButtonItem11"
        '
        'barSaveExcel
        '
        Me.barSaveExcel.Caption = "Save Excel"
        Me.barSaveExcel.Id = 13
        Me.barSaveExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.barSaveExcel.Name = "barSaveExcel"
        ToolTipItem2.Text = "Save to Excel"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barSaveExcel.SuperTip = SuperToolTip2
        '
        'SpreadsheetBarController1
        '
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem1)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem2)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem3)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem4)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem5)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem6)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem7)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem8)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem9)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem10)
        Me.SpreadsheetBarController1.BarItems.Add(Me.SpreadsheetCommandBarButtonItem11)
        Me.SpreadsheetBarController1.Control = Me.SpreadsheetControl1
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblAction)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1227, 48)
        Me.PanelControl1.TabIndex = 5
        '
        'lblAction
        '
        Me.lblAction.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Appearance.Options.UseFont = True
        Me.lblAction.Location = New System.Drawing.Point(264, 11)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(62, 24)
        Me.lblAction.TabIndex = 2
        Me.lblAction.Text = "action"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(133, 7)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(15, 7)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(112, 34)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.UcConvertTemplates_Edit1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 48)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1227, 246)
        Me.PanelControl2.TabIndex = 6
        '
        'UcConvertTemplates_Edit1
        '
        Me.UcConvertTemplates_Edit1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcConvertTemplates_Edit1.HideExtraFields = False
        Me.UcConvertTemplates_Edit1.Location = New System.Drawing.Point(2, 2)
        Me.UcConvertTemplates_Edit1.m_cmb_ctgl_Status = 0
        Me.UcConvertTemplates_Edit1.m_rg_ctgl_Public = 0
        Me.UcConvertTemplates_Edit1.m_ts_ctgl_Defa = False
        Me.UcConvertTemplates_Edit1.m_txt_ctgl_description = Nothing
        Me.UcConvertTemplates_Edit1.m_txt_ctgl_name = Nothing
        Me.UcConvertTemplates_Edit1.m_txtID = "0"
        Me.UcConvertTemplates_Edit1.m_txtID_tooltip = ""
        Me.UcConvertTemplates_Edit1.Name = "UcConvertTemplates_Edit1"
        Me.UcConvertTemplates_Edit1.ReadOnly = False
        Me.UcConvertTemplates_Edit1.Size = New System.Drawing.Size(855, 242)
        Me.UcConvertTemplates_Edit1.TabIndex = 7
        '
        'VGridControl1
        '
        Me.VGridControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.VGridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridControl1.Location = New System.Drawing.Point(0, 31)
        Me.VGridControl1.Name = "VGridControl1"
        Me.VGridControl1.OptionsFilter.AllowFilter = False
        Me.VGridControl1.RecordWidth = 200
        Me.VGridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riGet, Me.riProgDuration, Me.ricmbimgTimeFormat, Me.ricmbTimeFormat, Me.ricmningDateFormat, Me.ricmbDateSeparator, Me.ricmbimgStartEndTimeCols})
        Me.VGridControl1.RowHeaderWidth = 229
        Me.VGridControl1.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.categoryRange, Me.categoryStartTime, Me.categoryProgDuration, Me.categoryOptionalQuality, Me.categoryOther, Me.rowid})
        Me.VGridControl1.ShowButtonMode = DevExpress.XtraVerticalGrid.ShowButtonModeEnum.ShowAlways
        Me.VGridControl1.Size = New System.Drawing.Size(474, 858)
        Me.VGridControl1.TabIndex = 7
        '
        'riGet
        '
        Me.riGet.AutoHeight = False
        Me.riGet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " get ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", "get", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", "select", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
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
        'ucConvertTemplates_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ucConvertTemplates_Editor"
        Me.Size = New System.Drawing.Size(1227, 1183)
        CType(Me.MDTsettingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsConvertTemplates_Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        Me.SplitContainerControl1.Panel1.PerformLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        Me.SplitContainerControl1.Panel2.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.SpreadsheetBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.VGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riGet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riProgDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimgTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmningDateFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbDateSeparator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbimgStartEndTimeCols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DsConvertTemplates_Grid As MyTSp.dsConvertTemplates_Grid
    Friend WithEvents MDTsettingsBindingSource As Windows.Forms.BindingSource
    Friend WithEvents SpreadsheetControl1 As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents CommonBar1 As DevExpress.XtraSpreadsheet.UI.CommonBar
    Friend WithEvents SpreadsheetCommandBarButtonItem1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem2 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem3 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem4 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem5 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem6 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem7 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem8 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem9 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem10 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents SpreadsheetCommandBarButtonItem11 As DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents SpreadsheetFormulaBar1 As DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar
    Friend WithEvents SpreadsheetBarController1 As DevExpress.XtraSpreadsheet.UI.SpreadsheetBarController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblAction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents barColorCells As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barFillInExample As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSaveExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UcConvertTemplates_Edit1 As MyTSp.ucConvertTemplates_Edit
    Friend WithEvents VGridControl1 As DevExpress.XtraVerticalGrid.VGridControl
    Friend WithEvents riGet As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents riProgDuration As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbimgTimeFormat As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbTimeFormat As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ricmningDateFormat As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbDateSeparator As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ricmbimgStartEndTimeCols As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents categoryRange As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowRange As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowDate As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowStartTime_C As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowCode As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowLength As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowStartEndTimeCols As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents categoryStartTime As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowEndTime_C As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSpot As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowProgram As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowNotes As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowbroadcast_id As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents categoryProgDuration As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowProgDuration As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowDateFormat As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowDateSeparator As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTimeFormat As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents categoryOptionalQuality As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowPositionInBreak As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTail As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTailNotes As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowChooseBreak As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSoloSpot As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSplitScreen As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowGraphicInsertion As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowNonPremiumProg As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowBuyingRtg As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowBuyingGRP As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowRtg As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTRP As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents categoryOther As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowSourceID As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowid As DevExpress.XtraVerticalGrid.Rows.EditorRow

End Class
