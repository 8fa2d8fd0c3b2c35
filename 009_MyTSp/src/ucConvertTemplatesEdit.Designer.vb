<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConvertTemplates_Edit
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txt_ctgl_description = New DevExpress.XtraEditors.TextEdit()
        Me.ts_ctgl_Defa = New DevExpress.XtraEditors.ToggleSwitch()
        Me.rg_ctgl_Public = New DevExpress.XtraEditors.RadioGroup()
        Me.txtID = New DevExpress.XtraEditors.TextEdit()
        Me.cmb_ctgl_Status = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txt_ctgl_name = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem_Status = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem_ID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItemToHide = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem_Defa = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txt_ctgl_description.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ts_ctgl_Defa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rg_ctgl_Public.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_ctgl_Status.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_ctgl_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem_Status, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItemToHide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem_Defa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txt_ctgl_description)
        Me.LayoutControl1.Controls.Add(Me.ts_ctgl_Defa)
        Me.LayoutControl1.Controls.Add(Me.rg_ctgl_Public)
        Me.LayoutControl1.Controls.Add(Me.txtID)
        Me.LayoutControl1.Controls.Add(Me.cmb_ctgl_Status)
        Me.LayoutControl1.Controls.Add(Me.txt_ctgl_name)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(912, 241)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txt_ctgl_description
        '
        Me.txt_ctgl_description.Location = New System.Drawing.Point(103, 49)
        Me.txt_ctgl_description.Name = "txt_ctgl_description"
        Me.txt_ctgl_description.Size = New System.Drawing.Size(795, 27)
        Me.txt_ctgl_description.StyleController = Me.LayoutControl1
        Me.txt_ctgl_description.TabIndex = 7
        '
        'ts_ctgl_Defa
        '
        Me.ts_ctgl_Defa.Location = New System.Drawing.Point(14, 195)
        Me.ts_ctgl_Defa.Name = "ts_ctgl_Defa"
        Me.ts_ctgl_Defa.Properties.OffText = " "
        Me.ts_ctgl_Defa.Properties.OnText = "Default"
        Me.ts_ctgl_Defa.Properties.ReadOnly = True
        Me.ts_ctgl_Defa.Size = New System.Drawing.Size(283, 32)
        Me.ts_ctgl_Defa.StyleController = Me.LayoutControl1
        Me.ts_ctgl_Defa.TabIndex = 7
        '
        'rg_ctgl_Public
        '
        Me.rg_ctgl_Public.Location = New System.Drawing.Point(103, 84)
        Me.rg_ctgl_Public.Name = "rg_ctgl_Public"
        Me.rg_ctgl_Public.Properties.Columns = 3
        Me.rg_ctgl_Public.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Private"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Public Agency"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Public Everybody")})
        Me.rg_ctgl_Public.Size = New System.Drawing.Size(795, 33)
        Me.rg_ctgl_Public.StyleController = Me.LayoutControl1
        Me.rg_ctgl_Public.TabIndex = 7
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(394, 195)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(504, 27)
        Me.txtID.StyleController = Me.LayoutControl1
        Me.txtID.TabIndex = 7
        '
        'cmb_ctgl_Status
        '
        Me.cmb_ctgl_Status.Location = New System.Drawing.Point(103, 125)
        Me.cmb_ctgl_Status.Name = "cmb_ctgl_Status"
        Me.cmb_ctgl_Status.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_ctgl_Status.Size = New System.Drawing.Size(349, 27)
        Me.cmb_ctgl_Status.StyleController = Me.LayoutControl1
        Me.cmb_ctgl_Status.TabIndex = 5
        '
        'txt_ctgl_name
        '
        Me.txt_ctgl_name.Location = New System.Drawing.Point(103, 14)
        Me.txt_ctgl_name.Name = "txt_ctgl_name"
        Me.txt_ctgl_name.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ctgl_name.Size = New System.Drawing.Size(795, 27)
        Me.txt_ctgl_name.StyleController = Me.LayoutControl1
        Me.txt_ctgl_name.TabIndex = 2
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem_Status, Me.LayoutControlItem_ID, Me.EmptySpaceItemToHide, Me.LayoutControlItem2, Me.LayoutControlItem_Defa, Me.LayoutControlItem5})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(912, 241)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txt_ctgl_name
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(892, 35)
        Me.LayoutControlItem1.Text = "Name:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(85, 19)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 146)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(892, 35)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem_Status
        '
        Me.LayoutControlItem_Status.Control = Me.cmb_ctgl_Status
        Me.LayoutControlItem_Status.Location = New System.Drawing.Point(0, 111)
        Me.LayoutControlItem_Status.Name = "LayoutControlItem_Status"
        Me.LayoutControlItem_Status.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem_Status.Size = New System.Drawing.Size(446, 35)
        Me.LayoutControlItem_Status.Text = "Status:"
        Me.LayoutControlItem_Status.TextSize = New System.Drawing.Size(85, 19)
        '
        'LayoutControlItem_ID
        '
        Me.LayoutControlItem_ID.Control = Me.txtID
        Me.LayoutControlItem_ID.Location = New System.Drawing.Point(291, 181)
        Me.LayoutControlItem_ID.Name = "LayoutControlItem_ID"
        Me.LayoutControlItem_ID.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem_ID.Size = New System.Drawing.Size(601, 40)
        Me.LayoutControlItem_ID.Text = "ID"
        Me.LayoutControlItem_ID.TextSize = New System.Drawing.Size(85, 19)
        '
        'EmptySpaceItemToHide
        '
        Me.EmptySpaceItemToHide.AllowHotTrack = False
        Me.EmptySpaceItemToHide.Location = New System.Drawing.Point(446, 111)
        Me.EmptySpaceItemToHide.Name = "EmptySpaceItemToHide"
        Me.EmptySpaceItemToHide.Size = New System.Drawing.Size(446, 35)
        Me.EmptySpaceItemToHide.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.rg_ctgl_Public
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 41)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(152, 41)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(892, 41)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Visibility:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(85, 19)
        '
        'LayoutControlItem_Defa
        '
        Me.LayoutControlItem_Defa.Control = Me.ts_ctgl_Defa
        Me.LayoutControlItem_Defa.Location = New System.Drawing.Point(0, 181)
        Me.LayoutControlItem_Defa.Name = "LayoutControlItem_Defa"
        Me.LayoutControlItem_Defa.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem_Defa.Size = New System.Drawing.Size(291, 40)
        Me.LayoutControlItem_Defa.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem_Defa.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txt_ctgl_description
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(172, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(892, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "Description:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(85, 19)
        '
        'ucConvertTemplates_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ucConvertTemplates_Edit"
        Me.Size = New System.Drawing.Size(912, 241)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txt_ctgl_description.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ts_ctgl_Defa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rg_ctgl_Public.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_ctgl_Status.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_ctgl_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem_Status, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem_ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItemToHide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem_Defa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txt_ctgl_description As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ts_ctgl_Defa As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents rg_ctgl_Public As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmb_ctgl_Status As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txt_ctgl_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem_Status As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem_ID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItemToHide As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem_Defa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem

End Class
