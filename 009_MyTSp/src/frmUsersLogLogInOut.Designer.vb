Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmUsersLogLogInOut
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsersLogLogInOut))
        Dim FormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim FormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim FormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue3 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.GridColumn_ulog_log_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_ulog_cr_date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_ulog_inout = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riimgcmbInOut = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionInOut = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridView_details = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_users = New DevExpress.XtraGrid.GridControl()
        Me.GridView_users = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.richkInOut = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barLoggTime = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barAexpandAllGroups = New DevExpress.XtraBars.BarButtonItem()
        Me.barCollapseAllGroups = New DevExpress.XtraBars.BarButtonItem()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.riimgcmbInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_details, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_users, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_users, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richkInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn_ulog_log_id
        '
        Me.GridColumn_ulog_log_id.Caption = "ulog_log_id"
        Me.GridColumn_ulog_log_id.FieldName = "ulog_log_id"
        Me.GridColumn_ulog_log_id.MinWidth = 30
        Me.GridColumn_ulog_log_id.Name = "GridColumn_ulog_log_id"
        Me.GridColumn_ulog_log_id.Width = 112
        '
        'GridColumn_ulog_cr_date
        '
        Me.GridColumn_ulog_cr_date.Caption = "Action Date"
        Me.GridColumn_ulog_cr_date.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm:ss"
        Me.GridColumn_ulog_cr_date.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn_ulog_cr_date.FieldName = "ulog_cr_date"
        Me.GridColumn_ulog_cr_date.MinWidth = 30
        Me.GridColumn_ulog_cr_date.Name = "GridColumn_ulog_cr_date"
        Me.GridColumn_ulog_cr_date.Visible = True
        Me.GridColumn_ulog_cr_date.VisibleIndex = 1
        Me.GridColumn_ulog_cr_date.Width = 279
        '
        'GridColumn_ulog_inout
        '
        Me.GridColumn_ulog_inout.Caption = "In/Out"
        Me.GridColumn_ulog_inout.ColumnEdit = Me.riimgcmbInOut
        Me.GridColumn_ulog_inout.FieldName = "ulog_inout"
        Me.GridColumn_ulog_inout.MinWidth = 30
        Me.GridColumn_ulog_inout.Name = "GridColumn_ulog_inout"
        Me.GridColumn_ulog_inout.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "ulog_inout", "{0}")})
        Me.GridColumn_ulog_inout.Visible = True
        Me.GridColumn_ulog_inout.VisibleIndex = 0
        Me.GridColumn_ulog_inout.Width = 112
        '
        'riimgcmbInOut
        '
        Me.riimgcmbInOut.AutoHeight = False
        Me.riimgcmbInOut.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riimgcmbInOut.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("?", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("In", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Out", 2, 2)})
        Me.riimgcmbInOut.Name = "riimgcmbInOut"
        Me.riimgcmbInOut.SmallImages = Me.ImageCollectionInOut
        '
        'ImageCollectionInOut
        '
        Me.ImageCollectionInOut.ImageStream = CType(resources.GetObject("ImageCollectionInOut.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionInOut.InsertImage(My.Resources.Resources._16x16_png, "_16x16_png", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionInOut.Images.SetKeyName(0, "_16x16_png")
        Me.ImageCollectionInOut.InsertImage(My.Resources.Resources.redo_16x16, "redo_16x16", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionInOut.Images.SetKeyName(1, "redo_16x16")
        Me.ImageCollectionInOut.InsertImage(My.Resources.Resources.undo_16x16, "undo_16x16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionInOut.Images.SetKeyName(2, "undo_16x16")
        '
        'GridView_details
        '
        Me.GridView_details.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn_ulog_inout, Me.GridColumn_ulog_cr_date, Me.GridColumn5, Me.GridColumn6, Me.GridColumn_ulog_log_id, Me.GridColumn1, Me.GridColumn2})
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue1.Value1 = CType(-1, Long)
        FormatRule1.Column = Me.GridColumn_ulog_log_id
        FormatRule1.ColumnApplyTo = Me.GridColumn_ulog_cr_date
        FormatRule1.Name = "Format_ulog_log_id"
        FormatRule1.Rule = FormatConditionRuleValue1
        FormatConditionRuleValue2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        FormatConditionRuleValue2.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue2.Value1 = 1
        FormatRule2.Column = Me.GridColumn_ulog_inout
        FormatRule2.Name = "Format0"
        FormatRule2.Rule = FormatConditionRuleValue2
        FormatConditionRuleValue3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FormatConditionRuleValue3.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue3.Condition = DevExpress.XtraEditors.FormatCondition.Equal
        FormatConditionRuleValue3.Value1 = 2
        FormatRule3.Column = Me.GridColumn_ulog_inout
        FormatRule3.Name = "Format1"
        FormatRule3.Rule = FormatConditionRuleValue3
        Me.GridView_details.FormatRules.Add(FormatRule1)
        Me.GridView_details.FormatRules.Add(FormatRule2)
        Me.GridView_details.FormatRules.Add(FormatRule3)
        Me.GridView_details.GridControl = Me.GridControl_users
        Me.GridView_details.Name = "GridView_details"
        Me.GridView_details.OptionsBehavior.Editable = False
        Me.GridView_details.OptionsView.ColumnAutoWidth = False
        Me.GridView_details.OptionsView.ShowFooter = True
        Me.GridView_details.OptionsView.ShowGroupPanel = False
        Me.GridView_details.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn_ulog_cr_date, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "ulog_u_id"
        Me.GridColumn5.FieldName = "ulog_u_id"
        Me.GridColumn5.MinWidth = 30
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "ulog_id"
        Me.GridColumn6.FieldName = "ulog_id"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 112
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "User"
        Me.GridColumn1.FieldName = "ulog_u_login"
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Width = 112
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Company"
        Me.GridColumn2.FieldName = "cy_name"
        Me.GridColumn2.MinWidth = 30
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Width = 112
        '
        'GridControl_users
        '
        Me.GridControl_users.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.GridView_details
        GridLevelNode1.RelationName = "Details"
        Me.GridControl_users.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.GridControl_users.Location = New System.Drawing.Point(0, 40)
        Me.GridControl_users.MainView = Me.GridView_users
        Me.GridControl_users.Name = "GridControl_users"
        Me.GridControl_users.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riimgcmbInOut, Me.richkInOut})
        Me.GridControl_users.Size = New System.Drawing.Size(945, 327)
        Me.GridControl_users.TabIndex = 1
        Me.GridControl_users.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_users, Me.GridView_details})
        '
        'GridView_users
        '
        Me.GridView_users.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn3, Me.GridColumn9, Me.GridColumn10})
        Me.GridView_users.GridControl = Me.GridControl_users
        Me.GridView_users.Name = "GridView_users"
        Me.GridView_users.OptionsBehavior.Editable = False
        Me.GridView_users.OptionsDetail.ShowDetailTabs = False
        Me.GridView_users.OptionsView.ColumnAutoWidth = False
        Me.GridView_users.OptionsView.ShowFooter = True
        Me.GridView_users.OptionsView.ShowGroupPanel = False
        Me.GridView_users.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "User"
        Me.GridColumn7.FieldName = "ulog_u_login"
        Me.GridColumn7.MinWidth = 30
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "ulog_u_login", "{0}")})
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 250
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Last Loggin Date"
        Me.GridColumn8.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm:ss"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn8.FieldName = "LastLogginDate"
        Me.GridColumn8.MinWidth = 30
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 250
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Company"
        Me.GridColumn9.FieldName = "cy_name"
        Me.GridColumn9.MinWidth = 30
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        Me.GridColumn9.Width = 250
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "ulog_u_id"
        Me.GridColumn10.FieldName = "ulog_u_id"
        Me.GridColumn10.MinWidth = 30
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 112
        '
        'richkInOut
        '
        Me.richkInOut.AutoHeight = False
        Me.richkInOut.CheckBoxOptions.Style = CType(3, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.richkInOut.DisplayValueChecked = "In"
        Me.richkInOut.DisplayValueGrayed = "?"
        Me.richkInOut.DisplayValueUnchecked = "Out"
        Me.richkInOut.ImageOptions.ImageChecked = My.Resources.Resources.redo_16x16
        Me.richkInOut.ImageOptions.ImageUnchecked = My.Resources.Resources.undo_16x16
        Me.richkInOut.Name = "richkInOut"
        Me.richkInOut.ValueChecked = 1
        Me.richkInOut.ValueGrayed = 0
        Me.richkInOut.ValueUnchecked = 2
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barRefresh, Me.barLoggTime, Me.barAexpandAllGroups, Me.barCollapseAllGroups})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barAexpandAllGroups), New DevExpress.XtraBars.LinkPersistInfo(Me.barCollapseAllGroups), New DevExpress.XtraBars.LinkPersistInfo(Me.barRefresh, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barRefresh
        '
        Me.barRefresh.Caption = "Refresh"
        Me.barRefresh.Id = 0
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
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barLoggTime)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'barLoggTime
        '
        Me.barLoggTime.Caption = "LoggTime"
        Me.barLoggTime.Id = 1
        Me.barLoggTime.Name = "barLoggTime"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(945, 40)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 367)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(945, 38)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 40)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 327)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(945, 40)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 327)
        '
        'barAexpandAllGroups
        '
        Me.barAexpandAllGroups.Caption = "Expand all groups"
        Me.barAexpandAllGroups.Id = 2
        Me.barAexpandAllGroups.ImageOptions.Image = My.Resources.Resources.expandfieldpivottable_16x16
        Me.barAexpandAllGroups.Name = "barAexpandAllGroups"
        '
        'barCollapseAllGroups
        '
        Me.barCollapseAllGroups.Caption = "Collapse all groups"
        Me.barCollapseAllGroups.Id = 3
        Me.barCollapseAllGroups.ImageOptions.Image = My.Resources.Resources.collapsefieldpivottable_16x16
        Me.barCollapseAllGroups.Name = "barCollapseAllGroups"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "When"
        Me.GridColumn3.FieldName = "LastLogginDateString"
        Me.GridColumn3.MinWidth = 30
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 112
        '
        'frmUsersLogLogInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(945, 405)
        Me.Controls.Add(Me.GridControl_users)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.bouser_16x16
        Me.IconOptions.LargeImage = My.Resources.Resources.bouser_32x32
        Me.Name = "frmUsersLogLogInOut"
        Me.Text = " User's Activity"
        CType(Me.riimgcmbInOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionInOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_details, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_users, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_users, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richkInOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GridControl_users As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_details As GridView
    Friend WithEvents GridColumn1 As GridColumn
    Friend WithEvents GridColumn2 As GridColumn
    Friend WithEvents GridColumn_ulog_inout As GridColumn
    Friend WithEvents GridColumn_ulog_cr_date As GridColumn
    Friend WithEvents GridColumn5 As GridColumn
    Friend WithEvents GridColumn6 As GridColumn
    Friend WithEvents GridColumn_ulog_log_id As GridColumn
    Friend WithEvents GridView_users As GridView
    Friend WithEvents GridColumn7 As GridColumn
    Friend WithEvents GridColumn8 As GridColumn
    Friend WithEvents GridColumn9 As GridColumn
    Friend WithEvents GridColumn10 As GridColumn
    Friend WithEvents richkInOut As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents riimgcmbInOut As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollectionInOut As DevExpress.Utils.ImageCollection
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barLoggTime As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barAexpandAllGroups As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barCollapseAllGroups As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn3 As GridColumn
End Class
