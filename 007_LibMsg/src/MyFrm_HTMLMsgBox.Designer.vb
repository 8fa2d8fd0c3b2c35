<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyFrm_HtmlMsgBox
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyFrm_HtmlMsgBox))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelButtons = New DevExpress.XtraEditors.PanelControl()
        Me.btnR = New DevExpress.XtraEditors.SimpleButton()
        Me.btnM = New DevExpress.XtraEditors.SimpleButton()
        Me.btnL = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.imagine = New DevExpress.XtraEditors.PictureEdit()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelControl1.Location = New System.Drawing.Point(0, 716)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1203, 56)
        Me.PanelControl1.TabIndex = 0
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
        Me.PanelControl2.Size = New System.Drawing.Size(183, 716)
        Me.PanelControl2.TabIndex = 1
        '
        'imagine
        '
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
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(183, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(30, 29)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1020, 716)
        Me.WebBrowser1.TabIndex = 2
        '
        'MyFrm_HtmlMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1203, 772)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("MyFrm_HtmlMsgBox.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimizeBox = False
        Me.Name = "MyFrm_HtmlMsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message for you"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.imagine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents imagine As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelButtons As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser1 As WebBrowser
End Class
