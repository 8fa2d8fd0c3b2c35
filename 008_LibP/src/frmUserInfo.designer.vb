<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserInfo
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
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserInfo))
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.PersistentRepository1 = New DevExpress.XtraEditors.Repository.PersistentRepository(Me.components)
        Me.RepositoryItemCheckEdit012 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.lblBirthdayGDPR = New DevExpress.XtraEditors.LabelControl()
        Me.chkUseSkins = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAuthAD = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAuthApp = New DevExpress.XtraEditors.CheckEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBirthdate = New DevExpress.XtraEditors.DateEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbUserType = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ImageCollectionUserType = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmbStatus = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ImageCollectionStatus = New DevExpress.Utils.ImageCollection(Me.components)
        Me.txtNume = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFullName = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkRole = New DevExpress.XtraEditors.CheckEdit()
        Me.chkChange = New DevExpress.XtraEditors.CheckEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTel = New DevExpress.XtraEditors.TextEdit()
        Me.txtEMail = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMobil = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl0 = New DevExpress.XtraGrid.GridControl()
        Me.GridView0 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnR_R2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnR_R3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnR_iR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnR_iR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colArea = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr0 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colr5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMR_R2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMR_R3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli0 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coli5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMR_iR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMR_iR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOrd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSR_R2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSR_R3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSR_iR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSR_iR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.TreeListS = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn6 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn12 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.TreeListM = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn5 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn11 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListC = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn10 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.chkChannels = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.RepositoryItemCheckEdit012, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.chkUseSkins.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAuthAD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAuthApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBirthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBirthdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUserType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionUserType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNume.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFullName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.GridControl0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.TreeListS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeListM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeListC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChannels.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PersistentRepository1
        '
        Me.PersistentRepository1.Items.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit012})
        '
        'RepositoryItemCheckEdit012
        '
        Me.RepositoryItemCheckEdit012.AllowGrayed = True
        Me.RepositoryItemCheckEdit012.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit012.ImageOptions.ImageChecked = My.Resources.Resources.checkbox_16x16
        Me.RepositoryItemCheckEdit012.ImageOptions.ImageUnchecked = My.Resources.Resources.nonelines_16x16
        Me.RepositoryItemCheckEdit012.Name = "RepositoryItemCheckEdit012"
        Me.RepositoryItemCheckEdit012.ValueChecked = 1
        Me.RepositoryItemCheckEdit012.ValueGrayed = 2
        Me.RepositoryItemCheckEdit012.ValueUnchecked = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 605)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1117, 76)
        Me.PanelControl1.TabIndex = 0
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1117, 605)
        Me.XtraTabControl1.TabIndex = 16
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage4, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage5})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.lblBirthdayGDPR)
        Me.XtraTabPage1.Controls.Add(Me.chkUseSkins)
        Me.XtraTabPage1.Controls.Add(Me.chkAuthAD)
        Me.XtraTabPage1.Controls.Add(Me.chkAuthApp)
        Me.XtraTabPage1.Controls.Add(Me.Label8)
        Me.XtraTabPage1.Controls.Add(Me.txtBirthdate)
        Me.XtraTabPage1.Controls.Add(Me.Label7)
        Me.XtraTabPage1.Controls.Add(Me.Label6)
        Me.XtraTabPage1.Controls.Add(Me.cmbUserType)
        Me.XtraTabPage1.Controls.Add(Me.cmbStatus)
        Me.XtraTabPage1.Controls.Add(Me.txtNume)
        Me.XtraTabPage1.Controls.Add(Me.Label1)
        Me.XtraTabPage1.Controls.Add(Me.txtFullName)
        Me.XtraTabPage1.Controls.Add(Me.Label2)
        Me.XtraTabPage1.Controls.Add(Me.chkRole)
        Me.XtraTabPage1.Controls.Add(Me.chkChange)
        Me.XtraTabPage1.Controls.Add(Me.Label5)
        Me.XtraTabPage1.Controls.Add(Me.txtTel)
        Me.XtraTabPage1.Controls.Add(Me.txtEMail)
        Me.XtraTabPage1.Controls.Add(Me.Label3)
        Me.XtraTabPage1.Controls.Add(Me.Label4)
        Me.XtraTabPage1.Controls.Add(Me.txtMobil)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1109, 571)
        Me.XtraTabPage1.Text = " General "
        '
        'lblBirthdayGDPR
        '
        Me.lblBirthdayGDPR.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblBirthdayGDPR.Appearance.Options.UseForeColor = True
        Me.lblBirthdayGDPR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBirthdayGDPR.Location = New System.Drawing.Point(217, 420)
        Me.lblBirthdayGDPR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblBirthdayGDPR.Name = "lblBirthdayGDPR"
        Me.lblBirthdayGDPR.Size = New System.Drawing.Size(37, 16)
        Me.lblBirthdayGDPR.TabIndex = 24
        Me.lblBirthdayGDPR.Text = "GDPR?"
        '
        'chkUseSkins
        '
        Me.chkUseSkins.Location = New System.Drawing.Point(20, 455)
        Me.chkUseSkins.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkUseSkins.Name = "chkUseSkins"
        Me.chkUseSkins.Properties.Caption = "Use Skins"
        Me.chkUseSkins.Size = New System.Drawing.Size(87, 20)
        Me.chkUseSkins.TabIndex = 23
        Me.chkUseSkins.ToolTip = "Use or not season Skins"
        '
        'chkAuthAD
        '
        Me.chkAuthAD.Location = New System.Drawing.Point(216, 178)
        Me.chkAuthAD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkAuthAD.Name = "chkAuthAD"
        Me.chkAuthAD.Properties.Caption = "Active Directory authorization"
        Me.chkAuthAD.Size = New System.Drawing.Size(210, 20)
        ToolTipTitleItem3.Text = "Authorization types"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = resources.GetString("ToolTipItem1.Text")
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "If none checked then user will not be able to login"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem3)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.chkAuthAD.SuperTip = SuperToolTip2
        Me.chkAuthAD.TabIndex = 22
        '
        'chkAuthApp
        '
        Me.chkAuthApp.Location = New System.Drawing.Point(20, 178)
        Me.chkAuthApp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkAuthApp.Name = "chkAuthApp"
        Me.chkAuthApp.Properties.Caption = "Application authorization"
        Me.chkAuthApp.Size = New System.Drawing.Size(176, 20)
        ToolTipTitleItem5.Text = "Authorizathion types"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = resources.GetString("ToolTipItem2.Text")
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "If none checked then user will not be able to login"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem4)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.chkAuthApp.SuperTip = SuperToolTip3
        Me.chkAuthApp.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 420)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Birthdate:"
        '
        'txtBirthdate
        '
        Me.txtBirthdate.EditValue = Nothing
        Me.txtBirthdate.Location = New System.Drawing.Point(89, 416)
        Me.txtBirthdate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtBirthdate.Name = "txtBirthdate"
        Me.txtBirthdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtBirthdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBirthdate.Size = New System.Drawing.Size(121, 23)
        Me.txtBirthdate.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Type:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 267)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 17)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Status:"
        '
        'cmbUserType
        '
        Me.cmbUserType.Location = New System.Drawing.Point(89, 226)
        Me.cmbUserType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbUserType.Name = "cmbUserType"
        Me.cmbUserType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUserType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not User", 0, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Is User", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Is Administrator", 2, 2)})
        Me.cmbUserType.Properties.SmallImages = Me.ImageCollectionUserType
        Me.cmbUserType.Size = New System.Drawing.Size(168, 23)
        Me.cmbUserType.TabIndex = 16
        '
        'ImageCollectionUserType
        '
        Me.ImageCollectionUserType.ImageStream = CType(resources.GetObject("ImageCollectionUserType.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionUserType.InsertImage(My.Resources.Resources.db_Users_png_16, "db_Users_png_16", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionUserType.Images.SetKeyName(0, "db_Users_png_16")
        Me.ImageCollectionUserType.InsertImage(My.Resources.Resources.db_UsersX_png, "db_UsersX_png", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionUserType.Images.SetKeyName(1, "db_UsersX_png")
        Me.ImageCollectionUserType.InsertImage(My.Resources.Resources.db_Sysadmin_png_16, "db_Sysadmin_png_16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionUserType.Images.SetKeyName(2, "db_Sysadmin_png_16")
        '
        'cmbStatus
        '
        Me.cmbStatus.Location = New System.Drawing.Point(89, 263)
        Me.cmbStatus.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Disabeld", -1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Active", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Locked", 1, 2)})
        Me.cmbStatus.Properties.SmallImages = Me.ImageCollectionStatus
        Me.cmbStatus.Size = New System.Drawing.Size(168, 23)
        Me.cmbStatus.TabIndex = 15
        '
        'ImageCollectionStatus
        '
        Me.ImageCollectionStatus.ImageStream = CType(resources.GetObject("ImageCollectionStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionStatus.InsertImage(My.Resources.Resources.YES_png_16, "YES_png_16", GetType(My.Resources.Resources), 0)
        Me.ImageCollectionStatus.Images.SetKeyName(0, "YES_png_16")
        Me.ImageCollectionStatus.InsertImage(My.Resources.Resources.delete_16x16, "delete_16x16", GetType(My.Resources.Resources), 1)
        Me.ImageCollectionStatus.Images.SetKeyName(1, "delete_16x16")
        Me.ImageCollectionStatus.InsertImage(My.Resources.Resources.cancel_16x16, "cancel_16x16", GetType(My.Resources.Resources), 2)
        Me.ImageCollectionStatus.Images.SetKeyName(2, "cancel_16x16")
        '
        'txtNume
        '
        Me.txtNume.Location = New System.Drawing.Point(89, 73)
        Me.txtNume.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNume.Name = "txtNume"
        Me.txtNume.Properties.MaxLength = 128
        Me.txtNume.Size = New System.Drawing.Size(337, 23)
        Me.txtNume.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Full name:"
        '
        'txtFullName
        '
        Me.txtFullName.Location = New System.Drawing.Point(89, 105)
        Me.txtFullName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Properties.MaxLength = 150
        Me.txtFullName.Size = New System.Drawing.Size(337, 23)
        Me.txtFullName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Login:"
        '
        'chkRole
        '
        Me.chkRole.Location = New System.Drawing.Point(20, 11)
        Me.chkRole.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkRole.Name = "chkRole"
        Me.chkRole.Properties.Caption = " Is Role"
        Me.chkRole.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.chkRole.Properties.ImageOptions.ImageChecked = My.Resources.Resources.db_Users_png_16
        Me.chkRole.Properties.ImageOptions.ImageUnchecked = My.Resources.Resources.db_UsersX_png
        Me.chkRole.Properties.ReadOnly = True
        Me.chkRole.Size = New System.Drawing.Size(87, 20)
        Me.chkRole.TabIndex = 11
        '
        'chkChange
        '
        Me.chkChange.Location = New System.Drawing.Point(20, 148)
        Me.chkChange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkChange.Name = "chkChange"
        Me.chkChange.Properties.Caption = "Change Password"
        Me.chkChange.Size = New System.Drawing.Size(842, 20)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Text = "Change Password"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Check this if you want to force user to change password at next login."
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem5)
        Me.chkChange.SuperTip = SuperToolTip4
        Me.chkChange.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 375)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "e-mail:"
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(89, 308)
        Me.txtTel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Properties.MaxLength = 128
        Me.txtTel.Size = New System.Drawing.Size(337, 23)
        Me.txtTel.TabIndex = 5
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(89, 372)
        Me.txtEMail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Properties.MaxLength = 128
        Me.txtEMail.Size = New System.Drawing.Size(337, 23)
        Me.txtEMail.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 311)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Phone:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Mobile:"
        '
        'txtMobil
        '
        Me.txtMobil.Location = New System.Drawing.Point(89, 340)
        Me.txtMobil.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMobil.Name = "txtMobil"
        Me.txtMobil.Properties.MaxLength = 128
        Me.txtMobil.Size = New System.Drawing.Size(337, 23)
        Me.txtMobil.TabIndex = 7
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.GridControl0)
        Me.XtraTabPage4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(1109, 571)
        Me.XtraTabPage4.Text = " Rights "
        '
        'GridControl0
        '
        Me.GridControl0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl0.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl0.ExternalRepository = Me.PersistentRepository1
        Me.GridControl0.Location = New System.Drawing.Point(0, 0)
        Me.GridControl0.MainView = Me.GridView0
        Me.GridControl0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl0.Name = "GridControl0"
        Me.GridControl0.Size = New System.Drawing.Size(1109, 571)
        Me.GridControl0.TabIndex = 3
        Me.GridControl0.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView0})
        '
        'GridView0
        '
        Me.GridView0.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumnR_R2, Me.GridColumnR_R3, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumnR_iR2, Me.GridColumnR_iR3, Me.GridColumn37, Me.GridColumn38})
        Me.GridView0.DetailHeight = 431
        Me.GridView0.GridControl = Me.GridControl0
        Me.GridView0.Name = "GridView0"
        Me.GridView0.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView0.OptionsMenu.EnableColumnMenu = False
        Me.GridView0.OptionsMenu.EnableFooterMenu = False
        Me.GridView0.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView0.OptionsView.ColumnAutoWidth = False
        Me.GridView0.OptionsView.EnableAppearanceOddRow = True
        Me.GridView0.OptionsView.ShowGroupPanel = False
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Area"
        Me.GridColumn20.FieldName = "Area"
        Me.GridColumn20.MinWidth = 23
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn20.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn20.OptionsFilter.AllowFilter = False
        Me.GridColumn20.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        Me.GridColumn20.Width = 175
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn21.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn21.Caption = "SEL"
        Me.GridColumn21.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn21.FieldName = "r0"
        Me.GridColumn21.MinWidth = 23
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowMove = False
        Me.GridColumn21.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn21.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn21.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn21.OptionsFilter.AllowFilter = False
        Me.GridColumn21.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 1
        Me.GridColumn21.Width = 41
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn22.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn22.Caption = "INS"
        Me.GridColumn22.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn22.FieldName = "r1"
        Me.GridColumn22.MinWidth = 23
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowMove = False
        Me.GridColumn22.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn22.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn22.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn22.OptionsFilter.AllowFilter = False
        Me.GridColumn22.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        Me.GridColumn22.Width = 41
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn23.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn23.Caption = "UPD"
        Me.GridColumn23.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn23.FieldName = "r2"
        Me.GridColumn23.MinWidth = 23
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowMove = False
        Me.GridColumn23.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn23.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn23.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn23.OptionsFilter.AllowFilter = False
        Me.GridColumn23.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 3
        Me.GridColumn23.Width = 41
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn24.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn24.Caption = "DEL"
        Me.GridColumn24.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn24.FieldName = "r3"
        Me.GridColumn24.MinWidth = 23
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowMove = False
        Me.GridColumn24.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn24.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn24.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn24.OptionsFilter.AllowFilter = False
        Me.GridColumn24.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 4
        Me.GridColumn24.Width = 41
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn25.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn25.Caption = "PRN"
        Me.GridColumn25.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn25.FieldName = "r4"
        Me.GridColumn25.MinWidth = 23
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.AllowMove = False
        Me.GridColumn25.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn25.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn25.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn25.OptionsFilter.AllowFilter = False
        Me.GridColumn25.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 5
        Me.GridColumn25.Width = 41
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn26.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn26.Caption = "R1"
        Me.GridColumn26.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn26.FieldName = "r5"
        Me.GridColumn26.MinWidth = 23
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMove = False
        Me.GridColumn26.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn26.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn26.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn26.OptionsFilter.AllowFilter = False
        Me.GridColumn26.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 6
        Me.GridColumn26.Width = 41
        '
        'GridColumnR_R2
        '
        Me.GridColumnR_R2.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnR_R2.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnR_R2.Caption = "R2"
        Me.GridColumnR_R2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnR_R2.FieldName = "r6"
        Me.GridColumnR_R2.MinWidth = 23
        Me.GridColumnR_R2.Name = "GridColumnR_R2"
        Me.GridColumnR_R2.OptionsColumn.AllowMove = False
        Me.GridColumnR_R2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnR_R2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnR_R2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnR_R2.OptionsFilter.AllowFilter = False
        Me.GridColumnR_R2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnR_R2.Visible = True
        Me.GridColumnR_R2.VisibleIndex = 7
        Me.GridColumnR_R2.Width = 41
        '
        'GridColumnR_R3
        '
        Me.GridColumnR_R3.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnR_R3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnR_R3.Caption = "R3"
        Me.GridColumnR_R3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnR_R3.FieldName = "r7"
        Me.GridColumnR_R3.MinWidth = 23
        Me.GridColumnR_R3.Name = "GridColumnR_R3"
        Me.GridColumnR_R3.OptionsColumn.AllowMove = False
        Me.GridColumnR_R3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnR_R3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnR_R3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnR_R3.OptionsFilter.AllowFilter = False
        Me.GridColumnR_R3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnR_R3.Visible = True
        Me.GridColumnR_R3.VisibleIndex = 8
        Me.GridColumnR_R3.Width = 41
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "iSEL"
        Me.GridColumn29.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn29.FieldName = "i0"
        Me.GridColumn29.MinWidth = 23
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowEdit = False
        Me.GridColumn29.OptionsColumn.AllowMove = False
        Me.GridColumn29.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn29.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn29.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn29.OptionsFilter.AllowFilter = False
        Me.GridColumn29.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 9
        Me.GridColumn29.Width = 41
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "iINS"
        Me.GridColumn30.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn30.FieldName = "i1"
        Me.GridColumn30.MinWidth = 23
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.OptionsColumn.AllowEdit = False
        Me.GridColumn30.OptionsColumn.AllowMove = False
        Me.GridColumn30.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn30.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn30.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn30.OptionsFilter.AllowFilter = False
        Me.GridColumn30.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 10
        Me.GridColumn30.Width = 41
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "iUPD"
        Me.GridColumn31.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn31.FieldName = "i2"
        Me.GridColumn31.MinWidth = 23
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.AllowEdit = False
        Me.GridColumn31.OptionsColumn.AllowMove = False
        Me.GridColumn31.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn31.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn31.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn31.OptionsFilter.AllowFilter = False
        Me.GridColumn31.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 11
        Me.GridColumn31.Width = 41
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "iDEL"
        Me.GridColumn32.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn32.FieldName = "i3"
        Me.GridColumn32.MinWidth = 23
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.OptionsColumn.AllowEdit = False
        Me.GridColumn32.OptionsColumn.AllowMove = False
        Me.GridColumn32.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn32.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn32.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn32.OptionsFilter.AllowFilter = False
        Me.GridColumn32.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 12
        Me.GridColumn32.Width = 41
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "iPRN"
        Me.GridColumn33.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn33.FieldName = "i4"
        Me.GridColumn33.MinWidth = 23
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.AllowEdit = False
        Me.GridColumn33.OptionsColumn.AllowMove = False
        Me.GridColumn33.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn33.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn33.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn33.OptionsFilter.AllowFilter = False
        Me.GridColumn33.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 13
        Me.GridColumn33.Width = 41
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "iR1"
        Me.GridColumn34.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn34.FieldName = "i5"
        Me.GridColumn34.MinWidth = 23
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsColumn.AllowEdit = False
        Me.GridColumn34.OptionsColumn.AllowMove = False
        Me.GridColumn34.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn34.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn34.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn34.OptionsFilter.AllowFilter = False
        Me.GridColumn34.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 14
        Me.GridColumn34.Width = 41
        '
        'GridColumnR_iR2
        '
        Me.GridColumnR_iR2.Caption = "iR2"
        Me.GridColumnR_iR2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnR_iR2.FieldName = "i6"
        Me.GridColumnR_iR2.MinWidth = 23
        Me.GridColumnR_iR2.Name = "GridColumnR_iR2"
        Me.GridColumnR_iR2.OptionsColumn.AllowEdit = False
        Me.GridColumnR_iR2.OptionsColumn.AllowMove = False
        Me.GridColumnR_iR2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnR_iR2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnR_iR2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnR_iR2.OptionsFilter.AllowFilter = False
        Me.GridColumnR_iR2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnR_iR2.Visible = True
        Me.GridColumnR_iR2.VisibleIndex = 15
        Me.GridColumnR_iR2.Width = 41
        '
        'GridColumnR_iR3
        '
        Me.GridColumnR_iR3.Caption = "iR3"
        Me.GridColumnR_iR3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnR_iR3.FieldName = "i7"
        Me.GridColumnR_iR3.MinWidth = 23
        Me.GridColumnR_iR3.Name = "GridColumnR_iR3"
        Me.GridColumnR_iR3.OptionsColumn.AllowEdit = False
        Me.GridColumnR_iR3.OptionsColumn.AllowMove = False
        Me.GridColumnR_iR3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnR_iR3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnR_iR3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnR_iR3.OptionsFilter.AllowFilter = False
        Me.GridColumnR_iR3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnR_iR3.Visible = True
        Me.GridColumnR_iR3.VisibleIndex = 16
        Me.GridColumnR_iR3.Width = 41
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "ID"
        Me.GridColumn37.FieldName = "ID"
        Me.GridColumn37.MinWidth = 23
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Width = 87
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Ord"
        Me.GridColumn38.FieldName = "ord"
        Me.GridColumn38.MinWidth = 23
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Width = 87
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GridControl1)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1109, 571)
        Me.XtraTabPage2.Text = " Main Rights "
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl1.ExternalRepository = Me.PersistentRepository1
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(1109, 571)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colArea, Me.colr0, Me.colr1, Me.colr2, Me.colr3, Me.colr4, Me.colr5, Me.GridColumnMR_R2, Me.GridColumnMR_R3, Me.coli0, Me.coli1, Me.coli2, Me.coli3, Me.coli4, Me.coli5, Me.GridColumnMR_iR2, Me.GridColumnMR_iR3, Me.colID, Me.colOrd})
        Me.GridView1.DetailHeight = 431
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colArea
        '
        Me.colArea.Caption = "Area"
        Me.colArea.FieldName = "Area"
        Me.colArea.MinWidth = 23
        Me.colArea.Name = "colArea"
        Me.colArea.OptionsColumn.AllowEdit = False
        Me.colArea.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colArea.OptionsFilter.AllowAutoFilter = False
        Me.colArea.OptionsFilter.AllowFilter = False
        Me.colArea.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colArea.Visible = True
        Me.colArea.VisibleIndex = 0
        Me.colArea.Width = 175
        '
        'colr0
        '
        Me.colr0.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr0.AppearanceCell.Options.UseBackColor = True
        Me.colr0.Caption = "SEL"
        Me.colr0.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr0.FieldName = "r0"
        Me.colr0.MinWidth = 23
        Me.colr0.Name = "colr0"
        Me.colr0.OptionsColumn.AllowMove = False
        Me.colr0.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr0.OptionsColumn.ShowInCustomizationForm = False
        Me.colr0.OptionsFilter.AllowAutoFilter = False
        Me.colr0.OptionsFilter.AllowFilter = False
        Me.colr0.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr0.Visible = True
        Me.colr0.VisibleIndex = 1
        Me.colr0.Width = 41
        '
        'colr1
        '
        Me.colr1.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr1.AppearanceCell.Options.UseBackColor = True
        Me.colr1.Caption = "INS"
        Me.colr1.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr1.FieldName = "r1"
        Me.colr1.MinWidth = 23
        Me.colr1.Name = "colr1"
        Me.colr1.OptionsColumn.AllowMove = False
        Me.colr1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr1.OptionsColumn.ShowInCustomizationForm = False
        Me.colr1.OptionsFilter.AllowAutoFilter = False
        Me.colr1.OptionsFilter.AllowFilter = False
        Me.colr1.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr1.Visible = True
        Me.colr1.VisibleIndex = 2
        Me.colr1.Width = 41
        '
        'colr2
        '
        Me.colr2.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr2.AppearanceCell.Options.UseBackColor = True
        Me.colr2.Caption = "UPD"
        Me.colr2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr2.FieldName = "r2"
        Me.colr2.MinWidth = 23
        Me.colr2.Name = "colr2"
        Me.colr2.OptionsColumn.AllowMove = False
        Me.colr2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr2.OptionsColumn.ShowInCustomizationForm = False
        Me.colr2.OptionsFilter.AllowAutoFilter = False
        Me.colr2.OptionsFilter.AllowFilter = False
        Me.colr2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr2.Visible = True
        Me.colr2.VisibleIndex = 3
        Me.colr2.Width = 41
        '
        'colr3
        '
        Me.colr3.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr3.AppearanceCell.Options.UseBackColor = True
        Me.colr3.Caption = "DEL"
        Me.colr3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr3.FieldName = "r3"
        Me.colr3.MinWidth = 23
        Me.colr3.Name = "colr3"
        Me.colr3.OptionsColumn.AllowMove = False
        Me.colr3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr3.OptionsColumn.ShowInCustomizationForm = False
        Me.colr3.OptionsFilter.AllowAutoFilter = False
        Me.colr3.OptionsFilter.AllowFilter = False
        Me.colr3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr3.Visible = True
        Me.colr3.VisibleIndex = 4
        Me.colr3.Width = 41
        '
        'colr4
        '
        Me.colr4.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr4.AppearanceCell.Options.UseBackColor = True
        Me.colr4.Caption = "PRN"
        Me.colr4.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr4.FieldName = "r4"
        Me.colr4.MinWidth = 23
        Me.colr4.Name = "colr4"
        Me.colr4.OptionsColumn.AllowMove = False
        Me.colr4.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr4.OptionsColumn.ShowInCustomizationForm = False
        Me.colr4.OptionsFilter.AllowAutoFilter = False
        Me.colr4.OptionsFilter.AllowFilter = False
        Me.colr4.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr4.Visible = True
        Me.colr4.VisibleIndex = 5
        Me.colr4.Width = 41
        '
        'colr5
        '
        Me.colr5.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.colr5.AppearanceCell.Options.UseBackColor = True
        Me.colr5.Caption = "R1"
        Me.colr5.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.colr5.FieldName = "r5"
        Me.colr5.MinWidth = 23
        Me.colr5.Name = "colr5"
        Me.colr5.OptionsColumn.AllowMove = False
        Me.colr5.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colr5.OptionsColumn.ShowInCustomizationForm = False
        Me.colr5.OptionsFilter.AllowAutoFilter = False
        Me.colr5.OptionsFilter.AllowFilter = False
        Me.colr5.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colr5.Visible = True
        Me.colr5.VisibleIndex = 6
        Me.colr5.Width = 41
        '
        'GridColumnMR_R2
        '
        Me.GridColumnMR_R2.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnMR_R2.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnMR_R2.Caption = "R2"
        Me.GridColumnMR_R2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnMR_R2.FieldName = "r6"
        Me.GridColumnMR_R2.MinWidth = 23
        Me.GridColumnMR_R2.Name = "GridColumnMR_R2"
        Me.GridColumnMR_R2.OptionsColumn.AllowMove = False
        Me.GridColumnMR_R2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnMR_R2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnMR_R2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnMR_R2.OptionsFilter.AllowFilter = False
        Me.GridColumnMR_R2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnMR_R2.Visible = True
        Me.GridColumnMR_R2.VisibleIndex = 7
        Me.GridColumnMR_R2.Width = 41
        '
        'GridColumnMR_R3
        '
        Me.GridColumnMR_R3.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnMR_R3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnMR_R3.Caption = "R3"
        Me.GridColumnMR_R3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnMR_R3.FieldName = "r7"
        Me.GridColumnMR_R3.MinWidth = 23
        Me.GridColumnMR_R3.Name = "GridColumnMR_R3"
        Me.GridColumnMR_R3.OptionsColumn.AllowMove = False
        Me.GridColumnMR_R3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnMR_R3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnMR_R3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnMR_R3.OptionsFilter.AllowFilter = False
        Me.GridColumnMR_R3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnMR_R3.Visible = True
        Me.GridColumnMR_R3.VisibleIndex = 8
        Me.GridColumnMR_R3.Width = 41
        '
        'coli0
        '
        Me.coli0.Caption = "iSEL"
        Me.coli0.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli0.FieldName = "i0"
        Me.coli0.MinWidth = 23
        Me.coli0.Name = "coli0"
        Me.coli0.OptionsColumn.AllowEdit = False
        Me.coli0.OptionsColumn.AllowMove = False
        Me.coli0.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli0.OptionsColumn.ShowInCustomizationForm = False
        Me.coli0.OptionsFilter.AllowAutoFilter = False
        Me.coli0.OptionsFilter.AllowFilter = False
        Me.coli0.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli0.Visible = True
        Me.coli0.VisibleIndex = 9
        Me.coli0.Width = 41
        '
        'coli1
        '
        Me.coli1.Caption = "iINS"
        Me.coli1.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli1.FieldName = "i1"
        Me.coli1.MinWidth = 23
        Me.coli1.Name = "coli1"
        Me.coli1.OptionsColumn.AllowEdit = False
        Me.coli1.OptionsColumn.AllowMove = False
        Me.coli1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli1.OptionsColumn.ShowInCustomizationForm = False
        Me.coli1.OptionsFilter.AllowAutoFilter = False
        Me.coli1.OptionsFilter.AllowFilter = False
        Me.coli1.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli1.Visible = True
        Me.coli1.VisibleIndex = 10
        Me.coli1.Width = 41
        '
        'coli2
        '
        Me.coli2.Caption = "iUPD"
        Me.coli2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli2.FieldName = "i2"
        Me.coli2.MinWidth = 23
        Me.coli2.Name = "coli2"
        Me.coli2.OptionsColumn.AllowEdit = False
        Me.coli2.OptionsColumn.AllowMove = False
        Me.coli2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli2.OptionsColumn.ShowInCustomizationForm = False
        Me.coli2.OptionsFilter.AllowAutoFilter = False
        Me.coli2.OptionsFilter.AllowFilter = False
        Me.coli2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli2.Visible = True
        Me.coli2.VisibleIndex = 11
        Me.coli2.Width = 41
        '
        'coli3
        '
        Me.coli3.Caption = "iDEL"
        Me.coli3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli3.FieldName = "i3"
        Me.coli3.MinWidth = 23
        Me.coli3.Name = "coli3"
        Me.coli3.OptionsColumn.AllowEdit = False
        Me.coli3.OptionsColumn.AllowMove = False
        Me.coli3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli3.OptionsColumn.ShowInCustomizationForm = False
        Me.coli3.OptionsFilter.AllowAutoFilter = False
        Me.coli3.OptionsFilter.AllowFilter = False
        Me.coli3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli3.Visible = True
        Me.coli3.VisibleIndex = 12
        Me.coli3.Width = 41
        '
        'coli4
        '
        Me.coli4.Caption = "iPRN"
        Me.coli4.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli4.FieldName = "i4"
        Me.coli4.MinWidth = 23
        Me.coli4.Name = "coli4"
        Me.coli4.OptionsColumn.AllowEdit = False
        Me.coli4.OptionsColumn.AllowMove = False
        Me.coli4.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli4.OptionsColumn.ShowInCustomizationForm = False
        Me.coli4.OptionsFilter.AllowAutoFilter = False
        Me.coli4.OptionsFilter.AllowFilter = False
        Me.coli4.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli4.Visible = True
        Me.coli4.VisibleIndex = 13
        Me.coli4.Width = 41
        '
        'coli5
        '
        Me.coli5.Caption = "iR1"
        Me.coli5.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.coli5.FieldName = "i5"
        Me.coli5.MinWidth = 23
        Me.coli5.Name = "coli5"
        Me.coli5.OptionsColumn.AllowEdit = False
        Me.coli5.OptionsColumn.AllowMove = False
        Me.coli5.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.coli5.OptionsColumn.ShowInCustomizationForm = False
        Me.coli5.OptionsFilter.AllowAutoFilter = False
        Me.coli5.OptionsFilter.AllowFilter = False
        Me.coli5.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.coli5.Visible = True
        Me.coli5.VisibleIndex = 14
        Me.coli5.Width = 41
        '
        'GridColumnMR_iR2
        '
        Me.GridColumnMR_iR2.Caption = "iR2"
        Me.GridColumnMR_iR2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnMR_iR2.FieldName = "i6"
        Me.GridColumnMR_iR2.MinWidth = 23
        Me.GridColumnMR_iR2.Name = "GridColumnMR_iR2"
        Me.GridColumnMR_iR2.OptionsColumn.AllowEdit = False
        Me.GridColumnMR_iR2.OptionsColumn.AllowMove = False
        Me.GridColumnMR_iR2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnMR_iR2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnMR_iR2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnMR_iR2.OptionsFilter.AllowFilter = False
        Me.GridColumnMR_iR2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnMR_iR2.Visible = True
        Me.GridColumnMR_iR2.VisibleIndex = 15
        Me.GridColumnMR_iR2.Width = 41
        '
        'GridColumnMR_iR3
        '
        Me.GridColumnMR_iR3.Caption = "iR3"
        Me.GridColumnMR_iR3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnMR_iR3.FieldName = "i7"
        Me.GridColumnMR_iR3.MinWidth = 23
        Me.GridColumnMR_iR3.Name = "GridColumnMR_iR3"
        Me.GridColumnMR_iR3.OptionsColumn.AllowEdit = False
        Me.GridColumnMR_iR3.OptionsColumn.AllowMove = False
        Me.GridColumnMR_iR3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnMR_iR3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnMR_iR3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnMR_iR3.OptionsFilter.AllowFilter = False
        Me.GridColumnMR_iR3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnMR_iR3.Visible = True
        Me.GridColumnMR_iR3.VisibleIndex = 16
        Me.GridColumnMR_iR3.Width = 41
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.MinWidth = 23
        Me.colID.Name = "colID"
        Me.colID.Width = 87
        '
        'colOrd
        '
        Me.colOrd.Caption = "Ord"
        Me.colOrd.FieldName = "ord"
        Me.colOrd.MinWidth = 23
        Me.colOrd.Name = "colOrd"
        Me.colOrd.Width = 87
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GridControl2)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(1109, 571)
        Me.XtraTabPage3.Text = " Secondary Rights "
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl2.ExternalRepository = Me.PersistentRepository1
        Me.GridControl2.Location = New System.Drawing.Point(0, 0)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(1109, 571)
        Me.GridControl2.TabIndex = 2
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumnSR_R2, Me.GridColumnSR_R3, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumnSR_iR2, Me.GridColumnSR_iR3, Me.GridColumn18, Me.GridColumn19})
        Me.GridView2.DetailHeight = 431
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView2.OptionsMenu.EnableColumnMenu = False
        Me.GridView2.OptionsMenu.EnableFooterMenu = False
        Me.GridView2.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Area"
        Me.GridColumn1.FieldName = "Area"
        Me.GridColumn1.MinWidth = 23
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn1.OptionsFilter.AllowFilter = False
        Me.GridColumn1.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 175
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn2.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn2.Caption = "SEL"
        Me.GridColumn2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn2.FieldName = "r0"
        Me.GridColumn2.MinWidth = 23
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn2.OptionsFilter.AllowFilter = False
        Me.GridColumn2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 41
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn3.Caption = "INS"
        Me.GridColumn3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn3.FieldName = "r1"
        Me.GridColumn3.MinWidth = 23
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMove = False
        Me.GridColumn3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn3.OptionsFilter.AllowFilter = False
        Me.GridColumn3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 41
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn4.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn4.Caption = "UPD"
        Me.GridColumn4.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn4.FieldName = "r2"
        Me.GridColumn4.MinWidth = 23
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMove = False
        Me.GridColumn4.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn4.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn4.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn4.OptionsFilter.AllowFilter = False
        Me.GridColumn4.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 41
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn5.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn5.Caption = "DEL"
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn5.FieldName = "r3"
        Me.GridColumn5.MinWidth = 23
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMove = False
        Me.GridColumn5.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn5.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn5.OptionsFilter.AllowFilter = False
        Me.GridColumn5.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 41
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn6.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn6.Caption = "PRN"
        Me.GridColumn6.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn6.FieldName = "r4"
        Me.GridColumn6.MinWidth = 23
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMove = False
        Me.GridColumn6.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn6.OptionsFilter.AllowFilter = False
        Me.GridColumn6.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 41
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumn7.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn7.Caption = "R1"
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn7.FieldName = "r5"
        Me.GridColumn7.MinWidth = 23
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMove = False
        Me.GridColumn7.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn7.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn7.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn7.OptionsFilter.AllowFilter = False
        Me.GridColumn7.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 41
        '
        'GridColumnSR_R2
        '
        Me.GridColumnSR_R2.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnSR_R2.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnSR_R2.Caption = "R2"
        Me.GridColumnSR_R2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnSR_R2.FieldName = "r6"
        Me.GridColumnSR_R2.MinWidth = 23
        Me.GridColumnSR_R2.Name = "GridColumnSR_R2"
        Me.GridColumnSR_R2.OptionsColumn.AllowMove = False
        Me.GridColumnSR_R2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnSR_R2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnSR_R2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnSR_R2.OptionsFilter.AllowFilter = False
        Me.GridColumnSR_R2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnSR_R2.Visible = True
        Me.GridColumnSR_R2.VisibleIndex = 7
        Me.GridColumnSR_R2.Width = 41
        '
        'GridColumnSR_R3
        '
        Me.GridColumnSR_R3.AppearanceCell.BackColor = System.Drawing.Color.Azure
        Me.GridColumnSR_R3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumnSR_R3.Caption = "R3"
        Me.GridColumnSR_R3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnSR_R3.FieldName = "r7"
        Me.GridColumnSR_R3.MinWidth = 23
        Me.GridColumnSR_R3.Name = "GridColumnSR_R3"
        Me.GridColumnSR_R3.OptionsColumn.AllowMove = False
        Me.GridColumnSR_R3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnSR_R3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnSR_R3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnSR_R3.OptionsFilter.AllowFilter = False
        Me.GridColumnSR_R3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnSR_R3.Visible = True
        Me.GridColumnSR_R3.VisibleIndex = 8
        Me.GridColumnSR_R3.Width = 41
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "iSEL"
        Me.GridColumn10.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn10.FieldName = "i0"
        Me.GridColumn10.MinWidth = 23
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowMove = False
        Me.GridColumn10.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn10.OptionsFilter.AllowFilter = False
        Me.GridColumn10.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 41
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "iINS"
        Me.GridColumn11.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn11.FieldName = "i1"
        Me.GridColumn11.MinWidth = 23
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowMove = False
        Me.GridColumn11.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn11.OptionsFilter.AllowFilter = False
        Me.GridColumn11.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 10
        Me.GridColumn11.Width = 41
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "iUPD"
        Me.GridColumn12.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn12.FieldName = "i2"
        Me.GridColumn12.MinWidth = 23
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.AllowMove = False
        Me.GridColumn12.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn12.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn12.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn12.OptionsFilter.AllowFilter = False
        Me.GridColumn12.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 11
        Me.GridColumn12.Width = 41
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "iDEL"
        Me.GridColumn13.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn13.FieldName = "i3"
        Me.GridColumn13.MinWidth = 23
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowMove = False
        Me.GridColumn13.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn13.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn13.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn13.OptionsFilter.AllowFilter = False
        Me.GridColumn13.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 12
        Me.GridColumn13.Width = 41
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "iPRN"
        Me.GridColumn14.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn14.FieldName = "i4"
        Me.GridColumn14.MinWidth = 23
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowMove = False
        Me.GridColumn14.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn14.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn14.OptionsFilter.AllowFilter = False
        Me.GridColumn14.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 13
        Me.GridColumn14.Width = 41
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "iR1"
        Me.GridColumn15.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumn15.FieldName = "i5"
        Me.GridColumn15.MinWidth = 23
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowMove = False
        Me.GridColumn15.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn15.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn15.OptionsFilter.AllowFilter = False
        Me.GridColumn15.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 14
        Me.GridColumn15.Width = 41
        '
        'GridColumnSR_iR2
        '
        Me.GridColumnSR_iR2.Caption = "iR2"
        Me.GridColumnSR_iR2.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnSR_iR2.FieldName = "i6"
        Me.GridColumnSR_iR2.MinWidth = 23
        Me.GridColumnSR_iR2.Name = "GridColumnSR_iR2"
        Me.GridColumnSR_iR2.OptionsColumn.AllowEdit = False
        Me.GridColumnSR_iR2.OptionsColumn.AllowMove = False
        Me.GridColumnSR_iR2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnSR_iR2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnSR_iR2.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnSR_iR2.OptionsFilter.AllowFilter = False
        Me.GridColumnSR_iR2.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnSR_iR2.Visible = True
        Me.GridColumnSR_iR2.VisibleIndex = 15
        Me.GridColumnSR_iR2.Width = 41
        '
        'GridColumnSR_iR3
        '
        Me.GridColumnSR_iR3.Caption = "iR3"
        Me.GridColumnSR_iR3.ColumnEdit = Me.RepositoryItemCheckEdit012
        Me.GridColumnSR_iR3.FieldName = "i7"
        Me.GridColumnSR_iR3.MinWidth = 23
        Me.GridColumnSR_iR3.Name = "GridColumnSR_iR3"
        Me.GridColumnSR_iR3.OptionsColumn.AllowEdit = False
        Me.GridColumnSR_iR3.OptionsColumn.AllowMove = False
        Me.GridColumnSR_iR3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnSR_iR3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnSR_iR3.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnSR_iR3.OptionsFilter.AllowFilter = False
        Me.GridColumnSR_iR3.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.GridColumnSR_iR3.Visible = True
        Me.GridColumnSR_iR3.VisibleIndex = 16
        Me.GridColumnSR_iR3.Width = 41
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "ID"
        Me.GridColumn18.FieldName = "ID"
        Me.GridColumn18.MinWidth = 23
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Width = 87
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Ord"
        Me.GridColumn19.FieldName = "ord"
        Me.GridColumn19.MinWidth = 23
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Width = 87
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.TreeListS)
        Me.XtraTabPage5.Controls.Add(Me.TreeListM)
        Me.XtraTabPage5.Controls.Add(Me.TreeListC)
        Me.XtraTabPage5.Controls.Add(Me.chkChannels)
        Me.XtraTabPage5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(1109, 571)
        Me.XtraTabPage5.Text = " Channels "
        '
        'TreeListS
        '
        Me.TreeListS.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn3, Me.TreeListColumn6, Me.TreeListColumn12})
        Me.TreeListS.Location = New System.Drawing.Point(427, 303)
        Me.TreeListS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TreeListS.MinWidth = 23
        Me.TreeListS.Name = "TreeListS"
        Me.TreeListS.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeListS.OptionsView.ShowHorzLines = False
        Me.TreeListS.OptionsView.ShowIndicator = False
        Me.TreeListS.OptionsView.ShowRoot = False
        Me.TreeListS.SelectImageList = Me.ImageCollection2
        Me.TreeListS.Size = New System.Drawing.Size(327, 188)
        Me.TreeListS.TabIndex = 6
        Me.TreeListS.TreeLevelWidth = 21
        '
        'TreeListColumn3
        '
        Me.TreeListColumn3.Caption = "Secondary Channels"
        Me.TreeListColumn3.FieldName = "Secondary_Channels"
        Me.TreeListColumn3.MinWidth = 31
        Me.TreeListColumn3.Name = "TreeListColumn3"
        Me.TreeListColumn3.OptionsColumn.AllowEdit = False
        Me.TreeListColumn3.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.TreeListColumn3.Visible = True
        Me.TreeListColumn3.VisibleIndex = 0
        Me.TreeListColumn3.Width = 87
        '
        'TreeListColumn6
        '
        Me.TreeListColumn6.Caption = "uc_ch_ID"
        Me.TreeListColumn6.FieldName = "uc_ch_ID"
        Me.TreeListColumn6.MinWidth = 23
        Me.TreeListColumn6.Name = "TreeListColumn6"
        Me.TreeListColumn6.Width = 87
        '
        'TreeListColumn12
        '
        Me.TreeListColumn12.Caption = "uc_ID"
        Me.TreeListColumn12.FieldName = "uc_ID"
        Me.TreeListColumn12.MinWidth = 23
        Me.TreeListColumn12.Name = "TreeListColumn12"
        Me.TreeListColumn12.Width = 87
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.InsertImage(My.Resources.Resources.radio_16x16, "radio_16x16", GetType(My.Resources.Resources), 0)
        Me.ImageCollection2.Images.SetKeyName(0, "radio_16x16")
        Me.ImageCollection2.InsertImage(My.Resources.Resources.radio_no_16x16, "radio_no_16x16", GetType(My.Resources.Resources), 1)
        Me.ImageCollection2.Images.SetKeyName(1, "radio_no_16x16")
        '
        'TreeListM
        '
        Me.TreeListM.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn2, Me.TreeListColumn5, Me.TreeListColumn11})
        Me.TreeListM.Location = New System.Drawing.Point(427, 63)
        Me.TreeListM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TreeListM.MinWidth = 23
        Me.TreeListM.Name = "TreeListM"
        Me.TreeListM.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeListM.OptionsView.ShowHorzLines = False
        Me.TreeListM.OptionsView.ShowIndicator = False
        Me.TreeListM.OptionsView.ShowRoot = False
        Me.TreeListM.SelectImageList = Me.ImageCollection2
        Me.TreeListM.Size = New System.Drawing.Size(327, 188)
        Me.TreeListM.TabIndex = 5
        Me.TreeListM.TreeLevelWidth = 21
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "Main Channels"
        Me.TreeListColumn2.FieldName = "Main_Channels"
        Me.TreeListColumn2.MinWidth = 31
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.OptionsColumn.AllowEdit = False
        Me.TreeListColumn2.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 0
        Me.TreeListColumn2.Width = 87
        '
        'TreeListColumn5
        '
        Me.TreeListColumn5.Caption = "uc_ch_ID"
        Me.TreeListColumn5.FieldName = "uc_ch_ID"
        Me.TreeListColumn5.MinWidth = 23
        Me.TreeListColumn5.Name = "TreeListColumn5"
        Me.TreeListColumn5.Width = 87
        '
        'TreeListColumn11
        '
        Me.TreeListColumn11.Caption = "uc_ID"
        Me.TreeListColumn11.FieldName = "uc_ID"
        Me.TreeListColumn11.MinWidth = 23
        Me.TreeListColumn11.Name = "TreeListColumn11"
        Me.TreeListColumn11.Width = 87
        '
        'TreeListC
        '
        Me.TreeListC.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn4, Me.TreeListColumn10})
        Me.TreeListC.Location = New System.Drawing.Point(20, 63)
        Me.TreeListC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TreeListC.MinWidth = 23
        Me.TreeListC.Name = "TreeListC"
        Me.TreeListC.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.TreeListC.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeListC.OptionsView.ShowHorzLines = False
        Me.TreeListC.OptionsView.ShowIndicator = False
        Me.TreeListC.OptionsView.ShowRoot = False
        Me.TreeListC.SelectImageList = Me.ImageCollection2
        Me.TreeListC.Size = New System.Drawing.Size(327, 428)
        Me.TreeListC.TabIndex = 4
        Me.TreeListC.TreeLevelWidth = 21
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Channels"
        Me.TreeListColumn1.FieldName = "Channels"
        Me.TreeListColumn1.MinWidth = 31
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.OptionsColumn.AllowEdit = False
        Me.TreeListColumn1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn1.Width = 87
        '
        'TreeListColumn4
        '
        Me.TreeListColumn4.Caption = "uc_ch_ID"
        Me.TreeListColumn4.FieldName = "uc_ch_ID"
        Me.TreeListColumn4.MinWidth = 23
        Me.TreeListColumn4.Name = "TreeListColumn4"
        Me.TreeListColumn4.Width = 87
        '
        'TreeListColumn10
        '
        Me.TreeListColumn10.Caption = "uc_ID"
        Me.TreeListColumn10.FieldName = "uc_ID"
        Me.TreeListColumn10.MinWidth = 23
        Me.TreeListColumn10.Name = "TreeListColumn10"
        Me.TreeListColumn10.Width = 87
        '
        'chkChannels
        '
        Me.chkChannels.EditValue = 1
        Me.chkChannels.Location = New System.Drawing.Point(20, 17)
        Me.chkChannels.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkChannels.Name = "chkChannels"
        Me.chkChannels.Properties.AllowGrayed = True
        Me.chkChannels.Properties.Caption = "Channels access"
        Me.chkChannels.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.chkChannels.Properties.ValueChecked = 1
        Me.chkChannels.Properties.ValueGrayed = 2
        Me.chkChannels.Properties.ValueUnchecked = 0
        Me.chkChannels.Size = New System.Drawing.Size(327, 20)
        Me.chkChannels.TabIndex = 3
        '
        'frmUserInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1117, 681)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmUserInfo"
        Me.Text = "frmUserInfo"
        CType(Me.RepositoryItemCheckEdit012, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.chkUseSkins.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAuthAD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAuthApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBirthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBirthdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUserType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionUserType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNume.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFullName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.GridControl0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.TreeListS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeListM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeListC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChannels.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PersistentRepository1 As DevExpress.XtraEditors.Repository.PersistentRepository
    Friend WithEvents RepositoryItemCheckEdit012 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lblBirthdayGDPR As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkUseSkins As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAuthAD As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAuthApp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBirthdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbUserType As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cmbStatus As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents txtNume As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFullName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkRole As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMobil As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl0 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView0 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnR_R2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnR_R3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnR_iR2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnR_iR3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colArea As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr0 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colr5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMR_R2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMR_R3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli0 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coli5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMR_iR2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMR_iR3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOrd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSR_R2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSR_R3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSR_iR2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSR_iR3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TreeListS As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn12 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListM As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn11 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListC As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn10 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents chkChannels As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollectionStatus As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollectionUserType As DevExpress.Utils.ImageCollection
End Class
