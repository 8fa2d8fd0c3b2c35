' Two field-only classes hold records: one holds a minimum and maximum date, each with a Long tick
' field beside it, and the other holds a single date and its tick field under a channel id and
' name.
Imports System.Windows.Forms
Imports LibEnms

Public Class clsMyTSp_MissingDays
    Public m_id As Integer

    Public mDateMin As Date
    Public mDateMinTicks As Long
    Public mDateMax As Date
    Public mDateMaxTicks As Long

    Public Sub New()

    End Sub
End Class

Public Class clsMyTSp_MissingDaysByChannel
    Public m_id As Integer

    Public ch_id As String
    Public ch_name As String

    Public mDate As Date
    Public mDateTicks As Long

    Public Sub New()

    End Sub
End Class
