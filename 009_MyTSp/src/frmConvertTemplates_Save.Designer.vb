Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertTemplates_Save
    Inherits XtraForm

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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.UcConvertTemplates_Edit1 = New MyTSp.ucConvertTemplates_Edit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 348)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(987, 54)
        Me.PanelControl1.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(850, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 34)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureEdit1.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.[Auto]
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(331, 348)
        Me.PictureEdit1.TabIndex = 1
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemPictureEdit1.NullText = " "
        Me.RepositoryItemPictureEdit1.ReadOnly = True
        Me.RepositoryItemPictureEdit1.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "public"
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageChecked = My.Resources.Resources.alert_red
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageUnchecked = My.Resources.Resources.alert_green
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = 1
        Me.RepositoryItemCheckEdit1.ValueUnchecked = 0
        '
        'UcConvertTemplates_Edit1
        '
        Me.UcConvertTemplates_Edit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcConvertTemplates_Edit1.HideExtraFields = True
        Me.UcConvertTemplates_Edit1.isReadOnly = False
        Me.UcConvertTemplates_Edit1.Location = New System.Drawing.Point(331, 0)
        Me.UcConvertTemplates_Edit1.m_cmb_ctgl_Status = 0
        Me.UcConvertTemplates_Edit1.m_cmb_ctgl_Type = 0
        Me.UcConvertTemplates_Edit1.m_cmb_ctgl_Type_ReadOnly = True
        Me.UcConvertTemplates_Edit1.m_rg_ctgl_Public = 0
        Me.UcConvertTemplates_Edit1.m_ts_ctgl_Defa = False
        Me.UcConvertTemplates_Edit1.m_txt_ctgl_description = Nothing
        Me.UcConvertTemplates_Edit1.m_txt_ctgl_name = Nothing
        Me.UcConvertTemplates_Edit1.m_txtID = "0"
        Me.UcConvertTemplates_Edit1.m_txtID_tooltip = ""
        Me.UcConvertTemplates_Edit1.Name = "UcConvertTemplates_Edit1"
        Me.UcConvertTemplates_Edit1.OverwriteVisible = True
        Me.UcConvertTemplates_Edit1.SaveButtonText = "Create Template"
        Me.UcConvertTemplates_Edit1.SaveVisible = True
        Me.UcConvertTemplates_Edit1.Size = New System.Drawing.Size(656, 348)
        Me.UcConvertTemplates_Edit1.TabIndex = 0
        '
        'frmConvertTemplates_Save
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(987, 402)
        Me.Controls.Add(Me.UcConvertTemplates_Edit1)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Image = My.Resources.Resources.save_16x16
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvertTemplates_Save"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Save Template"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcConvertTemplates_Edit1 As ucConvertTemplates_Edit
    Friend WithEvents PanelControl1 As PanelControl
    Friend WithEvents cmdCancel As SimpleButton
    Friend WithEvents PictureEdit1 As PictureEdit
    Friend WithEvents RepositoryItemPictureEdit1 As Repository.RepositoryItemPictureEdit
    Friend WithEvents RepositoryItemCheckEdit1 As Repository.RepositoryItemCheckEdit
End Class
