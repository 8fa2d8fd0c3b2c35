<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyFrm_Error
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyFrm_Error))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmdDetails = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.txtMes1 = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.txtMes2 = New DevExpress.XtraEditors.MemoEdit()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtMes1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMes2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Red
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.cmdDetails)
        Me.GroupControl1.Controls.Add(Me.cmdExit)
        Me.GroupControl1.Controls.Add(Me.txtMes1)
        Me.GroupControl1.Controls.Add(Me.cmdSave)
        Me.GroupControl1.Controls.Add(Me.txtMes2)
        Me.GroupControl1.Controls.Add(Me.PictureBox1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(850, 280)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "  ERROR !!!"
        '
        'cmdDetails
        '
        Me.cmdDetails.ImageOptions.Image = My.Resources.Resources.ardn_01_png_16
        Me.cmdDetails.Location = New System.Drawing.Point(810, 245)
        Me.cmdDetails.LookAndFeel.SkinName = "The Asphalt World"
        Me.cmdDetails.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDetails.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.Size = New System.Drawing.Size(37, 33)
        Me.cmdDetails.TabIndex = 4
        Me.cmdDetails.TabStop = False
        Me.cmdDetails.ToolTip = "Show Error Details"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(372, 234)
        Me.cmdExit.LookAndFeel.SkinName = "The Asphalt World"
        Me.cmdExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(112, 38)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "Exit"
        '
        'txtMes1
        '
        Me.txtMes1.Location = New System.Drawing.Point(89, 46)
        Me.txtMes1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMes1.Name = "txtMes1"
        Me.txtMes1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtMes1.Properties.Appearance.Options.UseBackColor = True
        Me.txtMes1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtMes1.Properties.LookAndFeel.SkinName = "The Asphalt World"
        Me.txtMes1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtMes1.Properties.ReadOnly = True
        Me.txtMes1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtMes1.Size = New System.Drawing.Size(744, 171)
        Me.txtMes1.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(18, 549)
        Me.cmdSave.LookAndFeel.SkinName = "The Asphalt World"
        Me.cmdSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(112, 38)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Save"
        '
        'txtMes2
        '
        Me.txtMes2.Location = New System.Drawing.Point(18, 227)
        Me.txtMes2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMes2.Name = "txtMes2"
        Me.txtMes2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtMes2.Properties.Appearance.Options.UseBackColor = True
        Me.txtMes2.Properties.LookAndFeel.SkinName = "The Asphalt World"
        Me.txtMes2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.txtMes2.Properties.ReadOnly = True
        Me.txtMes2.Size = New System.Drawing.Size(814, 312)
        Me.txtMes2.TabIndex = 2
        Me.txtMes2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._48xp_png_48
        Me.PictureBox1.Location = New System.Drawing.Point(8, 33)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = """Text files|*.txt"""
        '
        'Timer1
        '
        '
        'MyFrm_Error
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(850, 280)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IconOptions.Icon = CType(resources.GetObject("MyFrm_Error.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "MyFrm_Error"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Error"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtMes1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMes2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtMes2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtMes1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents cmdDetails As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As Timer
End Class
