Namespace MyTSpLibObj
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPeriodEx
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante progettazione del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSeparator = New DevExpress.XtraEditors.LabelControl()
        Me.UcDateExEnd = New MyTSpLibObj.ucDateEx()
        Me.UcDateExStart = New MyTSpLibObj.ucDateEx()
        Me.SuspendLayout()
        '
        'lblSeparator
        '
        Me.lblSeparator.Location = New System.Drawing.Point(330, 4)
        Me.lblSeparator.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(6, 19)
        Me.lblSeparator.TabIndex = 2
        Me.lblSeparator.Text = "-"
        Me.lblSeparator.Visible = False
        '
        'UcDateExEnd
        '
        Me.UcDateExEnd.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.UcDateExEnd.ButtonAddDaysVisible = False
        Me.UcDateExEnd.ButtonEqualVisible = True
        Me.UcDateExEnd.ButtonsMinusPlusVisible = True
        Me.UcDateExEnd.Caption = "End:"
        Me.UcDateExEnd.CaptionPosition = MyTSpLibObj.Utils.ModuleUtils.enmDockTopLeft.Left
        Me.UcDateExEnd.CaptionVisible = True
        Me.UcDateExEnd.CaptionWidth = 33
        Me.UcDateExEnd.DateDispalyFormat = "d"
        Me.UcDateExEnd.DateEditFormat = "d"
        Me.UcDateExEnd.DateTime = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.UcDateExEnd.DateTimeTicks = CType(635214528000000000, Long)
        Me.UcDateExEnd.EditValue = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.UcDateExEnd.Indent = 0
        Me.UcDateExEnd.LinkedDateEx = Me.UcDateExStart
        Me.UcDateExEnd.Location = New System.Drawing.Point(344, 0)
        Me.UcDateExEnd.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.UcDateExEnd.Name = "UcDateExEnd"
        Me.UcDateExEnd.Size = New System.Drawing.Size(316, 28)
        Me.UcDateExEnd.TabIndex = 1
        Me.UcDateExEnd.ToolTipText = Nothing
        Me.UcDateExEnd.ToolTipTitle = Nothing
        '
        'UcDateExStart
        '
        Me.UcDateExStart.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.UcDateExStart.ButtonAddDaysVisible = False
        Me.UcDateExStart.ButtonEqualVisible = True
        Me.UcDateExStart.ButtonsMinusPlusVisible = True
        Me.UcDateExStart.Caption = "Start:"
        Me.UcDateExStart.CaptionPosition = MyTSpLibObj.Utils.ModuleUtils.enmDockTopLeft.Left
        Me.UcDateExStart.CaptionVisible = True
        Me.UcDateExStart.CaptionWidth = 39
        Me.UcDateExStart.DateDispalyFormat = "d"
        Me.UcDateExStart.DateEditFormat = "d"
        Me.UcDateExStart.DateTime = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.UcDateExStart.DateTimeTicks = CType(635214528000000000, Long)
        Me.UcDateExStart.EditValue = New Date(2013, 12, 1, 0, 0, 0, 0)
        Me.UcDateExStart.Indent = 0
        Me.UcDateExStart.LinkedDateEx = Me.UcDateExEnd
        Me.UcDateExStart.Location = New System.Drawing.Point(4, 0)
        Me.UcDateExStart.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.UcDateExStart.Name = "UcDateExStart"
        Me.UcDateExStart.Size = New System.Drawing.Size(316, 28)
        Me.UcDateExStart.TabIndex = 0
        Me.UcDateExStart.ToolTipText = Nothing
        Me.UcDateExStart.ToolTipTitle = Nothing
        '
        'ucPeriodEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.UcDateExEnd)
        Me.Controls.Add(Me.UcDateExStart)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucPeriodEx"
        Me.Size = New System.Drawing.Size(708, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcDateExStart As MyTSpLibObj.ucDateEx
    Friend WithEvents UcDateExEnd As MyTSpLibObj.ucDateEx
    Friend WithEvents lblSeparator As DevExpress.XtraEditors.LabelControl

End Class
End Namespace
