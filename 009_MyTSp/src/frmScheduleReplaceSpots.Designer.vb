<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleReplaceSpots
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleReplaceSpots))
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue3 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule4 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue4 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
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
        Dim FormatConditionRuleValue12 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule13 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue13 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GridColumn4_InOut = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Timeband = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23_replaced = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26_PTout = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33_EPTout = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37_NTout = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24_PTin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27_EPTin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36_NTin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReplace = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl_SpotsToReplace = New DevExpress.XtraGrid.GridControl()
        Me.PersistentRepository1 = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.riAdd = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.riRemove = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.riAddSch = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ricmbTail = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionTail = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ricmbSpecialType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionSpecialTypes = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridView_SpotsToReplace = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl_schedule = New DevExpress.XtraGrid.GridControl()
        Me.GridView_schedule = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_InMP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.richkInMP = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2_mp_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_Spots = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Spots = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl_SpotsReplace = New DevExpress.XtraGrid.GridControl()
        Me.GridView_SpotsReplace = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeRemove = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl_SpotsToReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riAddSch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbTail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionTail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbSpecialType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionSpecialTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_SpotsToReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel2.SuspendLayout()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl3.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl3.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.Panel2.SuspendLayout()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.GridControl_schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richkInMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Spots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GridControl_SpotsReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_SpotsReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn4_InOut
        '
        Me.GridColumn4_InOut.Caption = "InOut"
        Me.GridColumn4_InOut.FieldName = "InOut"
        Me.GridColumn4_InOut.MinWidth = 30
        Me.GridColumn4_InOut.Name = "GridColumn4_InOut"
        Me.GridColumn4_InOut.OptionsColumn.AllowEdit = False
        Me.GridColumn4_InOut.Visible = True
        Me.GridColumn4_InOut.VisibleIndex = 6
        Me.GridColumn4_InOut.Width = 112
        '
        'GridColumn_Timeband
        '
        Me.GridColumn_Timeband.Caption = "Timeband"
        Me.GridColumn_Timeband.FieldName = "Timeband"
        Me.GridColumn_Timeband.MinWidth = 30
        Me.GridColumn_Timeband.Name = "GridColumn_Timeband"
        Me.GridColumn_Timeband.OptionsColumn.AllowEdit = False
        Me.GridColumn_Timeband.Visible = True
        Me.GridColumn_Timeband.VisibleIndex = 5
        Me.GridColumn_Timeband.Width = 112
        '
        'GridColumn23_replaced
        '
        Me.GridColumn23_replaced.Caption = "replaced"
        Me.GridColumn23_replaced.FieldName = "replaced"
        Me.GridColumn23_replaced.MinWidth = 30
        Me.GridColumn23_replaced.Name = "GridColumn23_replaced"
        Me.GridColumn23_replaced.OptionsColumn.AllowEdit = False
        Me.GridColumn23_replaced.Visible = True
        Me.GridColumn23_replaced.VisibleIndex = 15
        Me.GridColumn23_replaced.Width = 112
        '
        'GridColumn26_PTout
        '
        Me.GridColumn26_PTout.Caption = "PTout"
        Me.GridColumn26_PTout.FieldName = "PTout"
        Me.GridColumn26_PTout.MinWidth = 30
        Me.GridColumn26_PTout.Name = "GridColumn26_PTout"
        Me.GridColumn26_PTout.OptionsColumn.AllowEdit = False
        Me.GridColumn26_PTout.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PTout", "{0:0.##}")})
        Me.GridColumn26_PTout.Visible = True
        Me.GridColumn26_PTout.VisibleIndex = 4
        Me.GridColumn26_PTout.Width = 112
        '
        'GridColumn33_EPTout
        '
        Me.GridColumn33_EPTout.Caption = "EPTout"
        Me.GridColumn33_EPTout.FieldName = "EPTout"
        Me.GridColumn33_EPTout.MinWidth = 30
        Me.GridColumn33_EPTout.Name = "GridColumn33_EPTout"
        Me.GridColumn33_EPTout.OptionsColumn.AllowEdit = False
        Me.GridColumn33_EPTout.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "EPTout", "{0:0.##}")})
        Me.GridColumn33_EPTout.Visible = True
        Me.GridColumn33_EPTout.VisibleIndex = 6
        Me.GridColumn33_EPTout.Width = 112
        '
        'GridColumn37_NTout
        '
        Me.GridColumn37_NTout.Caption = "NTout"
        Me.GridColumn37_NTout.FieldName = "NTout"
        Me.GridColumn37_NTout.MinWidth = 30
        Me.GridColumn37_NTout.Name = "GridColumn37_NTout"
        Me.GridColumn37_NTout.OptionsColumn.AllowEdit = False
        Me.GridColumn37_NTout.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NTout", "{0:0.##}")})
        Me.GridColumn37_NTout.Visible = True
        Me.GridColumn37_NTout.VisibleIndex = 8
        Me.GridColumn37_NTout.Width = 112
        '
        'GridColumn24_PTin
        '
        Me.GridColumn24_PTin.Caption = "PTin"
        Me.GridColumn24_PTin.FieldName = "PTin"
        Me.GridColumn24_PTin.MinWidth = 30
        Me.GridColumn24_PTin.Name = "GridColumn24_PTin"
        Me.GridColumn24_PTin.OptionsColumn.AllowEdit = False
        Me.GridColumn24_PTin.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PTin", "{0:0.##}")})
        Me.GridColumn24_PTin.Visible = True
        Me.GridColumn24_PTin.VisibleIndex = 3
        Me.GridColumn24_PTin.Width = 112
        '
        'GridColumn27_EPTin
        '
        Me.GridColumn27_EPTin.Caption = "EPTin"
        Me.GridColumn27_EPTin.FieldName = "EPTin"
        Me.GridColumn27_EPTin.MinWidth = 30
        Me.GridColumn27_EPTin.Name = "GridColumn27_EPTin"
        Me.GridColumn27_EPTin.OptionsColumn.AllowEdit = False
        Me.GridColumn27_EPTin.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "EPTin", "{0:0.##}")})
        Me.GridColumn27_EPTin.Visible = True
        Me.GridColumn27_EPTin.VisibleIndex = 5
        Me.GridColumn27_EPTin.Width = 112
        '
        'GridColumn36_NTin
        '
        Me.GridColumn36_NTin.Caption = "NTin"
        Me.GridColumn36_NTin.FieldName = "NTin"
        Me.GridColumn36_NTin.MinWidth = 30
        Me.GridColumn36_NTin.Name = "GridColumn36_NTin"
        Me.GridColumn36_NTin.OptionsColumn.AllowEdit = False
        Me.GridColumn36_NTin.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NTin", "{0:0.##}")})
        Me.GridColumn36_NTin.Visible = True
        Me.GridColumn36_NTin.VisibleIndex = 7
        Me.GridColumn36_NTin.Width = 112
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdReplace)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 875)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1628, 59)
        Me.PanelControl1.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(1472, 13)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdReplace
        '
        Me.cmdReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReplace.Location = New System.Drawing.Point(1334, 13)
        Me.cmdReplace.Name = "cmdReplace"
        Me.cmdReplace.Size = New System.Drawing.Size(112, 34)
        Me.cmdReplace.TabIndex = 0
        Me.cmdReplace.Text = "Replace"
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
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1628, 875)
        Me.SplitContainerControl1.SplitterPosition = 203
        Me.SplitContainerControl1.TabIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.GridControl_SpotsToReplace)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1628, 203)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "Commercials to be replaced:"
        '
        'GridControl_SpotsToReplace
        '
        Me.GridControl_SpotsToReplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_SpotsToReplace.ExternalRepository = Me.PersistentRepository1
        Me.GridControl_SpotsToReplace.Location = New System.Drawing.Point(2, 32)
        Me.GridControl_SpotsToReplace.MainView = Me.GridView_SpotsToReplace
        Me.GridControl_SpotsToReplace.Name = "GridControl_SpotsToReplace"
        Me.GridControl_SpotsToReplace.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridControl_SpotsToReplace.Size = New System.Drawing.Size(1624, 169)
        Me.GridControl_SpotsToReplace.TabIndex = 2
        Me.GridControl_SpotsToReplace.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_SpotsToReplace})
        '
        'PersistentRepository1
        '
        Me.PersistentRepository1.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riAdd, Me.riRemove, Me.riAddSch, Me.ricmbTail, Me.ricmbSpecialType})
        '
        'riAdd
        '
        EditorButtonImageOptions1.Image = My.Resources.Resources._2_rightarrow_16
        SerializableAppearanceObject1.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject1.Options.UseForeColor = True
        SerializableAppearanceObject2.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject2.Options.UseForeColor = True
        SerializableAppearanceObject3.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject3.Options.UseForeColor = True
        SerializableAppearanceObject4.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject4.Options.UseForeColor = True
        Me.riAdd.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Add ", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riAdd.Name = "riAdd"
        Me.riAdd.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'riRemove
        '
        EditorButtonImageOptions2.Image = My.Resources.Resources.inputcancel_16x16
        SerializableAppearanceObject5.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject5.Options.UseForeColor = True
        SerializableAppearanceObject6.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject6.Options.UseForeColor = True
        SerializableAppearanceObject7.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject7.Options.UseForeColor = True
        SerializableAppearanceObject8.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject8.Options.UseForeColor = True
        Me.riRemove.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Remove ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riRemove.Name = "riRemove"
        Me.riRemove.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'riAddSch
        '
        Me.riAddSch.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources._2_rightarrow_16
        SerializableAppearanceObject9.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject9.Options.UseForeColor = True
        SerializableAppearanceObject10.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject10.Options.UseForeColor = True
        SerializableAppearanceObject11.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject11.Options.UseForeColor = True
        SerializableAppearanceObject12.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject12.Options.UseForeColor = True
        Me.riAddSch.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Add ", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.riAddSch.Name = "riAddSch"
        Me.riAddSch.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ricmbTail
        '
        Me.ricmbTail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbTail.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tt", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("tT", 2, 2)})
        Me.ricmbTail.Name = "ricmbTail"
        Me.ricmbTail.SmallImages = Me.ImageCollectionTail
        '
        'ImageCollectionTail
        '
        Me.ImageCollectionTail.ImageStream = CType(resources.GetObject("ImageCollectionTail.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionTail.InsertImage(My.Resources.Resources._16x16_png, "_16x16_png", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionTail.Images.SetKeyName(0, "_16x16_png")
        Me.ImageCollectionTail.InsertImage(My.Resources.Resources.footprint_blue_png_16, "footprint_blue_png_16", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionTail.Images.SetKeyName(1, "footprint_blue_png_16")
        Me.ImageCollectionTail.InsertImage(My.Resources.Resources.footprint_png_16, "footprint_png_16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionTail.Images.SetKeyName(2, "footprint_png_16")
        '
        'ricmbSpecialType
        '
        Me.ricmbSpecialType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbSpecialType.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Alc", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("G", 2, 2)})
        Me.ricmbSpecialType.Name = "ricmbSpecialType"
        Me.ricmbSpecialType.SmallImages = Me.ImageCollectionSpecialTypes
        '
        'ImageCollectionSpecialTypes
        '
        Me.ImageCollectionSpecialTypes.ImageStream = CType(resources.GetObject("ImageCollectionSpecialTypes.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionSpecialTypes.InsertImage(My.Resources.Resources._16x16_png, "_16x16_png", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionSpecialTypes.Images.SetKeyName(0, "_16x16_png")
        Me.ImageCollectionSpecialTypes.InsertImage(My.Resources.Resources.bottle_5, "bottle_5", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionSpecialTypes.Images.SetKeyName(1, "bottle_5")
        Me.ImageCollectionSpecialTypes.InsertImage(My.Resources.Resources.dice_blue, "dice_blue", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionSpecialTypes.Images.SetKeyName(2, "dice_blue")
        '
        'GridView_SpotsToReplace
        '
        Me.GridView_SpotsToReplace.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn45, Me.GridColumn44, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn31, Me.GridColumn32, Me.GridColumn34, Me.GridColumn35})
        Me.GridView_SpotsToReplace.GridControl = Me.GridControl_SpotsToReplace
        Me.GridView_SpotsToReplace.Name = "GridView_SpotsToReplace"
        Me.GridView_SpotsToReplace.OptionsBehavior.Editable = False
        Me.GridView_SpotsToReplace.OptionsBehavior.ReadOnly = True
        Me.GridView_SpotsToReplace.OptionsView.ColumnAutoWidth = False
        Me.GridView_SpotsToReplace.OptionsView.ShowFooter = True
        Me.GridView_SpotsToReplace.OptionsView.ShowGroupedColumns = True
        Me.GridView_SpotsToReplace.OptionsView.ShowGroupPanel = False
        Me.GridView_SpotsToReplace.OptionsView.ShowIndicator = False
        Me.GridView_SpotsToReplace.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn28, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Commercial"
        Me.GridColumn28.FieldName = "MPspname"
        Me.GridColumn28.MinWidth = 30
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "MPspname", "{0}")})
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 0
        Me.GridColumn28.Width = 112
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Lg"
        Me.GridColumn29.FieldName = "MPsplg"
        Me.GridColumn29.MinWidth = 30
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "MPsplg", "{0:0.##}")})
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 1
        Me.GridColumn29.Width = 69
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Code"
        Me.GridColumn30.FieldName = "as_code"
        Me.GridColumn30.MinWidth = 30
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 2
        Me.GridColumn30.Width = 40
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "TopTail"
        Me.GridColumn45.ColumnEdit = Me.ricmbTail
        Me.GridColumn45.FieldName = "cm_istail"
        Me.GridColumn45.MinWidth = 30
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 3
        Me.GridColumn45.Width = 70
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "ST"
        Me.GridColumn44.ColumnEdit = Me.ricmbSpecialType
        Me.GridColumn44.FieldName = "as_special_type"
        Me.GridColumn44.MinWidth = 30
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.ToolTip = "Special Type"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 4
        Me.GridColumn44.Width = 55
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Timeslot"
        Me.GridColumn40.FieldName = "Timeslot"
        Me.GridColumn40.MinWidth = 30
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 5
        Me.GridColumn40.Width = 112
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Timeband"
        Me.GridColumn41.FieldName = "Timeband"
        Me.GridColumn41.MinWidth = 30
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 6
        Me.GridColumn41.Width = 112
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "DPtimeslot"
        Me.GridColumn42.FieldName = "DPtimeslot"
        Me.GridColumn42.MinWidth = 30
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 7
        Me.GridColumn42.Width = 112
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "DPprogramul"
        Me.GridColumn43.FieldName = "DPprogramul"
        Me.GridColumn43.MinWidth = 30
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 8
        Me.GridColumn43.Width = 112
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Campaign"
        Me.GridColumn31.FieldName = "pr_name"
        Me.GridColumn31.MinWidth = 30
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 9
        Me.GridColumn31.Width = 112
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Advertiser"
        Me.GridColumn32.FieldName = "cl_name"
        Me.GridColumn32.MinWidth = 30
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 10
        Me.GridColumn32.Width = 112
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "TVDID"
        Me.GridColumn34.FieldName = "as_TVDID"
        Me.GridColumn34.MinWidth = 30
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 11
        Me.GridColumn34.Width = 112
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "broadcast_id"
        Me.GridColumn35.FieldName = "broadcast_id"
        Me.GridColumn35.MinWidth = 30
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 12
        Me.GridColumn35.Width = 112
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1628, 663)
        Me.SplitContainerControl2.SplitterPosition = 1083
        Me.SplitContainerControl2.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.SplitContainerControl3)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1083, 663)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = "Available commercials"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.Location = New System.Drawing.Point(2, 32)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.GridControl_schedule)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.GridControl_Spots)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(1079, 629)
        Me.SplitContainerControl3.SplitterPosition = 309
        Me.SplitContainerControl3.TabIndex = 0
        '
        'GridControl_schedule
        '
        Me.GridControl_schedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_schedule.ExternalRepository = Me.PersistentRepository1
        Me.GridControl_schedule.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_schedule.MainView = Me.GridView_schedule
        Me.GridControl_schedule.Name = "GridControl_schedule"
        Me.GridControl_schedule.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.richkInMP})
        Me.GridControl_schedule.Size = New System.Drawing.Size(1079, 311)
        Me.GridControl_schedule.TabIndex = 1
        Me.GridControl_schedule.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_schedule})
        '
        'GridView_schedule
        '
        Me.GridView_schedule.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn38, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn15, Me.GridColumn_Timeband, Me.GridColumn4_InOut, Me.GridColumn17, Me.GridColumn18, Me.GridColumn22, Me.GridColumn23, Me.GridColumn48, Me.GridColumn_InMP, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn2_mp_id, Me.GridColumn23_replaced, Me.GridColumn33, Me.GridColumn36})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumn4_InOut
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.ForeColor = System.Drawing.Color.Red
        FormatConditionRuleValue1.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = "OUT"
        GridFormatRule1.Rule = FormatConditionRuleValue1
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.GridColumn_Timeband
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleValue2.Appearance.BackColor = System.Drawing.Color.LightCyan
        FormatConditionRuleValue2.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = "PT"
        GridFormatRule2.Rule = FormatConditionRuleValue2
        GridFormatRule3.ApplyToRow = True
        GridFormatRule3.Column = Me.GridColumn23_replaced
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleValue3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue3.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue3.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue3.Value1 = 1
        GridFormatRule3.Rule = FormatConditionRuleValue3
        GridFormatRule4.ApplyToRow = True
        GridFormatRule4.Column = Me.GridColumn23_replaced
        GridFormatRule4.Name = "Format3"
        FormatConditionRuleValue4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue4.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue4.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue4.Value1 = 2
        GridFormatRule4.Rule = FormatConditionRuleValue4
        Me.GridView_schedule.FormatRules.Add(GridFormatRule1)
        Me.GridView_schedule.FormatRules.Add(GridFormatRule2)
        Me.GridView_schedule.FormatRules.Add(GridFormatRule3)
        Me.GridView_schedule.FormatRules.Add(GridFormatRule4)
        Me.GridView_schedule.GridControl = Me.GridControl_schedule
        Me.GridView_schedule.Name = "GridView_schedule"
        Me.GridView_schedule.OptionsBehavior.ReadOnly = True
        Me.GridView_schedule.OptionsSelection.MultiSelect = True
        Me.GridView_schedule.OptionsView.ColumnAutoWidth = False
        Me.GridView_schedule.OptionsView.ShowAutoFilterRow = True
        Me.GridView_schedule.OptionsView.ShowFooter = True
        Me.GridView_schedule.OptionsView.ShowGroupedColumns = True
        Me.GridView_schedule.OptionsView.ShowGroupPanel = False
        Me.GridView_schedule.OptionsView.ShowIndicator = False
        Me.GridView_schedule.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn15, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Add"
        Me.GridColumn38.ColumnEdit = Me.riAddSch
        Me.GridColumn38.MinWidth = 30
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 0
        Me.GridColumn38.Width = 112
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Commercial"
        Me.GridColumn19.FieldName = "MPspname"
        Me.GridColumn19.MinWidth = 30
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        Me.GridColumn19.Width = 112
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Lg"
        Me.GridColumn20.FieldName = "MPsplg"
        Me.GridColumn20.MinWidth = 30
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 2
        Me.GridColumn20.Width = 112
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Code"
        Me.GridColumn21.FieldName = "as_code"
        Me.GridColumn21.MinWidth = 30
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        Me.GridColumn21.Width = 40
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Timeslot"
        Me.GridColumn15.FieldName = "Timeslot"
        Me.GridColumn15.MinWidth = 30
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "Timeslot", "{0:n0}")})
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 4
        Me.GridColumn15.Width = 112
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "P.Timeslot"
        Me.GridColumn17.FieldName = "DPtimeslot"
        Me.GridColumn17.MinWidth = 30
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 7
        Me.GridColumn17.Width = 112
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Program"
        Me.GridColumn18.FieldName = "DPprogramul"
        Me.GridColumn18.MinWidth = 30
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 8
        Me.GridColumn18.Width = 112
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Campaign"
        Me.GridColumn22.FieldName = "pr_name"
        Me.GridColumn22.MinWidth = 30
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 9
        Me.GridColumn22.Width = 112
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Advertiser"
        Me.GridColumn23.FieldName = "cl_name"
        Me.GridColumn23.MinWidth = 30
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = False
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 10
        Me.GridColumn23.Width = 112
        '
        'GridColumn_InMP
        '
        Me.GridColumn_InMP.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn_InMP.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_InMP.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn_InMP.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn_InMP.Caption = "inMP"
        Me.GridColumn_InMP.ColumnEdit = Me.richkInMP
        Me.GridColumn_InMP.FieldName = "InMP"
        Me.GridColumn_InMP.MinWidth = 30
        Me.GridColumn_InMP.Name = "GridColumn_InMP"
        Me.GridColumn_InMP.OptionsColumn.AllowEdit = False
        Me.GridColumn_InMP.ToolTip = "Spot is in Mediaplan"
        Me.GridColumn_InMP.UnboundDataType = GetType(Boolean)
        Me.GridColumn_InMP.UnboundExpression = "Iif([mp_id] > 0, True, False)"
        Me.GridColumn_InMP.Visible = True
        Me.GridColumn_InMP.VisibleIndex = 12
        Me.GridColumn_InMP.Width = 65
        '
        'richkInMP
        '
        Me.richkInMP.AutoHeight = False
        Me.richkInMP.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.richkInMP.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.richkInMP.Name = "richkInMP"
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "TVDID"
        Me.GridColumn24.FieldName = "as_TVDID"
        Me.GridColumn24.MinWidth = 30
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 13
        Me.GridColumn24.Width = 112
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "broadcast_id"
        Me.GridColumn25.FieldName = "broadcast_id"
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.AllowEdit = False
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 14
        Me.GridColumn25.Width = 112
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "webTSstatus"
        Me.GridColumn26.FieldName = "webTSstatus"
        Me.GridColumn26.MinWidth = 30
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowEdit = False
        Me.GridColumn26.Width = 112
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "dpi_webTSstatus"
        Me.GridColumn27.FieldName = "dpi_webTSstatus"
        Me.GridColumn27.MinWidth = 30
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.Width = 112
        '
        'GridColumn2_mp_id
        '
        Me.GridColumn2_mp_id.Caption = "mp_id"
        Me.GridColumn2_mp_id.FieldName = "mp_id"
        Me.GridColumn2_mp_id.MinWidth = 30
        Me.GridColumn2_mp_id.Name = "GridColumn2_mp_id"
        Me.GridColumn2_mp_id.OptionsColumn.AllowEdit = False
        Me.GridColumn2_mp_id.Width = 112
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "cm_ID"
        Me.GridColumn33.FieldName = "cm_ID"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.AllowEdit = False
        Me.GridColumn33.Width = 112
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "cm_ch_ID"
        Me.GridColumn36.FieldName = "cm_ch_ID"
        Me.GridColumn36.MinWidth = 30
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.Width = 112
        '
        'GridControl_Spots
        '
        Me.GridControl_Spots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Spots.ExternalRepository = Me.PersistentRepository1
        Me.GridControl_Spots.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Spots.MainView = Me.GridView_Spots
        Me.GridControl_Spots.Name = "GridControl_Spots"
        Me.GridControl_Spots.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.GridControl_Spots.Size = New System.Drawing.Size(1079, 309)
        Me.GridControl_Spots.TabIndex = 2
        Me.GridControl_Spots.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Spots})
        '
        'GridView_Spots
        '
        Me.GridView_Spots.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn37, Me.GridColumn1, Me.GridColumn2, Me.GridColumn24_PTin, Me.GridColumn26_PTout, Me.GridColumn27_EPTin, Me.GridColumn33_EPTout, Me.GridColumn36_NTin, Me.GridColumn37_NTout, Me.GridColumn3, Me.GridColumn46, Me.GridColumn4, Me.GridColumn5, Me.GridColumn47, Me.GridColumn6, Me.GridColumn7})
        GridFormatRule5.Column = Me.GridColumn26_PTout
        GridFormatRule5.Name = "Format0"
        FormatConditionRuleValue5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue5.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue5.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue5.Value1 = 0
        GridFormatRule5.Rule = FormatConditionRuleValue5
        GridFormatRule6.Column = Me.GridColumn33_EPTout
        GridFormatRule6.Name = "Format1"
        FormatConditionRuleValue6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue6.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue6.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue6.Value1 = 0
        GridFormatRule6.Rule = FormatConditionRuleValue6
        GridFormatRule7.Column = Me.GridColumn37_NTout
        GridFormatRule7.Name = "Format2"
        FormatConditionRuleValue7.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue7.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue7.Condition = DevExpress.XtraEditors.FormatCondition.NotEqual
        FormatConditionRuleValue7.Value1 = 0
        GridFormatRule7.Rule = FormatConditionRuleValue7
        GridFormatRule8.Column = Me.GridColumn26_PTout
        GridFormatRule8.Name = "Format3"
        FormatConditionRuleValue8.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue8.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue8.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue8.Value1 = 0
        GridFormatRule8.Rule = FormatConditionRuleValue8
        GridFormatRule9.Column = Me.GridColumn33_EPTout
        GridFormatRule9.Name = "Format4"
        FormatConditionRuleValue9.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue9.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue9.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue9.Value1 = 0
        GridFormatRule9.Rule = FormatConditionRuleValue9
        GridFormatRule10.Column = Me.GridColumn37_NTout
        GridFormatRule10.Name = "Format5"
        FormatConditionRuleValue10.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue10.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue10.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue10.Value1 = 0
        GridFormatRule10.Rule = FormatConditionRuleValue10
        GridFormatRule11.Column = Me.GridColumn24_PTin
        GridFormatRule11.Name = "Format6"
        FormatConditionRuleValue11.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue11.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue11.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue11.Value1 = 0
        GridFormatRule11.Rule = FormatConditionRuleValue11
        GridFormatRule12.Column = Me.GridColumn27_EPTin
        GridFormatRule12.Name = "Format7"
        FormatConditionRuleValue12.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue12.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue12.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue12.Value1 = 0
        GridFormatRule12.Rule = FormatConditionRuleValue12
        GridFormatRule13.Column = Me.GridColumn36_NTin
        GridFormatRule13.Name = "Format8"
        FormatConditionRuleValue13.Appearance.ForeColor = System.Drawing.Color.Transparent
        FormatConditionRuleValue13.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue13.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue13.Value1 = 0
        GridFormatRule13.Rule = FormatConditionRuleValue13
        Me.GridView_Spots.FormatRules.Add(GridFormatRule5)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule6)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule7)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule8)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule9)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule10)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule11)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule12)
        Me.GridView_Spots.FormatRules.Add(GridFormatRule13)
        Me.GridView_Spots.GridControl = Me.GridControl_Spots
        Me.GridView_Spots.Name = "GridView_Spots"
        Me.GridView_Spots.OptionsBehavior.ReadOnly = True
        Me.GridView_Spots.OptionsView.ColumnAutoWidth = False
        Me.GridView_Spots.OptionsView.ShowAutoFilterRow = True
        Me.GridView_Spots.OptionsView.ShowFooter = True
        Me.GridView_Spots.OptionsView.ShowGroupedColumns = True
        Me.GridView_Spots.OptionsView.ShowGroupPanel = False
        Me.GridView_Spots.OptionsView.ShowIndicator = False
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Add"
        Me.GridColumn37.ColumnEdit = Me.riAdd
        Me.GridColumn37.MinWidth = 30
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 0
        Me.GridColumn37.Width = 90
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Commercial"
        Me.GridColumn1.FieldName = "MPspname"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "MPspname", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Lg"
        Me.GridColumn2.FieldName = "MPsplg"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 69
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Code"
        Me.GridColumn3.FieldName = "as_code"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 9
        Me.GridColumn3.Width = 40
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "ST"
        Me.GridColumn46.ColumnEdit = Me.ricmbSpecialType
        Me.GridColumn46.FieldName = "as_special_type"
        Me.GridColumn46.MinWidth = 30
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 10
        Me.GridColumn46.Width = 50
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Campaign"
        Me.GridColumn4.FieldName = "pr_name"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 11
        Me.GridColumn4.Width = 112
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Advertiser"
        Me.GridColumn5.FieldName = "cl_name"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 12
        Me.GridColumn5.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "TVDID"
        Me.GridColumn6.FieldName = "as_TVDID"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 14
        Me.GridColumn6.Width = 112
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "broadcast_id"
        Me.GridColumn7.FieldName = "broadcast_id"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 15
        Me.GridColumn7.Width = 112
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.RepositoryItemCheckEdit2.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.GridControl_SpotsReplace)
        Me.GroupControl3.Controls.Add(Me.lblInfo)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(536, 663)
        Me.GroupControl3.TabIndex = 4
        Me.GroupControl3.Text = "Commercials to replace with"
        '
        'GridControl_SpotsReplace
        '
        Me.GridControl_SpotsReplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_SpotsReplace.ExternalRepository = Me.PersistentRepository1
        Me.GridControl_SpotsReplace.Location = New System.Drawing.Point(2, 68)
        Me.GridControl_SpotsReplace.MainView = Me.GridView_SpotsReplace
        Me.GridControl_SpotsReplace.Name = "GridControl_SpotsReplace"
        Me.GridControl_SpotsReplace.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3, Me.ribeRemove})
        Me.GridControl_SpotsReplace.Size = New System.Drawing.Size(532, 593)
        Me.GridControl_SpotsReplace.TabIndex = 3
        Me.GridControl_SpotsReplace.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_SpotsReplace})
        '
        'GridView_SpotsReplace
        '
        Me.GridView_SpotsReplace.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn49, Me.GridColumn13, Me.GridColumn14, Me.GridColumn39})
        Me.GridView_SpotsReplace.GridControl = Me.GridControl_SpotsReplace
        Me.GridView_SpotsReplace.Name = "GridView_SpotsReplace"
        Me.GridView_SpotsReplace.OptionsBehavior.ReadOnly = True
        Me.GridView_SpotsReplace.OptionsView.ColumnAutoWidth = False
        Me.GridView_SpotsReplace.OptionsView.ShowFooter = True
        Me.GridView_SpotsReplace.OptionsView.ShowGroupedColumns = True
        Me.GridView_SpotsReplace.OptionsView.ShowGroupPanel = False
        Me.GridView_SpotsReplace.OptionsView.ShowIndicator = False
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Remove"
        Me.GridColumn16.ColumnEdit = Me.ribeRemove
        Me.GridColumn16.MinWidth = 30
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 106
        '
        'ribeRemove
        '
        Me.ribeRemove.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.inputcancel_16x16
        SerializableAppearanceObject13.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject13.Options.UseForeColor = True
        SerializableAppearanceObject14.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject14.Options.UseForeColor = True
        SerializableAppearanceObject15.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject15.Options.UseForeColor = True
        SerializableAppearanceObject16.ForeColor = System.Drawing.Color.Black
        SerializableAppearanceObject16.Options.UseForeColor = True
        Me.ribeRemove.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Remove ", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeRemove.Name = "ribeRemove"
        Me.ribeRemove.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Commercial"
        Me.GridColumn8.FieldName = "MPspname"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "MPspname", "{0}")})
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 112
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Lg"
        Me.GridColumn9.FieldName = "MPsplg"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "MPsplg", "{0:0.##}")})
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 69
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Code"
        Me.GridColumn10.FieldName = "as_code"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 40
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Campaign"
        Me.GridColumn11.FieldName = "pr_name"
        Me.GridColumn11.MinWidth = 30
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        Me.GridColumn11.Width = 112
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Advertiser"
        Me.GridColumn12.FieldName = "cl_name"
        Me.GridColumn12.MinWidth = 30
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 5
        Me.GridColumn12.Width = 112
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "TVDID"
        Me.GridColumn13.FieldName = "as_TVDID"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 7
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "broadcast_id"
        Me.GridColumn14.FieldName = "broadcast_id"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 8
        Me.GridColumn14.Width = 112
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "cm_ID"
        Me.GridColumn39.FieldName = "cm_ID"
        Me.GridColumn39.MinWidth = 30
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowEdit = False
        Me.GridColumn39.Width = 112
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
        Me.RepositoryItemCheckEdit3.ImageOptions.ImageChecked = My.Resources.Resources.iconsetsymbols3_16x16
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'lblInfo
        '
        Me.lblInfo.AllowHtmlString = True
        Me.lblInfo.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Appearance.Options.UseFont = True
        Me.lblInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Location = New System.Drawing.Point(2, 32)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(6)
        Me.lblInfo.Size = New System.Drawing.Size(532, 36)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Info"
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "CtrNr"
        Me.GridColumn47.FieldName = "cm_ct_nr"
        Me.GridColumn47.MinWidth = 30
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowEdit = False
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 13
        Me.GridColumn47.Width = 112
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "CtrNr"
        Me.GridColumn48.FieldName = "cm_ct_nr"
        Me.GridColumn48.MinWidth = 30
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 11
        Me.GridColumn48.Width = 112
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "CtrNr"
        Me.GridColumn49.FieldName = "cm_ct_nr"
        Me.GridColumn49.MinWidth = 30
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 6
        Me.GridColumn49.Width = 112
        '
        'frmScheduleReplaceSpots
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1628, 934)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Image = My.Resources.Resources.replace_16x16
        Me.MinimizeBox = False
        Me.Name = "frmScheduleReplaceSpots"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Replace Spots"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl_SpotsToReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riAddSch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbTail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionTail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbSpecialType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionSpecialTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_SpotsToReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl3.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl3.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.GridControl_schedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_schedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richkInMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Spots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GridControl_SpotsReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_SpotsReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl_SpotsToReplace As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_SpotsToReplace As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl_SpotsReplace As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_SpotsReplace As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribeRemove As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReplace As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PersistentRepository1 As DevExpress.XtraEditors.Repository.PersistentRepository
    Friend WithEvents riAdd As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents riRemove As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridControl_Spots As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_Spots As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24_PTin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26_PTout As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27_EPTin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33_EPTout As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36_NTin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37_NTout As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl_schedule As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_schedule As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_Timeband As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4_InOut As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_InMP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents richkInMP As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2_mp_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23_replaced As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riAddSch As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionSpecialTypes As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollectionTail As DevExpress.Utils.ImageCollection
    Friend WithEvents ricmbTail As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ricmbSpecialType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
End Class
