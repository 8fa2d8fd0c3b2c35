' Holds one row of channel and media data as public fields, with no behaviour of its own.
Imports MyTSp
Namespace Global.ObdeRo
Public Class clsScheduleChannelsDates
    Public ChannelID As Integer
    Public ChannelName As String
    Public Data As Long
    Public Status As Integer
    Public MediaID As Integer
    Public MediaName As String
End Class
End Namespace
