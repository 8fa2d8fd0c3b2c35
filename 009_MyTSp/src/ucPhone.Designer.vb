<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPhone
    Inherits DevExpress.XtraEditors.ButtonEdit

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        CType(Me.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ucPhone
        '
        Me.Name = "ucPhone"
        Me.Tag = "RO"
        Me.Properties.Buttons.Clear()
        Me.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.Properties.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
        Me.Properties.Buttons(0).Caption = " RO "
        CType(Me.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
