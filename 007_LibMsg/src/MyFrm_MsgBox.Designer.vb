<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyFrm_MsgBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyFrm_MsgBox))
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PanelButtons = New DevExpress.XtraEditors.PanelControl()
        Me.btnR = New DevExpress.XtraEditors.SimpleButton()
        Me.btnM = New DevExpress.XtraEditors.SimpleButton()
        Me.btnL = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtPrompt = New System.Windows.Forms.TextBox()
        Me.imagine = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(122, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(375, 135)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'PanelButtons
        '
        Me.PanelButtons.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelButtons.Controls.Add(Me.btnR)
        Me.PanelButtons.Controls.Add(Me.btnM)
        Me.PanelButtons.Controls.Add(Me.btnL)
        Me.PanelButtons.Location = New System.Drawing.Point(61, 128)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(380, 38)
        Me.PanelButtons.TabIndex = 1
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(265, 0)
        Me.btnR.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnR.LookAndFeel.UseWindowsXPTheme = True
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(112, 38)
        Me.btnR.TabIndex = 5
        Me.btnR.Text = "btnR"
        Me.btnR.Visible = False
        '
        'btnM
        '
        Me.btnM.Location = New System.Drawing.Point(137, 0)
        Me.btnM.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnM.LookAndFeel.UseWindowsXPTheme = True
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(112, 38)
        Me.btnM.TabIndex = 4
        Me.btnM.Text = "btnM"
        Me.btnM.Visible = False
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(5, 0)
        Me.btnL.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.btnL.LookAndFeel.UseWindowsXPTheme = True
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(112, 38)
        Me.btnL.TabIndex = 3
        Me.btnL.Text = "btnL"
        Me.btnL.Visible = False
        '
        'txtPrompt
        '
        Me.txtPrompt.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrompt.CausesValidation = False
        Me.txtPrompt.Location = New System.Drawing.Point(76, 253)
        Me.txtPrompt.Multiline = True
        Me.txtPrompt.Name = "txtPrompt"
        Me.txtPrompt.ReadOnly = True
        Me.txtPrompt.Size = New System.Drawing.Size(256, 32)
        Me.txtPrompt.TabIndex = 11
        Me.txtPrompt.TabStop = False
        Me.txtPrompt.Text = "werwerdf+vb" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asdkakdj" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asdlkakldsj"
        Me.txtPrompt.Visible = False
        '
        'imagine
        '
        Me.imagine.EditValue = My.Resources._64xp_png_48
        Me.imagine.Location = New System.Drawing.Point(6, 6)
        Me.imagine.Name = "imagine"
        Me.imagine.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imagine.Properties.Appearance.Options.UseBackColor = True
        Me.imagine.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imagine.Size = New System.Drawing.Size(110, 110)
        Me.imagine.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelControl1.Location = New System.Drawing.Point(0, 177)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "LabelControl1"
        '
        'MyFrm_MsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(497, 191)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtPrompt)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.imagine)
        Me.Controls.Add(Me.XtraScrollableControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("MyFrm_MsgBox.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MyFrm_MsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message for you"
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents imagine As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelButtons As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtPrompt As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class
