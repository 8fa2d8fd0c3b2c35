<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLaMultiAni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLaMultiAni))
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose2 = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PanelControl_Tie = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl_Lui = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl_Tie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_Tie.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl_Lui, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_Lui.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(107, 265)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 32)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Thank You"
        '
        'cmdClose2
        '
        Me.cmdClose2.Location = New System.Drawing.Point(30, 263)
        Me.cmdClose2.Name = "cmdClose2"
        Me.cmdClose2.Size = New System.Drawing.Size(75, 32)
        Me.cmdClose2.TabIndex = 0
        Me.cmdClose2.Text = "Thank You"
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Location = New System.Drawing.Point(7, 29)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.MemoEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit1.Properties.ReadOnly = True
        Me.MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit1.Size = New System.Drawing.Size(294, 69)
        Me.MemoEdit1.TabIndex = 1
        Me.MemoEdit1.UseOptimizedRendering = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.LaMultiAni_Tie
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(310, 310)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.LaMultiAni_Lui
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(310, 310)
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PanelControl_Tie
        '
        Me.PanelControl_Tie.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl_Tie.Appearance.Options.UseBackColor = True
        Me.PanelControl_Tie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl_Tie.Controls.Add(Me.cmdClose)
        Me.PanelControl_Tie.Controls.Add(Me.PictureBox2)
        Me.PanelControl_Tie.Controls.Add(Me.PanelControl2)
        Me.PanelControl_Tie.Location = New System.Drawing.Point(2, 0)
        Me.PanelControl_Tie.Name = "PanelControl_Tie"
        Me.PanelControl_Tie.Size = New System.Drawing.Size(314, 314)
        Me.PanelControl_Tie.TabIndex = 8
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.LightGray
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Location = New System.Drawing.Point(4, 4)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(310, 310)
        Me.PanelControl2.TabIndex = 7
        '
        'PanelControl_Lui
        '
        Me.PanelControl_Lui.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl_Lui.Controls.Add(Me.LabelControl1)
        Me.PanelControl_Lui.Controls.Add(Me.cmdClose2)
        Me.PanelControl_Lui.Controls.Add(Me.MemoEdit1)
        Me.PanelControl_Lui.Controls.Add(Me.PictureBox3)
        Me.PanelControl_Lui.Controls.Add(Me.PanelControl3)
        Me.PanelControl_Lui.Location = New System.Drawing.Point(354, 0)
        Me.PanelControl_Lui.Name = "PanelControl_Lui"
        Me.PanelControl_Lui.Size = New System.Drawing.Size(314, 314)
        Me.PanelControl_Lui.TabIndex = 9
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.OrangeRed
        Me.LabelControl1.Location = New System.Drawing.Point(5, 1)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(256, 23)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Say: Happy Birthday to:"
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.LightGray
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Location = New System.Drawing.Point(4, 4)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(310, 310)
        Me.PanelControl3.TabIndex = 0
        '
        'frmLaMultiAni
        '
        Me.AcceptButton = Me.cmdClose
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(671, 314)
        Me.Controls.Add(Me.PanelControl_Lui)
        Me.Controls.Add(Me.PanelControl_Tie)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLaMultiAni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Happy Birthday"
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl_Tie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_Tie.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl_Lui, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_Lui.ResumeLayout(False)
        Me.PanelControl_Lui.PerformLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PanelControl_Tie As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl_Lui As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
End Class
