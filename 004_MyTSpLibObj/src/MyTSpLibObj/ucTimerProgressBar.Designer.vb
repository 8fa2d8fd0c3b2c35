Namespace MyTSpLibObj
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTimerProgressBar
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
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.lblRestTime = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBarControl1.EditValue = 10
        Me.ProgressBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Properties.Appearance.BackColor = System.Drawing.Color.Navy
        Me.ProgressBarControl1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ProgressBarControl1.Properties.LookAndFeel.SkinMaskColor = System.Drawing.Color.Red
        Me.ProgressBarControl1.Properties.LookAndFeel.SkinMaskColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ProgressBarControl1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ProgressBarControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ProgressBarControl1.Size = New System.Drawing.Size(720, 25)
        Me.ProgressBarControl1.TabIndex = 0
        '
        'lblRestTime
        '
        Me.lblRestTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRestTime.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblRestTime.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblRestTime.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblRestTime.Appearance.Options.UseBackColor = True
        Me.lblRestTime.Appearance.Options.UseFont = True
        Me.lblRestTime.Appearance.Options.UseForeColor = True
        Me.lblRestTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblRestTime.Location = New System.Drawing.Point(663, 1)
        Me.lblRestTime.Name = "lblRestTime"
        Me.lblRestTime.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRestTime.Size = New System.Drawing.Size(44, 22)
        Me.lblRestTime.TabIndex = 1
        Me.lblRestTime.Text = "9:69"
        '
        'ucTimerProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblRestTime)
        Me.Controls.Add(Me.ProgressBarControl1)
        Me.Name = "ucTimerProgressBar"
        Me.Size = New System.Drawing.Size(720, 25)
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents lblRestTime As DevExpress.XtraEditors.LabelControl

End Class
End Namespace
