''' <summary>
''' One field of a record object (obMedia, obCampaign, ...): aValue is the value being edited, sValue
''' the copy last read from the server; SetMarker remembers aValue so aChanged/sChanged tell whether
''' the edited or the server value moved away from it. ToCheck says whether the field counts in
''' those change checks; SetDefaVal puts the default back.
''' </summary>
Public Class GenProperty
    Public ReadOnly Name As String
    Public ReadOnly ToCheck As Boolean
    Public aValue As Object
    Public sValue As Object
    Private ReadOnly mDefault As Object
    Private mMarker As Object

    Public Sub New(ByVal pName As String, ByVal pDefault As Object, Optional ByVal pToCheck As Boolean = False)
        Name = pName
        mDefault = pDefault
        ToCheck = pToCheck
        aValue = pDefault
        sValue = pDefault
        mMarker = pDefault
    End Sub

    Public Sub SetMarker()
        mMarker = aValue
        sValue = aValue
    End Sub

    Public Sub SetDefaVal()
        aValue = mDefault
    End Sub

    Public ReadOnly Property aChanged As Boolean
        Get
            Return Not SameValue(aValue, mMarker)
        End Get
    End Property

    Public ReadOnly Property sChanged As Boolean
        Get
            Return Not SameValue(sValue, mMarker)
        End Get
    End Property

    Private Shared Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
        If Object.Equals(a, b) Then Return True
        If a Is Nothing OrElse b Is Nothing OrElse a Is DBNull.Value OrElse b Is DBNull.Value Then Return False
        Return a.ToString() = b.ToString()
    End Function
End Class
