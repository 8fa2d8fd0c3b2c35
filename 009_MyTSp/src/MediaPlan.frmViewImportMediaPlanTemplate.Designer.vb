<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmViewImportMediaPlanTemplate
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.GroupControl_Template = New DevExpress.XtraEditors.GroupControl()
        Me.SpreadsheetControlTemplateExample = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SpreadsheetControlTemplate = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SaveFileDialogTemplate = New System.Windows.Forms.SaveFileDialog()
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl_Template.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl_Template
        '
        Me.GroupControl_Template.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupControl_Template.AppearanceCaption.Options.UseFont = True
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplateExample)
        Me.GroupControl_Template.Controls.Add(Me.SpreadsheetControlTemplate)
        ButtonImageOptions1.Image = My.Resources.Resources.save_16x16
        ButtonImageOptions2.Image = My.Resources.Resources.save_16x16
        Me.GroupControl_Template.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save example", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, CType(1, Object), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Save template", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, CType(0, Object), -1)})
        Me.GroupControl_Template.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl_Template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl_Template.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl_Template.Name = "GroupControl_Template"
        Me.GroupControl_Template.Size = New System.Drawing.Size(1153, 549)
        Me.GroupControl_Template.TabIndex = 1
        Me.GroupControl_Template.Text = " "
        '
        'SpreadsheetControlTemplateExample
        '
        Me.SpreadsheetControlTemplateExample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControlTemplateExample.Location = New System.Drawing.Point(2, 234)
        Me.SpreadsheetControlTemplateExample.Name = "SpreadsheetControlTemplateExample"
        Me.SpreadsheetControlTemplateExample.Size = New System.Drawing.Size(1149, 313)
        Me.SpreadsheetControlTemplateExample.TabIndex = 1
        Me.SpreadsheetControlTemplateExample.Text = "SpreadsheetControl1"
        '
        'SpreadsheetControlTemplate
        '
        Me.SpreadsheetControlTemplate.Dock = System.Windows.Forms.DockStyle.Top
        Me.SpreadsheetControlTemplate.Location = New System.Drawing.Point(2, 34)
        Me.SpreadsheetControlTemplate.Name = "SpreadsheetControlTemplate"
        Me.SpreadsheetControlTemplate.Size = New System.Drawing.Size(1149, 200)
        Me.SpreadsheetControlTemplate.TabIndex = 0
        Me.SpreadsheetControlTemplate.Text = "SpreadsheetControl1"
        '
        'SaveFileDialogTemplate
        '
        Me.SaveFileDialogTemplate.Filter = "Excel|*.xlsx"
        '
        'frmViewImportMediaPlanTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 549)
        Me.Controls.Add(Me.GroupControl_Template)
        Me.IconOptions.Image = My.Resources.Resources.importmap_16x16
        Me.Name = "frmViewImportMediaPlanTemplate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmViewImportMediaPlanTemplate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GroupControl_Template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl_Template.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl_Template As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SpreadsheetControlTemplateExample As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents SpreadsheetControlTemplate As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents SaveFileDialogTemplate As SaveFileDialog
End Class
