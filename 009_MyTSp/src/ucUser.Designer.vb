<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ucUser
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
        Me.txt_u_phone = New MyTSpLibP.ucPhoneNumber()
        Me.txt_u_password_confirm = New DevExpress.XtraEditors.ButtonEdit()
        Me.txt_u_password = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtID = New DevExpress.XtraEditors.TextEdit()
        Me.cmb_u_cy_id = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txt_u_last_name = New DevExpress.XtraEditors.TextEdit()
        Me.txt_u_first_name = New DevExpress.XtraEditors.TextEdit()
        Me.txt_u_cy_reg = New DevExpress.XtraEditors.TextEdit()
        Me.cmb_u_Status = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cmb_u_Role = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.txt_u_login = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem_Password = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem_Confirm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblAction = New DevExpress.XtraEditors.LabelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txt_u_password_confirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_u_cy_id.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_last_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_first_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_cy_reg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_u_Status.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_u_Role.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_login.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem_Confirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txt_u_phone)
        Me.LayoutControl1.Controls.Add(Me.txt_u_password_confirm)
        Me.LayoutControl1.Controls.Add(Me.txt_u_password)
        Me.LayoutControl1.Controls.Add(Me.txtID)
        Me.LayoutControl1.Controls.Add(Me.cmb_u_cy_id)
        Me.LayoutControl1.Controls.Add(Me.txt_u_last_name)
        Me.LayoutControl1.Controls.Add(Me.txt_u_first_name)
        Me.LayoutControl1.Controls.Add(Me.txt_u_cy_reg)
        Me.LayoutControl1.Controls.Add(Me.cmb_u_Status)
        Me.LayoutControl1.Controls.Add(Me.cmb_u_Role)
        Me.LayoutControl1.Controls.Add(Me.txt_u_login)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(724, 637)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txt_u_phone
        '
        Me.txt_u_phone.EditValue = Nothing
        Me.txt_u_phone.isReadOnly = False
        Me.txt_u_phone.Location = New System.Drawing.Point(114, 189)
        Me.txt_u_phone.Name = "txt_u_phone"
        Me.txt_u_phone.Size = New System.Drawing.Size(364, 27)
        Me.txt_u_phone.TabIndex = 8
        '
        'txt_u_password_confirm
        '
        Me.txt_u_password_confirm.Location = New System.Drawing.Point(466, 49)
        Me.txt_u_password_confirm.Name = "txt_u_password_confirm"
        Me.txt_u_password_confirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.txt_u_password_confirm.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_u_password_confirm.Size = New System.Drawing.Size(244, 27)
        Me.txt_u_password_confirm.StyleController = Me.LayoutControl1
        Me.txt_u_password_confirm.TabIndex = 3
        '
        'txt_u_password
        '
        Me.txt_u_password.Location = New System.Drawing.Point(114, 49)
        Me.txt_u_password.Name = "txt_u_password"
        Me.txt_u_password.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.txt_u_password.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_u_password.Size = New System.Drawing.Size(244, 27)
        Me.txt_u_password.StyleController = Me.LayoutControl1
        Me.txt_u_password.TabIndex = 2
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(14, 596)
        Me.txtID.Name = "txtID"
        Me.txtID.Properties.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(696, 27)
        Me.txtID.StyleController = Me.LayoutControl1
        Me.txtID.TabIndex = 7
        '
        'cmb_u_cy_id
        '
        Me.cmb_u_cy_id.Location = New System.Drawing.Point(114, 119)
        Me.cmb_u_cy_id.Name = "cmb_u_cy_id"
        Me.cmb_u_cy_id.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_u_cy_id.Size = New System.Drawing.Size(244, 27)
        Me.cmb_u_cy_id.StyleController = Me.LayoutControl1
        Me.cmb_u_cy_id.TabIndex = 6
        '
        'txt_u_last_name
        '
        Me.txt_u_last_name.Location = New System.Drawing.Point(466, 154)
        Me.txt_u_last_name.Name = "txt_u_last_name"
        Me.txt_u_last_name.Size = New System.Drawing.Size(244, 27)
        Me.txt_u_last_name.StyleController = Me.LayoutControl1
        Me.txt_u_last_name.TabIndex = 5
        '
        'txt_u_first_name
        '
        Me.txt_u_first_name.Location = New System.Drawing.Point(114, 154)
        Me.txt_u_first_name.Name = "txt_u_first_name"
        Me.txt_u_first_name.Size = New System.Drawing.Size(244, 27)
        Me.txt_u_first_name.StyleController = Me.LayoutControl1
        Me.txt_u_first_name.TabIndex = 4
        '
        'txt_u_cy_reg
        '
        Me.txt_u_cy_reg.Location = New System.Drawing.Point(466, 119)
        Me.txt_u_cy_reg.Name = "txt_u_cy_reg"
        Me.txt_u_cy_reg.Properties.ReadOnly = True
        Me.txt_u_cy_reg.Size = New System.Drawing.Size(244, 27)
        Me.txt_u_cy_reg.StyleController = Me.LayoutControl1
        Me.txt_u_cy_reg.TabIndex = 3
        '
        'cmb_u_Status
        '
        Me.cmb_u_Status.Location = New System.Drawing.Point(114, 84)
        Me.cmb_u_Status.Name = "cmb_u_Status"
        Me.cmb_u_Status.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_u_Status.Size = New System.Drawing.Size(244, 27)
        Me.cmb_u_Status.StyleController = Me.LayoutControl1
        Me.cmb_u_Status.TabIndex = 5
        '
        'cmb_u_Role
        '
        Me.cmb_u_Role.Location = New System.Drawing.Point(466, 84)
        Me.cmb_u_Role.Name = "cmb_u_Role"
        Me.cmb_u_Role.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_u_Role.Size = New System.Drawing.Size(244, 27)
        Me.cmb_u_Role.StyleController = Me.LayoutControl1
        Me.cmb_u_Role.TabIndex = 4
        '
        'txt_u_login
        '
        Me.txt_u_login.Location = New System.Drawing.Point(114, 14)
        Me.txt_u_login.Name = "txt_u_login"
        Me.txt_u_login.Properties.ReadOnly = True
        Me.txt_u_login.Size = New System.Drawing.Size(596, 27)
        Me.txt_u_login.StyleController = Me.LayoutControl1
        Me.txt_u_login.TabIndex = 2
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem_Password, Me.LayoutControlItem_Confirm, Me.LayoutControlItem10, Me.EmptySpaceItem2, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(724, 637)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txt_u_login
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(704, 35)
        Me.LayoutControlItem1.Text = "eMail:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(96, 19)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 211)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(704, 371)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmb_u_Role
        Me.LayoutControlItem2.Location = New System.Drawing.Point(352, 70)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem2.Text = "Role:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmb_u_Status
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem3.Text = "Status:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmb_u_cy_id
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 105)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem4.Text = "Company:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txt_u_cy_reg
        Me.LayoutControlItem5.Location = New System.Drawing.Point(352, 105)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem5.Text = "Request:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txt_u_first_name
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem6.Text = "Birth name:"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txt_u_last_name
        Me.LayoutControlItem7.Location = New System.Drawing.Point(352, 140)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem7.Text = "Family name:"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtID
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 582)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(704, 35)
        Me.LayoutControlItem9.Text = "ID"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem_Password
        '
        Me.LayoutControlItem_Password.Control = Me.txt_u_password
        Me.LayoutControlItem_Password.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem_Password.Name = "LayoutControlItem_Password"
        Me.LayoutControlItem_Password.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem_Password.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem_Password.Text = "Password:"
        Me.LayoutControlItem_Password.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem_Confirm
        '
        Me.LayoutControlItem_Confirm.Control = Me.txt_u_password_confirm
        Me.LayoutControlItem_Confirm.Location = New System.Drawing.Point(352, 35)
        Me.LayoutControlItem_Confirm.Name = "LayoutControlItem_Confirm"
        Me.LayoutControlItem_Confirm.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem_Confirm.Size = New System.Drawing.Size(352, 35)
        Me.LayoutControlItem_Confirm.Text = "Confirm:"
        Me.LayoutControlItem_Confirm.TextSize = New System.Drawing.Size(96, 19)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txt_u_phone
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 175)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 36)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(95, 36)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(472, 36)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "Phone:"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(96, 19)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(472, 175)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(232, 36)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblAction)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(773, 48)
        Me.PanelControl1.TabIndex = 1
        '
        'lblAction
        '
        Me.lblAction.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Appearance.Options.UseFont = True
        Me.lblAction.Location = New System.Drawing.Point(273, 9)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(62, 24)
        Me.lblAction.TabIndex = 2
        Me.lblAction.Text = "action"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(134, 5)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(16, 5)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(112, 34)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        '
        'ucUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ucUser"
        Me.Size = New System.Drawing.Size(773, 685)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txt_u_password_confirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_u_cy_id.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_last_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_first_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_cy_reg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_u_Status.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_u_Role.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_login.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem_Confirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblAction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmb_u_cy_id As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txt_u_cy_reg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmb_u_Status As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cmb_u_Role As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txt_u_login As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txt_u_first_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txt_u_last_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txt_u_password_confirm As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txt_u_password As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem_Password As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem_Confirm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txt_u_phone As MyTSpLibP.ucPhoneNumber
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

End Class
