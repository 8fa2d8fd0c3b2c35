<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucADbrowser
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cmdAD = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'cmdAD
        '
        Me.cmdAD.Image = My.Resources.Resources.adXP_01_32
        Me.cmdAD.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdAD.Location = New System.Drawing.Point(0, 0)
        Me.cmdAD.Name = "cmdAD"
        Me.cmdAD.Size = New System.Drawing.Size(50, 40)
        Me.cmdAD.TabIndex = 0
        Me.cmdAD.ToolTip = "Click to browse Active Directory"
        '
        'ucADbrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdAD)
        Me.Name = "ucADbrowser"
        Me.Size = New System.Drawing.Size(50, 40)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdAD As DevExpress.XtraEditors.SimpleButton
End Class
