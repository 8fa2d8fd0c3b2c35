Imports MyLibUtils
Imports MyLibUtils.MyWaitDialog

''' <summary>
''' MyTSp's general helpers, called as Functii.X or through Imports MyTSpLibP.Functii. The null and
''' data-set checks and the wait dialog are those of MyLibUtils; the rest is MyTSp's own.
''' </summary>
Public Module Functii

    Public Function IsNull(ByVal Value As Object, ByVal ReturnValue As Object) As Object
        Return MyFunctions.IsNull(Value, ReturnValue)
    End Function
    Public Function IsDBNullOrNothing(ByVal Value As Object) As Boolean
        Return MyFunctions.IsDBNullOrNothing(Value)
    End Function
    Public Function IsDBNullOrNothingOrEmpty(ByVal Value As Object) As Boolean
        Return MyFunctions.IsDBNullOrNothingOrEmpty(Value)
    End Function
    ''' <summary>Also True for the text "null" (any case).</summary>
    Public Function IsDBNullOrNothingOrEmptyOrNull(ByVal Value As Object) As Boolean
        Return MyFunctions.IsDBNullOrNothingOrEmpty(Value) OrElse Value.ToString.Trim.ToLower = "null"
    End Function
    Public Function IsDatasetUsableAndTableIndex(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        Return MyFunctions.IsDatasetUsableAndTableIndex(Value, TableIndex)
    End Function
    Public Function IsDatasetUsableAndTableIndexWithRecords(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        Return MyFunctions.IsDatasetUsableAndTableIndexWithRecords(Value, TableIndex)
    End Function
    Public Function IsDatasetUsableAndTableNameWithRecords(ByVal Value As DataSet, ByVal TableName As String) As Boolean
        Return MyFunctions.IsDatasetUsable(Value) AndAlso Value.Tables.Contains(TableName) AndAlso Value.Tables(TableName).Rows.Count > 0
    End Function

    ''' <summary>
    ''' "HH:mm" or "HH:mm:ss" (hours may pass 24 on a broadcast day) to frames at 25 per second:
    ''' "06:30" gives (6 * 3600 + 30 * 60) * 25 = 585000. Text that is not a time throws.
    ''' </summary>
    Public Function HMToFrm(ByVal Value As Object, ByVal Separator As String) As Integer
        Dim parts() As String = CStr(Value).Trim.Split(New String() {Separator}, StringSplitOptions.None)
        Dim seconds As Integer = CInt(parts(0)) * 3600 + CInt(parts(1)) * 60
        If parts.Length > 2 Then seconds += CInt(parts(2))
        Return seconds * 25
    End Function

    ''' <summary>
    ''' Frames at 25 per second back to "HH:mm" (seconds dropped): 585000 gives "06:30".
    ''' </summary>
    Public Function FrmToHM(ByVal Frames As Object) As String
        Dim minutes As Integer = CInt(Frames) \ 25 \ 60
        Return String.Format("{0:00}:{1:00}", minutes \ 60, minutes Mod 60)
    End Function

    Public Sub CreateWaitDialog(ByVal fcaption As String, ByVal ftitle As String, ByVal showprogress As Boolean)
        ModuleUtilsWaitDialog.CreateWaitDialog(fcaption, ftitle, showprogress)
    End Sub
    Public Sub CreateWaitDialog(ByVal fcaption As String)
        ModuleUtilsWaitDialog.CreateWaitDialog(fcaption)
    End Sub
    Public Sub CloseWaitDialog()
        ModuleUtilsWaitDialog.CloseWaitDialog()
    End Sub
    Public Sub SetWaitDialogCaption(ByVal fcaption As String)
        ModuleUtilsWaitDialog.SetWaitDialogCaption(fcaption)
    End Sub
    Public Sub SetProgressWaitDialog(ByVal fprogress As Double)
        ModuleUtilsWaitDialog.SetProgressWaitDialog(fprogress)
    End Sub

    ''' <summary>
    ''' Focuses the row (grid view) or node (tree list) whose field holds the value; nothing
    ''' changes when no row has it. Returns whether a row or node was found.
    ''' </summary>
    Public Function FindRecord(ByVal View As Object, ByVal FieldName As String, ByVal Value As Object) As Boolean
        If TypeOf View Is DevExpress.XtraGrid.Views.Grid.GridView Then
            Dim nRow As Integer = CType(View, DevExpress.XtraGrid.Views.Grid.GridView).LocateByValue(FieldName, Value)
            If nRow <> Int32.MinValue Then CType(View, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = nRow
            Return nRow <> Int32.MinValue
        Else
            Dim node As Object = View.FindNodeByFieldValue(FieldName, Value)
            If node IsNot Nothing Then View.FocusedNode = node
            Return node IsNot Nothing
        End If
    End Function

    ''' <summary>
    ''' The field's value in the focused row, or 0 when no row is focused or the value is empty.
    ''' </summary>
    Public Function GetSelectedRecordID(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal FieldName As String) As Object
        Dim drRow As DataRow = View.GetDataRow(View.FocusedRowHandle)
        If drRow Is Nothing Then Return 0
        Return IsNull(drRow(FieldName), 0)
    End Function

End Module
