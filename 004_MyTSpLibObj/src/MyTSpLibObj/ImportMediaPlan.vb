Namespace MyTSpLibObj
''' <summary>
''' The columns a media-plan import file may hold (lower case, as the header keys are compared).
''' </summary>
Public Module ImportMediaPlan

    ''' <summary>
    ''' Column name to mandatory (True) or optional (False). The import reads the mandatory ones
    ''' without checking that they exist.
    ''' </summary>
    Public Function InitMPfields() As Dictionary(Of String, Boolean)
        Dim mFields As New Dictionary(Of String, Boolean)
        For Each f As String In {"date", "starttime", "endtime", "spotname", "spotduration"}
            mFields.Add(f, True)
        Next
        For Each f As String In {"program", "spotcode", "broadcast_id", "sourceid", "notes", "buyingrtg", "buyinggrp", "rtg", "trp",
                                 "positioninbreak", "tail", "tailnotes", "choosebreak", "solospot", "splitscreen", "graphicinsertion", "nonpremiumprog"}
            mFields.Add(f, False)
        Next
        Return mFields
    End Function

End Module
End Namespace
