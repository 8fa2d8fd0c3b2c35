Namespace MyTSpLibObj
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDropDownSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDropDownSelect))
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.PopupContainerEdit1 = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.PopupContainerControl1 = New DevExpress.XtraEditors.PopupContainerControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.PersistentRepositoryGrid = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.ricmbStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionRepository = New DevExpress.Utils.ImageCollection(Me.components)
        Me.richkExtraBoolean = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExtra = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblSelectAll = New DevExpress.XtraEditors.LabelControl()
        Me.lblSelectNone = New DevExpress.XtraEditors.LabelControl()
        Me.lblSelectExtra = New DevExpress.XtraEditors.LabelControl()
        Me.chkStatus = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.PopupContainerEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricmbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionRepository, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.richkExtraBoolean, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AllowHtmlText = True
        Me.ToolTipController1.InitialDelay = 300
        Me.ToolTipController1.ShowBeak = True
        '
        'PopupContainerEdit1
        '
        Me.PopupContainerEdit1.Location = New System.Drawing.Point(0, 0)
        Me.PopupContainerEdit1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PopupContainerEdit1.Name = "PopupContainerEdit1"
        Me.PopupContainerEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, SerializableAppearanceObject9, "", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.PopupContainerEdit1.Properties.PopupControl = Me.PopupContainerControl1
        Me.PopupContainerEdit1.Properties.ShowPopupCloseButton = False
        Me.PopupContainerEdit1.Size = New System.Drawing.Size(390, 27)
        Me.PopupContainerEdit1.TabIndex = 4
        Me.PopupContainerEdit1.ToolTipController = Me.ToolTipController1
        '
        'PopupContainerControl1
        '
        Me.PopupContainerControl1.Controls.Add(Me.GridControl1)
        Me.PopupContainerControl1.Controls.Add(Me.PanelControl1)
        Me.PopupContainerControl1.Location = New System.Drawing.Point(4, 45)
        Me.PopupContainerControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        Me.PopupContainerControl1.Size = New System.Drawing.Size(683, 488)
        Me.PopupContainerControl1.TabIndex = 5
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridControl1.ExternalRepository = Me.PersistentRepositoryGrid
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(683, 449)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'PersistentRepositoryGrid
        '
        Me.PersistentRepositoryGrid.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ricmbStatus, Me.richkExtraBoolean})
        '
        'ricmbStatus
        '
        Me.ricmbStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ricmbStatus.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.ricmbStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("A", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("D", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("VO", 2, 2)})
        Me.ricmbStatus.Name = "ricmbStatus"
        Me.ricmbStatus.SmallImages = Me.ImageCollectionRepository
        '
        'ImageCollectionRepository
        '
        Me.ImageCollectionRepository.ImageStream = CType(resources.GetObject("ImageCollectionRepository.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionRepository.InsertImage(My.Resources.Resources.stGreen_png_16, "stGreen_png_16", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionRepository.Images.SetKeyName(0, "stGreen_png_16")
        Me.ImageCollectionRepository.InsertImage(My.Resources.Resources.stRed_png_16, "stRed_png_16", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionRepository.Images.SetKeyName(1, "stRed_png_16")
        Me.ImageCollectionRepository.InsertImage(My.Resources.Resources.stPurple_png_16, "stPurple_png_16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionRepository.Images.SetKeyName(2, "stPurple_png_16")
        '
        'richkExtraBoolean
        '
        Me.richkExtraBoolean.AutoHeight = False
        Me.richkExtraBoolean.Caption = "Check"
        Me.richkExtraBoolean.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.richkExtraBoolean.ImageOptions.ImageChecked = My.Resources.Resources.checkmark_png_16
        Me.richkExtraBoolean.ImageOptions.ImageIndexChecked = 4
        Me.richkExtraBoolean.ImageOptions.ImageUnchecked = My.Resources.Resources._16x16_png
        Me.richkExtraBoolean.Name = "richkExtraBoolean"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSel, Me.colName, Me.colStatus, Me.colExtra, Me.colID, Me.GridColumn6})
        Me.GridView1.DetailHeight = 539
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ShowGroupedColumns = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colSel
        '
        Me.colSel.AppearanceCell.Options.UseTextOptions = True
        Me.colSel.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSel.AppearanceHeader.Options.UseTextOptions = True
        Me.colSel.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSel.Caption = "Sel"
        Me.colSel.ColumnEdit = Me.richkExtraBoolean
        Me.colSel.FieldName = "fSel"
        Me.colSel.MinWidth = 30
        Me.colSel.Name = "colSel"
        Me.colSel.ToolTip = "Select"
        Me.colSel.Visible = True
        Me.colSel.VisibleIndex = 0
        Me.colSel.Width = 60
        '
        'colName
        '
        Me.colName.AppearanceHeader.Options.UseTextOptions = True
        Me.colName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colName.Caption = "Name"
        Me.colName.FieldName = "fName"
        Me.colName.MinWidth = 30
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 530
        '
        'colStatus
        '
        Me.colStatus.AppearanceCell.Options.UseTextOptions = True
        Me.colStatus.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStatus.AppearanceHeader.Options.UseTextOptions = True
        Me.colStatus.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStatus.Caption = "St"
        Me.colStatus.ColumnEdit = Me.ricmbStatus
        Me.colStatus.FieldName = "fStatus"
        Me.colStatus.MinWidth = 30
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ToolTip = "Status"
        Me.colStatus.Visible = True
        Me.colStatus.VisibleIndex = 2
        Me.colStatus.Width = 45
        '
        'colExtra
        '
        Me.colExtra.AppearanceHeader.Options.UseTextOptions = True
        Me.colExtra.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExtra.Caption = "Second column"
        Me.colExtra.FieldName = "fcolExtra"
        Me.colExtra.MinWidth = 30
        Me.colExtra.Name = "colExtra"
        Me.colExtra.Width = 112
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "fID"
        Me.colID.MinWidth = 30
        Me.colID.Name = "colID"
        Me.colID.Width = 112
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Default"
        Me.GridColumn6.FieldName = "fDefa"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 112
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.lblSelectAll)
        Me.PanelControl1.Controls.Add(Me.lblSelectNone)
        Me.PanelControl1.Controls.Add(Me.lblSelectExtra)
        Me.PanelControl1.Controls.Add(Me.chkStatus)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 449)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(683, 39)
        Me.PanelControl1.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelControl1.Location = New System.Drawing.Point(481, 0)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(6)
        Me.LabelControl1.Size = New System.Drawing.Size(59, 31)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Select:"
        '
        'lblSelectAll
        '
        Me.lblSelectAll.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblSelectAll.Appearance.Options.UseFont = True
        Me.lblSelectAll.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSelectAll.Location = New System.Drawing.Point(540, 0)
        Me.lblSelectAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSelectAll.Name = "lblSelectAll"
        Me.lblSelectAll.Padding = New System.Windows.Forms.Padding(6)
        Me.lblSelectAll.Size = New System.Drawing.Size(32, 33)
        Me.lblSelectAll.TabIndex = 2
        Me.lblSelectAll.Text = "all"
        '
        'lblSelectNone
        '
        Me.lblSelectNone.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblSelectNone.Appearance.Options.UseFont = True
        Me.lblSelectNone.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSelectNone.Location = New System.Drawing.Point(572, 0)
        Me.lblSelectNone.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSelectNone.Name = "lblSelectNone"
        Me.lblSelectNone.Padding = New System.Windows.Forms.Padding(6)
        Me.lblSelectNone.Size = New System.Drawing.Size(55, 33)
        Me.lblSelectNone.TabIndex = 3
        Me.lblSelectNone.Text = "none"
        '
        'lblSelectExtra
        '
        Me.lblSelectExtra.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblSelectExtra.Appearance.Options.UseFont = True
        Me.lblSelectExtra.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSelectExtra.Location = New System.Drawing.Point(627, 0)
        Me.lblSelectExtra.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSelectExtra.Name = "lblSelectExtra"
        Me.lblSelectExtra.Padding = New System.Windows.Forms.Padding(6)
        Me.lblSelectExtra.Size = New System.Drawing.Size(56, 33)
        Me.lblSelectExtra.TabIndex = 4
        Me.lblSelectExtra.Text = "extra"
        '
        'chkStatus
        '
        Me.chkStatus.Location = New System.Drawing.Point(4, 5)
        Me.chkStatus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Properties.Caption = "Show disabled"
        Me.chkStatus.Size = New System.Drawing.Size(145, 23)
        Me.chkStatus.TabIndex = 0
        '
        'ucDropDownSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Controls.Add(Me.PopupContainerEdit1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ucDropDownSelect"
        Me.Size = New System.Drawing.Size(726, 568)
        CType(Me.PopupContainerEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricmbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionRepository, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.richkExtraBoolean, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents PopupContainerEdit1 As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionRepository As DevExpress.Utils.ImageCollection
    Friend WithEvents PersistentRepositoryGrid As DevExpress.XtraEditors.Repository.PersistentRepository
    Friend WithEvents ricmbStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents richkExtraBoolean As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colExtra As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkStatus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblSelectNone As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSelectAll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSelectExtra As DevExpress.XtraEditors.LabelControl

End Class
End Namespace
