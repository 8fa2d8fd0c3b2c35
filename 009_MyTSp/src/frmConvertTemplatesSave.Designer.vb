<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertTemplatesSave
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
        PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        cmdSave = New DevExpress.XtraEditors.SimpleButton()
        UcConvertTemplates_Edit1 = New ucConvertTemplates_Edit()
        CType(PanelControl1, ComponentModel.ISupportInitialize).BeginInit()
        PanelControl1.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelControl1
        ' 
        PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        PanelControl1.Controls.Add(cmdCancel)
        PanelControl1.Controls.Add(cmdSave)
        PanelControl1.Dock = DockStyle.Bottom
        PanelControl1.Location = New Point(0, 153)
        PanelControl1.Name = "PanelControl1"
        PanelControl1.Size = New Size(838, 60)
        PanelControl1.TabIndex = 1
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Location = New Point(688, 6)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Size = New Size(112, 34)
        cmdCancel.TabIndex = 1
        cmdCancel.Text = "Cancel"
        ' 
        ' cmdSave
        ' 
        cmdSave.Location = New Point(537, 6)
        cmdSave.Name = "cmdSave"
        cmdSave.Size = New Size(112, 34)
        cmdSave.TabIndex = 0
        cmdSave.Text = "Save"
        ' 
        ' UcConvertTemplates_Edit1
        ' 
        UcConvertTemplates_Edit1.Dock = DockStyle.Fill
        UcConvertTemplates_Edit1.HideExtraFields = True
        UcConvertTemplates_Edit1.Location = New Point(0, 0)
        UcConvertTemplates_Edit1.m_cmb_ctgl_Status = 0
        UcConvertTemplates_Edit1.m_rg_ctgl_Public = 0
        UcConvertTemplates_Edit1.m_ts_ctgl_Defa = False
        UcConvertTemplates_Edit1.m_txt_ctgl_description = Nothing
        UcConvertTemplates_Edit1.m_txt_ctgl_name = Nothing
        UcConvertTemplates_Edit1.m_txtID = "0"
        UcConvertTemplates_Edit1.m_txtID_tooltip = ""
        UcConvertTemplates_Edit1.Name = "UcConvertTemplates_Edit1"
        UcConvertTemplates_Edit1.ReadOnly = False
        UcConvertTemplates_Edit1.Size = New Size(838, 153)
        UcConvertTemplates_Edit1.TabIndex = 0
        ' 
        ' frmConvertTemplates_Save
        ' 
        AutoScaleDimensions = New SizeF(9F, 19F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(838, 213)
        Controls.Add(UcConvertTemplates_Edit1)
        Controls.Add(PanelControl1)
        IconOptions.Image = My.Resources.Resources.save_16x16
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmConvertTemplates_Save"
        StartPosition = FormStartPosition.CenterParent
        Text = " Save Template"
        CType(PanelControl1, ComponentModel.ISupportInitialize).EndInit()
        PanelControl1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents UcConvertTemplates_Edit1 As ucConvertTemplates_Edit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
End Class
