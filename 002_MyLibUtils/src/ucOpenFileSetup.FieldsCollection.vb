Partial Public Class ucOpenFileSetup
    ''' <summary>The fields added with AddField; GetFieldsNrCols fills in their linked file columns.</summary>
    Public Property FieldsCollection As FieldsIBindingListRecords
End Class
