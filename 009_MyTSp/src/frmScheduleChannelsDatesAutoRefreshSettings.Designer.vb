<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleChannelsDatesAutoRefreshSettings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbTimeInterval = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdSet = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cmbTimeInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbTimeInterval
        '
        Me.cmbTimeInterval.Location = New System.Drawing.Point(184, 32)
        Me.cmbTimeInterval.Name = "cmbTimeInterval"
        Me.cmbTimeInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTimeInterval.Properties.DropDownRows = 30
        Me.cmbTimeInterval.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("15 sec", 15, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("30 sec", 30, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1 minute", 60, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2 minutes", 120, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("5 minutes", 300, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("10 minute", 600, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("15 minute", 900, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("30 minutes", 1800, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Disabled", -1, -1)})
        Me.cmbTimeInterval.Size = New System.Drawing.Size(163, 27)
        Me.cmbTimeInterval.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(28, 35)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(150, 19)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "AutoRefresh interval:"
        '
        'cmdSet
        '
        Me.cmdSet.Location = New System.Drawing.Point(53, 92)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(112, 34)
        Me.cmdSet.TabIndex = 2
        Me.cmdSet.Text = "Set"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(203, 92)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'frmScheduleChannelsDatesAutoRefreshSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 156)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.cmbTimeInterval)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.IconOptions.Image = Global.MyTSp.My.Resources.Resources.properties_16x16
        Me.Name = "frmScheduleChannelsDatesAutoRefreshSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " AutoRefresh settings"
        CType(Me.cmbTimeInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbTimeInterval As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdSet As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
End Class
