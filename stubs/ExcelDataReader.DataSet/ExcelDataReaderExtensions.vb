' Stand-in for the ExcelDataReader.DataSet package (not served here): AsDataSet reads every sheet
' into a DataTable named as the sheet, as the old Excel (2.x) API did: one row per sheet row, object
' columns named Column1, Column2, ... (no header row).
Imports System.Runtime.CompilerServices

Public Module ExcelDataReaderExtensions
    <Extension()>
    Public Function AsDataSet(ByVal reader As IExcelDataReader) As DataSet
        Dim ds As New DataSet
        reader.Reset()
        Do
            Dim t As New DataTable(reader.Name)
            While reader.Read()
                While t.Columns.Count < reader.FieldCount
                    t.Columns.Add(Nothing, GetType(Object))
                End While
                Dim values(t.Columns.Count - 1) As Object
                For i = 0 To reader.FieldCount - 1
                    values(i) = If(reader.GetValue(i), DBNull.Value)
                Next
                t.Rows.Add(values)
            End While
            ds.Tables.Add(t)
        Loop While reader.NextResult()
        Return ds
    End Function
End Module
