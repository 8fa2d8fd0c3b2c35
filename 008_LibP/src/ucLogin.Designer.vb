<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLogin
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
        Me.GroupControlLoggin = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbDBs = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.GroupControlLoggin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlLoggin.SuspendLayout()
        CType(Me.cmbDBs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControlLoggin
        '
        Me.GroupControlLoggin.Controls.Add(Me.LabelControl3)
        Me.GroupControlLoggin.Controls.Add(Me.cmbDBs)
        Me.GroupControlLoggin.Controls.Add(Me.LabelControl2)
        Me.GroupControlLoggin.Controls.Add(Me.LabelControl1)
        Me.GroupControlLoggin.Controls.Add(Me.txtPassword)
        Me.GroupControlLoggin.Controls.Add(Me.txtUser)
        Me.GroupControlLoggin.Location = New System.Drawing.Point(283, 244)
        Me.GroupControlLoggin.LookAndFeel.SkinName = "Money Twins"
        Me.GroupControlLoggin.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControlLoggin.Name = "GroupControlLoggin"
        Me.GroupControlLoggin.Size = New System.Drawing.Size(245, 78)
        Me.GroupControlLoggin.TabIndex = 11
        Me.GroupControlLoggin.Text = "Loggin"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 86)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Database:"
        Me.LabelControl3.Visible = False
        '
        'cmbDBs
        '
        Me.cmbDBs.Location = New System.Drawing.Point(70, 83)
        Me.cmbDBs.Name = "cmbDBs"
        Me.cmbDBs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDBs.Size = New System.Drawing.Size(167, 20)
        Me.cmbDBs.TabIndex = 1
        Me.cmbDBs.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 54)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "Password:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 28)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "User:"
        '
        'txtPassword
        '
        Me.txtPassword.EditValue = ""
        Me.txtPassword.Location = New System.Drawing.Point(70, 51)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(167, 20)
        Me.txtPassword.TabIndex = 0
        Me.txtPassword.ToolTip = "Password [Case Sensistive]"
        '
        'txtUser
        '
        Me.txtUser.EditValue = "demo"
        Me.txtUser.Location = New System.Drawing.Point(70, 25)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtUser.Size = New System.Drawing.Size(167, 20)
        Me.txtUser.TabIndex = 2
        Me.txtUser.ToolTip = "User Name [Case Sensistive]"
        '
        'ToolTipController1
        '
        Me.ToolTipController1.InitialDelay = 1
        Me.ToolTipController1.ReshowDelay = 1
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.GroupControlLoggin)
        Me.PanelControl1.Location = New System.Drawing.Point(66, 39)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(560, 349)
        Me.PanelControl1.TabIndex = 12
        '
        'ucLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ucLogin"
        Me.Size = New System.Drawing.Size(693, 427)
        CType(Me.GroupControlLoggin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlLoggin.ResumeLayout(False)
        Me.GroupControlLoggin.PerformLayout()
        CType(Me.cmbDBs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControlLoggin As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbDBs As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
End Class
