Imports MyTSp
Namespace Global.ObdeRo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMediaSelect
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
        Me.UcSelectMediaGroup = New ObdeRoLibObj.ucSelect01()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'UcSelectMediaGroup
        '
        Me.UcSelectMediaGroup.EditValue = Nothing
        Me.UcSelectMediaGroup.fcolDefa = "fDefa"
        Me.UcSelectMediaGroup.fcolExtra = ""
        Me.UcSelectMediaGroup.fcolExtraCaption = ""
        Me.UcSelectMediaGroup.fcolExtraVisible = False
        Me.UcSelectMediaGroup.fcolExtraWidth = 75
        Me.UcSelectMediaGroup.fcolID = "fID"
        Me.UcSelectMediaGroup.fcolName = "fName"
        Me.UcSelectMediaGroup.fcolNameCaption = "Name"
        Me.UcSelectMediaGroup.fcolStatus = "fStatus"
        Me.UcSelectMediaGroup.IsReadOnly = False
        Me.UcSelectMediaGroup.Location = New System.Drawing.Point(59, 23)
        Me.UcSelectMediaGroup.Name = "UcSelectMediaGroup"
        Me.UcSelectMediaGroup.PopupFormWidth = 0
        Me.UcSelectMediaGroup.Procedure = "prcMedia_ForSelect"
        Me.UcSelectMediaGroup.ShowAllEnabled = True
        Me.UcSelectMediaGroup.Size = New System.Drawing.Size(447, 26)
        Me.UcSelectMediaGroup.TabIndex = 7
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(101, 89)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(112, 34)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "Select"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(307, 89)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'frmMediaSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 166)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.UcSelectMediaGroup)
        Me.IconOptions.Image = Global.MyTSp.My.Resources.Resources.satellite_16x16
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMediaSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Select Media Group"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcSelectMediaGroup As ObdeRoLibObj.ucSelect01
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
