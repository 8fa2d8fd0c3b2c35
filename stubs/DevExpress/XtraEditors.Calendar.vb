' Stand-in for DevExpress.XtraEditors.Calendar (not to be had here): the day-cell event arguments.
Namespace DevExpress.XtraEditors.Calendar

    Public Class CalendarCellDrawStyle
        Public Property Font As Font
    End Class

    Public Class CustomDrawDayNumberCellEventArgs
        Inherits EventArgs
        Public Sub New(ByVal day As Date, ByVal font As Font)
            [Date] = day
            Style.Font = font
        End Sub
        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property Style As New CalendarCellDrawStyle
        Public Property Handled As Boolean
    End Class

End Namespace
