Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts

Namespace Utils
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitDialogFormB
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim AreaSeriesView1 As DevExpress.XtraCharts.AreaSeriesView = New DevExpress.XtraCharts.AreaSeriesView()
        Me.PanelControl_main = New DevExpress.XtraEditors.PanelControl()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.PanelControl_graph = New DevExpress.XtraEditors.PanelControl()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.DataSetGraphBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetGraph = New LibMsg.DataSetGraph()
        CType(Me.PanelControl_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_main.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl_graph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl_graph.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(AreaSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetGraphBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl_main
        '
        Me.PanelControl_main.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl_main.Controls.Add(Me.pic)
        Me.PanelControl_main.Controls.Add(Me.ProgressBarControl1)
        Me.PanelControl_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl_main.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl_main.Name = "PanelControl_main"
        Me.PanelControl_main.Size = New System.Drawing.Size(500, 101)
        Me.PanelControl_main.TabIndex = 0
        '
        'pic
        '
        Me.pic.Location = New System.Drawing.Point(3, 12)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(16, 16)
        Me.pic.TabIndex = 1
        Me.pic.TabStop = False
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBarControl1.Location = New System.Drawing.Point(0, 74)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(500, 27)
        Me.ProgressBarControl1.TabIndex = 0
        '
        'PanelControl_graph
        '
        Me.PanelControl_graph.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl_graph.Controls.Add(Me.ChartControl1)
        Me.PanelControl_graph.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl_graph.Location = New System.Drawing.Point(0, 101)
        Me.PanelControl_graph.Name = "PanelControl_graph"
        Me.PanelControl_graph.Size = New System.Drawing.Size(500, 100)
        Me.PanelControl_graph.TabIndex = 1
        '
        'ChartControl1
        '
        Me.ChartControl1.DataSource = Me.DataSetGraphBindingSource
        XyDiagram1.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisX.WholeRange.EndSideMargin = 0R
        XyDiagram1.AxisX.WholeRange.StartSideMargin = 0R
        XyDiagram1.AxisY.GridLines.Visible = False
        XyDiagram1.AxisY.Tickmarks.MinorVisible = False
        XyDiagram1.AxisY.Tickmarks.Visible = False
        XyDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        XyDiagram1.DefaultPane.Title.Alignment = System.Drawing.StringAlignment.Center
        XyDiagram1.DefaultPane.Title.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        XyDiagram1.DefaultPane.Title.Margins.Bottom = 0
        XyDiagram1.DefaultPane.Title.Margins.Left = 0
        XyDiagram1.DefaultPane.Title.Margins.Right = 0
        XyDiagram1.DefaultPane.Title.Margins.Top = 0
        XyDiagram1.DefaultPane.Title.Text = "progress"
        XyDiagram1.DefaultPane.Title.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.Margins.Bottom = 0
        XyDiagram1.Margins.Left = 0
        XyDiagram1.Margins.Right = 0
        XyDiagram1.Margins.Top = 0
        Me.ChartControl1.Diagram = XyDiagram1
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Legend.TextVisible = False
        Me.ChartControl1.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.Padding.Bottom = 0
        Me.ChartControl1.Padding.Left = 0
        Me.ChartControl1.Padding.Right = 0
        Me.ChartControl1.Padding.Top = 0
        Series1.ArgumentDataMember = "Points.X"
        Series1.Name = "Series 1"
        Series1.ValueDataMembersSerializable = "Points.Y"
        AreaSeriesView1.EmptyPointOptions.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Solid
        Series1.View = AreaSeriesView1
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.Size = New System.Drawing.Size(500, 100)
        Me.ChartControl1.TabIndex = 0
        '
        'DataSetGraphBindingSource
        '
        Me.DataSetGraphBindingSource.DataSource = Me.DataSetGraph
        Me.DataSetGraphBindingSource.Position = 0
        '
        'DataSetGraph
        '
        Me.DataSetGraph.DataSetName = "DataSetGraph"
        Me.DataSetGraph.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'WaitDialogFormB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(500, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl_main)
        Me.Controls.Add(Me.PanelControl_graph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpButton = True
        Me.Name = "WaitDialogFormB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WaitDialogForm01"
        CType(Me.PanelControl_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_main.ResumeLayout(False)
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl_graph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl_graph.ResumeLayout(False)
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(AreaSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetGraphBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl_main As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents PanelControl_graph As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents DataSetGraphBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSetGraph As LibMsg.DataSetGraph
End Class
End Namespace
