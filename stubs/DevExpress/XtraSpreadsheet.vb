' Stand-in for DevExpress.XtraSpreadsheet (not to be had here): a spreadsheet view over the
' DevExpress.Spreadsheet workbook stand-in, shown in a virtual-mode DataGridView.
Imports DevExpress.Spreadsheet

Namespace DevExpress.XtraSpreadsheet

    Public Class SpreadsheetControl
        Inherits UserControl
        Private ReadOnly mGrid As New DataGridView
        Private mDocument As New Workbook
        Private mZoom As Integer = 100
        Private mBaseFont As Font
        Private mSheet As Worksheet
        Private mSyncing As Boolean
        Public Event DocumentLoaded As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Property MenuManager As Object

        Public Sub New()
            mGrid.Dock = DockStyle.Fill
            mGrid.VirtualMode = True
            mGrid.AllowUserToAddRows = False
            mGrid.AllowUserToDeleteRows = False
            mGrid.RowHeadersWidth = 56
            mGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            Controls.Add(mGrid)
            mBaseFont = mGrid.Font
            AddHandler mGrid.CellValueNeeded, AddressOf OnCellValueNeeded
            AddHandler mGrid.CellValuePushed, AddressOf OnCellValuePushed
            AddHandler mGrid.CellFormatting, AddressOf OnCellFormatting
            AddHandler mGrid.SelectionChanged, AddressOf OnGridSelectionChanged
            ' A click on a column's header selects that column, as in a spreadsheet.
            AddHandler mGrid.ColumnHeaderMouseClick, Sub(s, e) If mSheet IsNot Nothing Then mSheet.Columns(e.ColumnIndex).Select()
            AddHandler mDocument.DocumentLoaded, AddressOf OnDocumentLoaded
            ShowSheet()
        End Sub

        Public ReadOnly Property Document As IWorkbook
            Get
                Return mDocument
            End Get
        End Property

        Public ReadOnly Property ActiveWorksheet As Worksheet
            Get
                Return mDocument.Worksheets.ActiveWorksheet
            End Get
        End Property

        ''' <summary>Zoom of the view in percent.</summary>
        Public Property ActiveViewZoom As Integer
            Get
                Return mZoom
            End Get
            Set(value As Integer)
                mZoom = Math.Max(10, value)
                ' The cells' styles: Mono's DataGridView does not pass its Font on to them; a row lower than the
                ' font's height and the cell's padding (5) shows no text under Mono.
                mGrid.DefaultCellStyle.Font = New Font(mBaseFont.FontFamily, Math.Max(1.0F, mBaseFont.Size * mZoom / 100.0F))
                mGrid.RowHeadersDefaultCellStyle.Font = mGrid.DefaultCellStyle.Font
                mGrid.RowTemplate.Height = Math.Max(mGrid.DefaultCellStyle.Font.Height + 5, CInt(22 * mZoom / 100.0))
                For Each c As DataGridViewColumn In mGrid.Columns
                    c.Width = CInt(80 * mZoom / 100.0)
                Next
                ShowSheet()
            End Set
        End Property

        Public Function LoadDocument(ByVal fileName As String) As Boolean
            Return mDocument.LoadDocument(fileName)
        End Function

        Public Function LoadDocument(ByVal stream As IO.Stream, ByVal format As DocumentFormat) As Boolean
            Return mDocument.LoadDocument(stream, format)
        End Function

        Public Sub SaveDocument(ByVal fileName As String)
            mDocument.SaveDocument(fileName)
        End Sub

        Public Sub CreateNewDocument()
            mDocument.CreateNewDocument()
        End Sub

        ''' <summary>The selected ranges of the active sheet (a List(Of CellRange)).</summary>
        Public Function GetSelectedRanges() As IList(Of CellRange)
            Dim l = ActiveWorksheet.SelectedRanges()
            If l.Count = 0 Then l.Add(ActiveWorksheet.Selection)
            Return l
        End Function

        ''' <summary>Mono's DrawToBitmap paints the control alone, not its grid: the grid's cells are drawn.</summary>
        Public Shadows Sub DrawToBitmap(ByVal bitmap As Bitmap, ByVal targetBounds As Rectangle)
            mGrid.DrawToBitmap(bitmap, targetBounds)
        End Sub

        Public Overrides Sub Refresh()
            ShowSheet()
            MyBase.Refresh()
        End Sub

        Private Sub OnDocumentLoaded(sender As Object, e As EventArgs)
            ShowSheet()
            RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
        End Sub

        Private Sub OnSheetChanged(sender As Object, e As EventArgs)
            If Not mSyncing AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ShowSheetLater))
        End Sub

        Private mPending As Boolean
        Private Sub ShowSheetLater()
            mGrid.Invalidate()
        End Sub

        ''' <summary>Lays the grid out for the active sheet: its used range and some spare rows/columns.</summary>
        Private Sub ShowSheet()
            If mSheet IsNot ActiveWorksheet Then
                If mSheet IsNot Nothing Then
                    RemoveHandler mSheet.Changed, AddressOf OnSheetChanged
                    RemoveHandler mSheet.SelectionSet, AddressOf OnSheetSelectionSet
                End If
                mSheet = ActiveWorksheet
                If mSheet IsNot Nothing Then
                    AddHandler mSheet.Changed, AddressOf OnSheetChanged
                    AddHandler mSheet.SelectionSet, AddressOf OnSheetSelectionSet
                End If
            End If
            If mSheet Is Nothing Then Return
            Dim used = mSheet.GetUsedRange()
            ' The DevExpress control scrolls over the whole sheet; here the grid covers only the
            ' used range plus spare space, with at least 26 columns and 100 rows. For example, if
            ' the used range ends at column index 30 and row index 200, the grid gets 36 columns
            ' and 221 rows.
            Dim nCols = Math.Max(used.RightColumnIndex + 6, 26)
            Dim nRows = Math.Max(used.BottomRowIndex + 21, 100)
            mSyncing = True
            mGrid.SuspendLayout()
            mGrid.RowCount = 0
            If mGrid.ColumnCount <> nCols Then
                mGrid.Columns.Clear()
                For c As Integer = 0 To nCols - 1
                    mGrid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = Worksheet.ColumnName(c), .Width = CInt(80 * mZoom / 100.0), .SortMode = DataGridViewColumnSortMode.NotSortable})
                Next
            End If
            mGrid.RowCount = nRows
            For r As Integer = 0 To nRows - 1
                mGrid.Rows(r).HeaderCell.Value = (r + 1).ToString
                mGrid.Rows(r).Height = mGrid.RowTemplate.Height
                ' A hidden row is drawn 2 pixels high rather than left out of the view as in the
                ' DevExpress control.
                If Not mSheet.Rows(r).Visible Then mGrid.Rows(r).Height = 2
            Next
            mGrid.ResumeLayout()
            mSyncing = False
            ShowSelection()
            mGrid.Invalidate()
        End Sub

        Private Sub OnSheetSelectionSet(sender As Object, e As EventArgs)
            If mSyncing Then Return
            ShowSelection()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The sheet's selection is selected in the grid (as far as the grid reaches), its first cell current.</summary>
        Private Sub ShowSelection()
            If mSheet Is Nothing OrElse mGrid.RowCount = 0 OrElse mGrid.ColumnCount = 0 Then Return
            Dim ranges = GetSelectedRanges()
            mSyncing = True
            Try
                mGrid.CurrentCell = mGrid(Math.Min(ranges(0).LeftColumnIndex, mGrid.ColumnCount - 1), Math.Min(ranges(0).TopRowIndex, mGrid.RowCount - 1))
                mGrid.ClearSelection()
                For Each rng In ranges
                    For r As Integer = rng.TopRowIndex To Math.Min(rng.BottomRowIndex, mGrid.RowCount - 1)
                        For c As Integer = rng.LeftColumnIndex To Math.Min(rng.RightColumnIndex, mGrid.ColumnCount - 1)
                            mGrid(c, r).Selected = True
                        Next
                    Next
                Next
            Finally
                mSyncing = False
            End Try
        End Sub

        Private Sub OnCellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            If mSheet Is Nothing Then Return
            e.Value = mSheet.Cells(e.RowIndex, e.ColumnIndex).DisplayText
        End Sub

        Private Sub OnCellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            If mSheet Is Nothing Then Return
            Dim s = If(e.Value, "").ToString
            ' An edit that ends with the text shown (a click into the cell) leaves the value as it is.
            If s = mSheet.Cells(e.RowIndex, e.ColumnIndex).DisplayText Then Return
            Dim d As Double
            If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, d) Then
                mSheet.Cells(e.RowIndex, e.ColumnIndex).Value = d
            Else
                mSheet.Cells(e.RowIndex, e.ColumnIndex).Value = s
            End If
        End Sub

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If mSheet Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' Only the fill colour (the cell's, else its column's) and centred horizontal
            ' alignment reach the grid; the sheet's fonts, borders and other alignments are not
            ' drawn, unlike the DevExpress control.
            Dim c = mSheet.Cells(e.RowIndex, e.ColumnIndex).Fill.BackgroundColor
            If c.IsEmpty Then c = mSheet.Columns(e.ColumnIndex).Fill.BackgroundColor
            If Not c.IsEmpty Then e.CellStyle.BackColor = c
            If mSheet.Cells(e.RowIndex, e.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center Then
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
        End Sub

        ''' <summary>The grid's selected cells become the sheet's selection (their bounding range).</summary>
        Private Sub OnGridSelectionChanged(sender As Object, e As EventArgs)
            If mSyncing OrElse mSheet Is Nothing OrElse mGrid.SelectedCells.Count = 0 Then Return
            Dim cells = mGrid.SelectedCells.Cast(Of DataGridViewCell)().ToList
            Dim rng = mSheet.Range.FromLTRB(cells.Min(Function(c) c.ColumnIndex), cells.Min(Function(c) c.RowIndex), cells.Max(Function(c) c.ColumnIndex), cells.Max(Function(c) c.RowIndex))
            mSyncing = True
            mSheet.SetSelectedRanges({rng})
            mSyncing = False
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Shows the reference and text of the spreadsheet's selected cell.</summary>
    Public Class SpreadsheetFormulaBar
        Inherits TextBox
        Private mControl As SpreadsheetControl
        Public Sub New()
            ' The DevExpress formula bar is editable and shows a cell's formula; this one is
            ' read-only and shows the reference and the displayed text.
            [ReadOnly] = True
        End Sub
        Public Property SpreadsheetControl As SpreadsheetControl
            Get
                Return mControl
            End Get
            Set(value As SpreadsheetControl)
                If mControl IsNot Nothing Then RemoveHandler mControl.SelectionChanged, AddressOf OnSelection
                mControl = value
                If mControl IsNot Nothing Then AddHandler mControl.SelectionChanged, AddressOf OnSelection
            End Set
        End Property
        Private Sub OnSelection(sender As Object, e As EventArgs)
            Dim r = mControl.ActiveWorksheet.Selection
            Text = r.GetReferenceA1() & "   " & r(0, 0).DisplayText
        End Sub
    End Class

End Namespace
