<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucScheduleChannelsDates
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
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue3 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule4 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule5 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue4 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucScheduleChannelsDates))
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions5 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.GridColumn3_di_status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ricmbimg_StatusSchedule = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.GridColumn2_MPdate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2_closeIn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DockManagerChannelsDates = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BackgroundWorkerChannelsDates = New System.ComponentModel.BackgroundWorker()
        Me.TimerChannelsDates = New System.Windows.Forms.Timer(Me.components)
        Me.GridControl_ChannelsDates = New DevExpress.XtraGrid.GridControl()
        Me.GridView_ChannelsDates = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeActionScheduleClosed = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeActionSchedule = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ribeActionScheduleNU = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl_older = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl_older = New DevExpress.XtraEditors.PanelControl()
        Me.cmbMedia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdOpenOlder = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbChannels = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit3View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtDate = New DevExpress.XtraScheduler.DateNavigator()
        Me.lblClose = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ricmbimg_StatusSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManagerChannelsDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_ChannelsDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_ChannelsDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeActionScheduleClosed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeActionSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeActionScheduleNU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl_older, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_older.SuspendLayout()
        CType(Me.PanelControl_older, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_older.SuspendLayout()
        CType(Me.cmbMedia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbChannels.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit3View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn3_di_status
        '
        Me.GridColumn3_di_status.Caption = "Status"
        Me.GridColumn3_di_status.ColumnEdit = Me.ricmbimg_StatusSchedule
        Me.GridColumn3_di_status.FieldName = "di_status"
        Me.GridColumn3_di_status.MinWidth = 30
        Me.GridColumn3_di_status.Name = "GridColumn3_di_status"
        Me.GridColumn3_di_status.OptionsColumn.AllowEdit = False
        Me.GridColumn3_di_status.Visible = True
        Me.GridColumn3_di_status.VisibleIndex = 4
        Me.GridColumn3_di_status.Width = 78
        '
        'ricmbimg_StatusSchedule
        '
        Me.ricmbimg_StatusSchedule.AutoHeight = False
        Me.ricmbimg_StatusSchedule.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbimg_StatusSchedule.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Closed", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("View only", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Open till...", 2, -1)})
        Me.ricmbimg_StatusSchedule.Name = "ricmbimg_StatusSchedule"
        '
        'GridColumn2_MPdate
        '
        Me.GridColumn2_MPdate.Caption = "Date"
        Me.GridColumn2_MPdate.DisplayFormat.FormatString = "dd MMM yyyy, ddd"
        Me.GridColumn2_MPdate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2_MPdate.FieldName = "MPdate"
        Me.GridColumn2_MPdate.MinWidth = 30
        Me.GridColumn2_MPdate.Name = "GridColumn2_MPdate"
        Me.GridColumn2_MPdate.OptionsColumn.AllowEdit = False
        Me.GridColumn2_MPdate.Visible = True
        Me.GridColumn2_MPdate.VisibleIndex = 2
        Me.GridColumn2_MPdate.Width = 147
        '
        'GridColumn2_closeIn
        '
        Me.GridColumn2_closeIn.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2_closeIn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn2_closeIn.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2_closeIn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn2_closeIn.Caption = "closeIn"
        Me.GridColumn2_closeIn.FieldName = "closeIn"
        Me.GridColumn2_closeIn.MinWidth = 30
        Me.GridColumn2_closeIn.Name = "GridColumn2_closeIn"
        Me.GridColumn2_closeIn.OptionsColumn.AllowEdit = False
        Me.GridColumn2_closeIn.ToolTip = "Nr minutes till close"
        Me.GridColumn2_closeIn.Visible = True
        Me.GridColumn2_closeIn.VisibleIndex = 3
        Me.GridColumn2_closeIn.Width = 73
        '
        'DockManagerChannelsDates
        '
        Me.DockManagerChannelsDates.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl", "DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl", "DevExpress.XtraBars.ToolbarForm.ToolbarFormControl"})
        '
        'BackgroundWorkerChannelsDates
        '
        '
        'TimerChannelsDates
        '
        Me.TimerChannelsDates.Interval = 5000
        '
        'GridControl_ChannelsDates
        '
        Me.GridControl_ChannelsDates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ChannelsDates.Location = New System.Drawing.Point(2, 68)
        Me.GridControl_ChannelsDates.MainView = Me.GridView_ChannelsDates
        Me.GridControl_ChannelsDates.Name = "GridControl_ChannelsDates"
        Me.GridControl_ChannelsDates.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ricmbimg_StatusSchedule, Me.ribeActionSchedule, Me.RepositoryItemTextEdit1, Me.ribeActionScheduleClosed, Me.ribeActionScheduleNU})
        Me.GridControl_ChannelsDates.Size = New System.Drawing.Size(1003, 269)
        Me.GridControl_ChannelsDates.TabIndex = 1
        Me.GridControl_ChannelsDates.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_ChannelsDates})
        '
        'GridView_ChannelsDates
        '
        Me.GridView_ChannelsDates.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn1, Me.GridColumn2_MPdate, Me.GridColumn2_closeIn, Me.GridColumn3_di_status, Me.GridColumn5, Me.GridColumn4, Me.GridColumn6, Me.GridColumn7, Me.GridColumn2})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumn3_di_status
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleValue1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleValue1.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = 0
        GridFormatRule1.Rule = FormatConditionRuleValue1
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.GridColumn3_di_status
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleValue2.Appearance.ForeColor = System.Drawing.Color.DarkGreen
        FormatConditionRuleValue2.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = 1
        GridFormatRule2.Rule = FormatConditionRuleValue2
        GridFormatRule3.ApplyToRow = True
        GridFormatRule3.Column = Me.GridColumn3_di_status
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleValue3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue3.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue3.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue3.Value1 = 2
        GridFormatRule3.Rule = FormatConditionRuleValue3
        GridFormatRule4.ApplyToRow = True
        GridFormatRule4.Column = Me.GridColumn2_MPdate
        GridFormatRule4.Name = "Format3"
        FormatConditionRuleExpression1.Appearance.BackColor = System.Drawing.Color.AliceBlue
        FormatConditionRuleExpression1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        FormatConditionRuleExpression1.Appearance.Options.UseBackColor = True
        FormatConditionRuleExpression1.Appearance.Options.UseFont = True
        FormatConditionRuleExpression1.Expression = "[MPdate] > Today() And [di_status] <> 0"
        GridFormatRule4.Rule = FormatConditionRuleExpression1
        GridFormatRule5.ApplyToRow = True
        GridFormatRule5.Column = Me.GridColumn2_closeIn
        GridFormatRule5.Name = "Format4"
        FormatConditionRuleValue4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue4.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue4.Condition = DevExpress.XtraEditors.FormatCondition.Between
        FormatConditionRuleValue4.Value1 = 0
        FormatConditionRuleValue4.Value2 = 5
        GridFormatRule5.Rule = FormatConditionRuleValue4
        Me.GridView_ChannelsDates.FormatRules.Add(GridFormatRule1)
        Me.GridView_ChannelsDates.FormatRules.Add(GridFormatRule2)
        Me.GridView_ChannelsDates.FormatRules.Add(GridFormatRule3)
        Me.GridView_ChannelsDates.FormatRules.Add(GridFormatRule4)
        Me.GridView_ChannelsDates.FormatRules.Add(GridFormatRule5)
        Me.GridView_ChannelsDates.GridControl = Me.GridControl_ChannelsDates
        Me.GridView_ChannelsDates.Name = "GridView_ChannelsDates"
        Me.GridView_ChannelsDates.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView_ChannelsDates.OptionsBehavior.ReadOnly = True
        Me.GridView_ChannelsDates.OptionsView.ColumnAutoWidth = False
        Me.GridView_ChannelsDates.OptionsView.ShowGroupPanel = False
        Me.GridView_ChannelsDates.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView_ChannelsDates.OptionsView.ShowIndicator = False
        Me.GridView_ChannelsDates.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_ChannelsDates.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn3_di_status, DevExpress.Data.ColumnSortOrder.Descending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn2_MPdate, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.Caption = "Action"
        Me.GridColumn3.ColumnEdit = Me.ribeActionScheduleClosed
        Me.GridColumn3.FieldName = "Action"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 77
        '
        'ribeActionScheduleClosed
        '
        Me.ribeActionScheduleClosed.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.recurrence_16x16
        SerializableAppearanceObject1.Options.UseToolTipOptions = True
        SerializableAppearanceObject2.Options.UseToolTipOptions = True
        SerializableAppearanceObject3.Options.UseToolTipOptions = True
        SerializableAppearanceObject4.Options.UseToolTipOptions = True
        Me.ribeActionScheduleClosed.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " closed ", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeActionScheduleClosed.Name = "ribeActionScheduleClosed"
        Me.ribeActionScheduleClosed.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Channel"
        Me.GridColumn1.FieldName = "ch_name"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 242
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Open till"
        Me.GridColumn5.DisplayFormat.FormatString = "HH:mm"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn5.FieldName = "di_freezedate"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        Me.GridColumn5.Width = 79
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Media"
        Me.GridColumn4.FieldName = "m_name"
        Me.GridColumn4.MinWidth = 30
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 6
        Me.GridColumn4.Width = 209
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "di_status"
        Me.GridColumn6.FieldName = "di_status"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 112
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "ch_id_cm_date"
        Me.GridColumn7.FieldName = "ch_id_cm_date"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "di_status"
        Me.GridColumn2.FieldName = "di_status"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Width = 112
        '
        'ribeActionSchedule
        '
        Me.ribeActionSchedule.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        SerializableAppearanceObject5.Options.UseToolTipOptions = True
        SerializableAppearanceObject6.Options.UseToolTipOptions = True
        SerializableAppearanceObject7.Options.UseToolTipOptions = True
        SerializableAppearanceObject8.Options.UseToolTipOptions = True
        Me.ribeActionSchedule.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Open ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeActionSchedule.Name = "ribeActionSchedule"
        Me.ribeActionSchedule.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AllowFocused = False
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.RepositoryItemTextEdit1.ReadOnly = True
        '
        'ribeActionScheduleNU
        '
        Me.ribeActionScheduleNU.AutoHeight = False
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        SerializableAppearanceObject9.Options.UseToolTipOptions = True
        SerializableAppearanceObject10.Options.UseToolTipOptions = True
        SerializableAppearanceObject11.Options.UseToolTipOptions = True
        SerializableAppearanceObject12.Options.UseToolTipOptions = True
        Me.ribeActionScheduleNU.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " Open ", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeActionScheduleNU.Name = "ribeActionScheduleNU"
        Me.ribeActionScheduleNU.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupControl1.Controls.Add(Me.GridControl_ChannelsDates)
        Me.GroupControl1.Controls.Add(Me.GroupControl_older)
        Me.GroupControl1.Controls.Add(Me.lblClose)
        ButtonImageOptions1.Image = My.Resources.Resources.recurrence_16x16
        ButtonImageOptions2.Image = CType(resources.GetObject("ButtonImageOptions3.Image"), System.Drawing.Image)
        ButtonImageOptions3.Image = My.Resources.Resources.expandcollapse_16x16
        ButtonImageOptions4.Image = My.Resources.Resources.properties_16x16
        Me.GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" Refresh ", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Reload data", -1, True, Nothing, True, False, True, "refresh", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" Show Closed ", False, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton, "Show/Hide Closed Days", -1, True, Nothing, True, False, True, "showclosed", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" Group by Media ", False, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Group/Ungroup by Media ", -1, True, Nothing, True, False, True, "group", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "AutoRefreh settings", -1, True, Nothing, True, False, True, "settings", -1)})
        Me.GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1007, 838)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Available Channels and Dates"
        '
        'GroupControl_older
        '
        Me.GroupControl_older.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_older.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_older.Controls.Add(Me.PanelControl_older)
        ButtonImageOptions5.Image = My.Resources.Resources.properties_16x16
        Me.GroupControl_older.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(" Hide ", True, ButtonImageOptions5, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl_older.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_older.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl_older.Location = New System.Drawing.Point(2, 337)
        Me.GroupControl_older.Name = "GroupControl_older"
        Me.GroupControl_older.Size = New System.Drawing.Size(1003, 499)
        Me.GroupControl_older.TabIndex = 0
        Me.GroupControl_older.Text = "Older days"
        '
        'PanelControl_older
        '
        Me.PanelControl_older.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl_older.Controls.Add(Me.cmbMedia)
        Me.PanelControl_older.Controls.Add(Me.cmdOpenOlder)
        Me.PanelControl_older.Controls.Add(Me.cmbChannels)
        Me.PanelControl_older.Controls.Add(Me.txtDate)
        Me.PanelControl_older.Location = New System.Drawing.Point(14, 36)
        Me.PanelControl_older.Name = "PanelControl_older"
        Me.PanelControl_older.Size = New System.Drawing.Size(408, 457)
        Me.PanelControl_older.TabIndex = 12
        '
        'cmbMedia
        '
        Me.cmbMedia.Location = New System.Drawing.Point(14, 11)
        Me.cmbMedia.Name = "cmbMedia"
        Me.cmbMedia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMedia.Properties.PopupView = Me.GridLookUpEdit1View
        Me.cmbMedia.Size = New System.Drawing.Size(182, 27)
        Me.cmbMedia.TabIndex = 8
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn19})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowColumnHeaders = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.OptionsView.ShowIndicator = False
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Media"
        Me.GridColumn19.FieldName = "m_name"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        '
        'cmdOpenOlder
        '
        Me.cmdOpenOlder.Location = New System.Drawing.Point(9, 410)
        Me.cmdOpenOlder.Name = "cmdOpenOlder"
        Me.cmdOpenOlder.Size = New System.Drawing.Size(387, 38)
        Me.cmdOpenOlder.TabIndex = 11
        Me.cmdOpenOlder.Text = "Open"
        '
        'cmbChannels
        '
        Me.cmbChannels.Location = New System.Drawing.Point(214, 11)
        Me.cmbChannels.Name = "cmbChannels"
        Me.cmbChannels.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbChannels.Properties.PopupView = Me.GridLookUpEdit3View
        Me.cmbChannels.Size = New System.Drawing.Size(182, 27)
        Me.cmbChannels.TabIndex = 10
        '
        'GridLookUpEdit3View
        '
        Me.GridLookUpEdit3View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn18})
        Me.GridLookUpEdit3View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit3View.Name = "GridLookUpEdit3View"
        Me.GridLookUpEdit3View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit3View.OptionsView.ShowColumnHeaders = False
        Me.GridLookUpEdit3View.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit3View.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridLookUpEdit3View.OptionsView.ShowIndicator = False
        Me.GridLookUpEdit3View.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridLookUpEdit3View.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Channel"
        Me.GridColumn18.FieldName = "ch_name"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 0
        '
        'txtDate
        '
        Me.txtDate.CalendarAppearance.DayCellSpecial.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.txtDate.CalendarAppearance.DayCellSpecial.Options.UseFont = True
        Me.txtDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDate.FirstDayOfWeek = System.DayOfWeek.Sunday
        Me.txtDate.Location = New System.Drawing.Point(14, 44)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(382, 349)
        Me.txtDate.TabIndex = 3
        '
        'lblClose
        '
        Me.lblClose.Appearance.BackColor = System.Drawing.Color.Red
        Me.lblClose.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.Appearance.ForeColor = System.Drawing.Color.Transparent
        Me.lblClose.Appearance.Options.UseBackColor = True
        Me.lblClose.Appearance.Options.UseFont = True
        Me.lblClose.Appearance.Options.UseForeColor = True
        Me.lblClose.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblClose.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblClose.Location = New System.Drawing.Point(2, 34)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Padding = New System.Windows.Forms.Padding(5)
        Me.lblClose.Size = New System.Drawing.Size(1003, 34)
        Me.lblClose.TabIndex = 2
        Me.lblClose.Text = "ATTENTION! There are days closing soon!"
        Me.lblClose.Visible = False
        '
        'ucScheduleChannelsDates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "ucScheduleChannelsDates"
        Me.Size = New System.Drawing.Size(1007, 838)
        CType(Me.ricmbimg_StatusSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManagerChannelsDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_ChannelsDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_ChannelsDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeActionScheduleClosed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeActionSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeActionScheduleNU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl_older, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_older.ResumeLayout(False)
        CType(Me.PanelControl_older, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_older.ResumeLayout(False)
        CType(Me.cmbMedia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbChannels.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit3View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManagerChannelsDates As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents BackgroundWorkerChannelsDates As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerChannelsDates As System.Windows.Forms.Timer
    Friend WithEvents GridControl_ChannelsDates As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_ChannelsDates As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2_MPdate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3_di_status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ricmbimg_StatusSchedule As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribeActionSchedule As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ribeActionScheduleClosed As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn2_closeIn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblClose As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribeActionScheduleNU As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents txtDate As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents cmbMedia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmbChannels As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit3View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdOpenOlder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl_older As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl_older As DevExpress.XtraEditors.PanelControl
End Class
