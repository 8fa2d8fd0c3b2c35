' Builds a fixed lookup table of three spot special types. Each row has an id, a name, a short
' name and an image index.
Namespace MyTSpLibObj
Public Module moduleSpotSpecialTypes
    Public Function SpotSpecialTypesDataTable() As DataTable
        Dim mDT As New DataTable
        mDT.Columns.Add("id", Type.GetType("System.Int32"))
        mDT.Columns.Add("nume", Type.GetType("System.String"))
        mDT.Columns.Add("numeshort", Type.GetType("System.String"))
        mDT.Columns.Add("imgIndex", Type.GetType("System.Int32"))
        Dim NewRow As DataRow

        NewRow = mDT.NewRow
        NewRow.Item("id") = 0
        NewRow.Item("nume") = "Normal"
        ' This works against the "numeshort" column because DataTable column lookup falls back to
        ' ignoring case when exactly one column matches.
        NewRow.Item("numeShort") = ""
        ' Only the Normal row uses -1. The other rows use image indexes 1 and 2.
        NewRow.Item("imgIndex") = -1
        mDT.Rows.Add(NewRow)

        NewRow = mDT.NewRow
        NewRow.Item("id") = 1
        NewRow.Item("nume") = "Alcohol"
        NewRow.Item("numeShort") = "Alc"
        NewRow.Item("imgIndex") = 1
        mDT.Rows.Add(NewRow)

        NewRow = mDT.NewRow
        NewRow.Item("id") = 2
        NewRow.Item("nume") = "Gambling"
        NewRow.Item("numeShort") = "JN"
        NewRow.Item("imgIndex") = 2
        mDT.Rows.Add(NewRow)

        ' Each call builds a new table, so a caller can change its copy without affecting other
        ' callers.
        Return mDT
    End Function

End Module
End Namespace
