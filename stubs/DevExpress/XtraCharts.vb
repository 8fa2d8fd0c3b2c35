' Stand-in for DevExpress.XtraCharts (not to be had here): a chart holds its settings, titles and
' series; each series makes its points from its (or the chart's) data source: the rows its
' FilterString keeps (of a DataTable, those its DefaultView shows), one point per ArgumentDataMember
' value with the summary function (COUNT()/SUM([x])) or the ValueDataMembers column summed. The
' control lists the visible series and draws their points as plain bars, each with its value where
' the series' labels are visible (in the label's TextPattern), the arguments in the X axis' label
' pattern (again when a series' name, value members or visibility or the bound list change), on
' screen and in its print preview. Zoom, scroll and scale breaks are inert.
' Called members only.
Imports System.ComponentModel

Namespace DevExpress.XtraCharts

    Public Enum FillMode
        Empty
        Solid
        Gradient
        Hatch
    End Enum

    Public Enum SortingMode
        None
        Ascending
        Descending
    End Enum

    Public Enum ScaleType
        Auto
        Qualitative
        Numerical
        DateTime
    End Enum

    Public Enum ScaleBreakStyle
        Straight
        Ragged
        Waved
    End Enum

    ''' <summary>Base of the chart's setting objects; the designer casts them to ISupportInitialize.</summary>
    Public Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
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
        Public Property TextColor As Color
        Public Property Alignment As StringAlignment
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public ReadOnly Property Margins As New RectangleIndents
    End Class

    Public Class DockableTitle
        Inherits Title
    End Class

    Public Class ChartTitle
        Inherits DockableTitle
    End Class

    Public Class ChartTitleCollection
        Inherits List(Of ChartTitle)
        Public Overloads Sub AddRange(ByVal titles As ChartTitle())
            MyBase.AddRange(titles)
        End Sub
    End Class

    Public Class Legend
        Inherits ChartElement
        Public Property TextVisible As Boolean = True
        Public Property MaxHorizontalPercentage As Double = 100
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class CrosshairOptions
        Public Property GroupHeaderPattern As String = ""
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
        Public Property AutoSideMargins As Boolean = True
        Public Property SideMarginsValue As Double
        Public Sub SetMinMaxValues(ByVal min As Object, ByVal max As Object)
            MinValue = min
            MaxValue = max
        End Sub
    End Class

    Public Class AxisLabel
        Public Property TextPattern As String = ""
        Public Property Visible As Boolean = True
        Public Property EnableAntialiasing As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class AutoScaleBreaks
        Public Property Enabled As Boolean
        Public Property MaxCount As Integer = 5
        Public Property Tag As Object
    End Class

    Public Class ScaleBreakOptions
        Public Property Color As Color
        Public Property SizeInPixels As Integer
        Public Property Style As ScaleBreakStyle
    End Class

    Public Class ScaleBreak
        Inherits ChartElement
        Public Property Name As String = ""
        Public Property Edge1 As Object
        Public Property Edge2 As Object
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal edge1 As Object, ByVal edge2 As Object)
            Me.Name = name
            Me.Edge1 = edge1
            Me.Edge2 = edge2
        End Sub
    End Class

    Public Class Axis
        Inherits ChartElement
        Public Property Visibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property VisibleInPanesSerializable As String = ""
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property WholeRange As New AxisRange
        Public ReadOnly Property VisualRange As New AxisRange
        Public ReadOnly Property GridLines As New GridLines
        Public ReadOnly Property Tickmarks As New Tickmarks
        Public ReadOnly Property AutoScaleBreaks As New AutoScaleBreaks
        Public ReadOnly Property ScaleBreakOptions As New ScaleBreakOptions
        Public ReadOnly Property ScaleBreaks As New List(Of ScaleBreak)

        ''' <summary>Position of a value on the axis: a number as it is, else its index among the
        ''' arguments (the stand-in keeps no scale).</summary>
        Public Function GetScaleInternalValue(ByVal value As Object) As Double
            Dim d As Double
            ' Any value that does not parse as a Double gives 0 here, whereas the DevExpress axis
            ' maps a qualitative argument to its position on the scale.
            If value IsNot Nothing AndAlso Double.TryParse(value.ToString(), d) Then Return d
            Return 0
        End Function

        Public Function GetScaleValueFromInternal(ByVal value As Double) As Object
            ' The number comes back unchanged here; it is not turned back into the argument at
            ' that position, as it is on a DevExpress qualitative axis.
            Return value
        End Function
    End Class

    Public Class AxisX
        Inherits Axis
    End Class

    Public Class AxisY
        Inherits Axis
    End Class

    Public Class XYDiagramPane
        Inherits ChartElement
        Public ReadOnly Property Title As New DockableTitle
    End Class

    Public Class ZoomingOptions
        Public Property UseKeyboard As Boolean
        Public Property UseKeyboardWithMouse As Boolean
        Public Property UseMouseWheel As Boolean
        Public Property UseTouchDevice As Boolean
    End Class

    Public Class ScrollingOptions
        Public Property UseKeyboard As Boolean
        Public Property UseMouse As Boolean
        Public Property UseScrollBars As Boolean
        Public Property UseTouchDevice As Boolean
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class ControlCoordinates
        Public Property Point As Point
    End Class

    Public Class XYDiagram2D
        Inherits Diagram
        Friend Chart As ChartControl
        ''' <summary>Where the bar of a point is drawn (its centre at the top of the bar).</summary>
        Public Function DiagramToPoint(ByVal argument As Object, ByVal value As Double) As ControlCoordinates
            Return New ControlCoordinates With {.Point = If(Chart Is Nothing, Point.Empty, Chart.PointLocation(argument, value))}
        End Function
    End Class

    Public Class XYDiagram
        Inherits XYDiagram2D
        Public ReadOnly Property AxisX As New AxisX
        Public ReadOnly Property AxisY As New AxisY
        Public ReadOnly Property DefaultPane As New XYDiagramPane
        Public ReadOnly Property Margins As New RectangleIndents
        Public ReadOnly Property ZoomingOptions As New ZoomingOptions
        Public ReadOnly Property ScrollingOptions As New ScrollingOptions
        Public Property EnableAxisXZooming As Boolean
        Public Property EnableAxisXScrolling As Boolean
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

    Public Class BarSeriesView
        Inherits SeriesViewBase
        Public Property BarWidth As Double = 0.6
    End Class

    Public Class StackedBarSeriesView
        Inherits BarSeriesView
    End Class

    Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property TextPattern As String = ""
    End Class

    Public Class StackedBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SummaryOptions
        Public Property SummaryFunction As String = ""
    End Class

    Public Class SeriesPoint
        Public Sub New(ByVal argument As Object, ByVal ParamArray values As Double())
            Me.Argument = argument
            Me.Values = values
        End Sub
        Public ReadOnly Property Argument As Object
        Public ReadOnly Property Values As Double()
    End Class

    Public Class ValueDataMemberCollection
        Inherits List(Of String)
        Private ReadOnly mOwner As SeriesBase
        Friend Sub New(ByVal owner As SeriesBase)
            mOwner = owner
        End Sub
        Public Overloads Sub AddRange(ByVal members As String())
            MyBase.AddRange(members)
            mOwner.Changed()
        End Sub
        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                Return If(index < Count, MyBase.Item(index), "")
            End Get
            Set(value As String)
                While Count <= index
                    Add("")
                End While
                MyBase.Item(index) = value
                mOwner.Changed()
            End Set
        End Property
    End Class

    Public Class SeriesBase
        Inherits ChartElement
        Friend Chart As ChartControl
        Public Property ArgumentDataMember As String = ""
        Public Property ArgumentScaleType As ScaleType
        Public ReadOnly Property ValueDataMembers As New ValueDataMemberCollection(Me)
        Public Property ValueDataMembersSerializable As String
            Get
                Return String.Join(";", ValueDataMembers)
            End Get
            Set(value As String)
                ValueDataMembers.Clear()
                ValueDataMembers.AddRange(value.Split(";"c))
            End Set
        End Property
        Public Property View As SeriesViewBase
        Public Property Label As SeriesLabelBase
        Public Property LabelsVisibility As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property CrosshairLabelPattern As String = ""
        Public Property LegendTextPattern As String = ""
        Public Property SeriesPointsSorting As SortingMode
        Public ReadOnly Property QualitativeSummaryOptions As New SummaryOptions
        Public ReadOnly Property DateTimeSummaryOptions As New SummaryOptions

        ''' <summary>The chart draws the series again.</summary>
        Friend Sub Changed()
            Chart?.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits SeriesBase
        Private mName As String = ""
        Private mVisible As Boolean = True
        Public Property DataSource As Object
        Public Property FilterString As String = ""

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        ''' <summary>The series' points, made from its data each time they are read.</summary>
        Public ReadOnly Property Points As List(Of SeriesPoint)
            Get
                ' This builds a new list on every read, so points added to it are lost; DevExpress
                ' keeps a SeriesPointCollection that can be filled by hand.
                Return MakePoints()
            End Get
        End Property

        Private Function SourceRows() As IEnumerable(Of DataRow)
            Dim src As Object = If(DataSource, Chart?.DataSource)
            If TypeOf src Is BindingSource Then src = CType(src, BindingSource).List
            If TypeOf src Is DataTable Then src = CType(src, DataTable).DefaultView ' as a bound DataTable is read
            Dim t As DataTable = Nothing
            Dim filter As String = ""
            If TypeOf src Is DataView Then
                t = CType(src, DataView).Table
                filter = CType(src, DataView).RowFilter
            End If
            ' Only a DataTable, a DataView or a BindingSource over one of them yields rows here;
            ' DevExpress also binds other lists, which give no points in this stub.
            If t Is Nothing Then Return Enumerable.Empty(Of DataRow)()
            ' The criteria language marks long literals with L (0L); DataView filters do not.
            Dim own As String = System.Text.RegularExpressions.Regex.Replace(FilterString, "\b(\d+)L\b", "$1")
            If own <> "" Then filter = If(filter = "", own, "(" & filter & ") AND (" & own & ")")
            Try
                Dim v As New DataView(t, filter, "", DataViewRowState.CurrentRows)
                Return v.Cast(Of DataRowView).Select(Function(r) r.Row).ToList()
            Catch ex As Exception
                Return Enumerable.Empty(Of DataRow)()
            End Try
        End Function

        Private Function MakePoints() As List(Of SeriesPoint)
            Dim res As New List(Of SeriesPoint)
            Dim rows = SourceRows().ToList()
            If ArgumentDataMember = "" OrElse rows.Count = 0 OrElse Not rows(0).Table.Columns.Contains(ArgumentDataMember) Then Return res
            Dim fn As String = If(QualitativeSummaryOptions.SummaryFunction <> "", QualitativeSummaryOptions.SummaryFunction, DateTimeSummaryOptions.SummaryFunction).Trim()
            Dim valueMember As String = ValueDataMembers(0)
            Dim m = System.Text.RegularExpressions.Regex.Match(fn, "^SUM\(\[(.+)\]\)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then valueMember = m.Groups(1).Value
            ' With no summary function DevExpress makes one point per row, while here rows that
            ' share an argument are always merged; any function other than COUNT or SUM([x]), AVG
            ' for example, is treated as a sum, and only the first value member is read.
            Dim isCount As Boolean = fn.StartsWith("COUNT", StringComparison.OrdinalIgnoreCase) OrElse (valueMember = "" OrElse Not rows(0).Table.Columns.Contains(valueMember))
            For Each g In rows.GroupBy(Function(r) r(ArgumentDataMember))
                Dim v As Double = If(isCount, g.Count(), g.Sum(Function(r) If(r(valueMember) Is DBNull.Value, 0, Convert.ToDouble(r(valueMember)))))
                res.Add(New SeriesPoint(g.Key, v))
            Next
            If SeriesPointsSorting = SortingMode.Ascending Then res = res.OrderBy(Function(p) p.Argument).ToList()
            If SeriesPointsSorting = SortingMode.Descending Then res = res.OrderByDescending(Function(p) p.Argument).ToList()
            Return res
        End Function
    End Class

    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)
        Private ReadOnly mOwner As ChartControl
        Friend Sub New(ByVal owner As ChartControl)
            mOwner = owner
        End Sub
        Public Sub AddRange(ByVal series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            item.Chart = mOwner
            mOwner.Invalidate()
        End Sub
    End Class

    Public Class ChartHitInfo
        Public Property SeriesPoint As SeriesPoint
        Public Property Series As Series
        Public Property ChartTitle As ChartTitle
    End Class

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private mDiagram As Diagram
        Private mDataSource As Object
        Private mList As IBindingList
        Private ReadOnly mBars As New List(Of Tuple(Of Rectangle, Series, SeriesPoint))
        Private ReadOnly mTitleBoxes As New List(Of Tuple(Of Rectangle, ChartTitle))

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As New ChartTitleCollection
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public ReadOnly Property SeriesTemplate As New SeriesBase
        Public Shadows ReadOnly Property Padding As New RectangleIndents
        ''' <summary>
        ''' SeriesDataMember and SeriesTemplate are ignored in this stub: it makes no series from
        ''' the data, as DevExpress does for each value of that column.
        ''' </summary>
        Public Property SeriesDataMember As String = ""
        Public Property SeriesSorting As SortingMode
        Public Property RuntimeHitTesting As Boolean

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                If mList IsNot Nothing Then RemoveHandler mList.ListChanged, AddressOf ListChanged
                mDataSource = value
                ' A DataTable's DefaultView (a filter set on it raises ListChanged), a DataView, a BindingSource.
                mList = TryCast(If(TypeOf value Is IListSource, CType(value, IListSource).GetList(), value), IBindingList)
                If mList IsNot Nothing Then AddHandler mList.ListChanged, AddressOf ListChanged
                Invalidate()
            End Set
        End Property

        Public Property Diagram As Diagram
            Get
                If mDiagram Is Nothing Then Diagram = New XYDiagram
                Return mDiagram
            End Get
            Set(value As Diagram)
                mDiagram = value
                If TypeOf value Is XYDiagram2D Then CType(value, XYDiagram2D).Chart = Me
            End Set
        End Property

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

        Private Sub ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Invalidate)) Else Invalidate()
        End Sub

        ''' <summary>A text pattern with its {A} (argument), {V} (value) and {S} (series name) filled in, each
        ''' in the format given after a colon ({V:n1}, {A:dd.MM}); a date without one as a short date.</summary>
        Private Shared Function FormatPattern(ByVal pattern As String, ByVal argument As Object, ByVal value As Object, ByVal seriesName As String) As String
            ' Only {A}, {V} and {S} are filled in; other DevExpress placeholders such as {VP} are
            ' left as written.
            Return System.Text.RegularExpressions.Regex.Replace(pattern, "\{([AVS])(?::([^}]*))?\}",
                Function(m)
                    Dim v As Object = If(m.Groups(1).Value = "A", argument, If(m.Groups(1).Value = "V", value, seriesName))
                    Dim fmt As String = If(m.Groups(2).Success, m.Groups(2).Value, If(TypeOf v Is Date, "d", Nothing))
                    Return If(TypeOf v Is IFormattable AndAlso fmt IsNot Nothing, CType(v, IFormattable).ToString(fmt, Nothing), Convert.ToString(v))
                End Function)
        End Function

        ''' <summary>A print preview of the chart as it is drawn, one page wide and as high as the control's proportions make it.</summary>
        Public Sub ShowPrintPreview()
            DevExpress.XtraPrinting.PrintPreview.Show(Me, Function(g, b)
                                                              Dim h = If(Width > 0 AndAlso Height > 0, Math.Min(b.Height, b.Width * Height \ Width), b.Height \ 2)
                                                              Draw(g, New Rectangle(b.Left, b.Top, b.Width, h), New List(Of Tuple(Of Rectangle, Series, SeriesPoint)), New List(Of Tuple(Of Rectangle, ChartTitle)))
                                                              Return False
                                                          End Function)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The point or title drawn at (x, y).</summary>
        Public Function CalcHitInfo(ByVal x As Integer, ByVal y As Integer) As ChartHitInfo
            Dim hi As New ChartHitInfo
            Dim bar = mBars.FirstOrDefault(Function(b) b.Item1.Contains(x, y))
            If bar IsNot Nothing Then
                hi.Series = bar.Item2
                hi.SeriesPoint = bar.Item3
            End If
            ' Hits come from the last OnPaint, and RuntimeHitTesting is not checked; DevExpress
            ' gives series points in its hit info only when RuntimeHitTesting is on.
            hi.ChartTitle = mTitleBoxes.Where(Function(t) t.Item1.Contains(x, y)).Select(Function(t) t.Item2).FirstOrDefault()
            Return hi
        End Function

        Public Function CalcHitInfo(ByVal p As Point) As ChartHitInfo
            Return CalcHitInfo(p.X, p.Y)
        End Function

        Private Function VisibleSeriesPoints() As List(Of Tuple(Of Series, List(Of SeriesPoint)))
            Return Series.Where(Function(s) s.Visible).Select(Function(s) Tuple.Create(s, s.Points)).ToList()
        End Function

        Friend Function PointLocation(ByVal argument As Object, ByVal value As Double) As Point
            For Each b In mBars
                ' Only the argument is matched here. The value is ignored, and the call returns
                ' the top centre of the first bar drawn with that argument, or Point.Empty before
                ' any paint; DevExpress computes the point from both coordinates.
                If Object.Equals(b.Item3.Argument, argument) Then Return New Point(b.Item1.Left + b.Item1.Width \ 2, b.Item1.Top)
            Next
            Return Point.Empty
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            mBars.Clear()
            mTitleBoxes.Clear()
            Draw(e.Graphics, ClientRectangle, mBars, mTitleBoxes)
        End Sub

        ''' <summary>Titles (the chart's, then its pane's) on top, then one bar per visible series point, grouped by argument,
        ''' with the series names as a legend line, values above the bars and arguments below, in the bounds b; the bars and titles drawn are added to bars and titleBoxes.</summary>
        Private Sub Draw(ByVal g As Graphics, ByVal b As Rectangle, ByVal bars As List(Of Tuple(Of Rectangle, Series, SeriesPoint)), ByVal titleBoxes As List(Of Tuple(Of Rectangle, ChartTitle)))
            Dim fh = CInt(Math.Ceiling(Font.GetHeight(g)))
            Dim y = b.Top + 4
            For Each t In Titles.Where(Function(x) x.Visibility <> DevExpress.Utils.DefaultBoolean.False)
                Dim f = If(t.Font, Font)
                Dim sz = g.MeasureString(t.Text, f)
                ' Titles here are always centred and black; Alignment, TextColor and Margins are
                ' not used.
                Dim r As New Rectangle(b.Left + CInt((b.Width - sz.Width) / 2), y, CInt(sz.Width) + 1, CInt(sz.Height) + 1)
                g.DrawString(t.Text, f, Brushes.Black, r.Location)
                titleBoxes.Add(Tuple.Create(r, t))
                y += r.Height + 2
            Next
            Dim paneTitle = TryCast(mDiagram, XYDiagram)?.DefaultPane.Title ' the pane's title, e.g. a wait dialog's count and time left
            If paneTitle IsNot Nothing AndAlso paneTitle.Visibility = DevExpress.Utils.DefaultBoolean.True AndAlso paneTitle.Text <> "" Then
                Dim sz = g.MeasureString(paneTitle.Text, If(paneTitle.Font, Font))
                g.DrawString(paneTitle.Text, If(paneTitle.Font, Font), Brushes.Black, CSng(b.Left + (b.Width - sz.Width) / 2), y)
                y += CInt(sz.Height) + 2
            End If
            Dim data = VisibleSeriesPoints()
            If data.Count = 0 Then Return
            If Legend.Visibility <> DevExpress.Utils.DefaultBoolean.False Then
                g.DrawString(String.Join("   ", data.Select(Function(d) d.Item1.Name)), Font, Brushes.DimGray, b.Left + 4, y)
                y += fh + 4
            End If
            Dim args = data.SelectMany(Function(d) d.Item2.Select(Function(p) p.Argument)).Distinct().ToList()
            ' The scale always starts at 0 and no Y axis is drawn; WholeRange, VisualRange and the
            ' grid lines have no effect here.
            Dim maxV = Math.Max(1.0, data.SelectMany(Function(d) d.Item2.Select(Function(p) p.Values(0))).DefaultIfEmpty(0).Max())
            If args.Count = 0 Then Return
            Dim bottom = b.Bottom - fh - 6
            If data.Any(Function(d) d.Item1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True) Then y += fh ' room for the values
            Dim axisLabel = TryCast(mDiagram, XYDiagram)?.AxisX.Label
            Dim argPattern = If(String.IsNullOrEmpty(axisLabel?.TextPattern), "{A}", axisLabel.TextPattern)
            Dim slot = Math.Max(1, (b.Width - 8) \ args.Count)
            Dim barW = Math.Max(1, CInt(slot * 0.8) \ data.Count)
            Dim colors = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Gray}
            For ai = 0 To args.Count - 1
                Dim x0 = b.Left + 4 + ai * slot + CInt(slot * 0.1)
                Dim arg = args(ai)
                ' Every series is drawn as side-by-side bars, whatever its View, area and stacked
                ' bar views included.
                For si = 0 To data.Count - 1
                    Dim p = data(si).Item2.FirstOrDefault(Function(q) Object.Equals(q.Argument, arg))
                    If p Is Nothing Then Continue For
                    Dim h = CInt((bottom - y) * p.Values(0) / maxV)
                    Dim r As New Rectangle(x0 + si * barW, bottom - h, barW - 1, h)
                    Using br As New SolidBrush(colors(si Mod colors.Length))
                        g.FillRectangle(br, r)
                    End Using
                    bars.Add(Tuple.Create(r, data(si).Item1, p))
                    If data(si).Item1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True Then
                        Dim lbl = data(si).Item1.Label
                        Dim text = FormatPattern(If(String.IsNullOrEmpty(lbl?.TextPattern), "{V}", lbl.TextPattern), arg, p.Values(0), data(si).Item1.Name)
                        g.DrawString(text, Font, Brushes.Black, r.Left + (r.Width - g.MeasureString(text, Font).Width) / 2, r.Top - fh)
                    End If
                Next
                If axisLabel Is Nothing OrElse axisLabel.Visible Then g.DrawString(FormatPattern(argPattern, arg, Nothing, ""), Font, Brushes.Black, x0, bottom + 2)
            Next
        End Sub
    End Class

End Namespace
