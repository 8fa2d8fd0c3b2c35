' Stand-in for DevExpress.XtraCharts (not to be had here): charts are inert here (an empty control
' holding its settings and data source). Called members only.
Namespace DevExpress.XtraCharts

    Public Enum FillMode
        Empty
        Solid
        Gradient
        Hatch
    End Enum

    ''' <summary>Base of the chart's setting objects; the designer casts them to ISupportInitialize.</summary>
    Public Class ChartElement
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RectangleIndents
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Property All As Integer
    End Class

    Public Class Title
        Inherits ChartElement
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property Alignment As StringAlignment
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public ReadOnly Property Margins As New RectangleIndents
    End Class

    Public Class Legend
        Inherits ChartElement
        Public Property TextVisible As Boolean = True
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class GridLines
        Public Property Visible As Boolean = True
    End Class

    Public Class Tickmarks
        Public Property Visible As Boolean = True
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class AxisRange
        Public Property StartSideMargin As Double
        Public Property EndSideMargin As Double
        Public Property MinValue As Object
        Public Property MaxValue As Object
        Public Sub SetMinMaxValues(ByVal min As Object, ByVal max As Object)
            MinValue = min
            MaxValue = max
        End Sub
    End Class

    Public Class Axis
        Inherits ChartElement
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property VisibleInPanesSerializable As String = ""
        Public ReadOnly Property WholeRange As New AxisRange
        Public ReadOnly Property VisualRange As New AxisRange
        Public ReadOnly Property GridLines As New GridLines
        Public ReadOnly Property Tickmarks As New Tickmarks
    End Class

    Public Class XYDiagramPane
        Inherits ChartElement
        Public ReadOnly Property Title As New Title
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property DefaultPane As New XYDiagramPane
        Public ReadOnly Property Margins As New RectangleIndents
    End Class

    Public Class FillStyle
        Public Property FillMode As FillMode
    End Class

    Public Class EmptyPointOptions
        Public ReadOnly Property FillStyle As New FillStyle
    End Class

    Public Class SeriesViewBase
        Inherits ChartElement
    End Class

    Public Class AreaSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property EmptyPointOptions As New EmptyPointOptions
    End Class

    Public Class Series
        Inherits ChartElement
        Public Property Name As String = ""
        Public Property ArgumentDataMember As String = ""
        Public Property ValueDataMembersSerializable As String = ""
        Public Property Visible As Boolean = True
        Public Property View As SeriesViewBase
    End Class

    Public Class ChartControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public Property DataSource As Object
        Public Property Diagram As Diagram
        Public ReadOnly Property Legend As New Legend
        Public Shadows ReadOnly Property Padding As New RectangleIndents
        Public ReadOnly Property Series As New List(Of Series)
        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                Series.AddRange(value)
            End Set
        End Property
        Public Sub RefreshData()
            Invalidate()
        End Sub
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
