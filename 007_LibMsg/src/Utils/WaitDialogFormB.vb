' Shows a borderless, always-on-top wait dialog with an animated icon, a bold title and a regular
' caption painted in the main panel, plus an optional progress bar and an optional chart panel.
' The constructor builds, sizes and shows the form right away, so callers get a visible dialog.
' ShowProgress turns a count into a percentage and marshals bar and chart updates to the form's
' thread through Invoke. The chart plots the average milliseconds per item, and its title shows
' the remaining time and the expected end time. OnClosing releases the icon image, its resource
' stream and the lazily created fonts.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts

Namespace Utils
Public Class WaitDialogFormB


    ''' <summary>
    ''' Dataset bound to the chart. It stays Nothing until showprogressChart first builds it, and is
    ''' rebuilt whenever the total changes or a run restarts.
    ''' </summary>
    Private mDS As DataSetGraph
    Dim m_caption As String
    Dim m_title As String
    ''' <summary>
    ''' Decides whether the graph panel is visible and whether ShowProgress feeds the chart at all.
    ''' </summary>
    Dim m_showgraph As Boolean = False
    ''' <summary>
    ''' Kept open for the life of the icon, because a GDI+ image loaded with Image.FromStream needs
    ''' its source stream; OnClosing disposes it only after the image.
    ''' </summary>
    Dim m_waitStream As System.IO.Stream = Nothing
    ''' <summary>
    ''' Total from the previous chart update, compared to detect a new run with a different item
    ''' count.
    ''' </summary>
    Private fprogressTotal_old As Integer = 0

    ''' <summary>
    ''' No parent (so centered on screen), empty title, and both the progress bar and the graph
    ''' hidden.
    ''' </summary>
    Sub New(caption As String)
        Me.New(Nothing, caption, "", False, False)
    End Sub

    Public Class clsTimeSpanFormat
        Public mTimeSpan As TimeSpan
        Public mTimeSpanFormated As String
        Public mDateTime As Date
        ''' <summary>
        ''' metodo shared, ritorna un timespanFormat
        ''' </summary>
        ''' <param name="_mTimeSpan">timespan da formattare</param>
        ''' <param name="_withMilliseconds">optional, se false non calcola i millisecondi)</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function FormatTimeSpan(ByVal _mTimeSpan As TimeSpan, Optional ByVal _withMilliseconds As Boolean = False) As clsTimeSpanFormat
            Dim mret As New clsTimeSpanFormat
            mret.mTimeSpan = _mTimeSpan
            ' Built from the span before the rounding below, so the end time is not shifted by it.
            mret.mDateTime = Now.AddMilliseconds(mret.mTimeSpan.TotalMilliseconds)

            If Not _withMilliseconds Then
                ' Without milliseconds, one second is added when the remainder is at least 300 ms
                ' or the span is under a second. For example 2400 ms becomes 3.4 s and shows "3s",
                ' 2200 ms stays "2s", and 500 ms becomes 1.5 s and shows "1s".
                If mret.mTimeSpan.Milliseconds >= 300 Or mret.mTimeSpan.TotalMilliseconds < 1000 Then
                    Dim mdeltasec As TimeSpan = TimeSpan.FromSeconds(1)
                    mret.mTimeSpan = mret.mTimeSpan.Add(mdeltasec)
                End If
            End If

            ' The day, hour and minute tests include the whole unit, and each component is a
            ' remainder within its unit. For example 90 minutes falls in the hours branch as
            ' "1h30m0s".
            If mret.mTimeSpan.TotalDays >= 1 Then
                If _withMilliseconds Then
                    mret.mTimeSpanFormated = String.Format("{0}d{1}h{2}m{3}s.{4:n0}ms", mret.mTimeSpan.Days, mret.mTimeSpan.Hours, mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds, mret.mTimeSpan.Milliseconds)
                Else
                    mret.mTimeSpanFormated = String.Format("{0}d{1}h{2}m{3}s", mret.mTimeSpan.Days, mret.mTimeSpan.Hours, mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds)
                End If
            ElseIf mret.mTimeSpan.TotalHours >= 1 Then
                If _withMilliseconds Then
                    mret.mTimeSpanFormated = String.Format("{0}h{1}m{2}s.{3:n0}ms", mret.mTimeSpan.Hours, mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds, mret.mTimeSpan.Milliseconds)
                Else
                    mret.mTimeSpanFormated = String.Format("{0}h{1}m{2}s", mret.mTimeSpan.Hours, mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds)
                End If
            ElseIf mret.mTimeSpan.TotalMinutes >= 1 Then
                If _withMilliseconds Then
                    mret.mTimeSpanFormated = String.Format("{0}m{1}s.{2:n0}ms", mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds, mret.mTimeSpan.Milliseconds)
                Else
                    mret.mTimeSpanFormated = String.Format("{0}m{1}s", mret.mTimeSpan.Minutes, mret.mTimeSpan.Seconds)
                End If
            ElseIf mret.mTimeSpan.TotalSeconds > 1 Then
                If _withMilliseconds Then
                    mret.mTimeSpanFormated = String.Format("{0}s.{1:n0}ms", mret.mTimeSpan.Seconds, mret.mTimeSpan.Milliseconds)
                Else
                    mret.mTimeSpanFormated = String.Format("{0}s", mret.mTimeSpan.Seconds)
                End If
            Else
                If _withMilliseconds Then
                    ' n0 formats with the current culture's group separator, so 1500 ms shows as
                    ' "1,500ms" under en-US.
                    mret.mTimeSpanFormated = String.Format("{0:n0}ms", mret.mTimeSpan.TotalMilliseconds)
                Else
                    ' Reached when the adjusted span is at most one second, for example an input
                    ' of exactly 1000 ms, or 0 ms, which the rounding above turns into 1000 ms.
                    mret.mTimeSpanFormated = "0"
                End If
            End If
            Return mret
        End Function
    End Class


    ''' <summary>
    ''' Parent is only read, to center the dialog over it.
    ''' </summary>
    Sub New(ByRef parent As Form, ByVal fcaption As String, ByVal ftitle As String, showprogress As Boolean, showgraph As Boolean)

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        'dismiss l'abilitazione di close button
        CloseBox = False
        'imposto caption e titolo
        Text = ftitle


        m_caption = fcaption
        m_title = ftitle
        m_showgraph = showgraph

        ' Captured before the graph sizing below, so it is the designer height and serves as the
        ' base height for cmdShowGraph_Click.
        mInitialHeight = Me.Height


        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        AddHandler Me.PanelControl_main.Paint, AddressOf WaitDialogPaint

        'posiziono form come parent
        If parent Is Nothing Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.StartPosition = FormStartPosition.Manual
            ' Integer centering. A parent at Left 100 and 800 wide with a 300-wide dialog gives
            ' Left = 100 + 250 = 350.
            Me.Left = parent.Left + (parent.Width - Me.Width) / 2
            Me.Top = parent.Top + (parent.Height - Me.Height) / 2
        End If

        Me.ShowInTaskbar = False
        Me.TopMost = True
        ProgressBarControl1.Properties.ShowTitle = True
        ProgressBarControl1.Visible = showprogress


        ' Load repeats this sizing when Show runs below, and sets the icon only if it is still
        ' missing.
        If m_showgraph Then
            Height = PanelControl_main.Height + PanelControl_graph.Height
        Else
            Height = PanelControl_main.Height
        End If
        PanelControl_graph.Visible = m_showgraph


        pic.Size = New Size(16, 16)
        ' Vertical spot for the icon. A 101-pixel panel gives 50.5 - 16 = 34.5, which the Integer
        ' conversion rounds to even, giving 34.
        pic.Location = New Point(8, PanelControl_main.Height / 2 - 16)
        m_waitStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LibMsg.wait.gif")
        pic.Image = System.Drawing.Image.FromStream(m_waitStream)

        mDS = Nothing

        isLoading = False
        ' Shown here so the window handle exists before ShowProgress calls Invoke.
        Show()
        Refresh()


    End Sub


    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(ByVal value As String)
            m_caption = value
            ' Refresh repaints the panel through WaitDialogPaint, so the new text appears at once.
            Refresh()
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal value As String)
            m_title = value
            Refresh()
        End Set
    End Property

    Private Sub WaitDialogForm01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If m_showgraph Then
            Height = PanelControl_main.Height + PanelControl_graph.Height
        Else
            Height = PanelControl_main.Height
        End If
        PanelControl_graph.Visible = m_showgraph


        pic.Size = New Size(16, 16)
        pic.Location = New Point(8, PanelControl_main.Height / 2 - 16)
        If pic.Image Is Nothing Then
            m_waitStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LibMsg.wait.gif")
            pic.Image = System.Drawing.Image.FromStream(m_waitStream)
        End If


    End Sub



    Dim _progress As Double
    Public Property Progress() As Double
        Get
            Return _progress
        End Get
        Set(ByVal value As Double)
            ' Math.Round rounds halves to even (2.5 becomes 2, 3.5 becomes 4). Unlike
            ' ShowProgress, this setter runs on the caller's thread.
            _progress = Math.Round(value, 0)
            If ProgressBarControl1 Is Nothing Then Return
            ' Skips the repaint when the rounded value already matches the bar.
            If ProgressBarControl1.EditValue <> _progress Then

                ProgressBarControl1.EditValue = _progress
                ProgressBarControl1.Refresh()
            End If
        End Set
    End Property

    Dim m_boldFont As Font = Nothing
    Dim m_font As Font = Nothing
    Private ReadOnly Property RegularFont() As Font
        Get
            If m_font Is Nothing Then
                ' Created on first paint from the DevExpress default font family. OnClosing
                ' disposes both fonts and resets them to Nothing, so a later access recreates
                ' them.
                m_font = New Font(DevExpress.Utils.AppearanceObject.DefaultFont.FontFamily, 9, FontStyle.Regular)
            End If
            Return m_font
        End Get
    End Property

    Private ReadOnly Property BoldFont() As Font
        Get
            If m_boldFont Is Nothing Then
                m_boldFont = New Font(DevExpress.Utils.AppearanceObject.DefaultFont.FontFamily, 9, FontStyle.Bold)
            End If
            Return m_boldFont
        End Get
    End Property

    'Painting
    Private Sub WaitDialogPaint(sender As Object, e As PaintEventArgs)
        Dim r As Rectangle = PanelControl_main.ClientRectangle
        Dim cache As New DevExpress.Utils.Drawing.GraphicsCache(e)
        Using sf As New StringFormat()
            Dim B As Brush = cache.GetSolidBrush(DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.WindowText))

            ' One statement sets both Alignment and LineAlignment to Center.
            sf.Alignment = InlineAssignHelper(sf.LineAlignment, StringAlignment.Center)
            sf.Trimming = StringTrimming.EllipsisCharacter

            ' The 30-pixel left margin keeps text clear of the 16-pixel icon placed at x = 8.
            r.X = r.X + 30
            r.Width = r.Width - 30
            ' With a 101-pixel panel the band is 34 high and starts at 17. The caption then
            ' starts at 17 + 34 + 5 = 56.
            r.Height = (r.Height / 3)
            r.Y = r.Y + r.Height / 2

            e.Graphics.DrawString(m_title, BoldFont, B, r, sf)
            r.Y = r.Y + (r.Height + 5)
            e.Graphics.DrawString(m_caption, RegularFont, B, r, sf)
            cache.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Disposes the image before its stream, since the image reads from that stream.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        Dim img As System.Drawing.Image = pic.Image
        pic.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
        If m_waitStream IsNot Nothing Then m_waitStream.Dispose()
        m_waitStream = Nothing
        If m_boldFont IsNot Nothing Then m_boldFont.Dispose()
        m_boldFont = Nothing
        If m_font IsNot Nothing Then m_font.Dispose()
        m_font = Nothing
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Assigns value to target and returns it, so an assignment can be used inside an expression.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function


    Dim mInitialHeight As Integer = 0

    Dim isLoading As Boolean = True

    ''' <summary>
    ''' Start time of the current run. ShowProgress resets it when the count is 1 or less, and all
    ''' time estimates measure elapsed time from it.
    ''' </summary>
    Public mStartAt As Date = Now

    Private Sub WaitDialogForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler Me.Paint, AddressOf WaitDialogPaint

    End Sub
    ''' <summary>
    ''' Toggles the graph panel and grows or shrinks the form by the panel's height, using the
    ''' height captured in the constructor as the base.
    ''' </summary>
    Private Sub cmdShowGraph_Click(sender As Object, e As System.EventArgs)

        If mInitialHeight = 0 Then
            mInitialHeight = Me.Height
        End If

        If PanelControl_graph.Visible Then
            Me.Height = mInitialHeight
        Else
            Me.Height = mInitialHeight + PanelControl_graph.Height
        End If

        PanelControl_graph.Visible = Not PanelControl_graph.Visible
    End Sub
    Public Sub ShowProgress(ByVal fprogress As Integer, ByVal fprogressTotal As Integer)

        If fprogress <= 1 Then
            mStartAt = Now
        End If

        Dim dprogressBar As New showprogressBarDelegate(AddressOf showprogressBar)
        Dim dprogressChart As New showprogressChartDelegate(AddressOf showprogressChart)


        Dim fpercent As Double = fprogress
        ' When the total is 0 or less, fprogress is used as the percentage as is. Otherwise 37 of
        ' 200 gives 18.5, which rounds to even, giving 18.
        If fprogressTotal > 0 Then fpercent = Math.Round(Convert.ToDouble(fprogress) * 100 / Convert.ToDouble(fprogressTotal), 0)

        If ProgressBarControl1.EditValue <> fpercent Then
            ' Invoke blocks until the form's thread has updated the bar.
            Me.Invoke(dprogressBar, fpercent)
        End If

        If fprogressTotal > 0 Then
            If m_showgraph Then
                Dim mRest As Double = 0
                Dim mAverage As Double = 0
                ' With 40 s elapsed after 10 of 50 items, the average is 4000 ms and the remaining
                ' time is 4000 × 40 = 160000 ms. At a count of 0, both stay 0.
                If fprogress > 0 Then
                    Dim mTotalTime = Now.Subtract(mStartAt)
                    Dim mAverageMomentaneo As Double = mTotalTime.TotalMilliseconds / fprogress
                    mRest = mAverageMomentaneo * (fprogressTotal - fprogress)
                    mAverage = mAverageMomentaneo
                End If
                Me.Invoke(dprogressChart, fprogress, fprogressTotal, mAverage, mRest)
            End If
        End If

    End Sub

    Private Sub showprogressBar(ByVal progress As Double)
        ProgressBarControl1.EditValue = progress
        ProgressBarControl1.Refresh()
    End Sub

    Private Delegate Sub showprogressBarDelegate(ByVal progress As Double)


    Private Delegate Sub showprogressChartDelegate(ByVal fprogress As Integer, ByVal fprogressTotal As Integer, ByVal mAverage As Double, ByVal mRest As Double)

    Private Sub showprogressChart(ByVal fprogress As Integer, ByVal fprogressTotal As Integer, ByVal mAverage As Double, ByVal mRest As Double)

        ' Detached first so the chart does not redraw while the table is replaced or edited.
        ChartControl1.DataSource = Nothing

        ' A fresh table is built on the first call, when the total changes, and when a run
        ' restarts (count 1 or less), which clears the previous curve.
        If mDS Is Nothing Or fprogressTotal_old <> fprogressTotal Or fprogress <= 1 Then
            mDS = New DataSetGraph

            ' Adds total + 1 rows with X from 0 to total and Y at 0, filled in later one item at a
            ' time.
            For i As Integer = 0 To fprogressTotal
                Dim mNewRow As DataRow = mDS.Tables(0).NewRow
                mNewRow.Item("X") = i
                mNewRow.Item("Y") = 0
                mDS.Tables(0).Rows.Add(mNewRow)

            Next


            ChartControl1.DataSource = mDS

        End If
        fprogressTotal_old = fprogressTotal


        Dim mtxtRest As String = ""
        Dim mtxtEnd As String = ""

        ' 160000 ms formats as "[rest: 2m40s]", and the end is now plus that span as HH:mm:ss.
        ' With no estimate, the title shows only "count/total".
        If mRest > 0 Then
            Dim mTSFormat As WaitDialogFormB.clsTimeSpanFormat = WaitDialogFormB.clsTimeSpanFormat.FormatTimeSpan(TimeSpan.FromMilliseconds(mRest))


            mtxtRest = String.Format("[rest: {0}]", mTSFormat.mTimeSpanFormated)

            Dim mDateLast As Date = Now.AddMilliseconds(mRest)
            mtxtEnd = String.Format("[end: {0}]", mDateLast.ToString("HH:mm:ss"))
        End If

        Dim mtitolotmp As String = ""
        If mtxtRest = "" Then
            mtitolotmp = String.Format("{0}/{1}", fprogress, fprogressTotal)
        Else
            mtitolotmp = String.Format("{0}/{1} {2} {3}", fprogress, fprogressTotal, mtxtRest, mtxtEnd)
        End If

        Try
            ' Item n writes row n - 1 (X = n - 1), clamped to the last row. A count of 0 gives
            ' index -1, which throws, and the empty Catch skips the point. AcceptChanges marks the
            ' edit as committed.
            mDS.Tables(0).Rows(Math.Min(fprogress - 1, fprogressTotal))("Y") = mAverage
            mDS.Tables(0).AcceptChanges()

        Catch e As Exception
        End Try


        ' Expects the chart's diagram to be an XYDiagram, and writes the progress text into its
        ' default pane's title.
        CType(CType(Me.ChartControl1.Diagram, DevExpress.XtraCharts.XYDiagram).DefaultPane.Title, DevExpress.XtraCharts.Title).Text = mtitolotmp

        ' Rebinding after the edit, followed by RefreshData, makes the chart read the updated Y
        ' value.
        ChartControl1.DataSource = mDS

        ChartControl1.RefreshData()
        ChartControl1.Refresh()
    End Sub

End Class
End Namespace
