' Stand-in for DevExpress.XtraScheduler (not to be had here): DateNavigator is a WinForms MonthCalendar
' keeping EditValue/DateTime; CustomDrawDayNumberCell lets the caller bold days (as BoldedDates).
Namespace DevExpress.XtraScheduler

    Public Class CalendarCellStyleOptions
        Public Property UseFont As Boolean
    End Class

    Public Class CalendarCellStyle
        Public Property FontStyleDelta As FontStyle
        Public ReadOnly Property Options As New CalendarCellStyleOptions
    End Class

    Public Class CalendarAppearanceObject
        Public ReadOnly Property DayCellSpecial As New CalendarCellStyle
    End Class

    Public Class CalendarTimePropertiesObject
        Implements System.ComponentModel.ISupportInitialize
        Public ReadOnly Property Buttons As New List(Of Object)
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DateNavigator
        Inherits MonthCalendar
        Implements System.ComponentModel.ISupportInitialize
        Private mEditValue As Object
        Private mRefreshing As Boolean
        Public Event EditValueChanged As EventHandler
        Public Event CustomDrawDayNumberCell As EventHandler(Of DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs)
        Public ReadOnly Property CalendarAppearance As New CalendarAppearanceObject
        Public ReadOnly Property CalendarTimeProperties As New CalendarTimePropertiesObject

        Public Sub New()
            MaxSelectionCount = 1
            ' Mono's MonthCalendar leaves out day names and numbers whose line is taller than Font.Height (8.25 pt); 8 pt fits.
            Font = New Font(Font.FontFamily, 8.0F)
        End Sub

        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                mEditValue = value
                If TypeOf value Is Date Then SetDate(CDate(value))
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                If TypeOf mEditValue Is Date Then Return CDate(mEditValue)
                Return Date.MinValue
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Public Shadows Property FirstDayOfWeek As DayOfWeek
            Get
                Return If(MyBase.FirstDayOfWeek = Day.Default, DayOfWeek.Sunday, CType((CInt(MyBase.FirstDayOfWeek) + 1) Mod 7, DayOfWeek))
            End Get
            Set(value As DayOfWeek)
                MyBase.FirstDayOfWeek = CType((CInt(value) + 6) Mod 7, Day)
            End Set
        End Property

        Protected Overrides Sub OnDateSelected(e As DateRangeEventArgs)
            MyBase.OnDateSelected(e)
            If Not (TypeOf mEditValue Is Date AndAlso CDate(mEditValue) = e.Start.Date) Then EditValue = e.Start.Date
        End Sub

        Protected Overrides Sub OnDateChanged(e As DateRangeEventArgs)
            MyBase.OnDateChanged(e)
            RefreshBoldedDays()
        End Sub

        Protected Overrides Sub OnInvalidated(e As InvalidateEventArgs)
            MyBase.OnInvalidated(e)
            RefreshBoldedDays()
        End Sub

        ''' <summary>Asks CustomDrawDayNumberCell for each shown day; days it sets bold become BoldedDates.</summary>
        Private Sub RefreshBoldedDays()
            ' The DevExpress event lets a handler paint each day cell itself; here only a bold
            ' font set on e.Style.Font has any effect, and only for the 50 days starting a week
            ' before the month of SelectionStart.
            If mRefreshing OrElse Not IsHandleCreated Then Return
            mRefreshing = True
            Try
                Dim bold As New List(Of Date)
                Dim first As Date = New Date(SelectionStart.Year, SelectionStart.Month, 1).AddDays(-7)
                For d As Integer = 0 To 49
                    Dim e As New DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs(first.AddDays(d), Font)
                    RaiseEvent CustomDrawDayNumberCell(Me, e)
                    If e.Style.Font IsNot Nothing AndAlso e.Style.Font.Bold Then bold.Add(e.Date)
                Next
                If Not bold.SequenceEqual(BoldedDates) Then BoldedDates = bold.ToArray()
            Finally
                mRefreshing = False
            End Try
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
