Imports System.Runtime.CompilerServices

''' <summary>
''' The null and data-set checks that the parts call as MyFunctions.X, Functii.X or unqualified
''' (bodies as they stand in 010 CUser.vb and 008 CUser.5.vb); one home, below 003/004/010 in the
''' build order.
''' </summary>
Public Module MyFunctions

    Public Function IsDBNullOrNothing(ByVal Value As Object) As Boolean
        Return Value Is DBNull.Value OrElse Value Is Nothing
    End Function

    Public Function IsDBNullOrNothingOrEmpty(ByVal Value As Object) As Boolean
        Return Value Is DBNull.Value OrElse Value Is Nothing OrElse Value.ToString.Trim = ""
    End Function

    ''' <summary>ucOpenFileSetup's check of a cell or a link: the body of IsDBNullOrNothingOrEmpty.</summary>
    Public Function IsStringNullNothingOrEmpty(ByVal Value As Object) As Boolean
        Return Value Is DBNull.Value OrElse Value Is Nothing OrElse Value.ToString.Trim = ""
    End Function

    Public Function IsNull(ByVal Value As Object, ByVal ReturnValue As Object) As Object
        If Not IsDBNullOrNothing(Value) Then
            Return Value
        End If
        Return ReturnValue
    End Function

    Public Function IsDatasetUsable(ByVal Value As DataSet) As Boolean
        Return Value IsNot Nothing AndAlso Value.Tables.Count > 0
    End Function

    Public Function IsDatasetUsableAndTableIndex(ByVal Value As DataSet, Optional ByVal TableIndex As Integer = 0) As Boolean
        Return IsDatasetUsable(Value) AndAlso Value.Tables.Count - 1 >= TableIndex
    End Function

    ''' <summary>Also called as an extension: mDS.IsDatasetUsableAndTableIndexWithRecords(0).</summary>
    <Extension()>
    Public Function IsDatasetUsableAndTableIndexWithRecords(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        Return IsDatasetUsableAndTableIndex(Value, TableIndex) AndAlso Value.Tables(TableIndex).Rows.Count > 0
    End Function

End Module
