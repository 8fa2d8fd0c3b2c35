<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyFrm_MsgBoxMemo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyFrm_MsgBoxMemo))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelButtons = New DevExpress.XtraEditors.PanelControl()
        Me.btnR = New DevExpress.XtraEditors.SimpleButton()
        Me.btnM = New DevExpress.XtraEditors.SimpleButton()
        Me.btnL = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.imagine = New DevExpress.XtraEditors.PictureEdit()
        Me.txtMessage = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.PanelButtons)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 657)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1086, 56)
        Me.PanelControl1.TabIndex = 1
        '
        'PanelButtons
        '
        Me.PanelButtons.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelButtons.Controls.Add(Me.btnR)
        Me.PanelButtons.Controls.Add(Me.btnM)
        Me.PanelButtons.Controls.Add(Me.btnL)
        Me.PanelButtons.Location = New System.Drawing.Point(459, 12)
        Me.PanelButtons.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(285, 34)
        Me.PanelButtons.TabIndex = 2
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(194, 0)
        Me.btnR.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnR.LookAndFeel.UseWindowsXPTheme = True
        Me.btnR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(84, 34)
        Me.btnR.TabIndex = 5
        Me.btnR.Text = "btnR"
        Me.btnR.Visible = False
        '
        'btnM
        '
        Me.btnM.Location = New System.Drawing.Point(100, 0)
        Me.btnM.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnM.LookAndFeel.UseWindowsXPTheme = True
        Me.btnM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(84, 34)
        Me.btnM.TabIndex = 4
        Me.btnM.Text = "btnM"
        Me.btnM.Visible = False
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(8, 0)
        Me.btnL.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnL.LookAndFeel.UseWindowsXPTheme = True
        Me.btnL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(84, 34)
        Me.btnL.TabIndex = 3
        Me.btnL.Text = "btnL"
        Me.btnL.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.imagine)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(183, 657)
        Me.PanelControl2.TabIndex = 2
        '
        'imagine
        '
        Me.imagine.Cursor = System.Windows.Forms.Cursors.Default
        Me.imagine.EditValue = My.Resources.Resources._64xp_png_48
        Me.imagine.Location = New System.Drawing.Point(9, 9)
        Me.imagine.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imagine.Name = "imagine"
        Me.imagine.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imagine.Properties.Appearance.Options.UseBackColor = True
        Me.imagine.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imagine.Size = New System.Drawing.Size(165, 161)
        Me.imagine.TabIndex = 1
        '
        'txtMessage
        '
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Location = New System.Drawing.Point(183, 0)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.txtMessage.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.txtMessage.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtMessage.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtMessage.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtMessage.Properties.ReadOnly = True
        Me.txtMessage.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(903, 657)
        Me.txtMessage.TabIndex = 3
        '
        'MyFrm_MsgBoxMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1086, 713)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("MyFrm_MsgBoxMemo.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimizeBox = False
        Me.Name = "MyFrm_MsgBoxMemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Message for you"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelButtons As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents imagine As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents txtMessage As DevExpress.XtraEditors.MemoEdit
End Class
