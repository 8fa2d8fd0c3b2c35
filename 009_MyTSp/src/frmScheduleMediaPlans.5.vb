Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox

Partial Public Class frmScheduleMediaPlans
    Inherits XtraForm

    ''' <summary>
    ''' Holds a filter expression in mFilter next to a readable form of it in mFilterNice; both
    ''' start as empty strings rather than Nothing.
    ''' </summary>
    Private Class clsFilter
        Public mFilter As String = ""
        Public mFilterNice As String = ""
    End Class

    ''' <summary>
    ''' Switches the summary area between the spot-count chart and the GRPs chart based on the radio
    ''' group's text. The two count views reuse the same two series, giving them complementary
    ''' filter strings and new names so the legend matches the split. Any other value changes
    ''' nothing. The spot chart needs at least two series, or the Series(1) lookups throw.
    ''' </summary>
    Private Sub rgSummaryChartView_EditValueChanged(sender As Object, e As EventArgs)
        Dim ee As Object
        ee = rgSummaryChartView.EditValue
        If ee = "In/Out" Then
            ChartControl_Summary_NrSpots.Visible = True
            ChartControl_Summary_GRPs.Visible = False
            ChartControl_Summary_NrSpots.Series(0).FilterString = String.Format("[InOut] = 'IN'")
            ChartControl_Summary_NrSpots.Series(1).FilterString = String.Format("[InOut] = 'OUT'")
            ChartControl_Summary_NrSpots.Series(0).Name = "IN"
            ChartControl_Summary_NrSpots.Series(1).Name = "OUT"
        ElseIf ee = "Aired/NotAired" Then
            ChartControl_Summary_NrSpots.Visible = True
            ChartControl_Summary_GRPs.Visible = False
            ' A nonzero cm_asrunh counts a spot as aired and zero as not aired. The L suffix makes
            ' the literal an Int64 in the chart's filter criteria syntax.
            ChartControl_Summary_NrSpots.Series(0).FilterString = String.Format("[cm_asrunh] <> 0L")
            ChartControl_Summary_NrSpots.Series(1).FilterString = String.Format("[cm_asrunh] = 0L")
            ChartControl_Summary_NrSpots.Series(0).Name = "Aired"
            ChartControl_Summary_NrSpots.Series(1).Name = "NotAired"

        ElseIf ee = "GRPs" Then
            ' The GRPs view only swaps visibility, so the spot chart keeps whatever filters and
            ' names were set last.
            ChartControl_Summary_NrSpots.Visible = False
            ChartControl_Summary_GRPs.Visible = True
        End If

    End Sub
    Private Sub barShowHideChart_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barShowHideChart.ItemClick
        ' Each click flips the collapsed state, so the same button both hides and restores the
        ' collapsible panel.
        SplitContainerControl1.Collapsed = Not SplitContainerControl1.Collapsed
    End Sub

    ''' <summary>
    ''' Applies the same view switch as rgSummaryChartView_EditValueChanged. This handler is wired
    ''' to the radio group through its Handles clause.
    ''' </summary>
    Private Sub rgSummaryChartView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgSummaryChartView.SelectedIndexChanged
        Dim ee As Object
        ee = rgSummaryChartView.EditValue
        If ee = "In/Out" Then
            ChartControl_Summary_NrSpots.Visible = True
            ChartControl_Summary_GRPs.Visible = False

            ChartControl_Summary_NrSpots.Series(0).FilterString = String.Format("[InOut] = 'IN'")
            ChartControl_Summary_NrSpots.Series(1).FilterString = String.Format("[InOut] = 'OUT'")
            ChartControl_Summary_NrSpots.Series(0).Name = "IN"
            ChartControl_Summary_NrSpots.Series(1).Name = "OUT"
        ElseIf ee = "Aired/NotAired" Then
            ChartControl_Summary_NrSpots.Visible = True
            ChartControl_Summary_GRPs.Visible = False
            ChartControl_Summary_NrSpots.Series(0).FilterString = String.Format("[cm_asrunh] <> 0L")
            ChartControl_Summary_NrSpots.Series(1).FilterString = String.Format("[cm_asrunh] = 0L")
            ChartControl_Summary_NrSpots.Series(0).Name = "Aired"
            ChartControl_Summary_NrSpots.Series(1).Name = "NotAired"

        ElseIf ee = "GRPs" Then
            ChartControl_Summary_NrSpots.Visible = False
            ChartControl_Summary_GRPs.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Value 0 clears the row filter on mDTSpots' default view so every spot shows. Value 1 keeps
    ''' only spots dated on or before the tick count stored in the second radio item's Tag. If that
    ''' Tag is empty, the filter is cleared instead. Any other value leaves the filter as it was.
    ''' </summary>
    Private Sub rgShowTill_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgShowTill.SelectedIndexChanged
        If rgShowTill.EditValue = 0 Then
            mDTSpots.DefaultView.RowFilter = ""
        ElseIf rgShowTill.EditValue = 1 Then
            If Not IsDBNullOrNothingOrEmpty(rgShowTill.Properties.Items(1).Tag) Then
                ' Rebuilding a DateTime from the ticks and reading .Ticks back yields the same
                ' number, so cm_date is compared as a raw tick count. CLng throws if the Tag is
                ' not numeric.
                Dim xDate As Date = New DateTime(CLng(rgShowTill.Properties.Items(1).Tag))
                mDTSpots.DefaultView.RowFilter = $"cm_date <= {xDate.Ticks}"
            Else
                mDTSpots.DefaultView.RowFilter = ""
            End If
        End If
    End Sub
    Private Function GetLasAsRunDate() As Long
        ' Takes the largest cm_date among rows with a nonzero cm_asrunh, the latest aired spot.
        ' DataTable.Compute yields DBNull when no row matches, and 0 is passed to IsNull as the
        ' fallback for that case.
        Return IsNull(mDTSpots.Compute("Max(cm_date)", "cm_asrunh <> 0"), 0)
    End Function
    Private Function GetLastDate() As Long
        ' Same aggregate with an empty filter, so it covers every row regardless of aired state.
        Return IsNull(mDTSpots.Compute("Max(cm_date)", ""), 0)

    End Function
    Private Sub lblClickDrillDown_Click(sender As Object, e As EventArgs) Handles lblClickDrillDown.Click
        ' Hides the drill-down hint label the first time it is clicked.
        lblClickDrillDown.Visible = False
    End Sub

    ''' <summary>
    ''' Rebinds the media-plan chart's series to the column pair named by the selected view. In/Out
    ''' and Aired/NotAired use both series, while GRPs drives only series 0 and hides series 1.
    ''' Series 1 becomes visible again as soon as a two-column view is chosen.
    ''' </summary>
    Private Sub rgChartView_EditValueChanged(sender As Object, e As EventArgs) Handles rgChartView.EditValueChanged
        Dim ee As Object
        Dim xDiag As XYDiagram

        ee = rgChartView.EditValue
        If ee = "In/Out" Then
            xDiag = ChartControl_mediaplan.Diagram
            With ChartControl_mediaplan.Series
                .Item(0).Name = "In"
                .Item(0).ValueDataMembers(0) = "In"
                .Item(1).Name = "Out"
                .Item(1).ValueDataMembers(0) = "Out"
                .Item(1).Visible = True
            End With
        ElseIf ee = "Aired/NotAired" Then
            With ChartControl_mediaplan.Series
                .Item(0).Name = "Aired"
                .Item(0).ValueDataMembers(0) = "Aired"
                .Item(1).Name = "NotAired"
                .Item(1).ValueDataMembers(0) = "NotAired"
                .Item(1).Visible = True
            End With
        ElseIf ee = "GRPs" Then
            With ChartControl_mediaplan.Series
                .Item(0).Name = "GRPs"
                .Item(0).ValueDataMembers(0) = "GRPs"
                .Item(1).Visible = False
            End With
        End If
    End Sub

    Private Sub PivotGridControl_PiB_CellDoubleClick(sender As Object, e As PivotCellEventArgs) Handles PivotGridControl_PiB.CellDoubleClick
        ' Builds a data source from the records behind the double-clicked cell and shows them
        ' modally, centred on this form. The Using block disposes the dialog once it closes.
        Using f = New frmDrillDown(e.CreateDrillDownDataSource())
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)
        End Using
    End Sub
    ''' <summary>
    ''' Binds ChartControl_PiB to a summary data source built from PivotGridControl_PiB, so the
    ''' chart plots the pivot's aggregated values. PiB serves as both series member and argument,
    ''' and sch_ID_Count supplies the bar values. Any exception during setup is reported through
    ''' MyErrorBox rather than propagated.
    ''' </summary>
    Private Sub Init_ChartPiB()
        Dim xChartCtrl As ChartControl = ChartControl_PiB
        Dim xDataSource As PivotSummaryDataSource = PivotGridControl_PiB.CreateSummaryDataSource
        With xChartCtrl
            Try
                .DataSource = xDataSource

                .SeriesDataMember = "PiB"
                .Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
                .Series(0).ArgumentDataMember = "PiB"
                .Series(0).Name = "PiB"
                .Series(0).ValueDataMembers.AddRange(New String() {"sch_ID_Count"})
                .SeriesSorting = DevExpress.XtraCharts.SortingMode.Ascending
                CType(xChartCtrl.Diagram, XYDiagram).AxisX.Label.EnableAntialiasing = DefaultBoolean.True

                With CType(xChartCtrl.Diagram, XYDiagram).AxisY
                    ' Automatic scale breaks, capped at three, let a few very tall bars coexist
                    ' with small ones without flattening them.
                    .AutoScaleBreaks.Enabled = True
                    .AutoScaleBreaks.MaxCount = 3
                End With
            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try

        End With


    End Sub
    ''' <summary>
    ''' Configures SeriesTemplate instead of series 0, so the chart generates one series per
    ''' distinct PiB value from the template. X-axis labels are hidden.
    ''' </summary>
    Private Sub Init_ChartPiB1()
        Dim xChartCtrl As ChartControl = ChartControl_PiB
        Dim xDataSource As PivotSummaryDataSource = PivotGridControl_PiB.CreateSummaryDataSource
        With xChartCtrl
            Try
                .DataSource = xDataSource

                .SeriesDataMember = "PiB"
                .SeriesTemplate.ArgumentDataMember = "PiB"

                .SeriesTemplate.ValueDataMembers.AddRange(New String() {"sch_ID_Count"})
                .SeriesSorting = DevExpress.XtraCharts.SortingMode.Ascending
                With CType(xChartCtrl.Diagram, XYDiagram).AxisX
                    .Label.Visible = False
                    .Label.EnableAntialiasing = DefaultBoolean.True

                End With
                With CType(xChartCtrl.Diagram, XYDiagram).AxisY
                    .AutoScaleBreaks.Enabled = True
                    .AutoScaleBreaks.MaxCount = 3
                End With
            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try

        End With


    End Sub

    Private Sub frmScheduleMediaPlans_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the chart 1.5 times as wide as it is tall; for example, a height of 200 gives a
        ' width of 300. The Double result is rounded when assigned to Width, so 301.5 becomes 302.
        ChartControl_PiB.Width = ChartControl_PiB.Height + ChartControl_PiB.Height / 2
    End Sub

    ''' <summary>
    ''' Estimates one bar's width in pixels. It maps the first two points of series 0 to screen
    ''' coordinates and multiplies their horizontal gap by BarWidth, the bar's share of that gap.
    ''' For example, points at x=100 and x=160 with BarWidth 0.6 give 36. The result is 0 with no
    ''' series or fewer than two points. The diagram must be an XYDiagram2D and the view a
    ''' StackedBarSeriesView.
    ''' </summary>
    Private Function GetBarWidth(ByVal chartControl1 As ChartControl) As Double
        Dim chartControlPixelWidthOfBarWidth As Double
        ' Get a bar's width in pixels. 
        If chartControl1.Series.Count > 0 AndAlso chartControl1.Series(0).Points.Count > 1 Then
            Dim controlCoordinates As ControlCoordinates = TryCast(chartControl1.Diagram, XYDiagram2D).DiagramToPoint(chartControl1.Series(0).Points(0).Argument, chartControl1.Series(0).Points(0).Values(0))
            chartControlPixelWidthOfBarWidth = Math.Abs((TryCast(chartControl1.Diagram, XYDiagram2D).DiagramToPoint(chartControl1.Series(0).Points(1).Argument, chartControl1.Series(0).Points(1).Values(0)).Point.X - controlCoordinates.Point.X) * CType(chartControl1.Series(0).View, StackedBarSeriesView).BarWidth)
        Else
            chartControlPixelWidthOfBarWidth = 0
        End If

        Return chartControlPixelWidthOfBarWidth
    End Function

    ''' <summary>
    ''' Narrows the visible X range to internal scale positions up to 31 when the whole range
    ''' extends past 31. The current visual minimum is kept. For example, a whole-range maximum of
    ''' 90 leaves a window running from the current minimum to the axis value at position 31. Side
    ''' margins are fixed at 0.6 instead of automatic. Exceptions are caught and not reported.
    ''' </summary>
    Private Sub AutoZoom(ByRef mChartControl As ChartControl)
        Try
            Dim vRange As Double = 31
            Dim xDiag As XYDiagram = CType(mChartControl.Diagram, XYDiagram)
            Dim xAxisX As DevExpress.XtraCharts.AxisX = xDiag.AxisX

            Dim xVisualRange As String = xAxisX.VisualRange.MinValue
            Dim xVisualRangeMax As String = xAxisX.VisualRange.MaxValue

            Dim xWholeRange As String = xAxisX.WholeRange.MinValue
            Dim xWholeRangeMax As String = xAxisX.WholeRange.MaxValue
            Dim _vRangeMinInternal As Double = xAxisX.GetScaleInternalValue(xVisualRange)
            Dim _vRangeMaxInternal = xAxisX.GetScaleInternalValue(xVisualRangeMax)

            Dim _xRangeMinInternal = xAxisX.GetScaleInternalValue(xWholeRange)
            Dim _xRangeMaxInternal = xAxisX.GetScaleInternalValue(xWholeRangeMax)


            Dim _vRangeMinValue = xAxisX.GetScaleValueFromInternal(_vRangeMinInternal)
            Dim _vRangeMaxValue = xAxisX.GetScaleValueFromInternal(CDbl(_vRangeMaxInternal))


            Dim _xRangeMaxValue = _xRangeMaxInternal
            If _xRangeMaxInternal > 31 Then

                _xRangeMaxValue = xAxisX.GetScaleValueFromInternal(vRange)
                xAxisX.VisualRange.SetMinMaxValues(xAxisX.VisualRange.MinValue, _xRangeMaxValue)
                xAxisX.VisualRange.AutoSideMargins = False
                xAxisX.VisualRange.SideMarginsValue = 0.6

            End If

        Catch ex As Exception
            Dim iii = 0

        End Try
    End Sub

    ''' <summary>
    ''' Targets the GRPs chart when rgSummaryChartView reads GRPs, and the spot chart for any other
    ''' value. Checking the box enables at most two automatic Y-axis breaks drawn as 30-pixel
    ''' turquoise waves. Unchecking disables them, and Invalidate forces the redraw.
    ''' </summary>
    Private Sub chkScaleBreaks_CheckedChanged(sender As Object, e As EventArgs) Handles chkScaleBreaks.CheckedChanged
        Dim mChartControl As ChartControl
        If rgSummaryChartView.EditValue = "GRPs" Then
            mChartControl = ChartControl_Summary_GRPs
            Dim xDiag As XYDiagram = ChartControl_Summary_GRPs.Diagram
        Else
            mChartControl = ChartControl_Summary_NrSpots
            Dim xDiag As XYDiagram = ChartControl_Summary_NrSpots.Diagram
        End If
        Dim xAxisY As DevExpress.XtraCharts.Axis = CType(mChartControl.Diagram, XYDiagram).AxisY
        If chkScaleBreaks.Checked Then

            xAxisY.AutoScaleBreaks.Enabled = True
            xAxisY.AutoScaleBreaks.MaxCount = 2
            xAxisY.ScaleBreakOptions.Style = ScaleBreakStyle.Waved
            xAxisY.ScaleBreakOptions.SizeInPixels = 30
            xAxisY.ScaleBreakOptions.Color = Color.Turquoise

        Else
            xAxisY.AutoScaleBreaks.Enabled = False
        End If
        mChartControl.Invalidate()
    End Sub
    ''' <summary>
    ''' Uses the same chart choice as chkScaleBreaks_CheckedChanged, but replaces automatic breaks
    ''' with three fixed ones that cut out the 10–100, 450–2000 and 5000–10000 value bands. For
    ''' example, a value of 3000 is drawn just above the second break.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        Dim xDiag As XYDiagram
        If rgSummaryChartView.EditValue = "GRPs" Then
            xDiag = ChartControl_Summary_GRPs.Diagram
        Else

            xDiag = ChartControl_Summary_NrSpots.Diagram
        End If

        If CheckEdit1.Checked Then
            'add more scaleBreaks
            xDiag.AxisY.AutoScaleBreaks.Enabled = False
            ' Clearing first keeps repeated checks from stacking duplicate breaks.
            xDiag.AxisY.ScaleBreaks.Clear()
            xDiag.AxisY.ScaleBreaks.Add(New ScaleBreak("Scale Break 1", 10.0, 100.0))

            xDiag.AxisY.ScaleBreaks.Add(New ScaleBreak("Scale Break 2", 450.0, 2000.0))

            xDiag.AxisY.ScaleBreaks.Add(New ScaleBreak("Scale Break 3", 5000.0, 10000.0))

            xDiag.AxisY.ScaleBreakOptions.Style = ScaleBreakStyle.Waved
            xDiag.AxisY.ScaleBreakOptions.SizeInPixels = 30
            xDiag.AxisY.ScaleBreakOptions.Color = Color.Turquoise
        Else
            ' Removes only the manual breaks; automatic breaks stay disabled until chkScaleBreaks
            ' enables them again.
            xDiag.AxisY.ScaleBreaks.Clear()

        End If

    End Sub

End Class
