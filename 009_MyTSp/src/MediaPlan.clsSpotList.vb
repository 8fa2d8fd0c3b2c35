''' <summary>
''' Holds one spot's data in public fields. The constructor copies each of its eleven arguments into
''' the field of the same name. ID has no constructor parameter, so it stays 0 until other code sets
''' it. sPiB starts at 0 but the constructor always overwrites it.
''' </summary>
Public Class clsSpotList
    Public Name As String
    Public Duration As Integer
    Public Code As String
    Public broadcast_id As String
    Public PiB As String
    Public sPiB As Integer = 0
    Public isTail As Boolean
    Public SpecialType As Integer
    Public IgnoreLength As Boolean
    Public Notes As String
    Public ID As Integer
    Public SpName46 As String

    Public Sub New(_Name As String, _Duration As Integer, _Code As String, _broadcast_id As String, _PiB As String,
        _isTail As Boolean, _SpecialType As Integer, _Notes As String, _IgnoreLength As Boolean, _sPiB As Integer, _SpName46 As String)
        Name = _Name
        Duration = _Duration
        Code = _Code
        PiB = _PiB
        sPiB = _sPiB
        isTail = _isTail
        Notes = _Notes
        IgnoreLength = _IgnoreLength
        broadcast_id = _broadcast_id
        SpecialType = _SpecialType
        SpName46 = _SpName46
    End Sub
End Class
