<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        components = New ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.cmdLogginCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLoggin = New DevExpress.XtraEditors.SimpleButton()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblLoggin = New DevExpress.XtraEditors.LabelControl()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRegister_Company = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmdRegisterCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRegister = New DevExpress.XtraEditors.SimpleButton()
        Me.txtRegister_User = New DevExpress.XtraEditors.TextEdit()
        Me.txtRegister_Password = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtRegister_Confirm = New DevExpress.XtraEditors.ButtonEdit()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdToRegister = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdToLoggin = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage_Loggin = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdResetPassword = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.cmdForgotPassword = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.XtraTabPage_Register = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdRegisterHelp = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage_ResetPassword = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdResetPassword_ResendCode = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.txtResetPassword_code = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdResetPasswordCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdResetPassword_Save = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdResetPassword_ToLoggin = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.txtResetPassword_user = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtResetPassword_password = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtResetPassword_confirm = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage_ChangePassword = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtChangePassword_Old = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtChangePassword_User = New DevExpress.XtraEditors.TextEdit()
        Me.cmdChangePassword_Save = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdChangePassword_Cancel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtChangePassword_Confirm = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtChangePassword_Password = New DevExpress.XtraEditors.ButtonEdit()
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.txtRegister_Phone = New MyTSpLibP.ucPhoneNumber()
        CType(Me.txtUser.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegister_Company.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegister_User.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegister_Password.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegister_Confirm.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage_Loggin.SuspendLayout()
        Me.XtraTabPage_Register.SuspendLayout()
        Me.XtraTabPage_ResetPassword.SuspendLayout()
        CType(Me.txtResetPassword_code.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResetPassword_user.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResetPassword_password.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResetPassword_confirm.Properties, ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage_ChangePassword.SuspendLayout()
        CType(Me.txtChangePassword_Old.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChangePassword_User.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChangePassword_Confirm.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChangePassword_Password.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdLogginCancel
        '
        Me.cmdLogginCancel.Location = New System.Drawing.Point(278, 174)
        Me.cmdLogginCancel.Margin = New System.Windows.Forms.Padding(32)
        Me.cmdLogginCancel.Name = "cmdLogginCancel"
        Me.cmdLogginCancel.Size = New System.Drawing.Size(128, 32)
        Me.cmdLogginCancel.TabIndex = 13
        Me.cmdLogginCancel.Text = "Cancel"
        '
        'cmdLoggin
        '
        Me.cmdLoggin.Location = New System.Drawing.Point(94, 174)
        Me.cmdLoggin.Margin = New System.Windows.Forms.Padding(21)
        Me.cmdLoggin.Name = "cmdLoggin"
        Me.cmdLoggin.Size = New System.Drawing.Size(128, 32)
        Me.cmdLoggin.TabIndex = 12
        Me.cmdLoggin.Text = "Loggin"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(94, 88)
        Me.txtUser.Margin = New System.Windows.Forms.Padding(48)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(312, 27)
        Me.txtUser.TabIndex = 0
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(94, 130)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(48)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(312, 27)
        Me.txtPassword.TabIndex = 1
        '
        'lblLoggin
        '
        Me.lblLoggin.Appearance.BackColor = System.Drawing.Color.ForestGreen
        Me.lblLoggin.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoggin.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblLoggin.Appearance.Options.UseBackColor = True
        Me.lblLoggin.Appearance.Options.UseFont = True
        Me.lblLoggin.Appearance.Options.UseForeColor = True
        Me.lblLoggin.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLoggin.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLoggin.Location = New System.Drawing.Point(0, 0)
        Me.lblLoggin.Margin = New System.Windows.Forms.Padding(6)
        Me.lblLoggin.Name = "lblLoggin"
        Me.lblLoggin.Padding = New System.Windows.Forms.Padding(15, 5, 5, 5)
        Me.lblLoggin.Size = New System.Drawing.Size(778, 29)
        Me.lblLoggin.TabIndex = 14
        Me.lblLoggin.Text = "Loggin:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(6561, 32654)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(819)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Password:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16510, 32654)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(546)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "eMail:"
        '
        'txtRegister_Company
        '
        Me.txtRegister_Company.Location = New System.Drawing.Point(110, 154)
        Me.txtRegister_Company.Name = "txtRegister_Company"
        ToolTipTitleItem1.Text = "Select existing company"
        ToolTipItem1.Text = "Check if company you belong to already exists and select it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not, fill in 'Company' field with your organi" &
    "station name in order to place a request to create it."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.txtRegister_Company.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " select ", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, SuperToolTip1, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtRegister_Company.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtRegister_Company.Size = New System.Drawing.Size(312, 28)
        Me.txtRegister_Company.TabIndex = 3
        '
        'cmdRegisterCancel
        '
        Me.cmdRegisterCancel.Location = New System.Drawing.Point(300, 259)
        Me.cmdRegisterCancel.Margin = New System.Windows.Forms.Padding(48)
        Me.cmdRegisterCancel.Name = "cmdRegisterCancel"
        Me.cmdRegisterCancel.Size = New System.Drawing.Size(122, 32)
        Me.cmdRegisterCancel.TabIndex = 6
        Me.cmdRegisterCancel.Text = "Cancel"
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(110, 258)
        Me.cmdRegister.Margin = New System.Windows.Forms.Padding(32)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(122, 32)
        Me.cmdRegister.TabIndex = 5
        Me.cmdRegister.Text = "Register"
        '
        'txtRegister_User
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtRegister_User, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtRegister_User.Location = New System.Drawing.Point(110, 21)
        Me.txtRegister_User.Margin = New System.Windows.Forms.Padding(243)
        Me.txtRegister_User.Name = "txtRegister_User"
        Me.txtRegister_User.Properties.CharacterCasing = CharacterCasing.Lower
        Me.txtRegister_User.Size = New System.Drawing.Size(312, 27)
        Me.txtRegister_User.TabIndex = 0
        '
        'txtRegister_Password
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtRegister_Password, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtRegister_Password.Location = New System.Drawing.Point(110, 63)
        Me.txtRegister_Password.Margin = New System.Windows.Forms.Padding(243)
        Me.txtRegister_Password.Name = "txtRegister_Password"
        Me.txtRegister_Password.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, " ? ", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "View password requierments", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRegister_Password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRegister_Password.Size = New System.Drawing.Size(312, 28)
        Me.txtRegister_Password.TabIndex = 1
        '
        'txtRegister_Confirm
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtRegister_Confirm, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtRegister_Confirm.Location = New System.Drawing.Point(110, 110)
        Me.txtRegister_Confirm.Margin = New System.Windows.Forms.Padding(364)
        Me.txtRegister_Confirm.Name = "txtRegister_Confirm"
        Me.txtRegister_Confirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRegister_Confirm.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRegister_Confirm.Size = New System.Drawing.Size(312, 27)
        Me.txtRegister_Confirm.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MyTSpLibP.My.Resources.Resources.MyTSlogin11
        Me.PictureBox1.Location = New System.Drawing.Point(0, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(326, 332)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'cmdToRegister
        '
        Me.cmdToRegister.Location = New System.Drawing.Point(7, 289)
        Me.cmdToRegister.Name = "cmdToRegister"
        Me.cmdToRegister.Size = New System.Drawing.Size(150, 19)
        Me.cmdToRegister.TabIndex = 24
        Me.cmdToRegister.Text = "Click here to Register"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 131)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl3.TabIndex = 23
        Me.LabelControl3.Text = "Password:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(11, 89)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl4.TabIndex = 22
        Me.LabelControl4.Text = "eMail:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(25, 64)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Password:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(27, 22)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl6.TabIndex = 24
        Me.LabelControl6.Text = "eMail:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(25, 111)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl7.TabIndex = 26
        Me.LabelControl7.Text = "Confirm:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(25, 156)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl8.TabIndex = 27
        Me.LabelControl8.Text = "Company:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(25, 221)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(50, 19)
        Me.LabelControl9.TabIndex = 28
        Me.LabelControl9.Text = "Phone:"
        '
        'cmdToLoggin
        '
        Me.cmdToLoggin.Location = New System.Drawing.Point(14, 299)
        Me.cmdToLoggin.Name = "cmdToLoggin"
        Me.cmdToLoggin.Size = New System.Drawing.Size(141, 19)
        Me.cmdToLoggin.TabIndex = 29
        Me.cmdToLoggin.Text = "Click here to Loggin"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.XtraTabControl1.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
        Me.XtraTabControl1.Location = New System.Drawing.Point(329, 29)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage_Loggin
        Me.XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabControl1.Size = New System.Drawing.Size(448, 332)
        Me.XtraTabControl1.TabIndex = 19
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage_Loggin, Me.XtraTabPage_Register, Me.XtraTabPage_ResetPassword, Me.XtraTabPage_ChangePassword})
        '
        'XtraTabPage_Loggin
        '
        Me.XtraTabPage_Loggin.Controls.Add(Me.cmdResetPassword)
        Me.XtraTabPage_Loggin.Controls.Add(Me.cmdForgotPassword)
        Me.XtraTabPage_Loggin.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage_Loggin.Controls.Add(Me.cmdToRegister)
        Me.XtraTabPage_Loggin.Controls.Add(Me.txtPassword)
        Me.XtraTabPage_Loggin.Controls.Add(Me.txtUser)
        Me.XtraTabPage_Loggin.Controls.Add(Me.cmdLoggin)
        Me.XtraTabPage_Loggin.Controls.Add(Me.LabelControl3)
        Me.XtraTabPage_Loggin.Controls.Add(Me.cmdLogginCancel)
        Me.XtraTabPage_Loggin.Name = "XtraTabPage_Loggin"
        Me.XtraTabPage_Loggin.Size = New System.Drawing.Size(438, 322)
        Me.XtraTabPage_Loggin.Text = "Loggin"
        '
        'cmdResetPassword
        '
        Me.cmdResetPassword.Location = New System.Drawing.Point(317, 289)
        Me.cmdResetPassword.Name = "cmdResetPassword"
        Me.cmdResetPassword.Size = New System.Drawing.Size(110, 19)
        Me.cmdResetPassword.TabIndex = 26
        Me.cmdResetPassword.Text = "Reset Password"
        '
        'cmdForgotPassword
        '
        Me.cmdForgotPassword.Location = New System.Drawing.Point(172, 289)
        Me.cmdForgotPassword.Name = "cmdForgotPassword"
        Me.cmdForgotPassword.Size = New System.Drawing.Size(126, 19)
        Me.cmdForgotPassword.TabIndex = 25
        Me.cmdForgotPassword.Text = "Forgot Password?"
        '
        'XtraTabPage_Register
        '
        Me.XtraTabPage_Register.Controls.Add(Me.txtRegister_Phone)
        Me.XtraTabPage_Register.Controls.Add(Me.cmdRegisterHelp)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl18)
        Me.XtraTabPage_Register.Controls.Add(Me.cmdToLoggin)
        Me.XtraTabPage_Register.Controls.Add(Me.txtRegister_User)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl6)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl9)
        Me.XtraTabPage_Register.Controls.Add(Me.cmdRegister)
        Me.XtraTabPage_Register.Controls.Add(Me.txtRegister_Company)
        Me.XtraTabPage_Register.Controls.Add(Me.cmdRegisterCancel)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl8)
        Me.XtraTabPage_Register.Controls.Add(Me.txtRegister_Confirm)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl5)
        Me.XtraTabPage_Register.Controls.Add(Me.LabelControl7)
        Me.XtraTabPage_Register.Controls.Add(Me.txtRegister_Password)
        Me.XtraTabPage_Register.Name = "XtraTabPage_Register"
        Me.XtraTabPage_Register.Size = New System.Drawing.Size(438, 322)
        Me.XtraTabPage_Register.Text = "Register"
        '
        'cmdRegisterHelp
        '
        Me.cmdRegisterHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRegisterHelp.Location = New System.Drawing.Point(257, 299)
        Me.cmdRegisterHelp.Name = "cmdRegisterHelp"
        Me.cmdRegisterHelp.Size = New System.Drawing.Size(165, 19)
        Me.cmdRegisterHelp.TabIndex = 32
        Me.cmdRegisterHelp.Text = "How to create account?"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl18.Location = New System.Drawing.Point(114, 185)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(256, 28)
        Me.LabelControl18.TabIndex = 30
        Me.LabelControl18.Text = "Before fill in Company use Select to check if your Company is already enroled"
        '
        'XtraTabPage_ResetPassword
        '
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.cmdResetPassword_ResendCode)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.txtResetPassword_code)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.LabelControl13)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.cmdResetPasswordCancel)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.cmdResetPassword_Save)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.cmdResetPassword_ToLoggin)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.txtResetPassword_user)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.txtResetPassword_password)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.LabelControl11)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.txtResetPassword_confirm)
        Me.XtraTabPage_ResetPassword.Controls.Add(Me.LabelControl12)
        Me.XtraTabPage_ResetPassword.Name = "XtraTabPage_ResetPassword"
        Me.XtraTabPage_ResetPassword.Size = New System.Drawing.Size(438, 322)
        Me.XtraTabPage_ResetPassword.Text = "Reset Password"
        '
        'cmdResetPassword_ResendCode
        '
        Me.cmdResetPassword_ResendCode.Location = New System.Drawing.Point(173, 297)
        Me.cmdResetPassword_ResendCode.Name = "cmdResetPassword_ResendCode"
        Me.cmdResetPassword_ResendCode.Size = New System.Drawing.Size(92, 19)
        Me.cmdResetPassword_ResendCode.TabIndex = 38
        Me.cmdResetPassword_ResendCode.Text = "Resend Code"
        '
        'txtResetPassword_code
        '
        Me.txtResetPassword_code.Location = New System.Drawing.Point(100, 155)
        Me.txtResetPassword_code.Margin = New System.Windows.Forms.Padding(243)
        Me.txtResetPassword_code.Name = "txtResetPassword_code"
        Me.txtResetPassword_code.Properties.CharacterCasing = CharacterCasing.Lower
        Me.txtResetPassword_code.Size = New System.Drawing.Size(312, 27)
        Me.txtResetPassword_code.TabIndex = 30
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(17, 156)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl13.TabIndex = 37
        Me.LabelControl13.Text = "Code:"
        '
        'cmdResetPasswordCancel
        '
        Me.cmdResetPasswordCancel.Location = New System.Drawing.Point(284, 203)
        Me.cmdResetPasswordCancel.Margin = New System.Windows.Forms.Padding(32)
        Me.cmdResetPasswordCancel.Name = "cmdResetPasswordCancel"
        Me.cmdResetPasswordCancel.Size = New System.Drawing.Size(128, 32)
        Me.cmdResetPasswordCancel.TabIndex = 35
        Me.cmdResetPasswordCancel.Text = "Cancel"
        '
        'cmdResetPassword_Save
        '
        Me.cmdResetPassword_Save.Location = New System.Drawing.Point(100, 203)
        Me.cmdResetPassword_Save.Margin = New System.Windows.Forms.Padding(21)
        Me.cmdResetPassword_Save.Name = "cmdResetPassword_Save"
        Me.cmdResetPassword_Save.Size = New System.Drawing.Size(128, 32)
        Me.cmdResetPassword_Save.TabIndex = 34
        Me.cmdResetPassword_Save.Text = "Save"
        '
        'cmdResetPassword_ToLoggin
        '
        Me.cmdResetPassword_ToLoggin.Location = New System.Drawing.Point(15, 297)
        Me.cmdResetPassword_ToLoggin.Name = "cmdResetPassword_ToLoggin"
        Me.cmdResetPassword_ToLoggin.Size = New System.Drawing.Size(141, 19)
        Me.cmdResetPassword_ToLoggin.TabIndex = 33
        Me.cmdResetPassword_ToLoggin.Text = "Click here to Loggin"
        '
        'txtResetPassword_user
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtResetPassword_user, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtResetPassword_user.Location = New System.Drawing.Point(100, 24)
        Me.txtResetPassword_user.Margin = New System.Windows.Forms.Padding(243)
        Me.txtResetPassword_user.Name = "txtResetPassword_user"
        Me.txtResetPassword_user.Properties.CharacterCasing = CharacterCasing.Lower
        Me.txtResetPassword_user.Size = New System.Drawing.Size(312, 27)
        Me.txtResetPassword_user.TabIndex = 27
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(15, 114)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl10.TabIndex = 32
        Me.LabelControl10.Text = "Confirm:"
        '
        'txtResetPassword_password
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtResetPassword_password, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtResetPassword_password.Location = New System.Drawing.Point(100, 66)
        Me.txtResetPassword_password.Margin = New System.Windows.Forms.Padding(243)
        Me.txtResetPassword_password.Name = "txtResetPassword_password"
        Me.txtResetPassword_password.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResetPassword_password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtResetPassword_password.Size = New System.Drawing.Size(312, 27)
        Me.txtResetPassword_password.TabIndex = 28
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(15, 67)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl11.TabIndex = 31
        Me.LabelControl11.Text = "Password:"
        '
        'txtResetPassword_confirm
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtResetPassword_confirm, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtResetPassword_confirm.Location = New System.Drawing.Point(100, 113)
        Me.txtResetPassword_confirm.Margin = New System.Windows.Forms.Padding(364)
        Me.txtResetPassword_confirm.Name = "txtResetPassword_confirm"
        Me.txtResetPassword_confirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResetPassword_confirm.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtResetPassword_confirm.Size = New System.Drawing.Size(312, 27)
        Me.txtResetPassword_confirm.TabIndex = 29
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(17, 25)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl12.TabIndex = 30
        Me.LabelControl12.Text = "eMail:"
        '
        'XtraTabPage_ChangePassword
        '
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.LabelControl17)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.txtChangePassword_Old)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.LabelControl14)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.LabelControl15)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.LabelControl16)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.txtChangePassword_User)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.cmdChangePassword_Save)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.cmdChangePassword_Cancel)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.txtChangePassword_Confirm)
        Me.XtraTabPage_ChangePassword.Controls.Add(Me.txtChangePassword_Password)
        Me.XtraTabPage_ChangePassword.Name = "XtraTabPage_ChangePassword"
        Me.XtraTabPage_ChangePassword.Size = New System.Drawing.Size(438, 322)
        Me.XtraTabPage_ChangePassword.Text = "Change Password"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(13, 87)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(103, 19)
        Me.LabelControl17.TabIndex = 31
        Me.LabelControl17.Text = "Old Password:"
        '
        'txtChangePassword_Old
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtChangePassword_Old, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtChangePassword_Old.Location = New System.Drawing.Point(124, 84)
        Me.txtChangePassword_Old.Margin = New System.Windows.Forms.Padding(243)
        Me.txtChangePassword_Old.Name = "txtChangePassword_Old"
        Me.txtChangePassword_Old.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtChangePassword_Old.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtChangePassword_Old.Size = New System.Drawing.Size(293, 27)
        Me.txtChangePassword_Old.TabIndex = 30
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(25, 44)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(42, 19)
        Me.LabelControl14.TabIndex = 27
        Me.LabelControl14.Text = "eMail:"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(23, 133)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(73, 19)
        Me.LabelControl15.TabIndex = 28
        Me.LabelControl15.Text = "Password:"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(23, 180)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(63, 19)
        Me.LabelControl16.TabIndex = 29
        Me.LabelControl16.Text = "Confirm:"
        '
        'txtChangePassword_User
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtChangePassword_User, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtChangePassword_User.Location = New System.Drawing.Point(124, 41)
        Me.txtChangePassword_User.Margin = New System.Windows.Forms.Padding(243)
        Me.txtChangePassword_User.Name = "txtChangePassword_User"
        Me.txtChangePassword_User.Properties.CharacterCasing = CharacterCasing.Lower
        Me.txtChangePassword_User.Properties.ReadOnly = True
        Me.txtChangePassword_User.Size = New System.Drawing.Size(293, 27)
        Me.txtChangePassword_User.TabIndex = 12
        '
        'cmdChangePassword_Save
        '
        Me.cmdChangePassword_Save.Location = New System.Drawing.Point(124, 240)
        Me.cmdChangePassword_Save.Margin = New System.Windows.Forms.Padding(32)
        Me.cmdChangePassword_Save.Name = "cmdChangePassword_Save"
        Me.cmdChangePassword_Save.Size = New System.Drawing.Size(122, 32)
        Me.cmdChangePassword_Save.TabIndex = 15
        Me.cmdChangePassword_Save.Text = "Save"
        '
        'cmdChangePassword_Cancel
        '
        Me.cmdChangePassword_Cancel.Location = New System.Drawing.Point(295, 240)
        Me.cmdChangePassword_Cancel.Margin = New System.Windows.Forms.Padding(48)
        Me.cmdChangePassword_Cancel.Name = "cmdChangePassword_Cancel"
        Me.cmdChangePassword_Cancel.Size = New System.Drawing.Size(122, 32)
        Me.cmdChangePassword_Cancel.TabIndex = 16
        Me.cmdChangePassword_Cancel.Text = "Cancel"
        '
        'txtChangePassword_Confirm
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtChangePassword_Confirm, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtChangePassword_Confirm.Location = New System.Drawing.Point(124, 177)
        Me.txtChangePassword_Confirm.Margin = New System.Windows.Forms.Padding(364)
        Me.txtChangePassword_Confirm.Name = "txtChangePassword_Confirm"
        Me.txtChangePassword_Confirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtChangePassword_Confirm.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtChangePassword_Confirm.Size = New System.Drawing.Size(293, 27)
        Me.txtChangePassword_Confirm.TabIndex = 14
        '
        'txtChangePassword_Password
        '
        Me.DxErrorProvider1.SetIconAlignment(Me.txtChangePassword_Password, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.txtChangePassword_Password.Location = New System.Drawing.Point(124, 130)
        Me.txtChangePassword_Password.Margin = New System.Windows.Forms.Padding(243)
        Me.txtChangePassword_Password.Name = "txtChangePassword_Password"
        Me.txtChangePassword_Password.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtChangePassword_Password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtChangePassword_Password.Size = New System.Drawing.Size(293, 27)
        Me.txtChangePassword_Password.TabIndex = 13
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'txtRegister_Phone
        '
        Me.txtRegister_Phone.EditValue = Nothing
        Me.txtRegister_Phone.isReadOnly = False
        Me.txtRegister_Phone.Location = New System.Drawing.Point(110, 220)
        Me.txtRegister_Phone.Name = "txtRegister_Phone"
        Me.txtRegister_Phone.Size = New System.Drawing.Size(312, 27)
        Me.txtRegister_Phone.TabIndex = 33
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.lblLoggin)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IconOptions.Icon = CType(resources.GetObject("frmLogin.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loggin MyTSp"
        CType(Me.txtUser.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegister_Company.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegister_User.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegister_Password.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegister_Confirm.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage_Loggin.ResumeLayout(False)
        Me.XtraTabPage_Loggin.PerformLayout()
        Me.XtraTabPage_Register.ResumeLayout(False)
        Me.XtraTabPage_Register.PerformLayout()
        Me.XtraTabPage_ResetPassword.ResumeLayout(False)
        Me.XtraTabPage_ResetPassword.PerformLayout()
        CType(Me.txtResetPassword_code.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResetPassword_user.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResetPassword_password.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResetPassword_confirm.Properties, ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage_ChangePassword.ResumeLayout(False)
        Me.XtraTabPage_ChangePassword.PerformLayout()
        CType(Me.txtChangePassword_Old.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChangePassword_User.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChangePassword_Confirm.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChangePassword_Password.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider1, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents cmdLogginCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLoggin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRegisterCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRegister As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRegister_Confirm As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtRegister_User As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRegister_Password As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblLoggin As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRegister_Company As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdToRegister As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdToLoggin As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdResetPassword As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents cmdForgotPassword As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage_Loggin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage_Register As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage_ResetPassword As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtResetPassword_code As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdResetPasswordCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdResetPassword_Save As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdResetPassword_ToLoggin As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents txtResetPassword_user As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtResetPassword_password As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtResetPassword_confirm As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdResetPassword_ResendCode As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents XtraTabPage_ChangePassword As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtChangePassword_Old As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtChangePassword_User As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdChangePassword_Save As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdChangePassword_Cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtChangePassword_Confirm As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtChangePassword_Password As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRegisterHelp As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents txtRegister_Phone As ucPhoneNumber
End Class
