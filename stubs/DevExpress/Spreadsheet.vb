' Stand-in for DevExpress.Spreadsheet (not to be had here): a workbook model of typed cell values,
' hidden rows, fills, number formats and selection; the .xls/.xlsx file work goes to NPOI.
Imports NPOI.SS.UserModel

Namespace DevExpress.Spreadsheet

    Public Enum DocumentFormat
        Undefined
        Xlsx
        Xls
    End Enum

    Public Enum SpreadsheetHorizontalAlignment
        General
        Left
        Center
        Right
        Fill
        Justify
        CenterContinuous
        Distributed
    End Enum

    ''' <summary>A cell's value: empty, text, number, date/time or boolean.</summary>
    Public Class CellValue
        Private ReadOnly mValue As Object

        Public Shared ReadOnly Property Empty As New CellValue(Nothing)

        Public Sub New(ByVal value As Object)
            If value Is DBNull.Value Then value = Nothing
            If TypeOf value Is String AndAlso CStr(value) = "" Then value = Nothing
            If value IsNot Nothing AndAlso Not (TypeOf value Is String OrElse TypeOf value Is DateTime OrElse TypeOf value Is Boolean OrElse TypeOf value Is Double) Then
                If TypeOf value Is TimeSpan Then
                    value = DateTime.FromOADate(CType(value, TimeSpan).TotalDays)
                Else
                    value = Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture)
                End If
            End If
            mValue = value
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return mValue Is Nothing
            End Get
        End Property
        Public ReadOnly Property IsText As Boolean
            Get
                Return TypeOf mValue Is String
            End Get
        End Property
        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return TypeOf mValue Is Double
            End Get
        End Property
        Public ReadOnly Property IsDateTime As Boolean
            Get
                Return TypeOf mValue Is DateTime
            End Get
        End Property
        Public ReadOnly Property IsBoolean As Boolean
            Get
                Return TypeOf mValue Is Boolean
            End Get
        End Property

        Public ReadOnly Property TextValue As String
            Get
                Return TryCast(mValue, String)
            End Get
        End Property
        Public ReadOnly Property NumericValue As Double
            Get
                If TypeOf mValue Is Double Then Return CDbl(mValue)
                If TypeOf mValue Is DateTime Then Return CDate(mValue).ToOADate
                If TypeOf mValue Is Boolean Then Return If(CBool(mValue), 1, 0)
                Return 0
            End Get
        End Property
        Public ReadOnly Property DateTimeValue As DateTime
            Get
                If TypeOf mValue Is DateTime Then Return CDate(mValue)
                If TypeOf mValue Is Double Then Return DateTime.FromOADate(CDbl(mValue))
                Return DateTime.MinValue
            End Get
        End Property
        Public ReadOnly Property BooleanValue As Boolean
            Get
                Return TypeOf mValue Is Boolean AndAlso CBool(mValue)
            End Get
        End Property

        ''' <summary>The value as the .NET object it holds (Nothing when empty).</summary>
        Friend ReadOnly Property RawValue As Object
            Get
                Return mValue
            End Get
        End Property

        Public Overrides Function ToString() As String
            If mValue Is Nothing Then Return ""
            If TypeOf mValue Is Double Then Return CDbl(mValue).ToString(Globalization.CultureInfo.CurrentCulture)
            Return mValue.ToString
        End Function

        Public Shared Widening Operator CType(ByVal v As String) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Widening Operator CType(ByVal v As Double) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Widening Operator CType(ByVal v As Integer) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Widening Operator CType(ByVal v As Decimal) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Widening Operator CType(ByVal v As DateTime) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Widening Operator CType(ByVal v As Boolean) As CellValue
            Return New CellValue(v)
        End Operator
        Public Shared Function FromObject(ByVal v As Object) As CellValue
            Return If(TypeOf v Is CellValue, CType(v, CellValue), New CellValue(v))
        End Function
    End Class

    ''' <summary>What the sheet keeps for one cell.</summary>
    Friend Class CellData
        Public Value As Object
        Public NumberFormat As String = ""
        Public FillColor As Color = Color.Empty
        Public Horizontal As SpreadsheetHorizontalAlignment
    End Class

    ''' <summary>Background colour of a range, row or column.</summary>
    Public Class Fill
        Private ReadOnly mGet As Func(Of Color)
        Private ReadOnly mSet As Action(Of Color)
        Friend Sub New(ByVal getter As Func(Of Color), ByVal setter As Action(Of Color))
            mGet = getter
            mSet = setter
        End Sub
        Public Property BackgroundColor As Color
            Get
                Return mGet()
            End Get
            Set(value As Color)
                mSet(value)
            End Set
        End Property
    End Class

    Public Class Alignment
        Private ReadOnly mRange As CellRange
        Friend Sub New(ByVal r As CellRange)
            mRange = r
        End Sub
        Public Property Horizontal As SpreadsheetHorizontalAlignment
            Get
                Dim d = mRange.Sheet.Data(mRange.TopRowIndex, mRange.LeftColumnIndex, False)
                Return If(d Is Nothing, SpreadsheetHorizontalAlignment.General, d.Horizontal)
            End Get
            Set(value As SpreadsheetHorizontalAlignment)
                mRange.ForEachCell(Sub(d) d.Horizontal = value)
            End Set
        End Property
    End Class

    ''' <summary>A rectangle of cells of one worksheet; indexes are zero-based.</summary>
    Public Class CellRange
        Friend ReadOnly Sheet As Worksheet
        Public ReadOnly Property TopRowIndex As Integer
        Public ReadOnly Property LeftColumnIndex As Integer
        Public ReadOnly Property BottomRowIndex As Integer
        Public ReadOnly Property RightColumnIndex As Integer

        Friend Sub New(ByVal ws As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            Sheet = ws
            TopRowIndex = Math.Min(top, bottom)
            LeftColumnIndex = Math.Min(left, right)
            BottomRowIndex = Math.Max(top, bottom)
            RightColumnIndex = Math.Max(left, right)
        End Sub

        Public ReadOnly Property Worksheet As Worksheet
            Get
                Return Sheet
            End Get
        End Property
        Public ReadOnly Property RowIndex As Integer
            Get
                Return TopRowIndex
            End Get
        End Property
        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return LeftColumnIndex
            End Get
        End Property
        Public ReadOnly Property RowCount As Integer
            Get
                Return BottomRowIndex - TopRowIndex + 1
            End Get
        End Property
        Public ReadOnly Property ColumnCount As Integer
            Get
                Return RightColumnIndex - LeftColumnIndex + 1
            End Get
        End Property

        ''' <summary>The cell at (row, column) counted from this range's top-left cell.</summary>
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(Sheet, TopRowIndex + row, LeftColumnIndex + column)
            End Get
        End Property

        ''' <summary>The top-left cell's value; setting it sets every cell of the range.</summary>
        Public Property Value As CellValue
            Get
                Dim d = Sheet.Data(TopRowIndex, LeftColumnIndex, False)
                Return New CellValue(If(d Is Nothing, Nothing, d.Value))
            End Get
            Set(v As CellValue)
                Dim raw = If(v Is Nothing, Nothing, v.RawValue)
                ForEachCell(Sub(d) d.Value = raw)
            End Set
        End Property

        Public Property NumberFormat As String
            Get
                Dim d = Sheet.Data(TopRowIndex, LeftColumnIndex, False)
                Return If(d Is Nothing, "", d.NumberFormat)
            End Get
            Set(value As String)
                ForEachCell(Sub(d) d.NumberFormat = If(value, ""))
            End Set
        End Property

        Public ReadOnly Property Fill As Fill
            Get
                Return New Fill(Function()
                                    Dim d = Sheet.Data(TopRowIndex, LeftColumnIndex, False)
                                    Return If(d Is Nothing, Color.Empty, d.FillColor)
                                End Function, Sub(c) ForEachCell(Sub(d) d.FillColor = c))
            End Get
        End Property

        Public ReadOnly Property Alignment As Alignment
            Get
                Return New Alignment(Me)
            End Get
        End Property

        Public Function GetReferenceA1() As String
            Dim a = Worksheet.ColumnName(LeftColumnIndex) & (TopRowIndex + 1).ToString
            If RowCount = 1 AndAlso ColumnCount = 1 Then Return a
            Return a & ":" & Worksheet.ColumnName(RightColumnIndex) & (BottomRowIndex + 1).ToString
        End Function

        Friend Sub ForEachCell(ByVal work As Action(Of CellData))
            For r As Integer = TopRowIndex To BottomRowIndex
                For c As Integer = LeftColumnIndex To RightColumnIndex
                    work(Sheet.Data(r, c, True))
                Next
            Next
            Sheet.OnChanged()
        End Sub
    End Class

    Public Class Cell
        Inherits CellRange
        Friend Sub New(ByVal ws As Worksheet, ByVal row As Integer, ByVal column As Integer)
            MyBase.New(ws, row, column, row, column)
        End Sub
        Public ReadOnly Property DisplayText As String
            Get
                Dim v = Value
                If v.IsDateTime Then
                    Dim f = NumberFormat
                    If f = "" Then f = If(v.DateTimeValue.Date = New Date(1899, 12, 30), "HH:mm", "dd.MM.yyyy")
                    Return v.DateTimeValue.ToString(f.Replace("hh", "HH").Replace("mm/dd", "MM/dd").Replace("dd/mm", "dd/MM").Replace("yyyy-mm", "yyyy-MM").Replace(".mm.", ".MM."))
                End If
                ' In this stub a number's display text is its ToString in the current culture, and
                ' the cell's number format is not applied. DevExpress formats numbers with the
                ' cell's number format.
                Return v.ToString
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly mSheet As Worksheet
        Public ReadOnly Property Index As Integer
        Friend Sub New(ByVal ws As Worksheet, ByVal i As Integer)
            mSheet = ws
            Index = i
        End Sub
        Public Property Visible As Boolean
            Get
                Return Not mSheet.HiddenRows.Contains(Index)
            End Get
            Set(value As Boolean)
                If value Then mSheet.HiddenRows.Remove(Index) Else mSheet.HiddenRows.Add(Index)
                mSheet.OnChanged()
            End Set
        End Property
    End Class

    Public Class Column
        Private ReadOnly mSheet As Worksheet
        Public ReadOnly Property Index As Integer
        Friend Sub New(ByVal ws As Worksheet, ByVal i As Integer)
            mSheet = ws
            Index = i
        End Sub
        ' Selects the column's used cells.
        Public Sub [Select]()
            ' DevExpress selects the whole column down to the sheet's last row. In this stub the
            ' selection stops at the used range's bottom row.
            mSheet.SetSelectedRanges({mSheet.Range.FromLTRB(Index, 0, Index, mSheet.GetUsedRange().BottomRowIndex)})
        End Sub
        Public ReadOnly Property Fill As Fill
            Get
                Return New Fill(Function() If(mSheet.ColumnFills.ContainsKey(Index), mSheet.ColumnFills(Index), Color.Empty),
                                Sub(c)
                                    If c.IsEmpty Then mSheet.ColumnFills.Remove(Index) Else mSheet.ColumnFills(Index) = c
                                    mSheet.OnChanged()
                                End Sub)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly mSheet As Worksheet
        Friend Sub New(ByVal ws As Worksheet)
            mSheet = ws
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return New Row(mSheet, index)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly mSheet As Worksheet
        Friend Sub New(ByVal ws As Worksheet)
            mSheet = ws
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return New Column(mSheet, index)
            End Get
        End Property
    End Class

    Public Class RangeProvider
        Private ReadOnly mSheet As Worksheet
        Friend Sub New(ByVal ws As Worksheet)
            mSheet = ws
        End Sub
        ''' <summary>The range from (left column, top row) to (right column, bottom row), zero-based.</summary>
        Public Function FromLTRB(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer) As CellRange
            Return New CellRange(mSheet, top, left, bottom, right)
        End Function
    End Class

    Public Class Worksheet
        Public Const MaxRows As Integer = 1048576
        Public Const MaxColumns As Integer = 16384
        Private ReadOnly mCells As New Dictionary(Of Long, CellData)
        Friend ReadOnly HiddenRows As New HashSet(Of Integer)
        Friend ReadOnly ColumnFills As New Dictionary(Of Integer, Color)
        Private mSelection As New List(Of CellRange)
        Friend Event Changed As EventHandler
        Friend Event SelectionSet As EventHandler

        Public Property Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Friend Function Data(ByVal row As Integer, ByVal column As Integer, ByVal create As Boolean) As CellData
            Dim key = CLng(row) * MaxColumns + column
            Dim d As CellData = Nothing
            If Not mCells.TryGetValue(key, d) AndAlso create Then
                d = New CellData
                mCells(key) = d
            End If
            Return d
        End Function

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Function AllCells() As IEnumerable(Of KeyValuePair(Of Point, CellData))
            Return mCells.Select(Function(kv) New KeyValuePair(Of Point, CellData)(New Point(CInt(kv.Key Mod MaxColumns), CInt(kv.Key \ MaxColumns)), kv.Value))
        End Function

        ''' <summary>Every cell of the sheet; Cells(row, column) is one cell.</summary>
        Public ReadOnly Property Cells As CellRange
            Get
                Return New CellRange(Me, 0, 0, MaxRows - 1, MaxColumns - 1)
            End Get
        End Property
        Public ReadOnly Property Range As RangeProvider
            Get
                Return New RangeProvider(Me)
            End Get
        End Property
        Public ReadOnly Property Rows As RowCollection
            Get
                Return New RowCollection(Me)
            End Get
        End Property
        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return New ColumnCollection(Me)
            End Get
        End Property

        ''' <summary>From A1 to the last cell that holds a value or a fill (A1 alone when the sheet is empty).</summary>
        Public Function GetUsedRange() As CellRange
            Dim used = AllCells().Where(Function(kv) kv.Value.Value IsNot Nothing OrElse Not kv.Value.FillColor.IsEmpty).ToList
            If used.Count = 0 Then Return New CellRange(Me, 0, 0, 0, 0)
            ' The range here always starts at A1 and also counts cells that only have a fill.
            ' DevExpress starts the used range at the first used cell.
            Return New CellRange(Me, 0, 0, used.Max(Function(kv) kv.Key.Y), used.Max(Function(kv) kv.Key.X))
        End Function

        Public ReadOnly Property Selection As CellRange
            Get
                Return If(mSelection.Count > 0, mSelection(0), New CellRange(Me, 0, 0, 0, 0))
            End Get
        End Property

        ''' <summary>
        ''' In this stub expandToMergedCells is ignored, since the sheet model has no merged cells.
        ''' </summary>
        Public Sub SetSelectedRanges(ByVal ranges As IEnumerable(Of CellRange), Optional ByVal expandToMergedCells As Boolean = False)
            mSelection = New List(Of CellRange)(ranges)
            RaiseEvent SelectionSet(Me, EventArgs.Empty)
            OnChanged()
        End Sub

        Friend Function SelectedRanges() As List(Of CellRange)
            Return New List(Of CellRange)(mSelection)
        End Function

        Public Shared Function ColumnName(ByVal index As Integer) As String
            Dim s = ""
            index += 1
            While index > 0
                Dim m = (index - 1) Mod 26
                s = Chr(65 + m) & s
                index = (index - 1) \ 26
            End While
            Return s
        End Function
    End Class

    Public Class WorksheetCollection
        Inherits List(Of Worksheet)
        Private mActive As Worksheet
        Public Property ActiveWorksheet As Worksheet
            Get
                If mActive Is Nothing AndAlso Count > 0 Then mActive = Me(0)
                Return mActive
            End Get
            Set(value As Worksheet)
                mActive = value
            End Set
        End Property
        Public Overloads Function Add(ByVal name As String) As Worksheet
            Dim ws As New Worksheet(name)
            MyBase.Add(ws)
            Return ws
        End Function
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Worksheet
            Get
                Return Me.FirstOrDefault(Function(w) String.Equals(w.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Interface IWorkbook
        ReadOnly Property Worksheets As WorksheetCollection
        Function CreateNewDocument() As Boolean
        Function LoadDocument(ByVal fileName As String) As Boolean
        Sub SaveDocument(ByVal fileName As String)
    End Interface

    ''' <summary>The workbook: its sheets, and loading/saving .xls and .xlsx files through NPOI.</summary>
    Public Class Workbook
        Implements IWorkbook
        Public Event DocumentLoaded As EventHandler
        Public ReadOnly Property Worksheets As New WorksheetCollection Implements IWorkbook.Worksheets
        Public Property Path As String = ""

        Public Sub New()
            Worksheets.Add("Sheet1")
        End Sub

        Public Function CreateNewDocument() As Boolean Implements IWorkbook.CreateNewDocument
            Worksheets.Clear()
            Worksheets.ActiveWorksheet = Worksheets.Add("Sheet1")
            Path = ""
            RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
            Return True
        End Function

        Public Function LoadDocument(ByVal fileName As String) As Boolean Implements IWorkbook.LoadDocument
            Using fs As New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                LoadDocument(fs)
            End Using
            Path = fileName
            Return True
        End Function

        ''' <summary>
        ''' The format argument is not used in this stub. NPOI's WorkbookFactory tells .xls from
        ''' .xlsx by the stream's content, whereas DevExpress reads the stream in the format it is
        ''' given when one is given.
        ''' </summary>
        Public Function LoadDocument(ByVal stream As IO.Stream, Optional ByVal format As DocumentFormat = DocumentFormat.Undefined) As Boolean
            Dim wb = WorkbookFactory.Create(stream)
            Worksheets.Clear()
            For i As Integer = 0 To wb.NumberOfSheets - 1
                Dim src = wb.GetSheetAt(i)
                Dim ws = Worksheets.Add(src.SheetName)
                Dim rows = src.GetRowEnumerator()
                While rows.MoveNext()
                    Dim r = CType(rows.Current, IRow)
                    If r.ZeroHeight Then ws.HiddenRows.Add(r.RowNum)
                    ' Only values, number formats and hidden rows are read in this stub. Fills,
                    ' alignments, column widths and merged cells in the file are not loaded, so
                    ' loading and then saving a file drops them, unlike DevExpress.
                    For Each c As ICell In r.Cells
                        Dim v = ReadValue(c, c.CellType)
                        If v Is Nothing Then Continue For
                        Dim d = ws.Data(c.RowIndex, c.ColumnIndex, True)
                        d.Value = v
                        d.NumberFormat = If(c.CellStyle Is Nothing, "", c.CellStyle.GetDataFormatString())
                        If d.NumberFormat = "General" Then d.NumberFormat = ""
                    Next
                End While
            Next
            If Worksheets.Count = 0 Then Worksheets.Add("Sheet1")
            Worksheets.ActiveWorksheet = Worksheets(Math.Max(0, Math.Min(wb.ActiveSheetIndex, Worksheets.Count - 1)))
            RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
            Return True
        End Function

        Private Shared Function ReadValue(ByVal c As ICell, ByVal t As CellType) As Object
            Select Case t
                Case CellType.String
                    Dim s = c.StringCellValue
                    Return If(String.IsNullOrEmpty(s), Nothing, s)
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(c) Then Return DateTime.FromOADate(c.NumericCellValue)
                    Return c.NumericCellValue
                Case CellType.Boolean
                    Return c.BooleanCellValue
                ' A formula cell keeps only its cached result in this stub, so the formula itself
                ' is lost on load and is not written back on save. DevExpress keeps the formula.
                Case CellType.Formula
                    Return ReadValue(c, c.CachedFormulaResultType)
            End Select
            ' Blank and error cells give Nothing and are skipped here, so error values vanish on
            ' load. DevExpress loads them as error values.
            Return Nothing
        End Function

        Public Sub SaveDocument(ByVal fileName As String) Implements IWorkbook.SaveDocument
            Dim xls = IO.Path.GetExtension(fileName).Equals(".xls", StringComparison.OrdinalIgnoreCase)
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                SaveDocument(fs, If(xls, DocumentFormat.Xls, DocumentFormat.Xlsx))
            End Using
        End Sub

        Public Sub SaveDocument(ByVal stream As IO.Stream, ByVal format As DocumentFormat)
            Dim wb As NPOI.SS.UserModel.IWorkbook = If(format = DocumentFormat.Xls, CType(New NPOI.HSSF.UserModel.HSSFWorkbook, NPOI.SS.UserModel.IWorkbook), New NPOI.XSSF.UserModel.XSSFWorkbook)
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim fmt = wb.CreateDataFormat()
            For Each ws In Worksheets
                Dim dst = wb.CreateSheet(ws.Name)
                For Each kv In ws.AllCells().OrderBy(Function(x) x.Key.Y).ThenBy(Function(x) x.Key.X)
                    Dim d = kv.Value
                    Dim r = If(dst.GetRow(kv.Key.Y), dst.CreateRow(kv.Key.Y))
                    Dim c = r.CreateCell(kv.Key.X)
                    Dim nf = d.NumberFormat
                    If TypeOf d.Value Is DateTime AndAlso nf = "" Then nf = If(CDate(d.Value).Date = New Date(1899, 12, 30), "hh:mm", "dd.mm.yyyy")
                    ' A column fill reaches the file only for cells the sheet has an entry for.
                    ' Other cells of that column are saved without it, unlike DevExpress, which
                    ' saves the column's formatting itself.
                    Dim fill = If(d.FillColor.IsEmpty AndAlso ws.ColumnFills.ContainsKey(kv.Key.X), ws.ColumnFills(kv.Key.X), d.FillColor)
                    Dim key = nf & "|" & fill.ToArgb & "|" & CInt(d.Horizontal)
                    If nf <> "" OrElse Not fill.IsEmpty OrElse d.Horizontal <> SpreadsheetHorizontalAlignment.General Then
                        If Not styles.ContainsKey(key) Then
                            Dim st = wb.CreateCellStyle()
                            If nf <> "" Then st.DataFormat = fmt.GetFormat(nf)
                            ' Only Left, Center and Right reach the file in this stub. Fill,
                            ' Justify, CenterContinuous and Distributed are saved as general
                            ' alignment, unlike DevExpress.
                            If d.Horizontal = SpreadsheetHorizontalAlignment.Center Then st.Alignment = HorizontalAlignment.Center
                            If d.Horizontal = SpreadsheetHorizontalAlignment.Left Then st.Alignment = HorizontalAlignment.Left
                            If d.Horizontal = SpreadsheetHorizontalAlignment.Right Then st.Alignment = HorizontalAlignment.Right
                            Dim xst = TryCast(st, NPOI.XSSF.UserModel.XSSFCellStyle)
                            ' Fills are written only when NPOI gives an XSSF style, which means
                            ' .xlsx. A file saved as .xls loses its fills in this stub, whereas
                            ' DevExpress writes fills to both formats.
                            If Not fill.IsEmpty AndAlso xst IsNot Nothing Then
                                xst.SetFillForegroundColor(New NPOI.XSSF.UserModel.XSSFColor(New Byte() {fill.R, fill.G, fill.B}))
                                xst.FillPattern = FillPattern.SolidForeground
                            End If
                            styles(key) = st
                        End If
                        c.CellStyle = styles(key)
                    End If
                    If TypeOf d.Value Is String Then
                        c.SetCellValue(CStr(d.Value))
                    ElseIf TypeOf d.Value Is Double Then
                        c.SetCellValue(CDbl(d.Value))
                    ElseIf TypeOf d.Value Is DateTime Then
                        c.SetCellValue(CDate(d.Value).ToOADate)
                    ElseIf TypeOf d.Value Is Boolean Then
                        c.SetCellValue(CBool(d.Value))
                    End If
                Next
                For Each h In ws.HiddenRows
                    Dim r = If(dst.GetRow(h), dst.CreateRow(h))
                    r.ZeroHeight = True
                Next
            Next
            If Worksheets.ActiveWorksheet IsNot Nothing Then wb.SetActiveSheet(Worksheets.IndexOf(Worksheets.ActiveWorksheet))
            wb.Write(stream)
        End Sub
    End Class

End Namespace
