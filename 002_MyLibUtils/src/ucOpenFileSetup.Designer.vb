<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOpenFileSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOpenFileSetup))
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
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PersistentRepository1 = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.ricmbStatusOnOff = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbAction = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ricmbFieldsFile = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ripopupMVSS = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.ribtnSelectMVSS = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.UcOpenFile1 = New MyLibUtils.ucOpenFile()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_Sheets = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Sheets = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl_RowCol = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdColHeaderInFirstRow = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBestFitAllColumns = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFirstRow = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridControlFields = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFields = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_File = New DevExpress.XtraGrid.GridControl()
        Me.GridView_File = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.ricmbStatusOnOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbFieldsFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripopupMVSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribtnSelectMVSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl_Sheets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Sheets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl_RowCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl_RowCol.SuspendLayout()
        CType(Me.txtFirstRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_File, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_File, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Mandatory"
        Me.GridColumn10.FieldName = "Mandatory"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 112
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ico_yes.ico")
        Me.ImageList1.Images.SetKeyName(1, "refreshR_16.ico")
        Me.ImageList1.Images.SetKeyName(2, "plusXP.ico")
        Me.ImageList1.Images.SetKeyName(3, "saveblue.ico")
        Me.ImageList1.Images.SetKeyName(4, "exlXP_16.ico")
        Me.ImageList1.Images.SetKeyName(5, "icoYes_04.ico")
        Me.ImageList1.Images.SetKeyName(6, "icoNo_04.ico")
        Me.ImageList1.Images.SetKeyName(7, "premium16.ico")
        Me.ImageList1.Images.SetKeyName(8, "icoCompany_16.ico")
        Me.ImageList1.Images.SetKeyName(9, "Setup01_16.ico")
        Me.ImageList1.Images.SetKeyName(10, "vm01xp_16.ico")
        Me.ImageList1.Images.SetKeyName(11, "Ads2_16.ico")
        Me.ImageList1.Images.SetKeyName(12, "project_16.ico")
        Me.ImageList1.Images.SetKeyName(13, "Ads2T_16.ico")
        Me.ImageList1.Images.SetKeyName(14, "Alert54off16.ico")
        Me.ImageList1.Images.SetKeyName(15, "Alert54_16.ico")
        Me.ImageList1.Images.SetKeyName(16, "xgri_16.ico")
        '
        'PersistentRepository1
        '
        Me.PersistentRepository1.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ricmbStatusOnOff, Me.ricmbAction, Me.ricmbStatus, Me.ricmbFieldsFile, Me.ripopupMVSS, Me.ribtnSelectMVSS})
        '
        'ricmbStatusOnOff
        '
        Me.ricmbStatusOnOff.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbStatusOnOff.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", -1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("A", 0, 5), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("D", 1, 6)})
        Me.ricmbStatusOnOff.Name = "ricmbStatusOnOff"
        Me.ricmbStatusOnOff.SmallImages = Me.ImageList1
        '
        'ricmbAction
        '
        Me.ricmbAction.AutoHeight = False
        Me.ricmbAction.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbAction.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not Found", 0, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Found", 1, 5), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Update", 2, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Add", 3, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Add Synonym", 4, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ignored", 5, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Saved", 6, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Error", 7, 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Error", -1, 4)})
        Me.ricmbAction.Name = "ricmbAction"
        Me.ricmbAction.SmallImages = Me.ImageList1
        '
        'ricmbStatus
        '
        Me.ricmbStatus.AutoHeight = False
        Me.ricmbStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("It's ok", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Update", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Add", 2, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Saved", 3, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Error", 4, 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Disable", 5, 6)})
        Me.ricmbStatus.Name = "ricmbStatus"
        Me.ricmbStatus.SmallImages = Me.ImageList1
        '
        'ricmbFieldsFile
        '
        Me.ricmbFieldsFile.AutoHeight = False
        Me.ricmbFieldsFile.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbFieldsFile.DisplayMember = "FieldFileName"
        Me.ricmbFieldsFile.Name = "ricmbFieldsFile"
        Me.ricmbFieldsFile.PopupView = Me.RepositoryItemGridLookUpEdit1View
        Me.ricmbFieldsFile.ValueMember = "FieldFileNrCol"
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Field"
        Me.GridColumn7.FieldName = "FieldFileName"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "NrCol"
        Me.GridColumn8.FieldName = "FieldFileNrCol"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Used"
        Me.GridColumn9.FieldName = "Used"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'ripopupMVSS
        '
        Me.ripopupMVSS.ActionButtonIndex = 1
        Me.ripopupMVSS.AutoHeight = False
        Me.ripopupMVSS.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Clear selection", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ripopupMVSS.Name = "ripopupMVSS"
        '
        'ribtnSelectMVSS
        '
        Me.ribtnSelectMVSS.AutoHeight = False
        Me.ribtnSelectMVSS.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "select", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribtnSelectMVSS.Name = "ribtnSelectMVSS"
        Me.ribtnSelectMVSS.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'UcOpenFile1
        '
        Me.UcOpenFile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcOpenFile1.FileFilter = "Excel 97-2003|*.xls|Excel|*.xlsx|Text|*.txt"
        Me.UcOpenFile1.FileName = Nothing
        Me.UcOpenFile1.FilterIndex = 1
        Me.UcOpenFile1.InitialDirectory = ""
        Me.UcOpenFile1.Location = New System.Drawing.Point(0, 0)
        Me.UcOpenFile1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.UcOpenFile1.Name = "UcOpenFile1"
        Me.UcOpenFile1.Size = New System.Drawing.Size(1286, 88)
        Me.UcOpenFile1.TabIndex = 0
        Me.UcOpenFile1.Title = "Select File"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 88)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1286, 446)
        Me.GroupControl2.TabIndex = 11
        Me.GroupControl2.Text = "Setup Fields' link"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 34)
        Me.SplitContainerControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControl_Sheets)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl_RowCol)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControlFields)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1282, 410)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 12
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GridControl_Sheets
        '
        Me.GridControl_Sheets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Sheets.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControl_Sheets.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Sheets.MainView = Me.GridView_Sheets
        Me.GridControl_Sheets.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControl_Sheets.Name = "GridControl_Sheets"
        Me.GridControl_Sheets.Size = New System.Drawing.Size(265, 268)
        Me.GridControl_Sheets.TabIndex = 3
        Me.GridControl_Sheets.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Sheets})
        '
        'GridView_Sheets
        '
        Me.GridView_Sheets.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1})
        Me.GridView_Sheets.DetailHeight = 512
        Me.GridView_Sheets.GridControl = Me.GridControl_Sheets
        Me.GridView_Sheets.Name = "GridView_Sheets"
        Me.GridView_Sheets.OptionsBehavior.Editable = False
        Me.GridView_Sheets.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_Sheets.OptionsView.ShowGroupedColumns = True
        Me.GridView_Sheets.OptionsView.ShowGroupPanel = False
        Me.GridView_Sheets.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Sheets"
        Me.GridColumn1.FieldName = "Sheets"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 112
        '
        'LayoutControl_RowCol
        '
        Me.LayoutControl_RowCol.Controls.Add(Me.cmdColHeaderInFirstRow)
        Me.LayoutControl_RowCol.Controls.Add(Me.cmdBestFitAllColumns)
        Me.LayoutControl_RowCol.Controls.Add(Me.txtFirstRow)
        Me.LayoutControl_RowCol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LayoutControl_RowCol.Location = New System.Drawing.Point(0, 268)
        Me.LayoutControl_RowCol.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LayoutControl_RowCol.Name = "LayoutControl_RowCol"
        Me.LayoutControl_RowCol.Root = Me.LayoutControlGroup2
        Me.LayoutControl_RowCol.Size = New System.Drawing.Size(265, 142)
        Me.LayoutControl_RowCol.TabIndex = 4
        Me.LayoutControl_RowCol.Text = "LayoutControl2"
        '
        'cmdColHeaderInFirstRow
        '
        Me.cmdColHeaderInFirstRow.Location = New System.Drawing.Point(18, 52)
        Me.cmdColHeaderInFirstRow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdColHeaderInFirstRow.Name = "cmdColHeaderInFirstRow"
        Me.cmdColHeaderInFirstRow.Size = New System.Drawing.Size(229, 32)
        Me.cmdColHeaderInFirstRow.StyleController = Me.LayoutControl_RowCol
        Me.cmdColHeaderInFirstRow.TabIndex = 22
        Me.cmdColHeaderInFirstRow.Text = "Columns' header in 1st row"
        '
        'cmdBestFitAllColumns
        '
        Me.cmdBestFitAllColumns.Location = New System.Drawing.Point(18, 90)
        Me.cmdBestFitAllColumns.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBestFitAllColumns.Name = "cmdBestFitAllColumns"
        Me.cmdBestFitAllColumns.Size = New System.Drawing.Size(229, 32)
        Me.cmdBestFitAllColumns.StyleController = Me.LayoutControl_RowCol
        Me.cmdBestFitAllColumns.TabIndex = 6
        Me.cmdBestFitAllColumns.Text = "Best Fit All Columns"
        '
        'txtFirstRow
        '
        Me.txtFirstRow.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFirstRow.Location = New System.Drawing.Point(95, 18)
        Me.txtFirstRow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFirstRow.Name = "txtFirstRow"
        Me.txtFirstRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFirstRow.Size = New System.Drawing.Size(152, 28)
        Me.txtFirstRow.StyleController = Me.LayoutControl_RowCol
        Me.txtFirstRow.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(265, 142)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtFirstRow
        Me.LayoutControlItem2.CustomizationFormText = "1st row:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(235, 34)
        Me.LayoutControlItem2.Text = "1st row:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(59, 19)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdBestFitAllColumns
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(235, 40)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdColHeaderInFirstRow
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(235, 38)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'GridControlFields
        '
        Me.GridControlFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlFields.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControlFields.ExternalRepository = Me.PersistentRepository1
        Me.GridControlFields.Location = New System.Drawing.Point(0, 0)
        Me.GridControlFields.MainView = Me.GridViewFields
        Me.GridControlFields.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControlFields.Name = "GridControlFields"
        Me.GridControlFields.Size = New System.Drawing.Size(1002, 410)
        Me.GridControlFields.TabIndex = 1
        Me.GridControlFields.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFields})
        '
        'GridViewFields
        '
        Me.GridViewFields.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn10})
        Me.GridViewFields.DetailHeight = 512
        StyleFormatCondition1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseForeColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.GridColumn10
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = 1
        Me.GridViewFields.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.GridViewFields.GridControl = Me.GridControlFields
        Me.GridViewFields.Name = "GridViewFields"
        Me.GridViewFields.OptionsView.ColumnAutoWidth = False
        Me.GridViewFields.OptionsView.ShowGroupedColumns = True
        Me.GridViewFields.OptionsView.ShowGroupPanel = False
        Me.GridViewFields.PreviewFieldName = "Search"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Field"
        Me.GridColumn2.FieldName = "FieldLocal"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 342
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Value"
        Me.GridColumn3.FieldName = "Value"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.ToolTip = "Value type or posible values"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 150
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "from File"
        Me.GridColumn4.ColumnEdit = Me.ricmbFieldsFile
        Me.GridColumn4.FieldName = "FieldFileNrCol"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 409
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Col.Nr."
        Me.GridColumn5.FieldName = "FieldFileNrCol"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Width = 85
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "isOk"
        Me.GridColumn6.FieldName = "OK"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Width = 90
        '
        'GridControl_File
        '
        Me.GridControl_File.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_File.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControl_File.Location = New System.Drawing.Point(2, 34)
        Me.GridControl_File.MainView = Me.GridView_File
        Me.GridControl_File.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridControl_File.Name = "GridControl_File"
        Me.GridControl_File.Size = New System.Drawing.Size(1282, 275)
        Me.GridControl_File.TabIndex = 2
        Me.GridControl_File.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_File})
        '
        'GridView_File
        '
        Me.GridView_File.DetailHeight = 512
        Me.GridView_File.GridControl = Me.GridControl_File
        Me.GridView_File.Name = "GridView_File"
        Me.GridView_File.OptionsBehavior.Editable = False
        Me.GridView_File.OptionsCustomization.AllowColumnMoving = False
        Me.GridView_File.OptionsCustomization.AllowFilter = False
        Me.GridView_File.OptionsCustomization.AllowGroup = False
        Me.GridView_File.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView_File.OptionsCustomization.AllowSort = False
        Me.GridView_File.OptionsMenu.EnableFooterMenu = False
        Me.GridView_File.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView_File.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView_File.OptionsView.ColumnAutoWidth = False
        Me.GridView_File.OptionsView.ShowGroupedColumns = True
        Me.GridView_File.OptionsView.ShowGroupPanel = False
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.GridControl_File)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 534)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1286, 311)
        Me.GroupControl1.TabIndex = 12
        Me.GroupControl1.Text = "File content"
        '
        'ucOpenFileSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.UcOpenFile1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucOpenFileSetup"
        Me.Size = New System.Drawing.Size(1286, 845)
        CType(Me.ricmbStatusOnOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbFieldsFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripopupMVSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribtnSelectMVSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl_Sheets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Sheets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl_RowCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl_RowCol.ResumeLayout(False)
        CType(Me.txtFirstRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_File, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_File, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PersistentRepository1 As DevExpress.XtraEditors.Repository.PersistentRepository
    Friend WithEvents ricmbStatusOnOff As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbAction As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbFieldsFile As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ripopupMVSS As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents ribtnSelectMVSS As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents UcOpenFile1 As MyLibUtils.ucOpenFile
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl_Sheets As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_Sheets As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl_RowCol As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdColHeaderInFirstRow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBestFitAllColumns As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtFirstRow As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridControlFields As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFields As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl_File As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_File As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl

End Class
