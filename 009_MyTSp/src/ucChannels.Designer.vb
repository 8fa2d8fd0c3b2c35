<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucChannels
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblAction = New DevExpress.XtraEditors.LabelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.UcSelectMediaGroup = New MyTSpLibObj.ucSelect01()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtID = New DevExpress.XtraEditors.TextEdit()
        Me.cmb_ch_Status = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txt_ch_name = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_ch_Status.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_ch_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblAction)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1011, 48)
        Me.PanelControl1.TabIndex = 4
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
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.UcSelectMediaGroup)
        Me.LayoutControl1.Controls.Add(Me.txtID)
        Me.LayoutControl1.Controls.Add(Me.cmb_ch_Status)
        Me.LayoutControl1.Controls.Add(Me.txt_ch_name)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(724, 679)
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem9, Me.EmptySpaceItem2, Me.LayoutControlItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(724, 679)
        Me.Root.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 105)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(704, 519)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(352, 70)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(352, 35)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'UcSelectMediaGroup
        '
        Me.UcSelectMediaGroup.AddButtonVisible = True
        Me.UcSelectMediaGroup.EditValue = Nothing
        Me.UcSelectMediaGroup.fcolDefa = "fDefa"
        Me.UcSelectMediaGroup.fcolExtra = ""
        Me.UcSelectMediaGroup.fcolExtraCaption = ""
        Me.UcSelectMediaGroup.fcolExtraVisible = False
        Me.UcSelectMediaGroup.fcolExtraWidth = 75
        Me.UcSelectMediaGroup.fcolID = "fID"
        Me.UcSelectMediaGroup.fcolName = "fName"
        Me.UcSelectMediaGroup.fcolNameCaption = "Name"
        Me.UcSelectMediaGroup.fcolStatus = "fStatus"
        Me.UcSelectMediaGroup.IsReadOnly = False
        Me.UcSelectMediaGroup.Location = New System.Drawing.Point(112, 49)
        Me.UcSelectMediaGroup.Name = "UcSelectMediaGroup"
        Me.UcSelectMediaGroup.PopupFormWidth = 0
        Me.UcSelectMediaGroup.Procedure = "prcMedia_ForSelect"
        Me.UcSelectMediaGroup.ShowAllEnabled = True
        Me.UcSelectMediaGroup.Size = New System.Drawing.Size(598, 27)
        Me.UcSelectMediaGroup.TabIndex = 6
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.UcSelectMediaGroup
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(115, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(704, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Media group:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(94, 19)
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(14, 638)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(696, 27)
        Me.txtID.StyleController = Me.LayoutControl1
        Me.txtID.TabIndex = 7
        '
        'cmb_ch_Status
        '
        Me.cmb_ch_Status.Location = New System.Drawing.Point(112, 84)
        Me.cmb_ch_Status.Name = "cmb_ch_Status"
        Me.cmb_ch_Status.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_ch_Status.Size = New System.Drawing.Size(246, 27)
        Me.cmb_ch_Status.StyleController = Me.LayoutControl1
        Me.cmb_ch_Status.TabIndex = 5
        '
        'txt_ch_name
        '
        Me.txt_ch_name.Location = New System.Drawing.Point(112, 14)
        Me.txt_ch_name.Name = "txt_ch_name"
        Me.txt_ch_name.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ch_name.Properties.ReadOnly = True
        Me.txt_ch_name.Size = New System.Drawing.Size(598, 27)
        Me.txt_ch_name.StyleController = Me.LayoutControl1
        Me.txt_ch_name.TabIndex = 2
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txt_ch_name
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(704, 35)
        Me.LayoutControlItem1.Text = "Name:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(94, 19)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmb_ch_Status
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem3.Text = "Status:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(94, 19)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtID
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 624)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(704, 35)
        Me.LayoutControlItem9.Text = "ID"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'ucChannels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ucChannels"
        Me.Size = New System.Drawing.Size(1011, 727)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_ch_Status.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_ch_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblAction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmb_ch_Status As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txt_ch_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents UcSelectMediaGroup As MyTSpLibObj.ucSelect01
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
End Class
