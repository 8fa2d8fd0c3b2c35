<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersProfile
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
        Me.txt_u_first_name = New DevExpress.XtraEditors.TextEdit()
        Me.txt_u_last_name = New DevExpress.XtraEditors.TextEdit()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_u_phone = New MyTSpLibP.ucPhoneNumber()
        CType(Me.txt_u_first_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_u_last_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_u_first_name
        '
        Me.txt_u_first_name.Location = New System.Drawing.Point(153, 24)
        Me.txt_u_first_name.Name = "txt_u_first_name"
        Me.txt_u_first_name.Size = New System.Drawing.Size(414, 27)
        Me.txt_u_first_name.TabIndex = 5
        '
        'txt_u_last_name
        '
        Me.txt_u_last_name.Location = New System.Drawing.Point(153, 66)
        Me.txt_u_last_name.Name = "txt_u_last_name"
        Me.txt_u_last_name.Size = New System.Drawing.Size(414, 27)
        Me.txt_u_last_name.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(326, 171)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(208, 171)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(112, 34)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(22, 27)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(83, 19)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Birth name:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(22, 69)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(96, 19)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Family name:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(22, 119)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(110, 19)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Phone number:"
        '
        'txt_u_phone
        '
        Me.txt_u_phone.EditValue = Nothing
        Me.txt_u_phone.isReadOnly = False
        Me.txt_u_phone.Location = New System.Drawing.Point(152, 114)
        Me.txt_u_phone.Name = "txt_u_phone"
        Me.txt_u_phone.Size = New System.Drawing.Size(414, 27)
        Me.txt_u_phone.TabIndex = 15
        '
        'frmUsersProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 237)
        Me.Controls.Add(Me.txt_u_phone)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txt_u_last_name)
        Me.Controls.Add(Me.txt_u_first_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = My.Resources.Resources.contact_16x16
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsersProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Profile"
        CType(Me.txt_u_first_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_u_last_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_u_first_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_u_last_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_u_phone As MyTSpLibP.ucPhoneNumber
End Class
