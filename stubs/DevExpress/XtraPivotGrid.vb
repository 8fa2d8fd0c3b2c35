' Stand-in for DevExpress.XtraPivotGrid (not to be had here): the pivot grid is a read-only
' DataGridView that groups the rows of its DataSource (DataTable or DataView) by the values of its
' row and column fields and totals its data fields (Sum/Count/Min/Max/Average) in every cell, with
' row/column totals and grand totals as OptionsView asks and percent display types; a double click
' on a cell hands the rows behind it to CellDoubleClick; the print preview shows the cells. Unbound
' fields take their values from their expression (Iif, IsNullOrEmpty, [field], + as the criteria
' language writes them).
' Called members only.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Data.PivotGrid

Namespace DevExpress.XtraPivotGrid

    ''' <summary>
    ''' Setting a field's area, index, visibility, summary or display type, adding a field, or
    ''' changing a totals option calls the owning grid's RefreshData, which does nothing between
    ''' BeginInit and EndInit or while a layout is restored, and otherwise rebuilds the grid. The
    ''' rebuild copies the source into a work table, with a computed column for each unbound
    ''' expression. It files each row's index under every prefix pair of its row and column key, so
    ''' totals and grand totals are simply lookups of shorter keys. It then sorts and lays out the
    ''' keys and writes formatted cells tagged with their keys, which a double click uses to find
    ''' that cell's rows again. Summary data sources are held by weak reference and refilled on each
    ''' refresh.
    ''' </summary>
    Public Enum PivotArea
        RowArea
        ColumnArea
        FilterArea
        DataArea
    End Enum

    <Flags>
    Public Enum PivotGridAllowedAreas
        RowArea = 1
        ColumnArea = 2
        FilterArea = 4
        DataArea = 8
        All = 15
    End Enum

    Public Enum PivotDataProcessingEngine
        [Default]
        Legacy
        Optimized
    End Enum

    ''' <summary>
    ''' Only Default and DateWeekYear exist here, and only DateWeekYear changes the grouping,
    ''' whereas DevExpress offers many more intervals, such as year, month or day.
    ''' </summary>
    Public Enum PivotGroupInterval
        [Default]
        DateWeekYear
    End Enum

    Public Class PivotGridFieldOptions
        Friend Owner As PivotGridField
        Private mShowGrandTotal As Boolean = True
        Public Property ShowGrandTotal As Boolean
            Get
                Return mShowGrandTotal
            End Get
            Set(value As Boolean)
                mShowGrandTotal = value
                Owner?.Changed()
            End Set
        End Property
    End Class

    Public Class PivotGridFieldToolTips
        Public Property HeaderText As String = ""
    End Class

    ''' <summary>One field of the pivot: the column it reads, the area it stands in and, in the data
    ''' area, how it is totalled and shown.</summary>
    Public Class PivotGridField
        Private mArea As PivotArea = PivotArea.FilterArea
        Private mAreaIndex As Integer
        Private mVisible As Boolean = True
        Private mDisplayType As PivotSummaryDisplayType
        Private mSummaryType As PivotSummaryType = PivotSummaryType.Sum
        Friend PivotGrid As PivotGridControl

        Public Sub New()
            Options.Owner = Me
        End Sub

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property AllowedAreas As PivotGridAllowedAreas = PivotGridAllowedAreas.All
        Public Property Width As Integer = 100
        Public Property UnboundFieldName As String = ""
        Public Property UnboundExpression As String = ""
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property GroupInterval As PivotGroupInterval
        Public ReadOnly Property CellFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property TotalCellFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property GrandTotalCellFormat As New DevExpress.Utils.FormatInfo
        ''' <summary>
        ''' ValueFormat and TotalValueFormat are stored and never read: row labels and column
        ''' headers show their values through ToString, whereas DevExpress formats field values with
        ''' them.
        ''' </summary>
        Public ReadOnly Property ValueFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property TotalValueFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property ToolTips As New PivotGridFieldToolTips
        Public ReadOnly Property Options As New PivotGridFieldOptions

        Public Property Area As PivotArea
            Get
                Return mArea
            End Get
            Set(value As PivotArea)
                mArea = value
                Changed()
            End Set
        End Property

        Public Property AreaIndex As Integer
            Get
                Return mAreaIndex
            End Get
            Set(value As Integer)
                mAreaIndex = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public Property SummaryType As PivotSummaryType
            Get
                Return mSummaryType
            End Get
            Set(value As PivotSummaryType)
                mSummaryType = value
                Changed()
            End Set
        End Property

        Public Property SummaryDisplayType As PivotSummaryDisplayType
            Get
                Return mDisplayType
            End Get
            Set(value As PivotSummaryDisplayType)
                mDisplayType = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            PivotGrid?.RefreshData()
        End Sub

        ''' <summary>The work-table column the field reads: its own expression column when unbound.</summary>
        Friend ReadOnly Property ColumnName As String
            Get
                If UnboundExpression <> "" Then Return "~" & If(UnboundFieldName <> "", UnboundFieldName, Name)
                Return FieldName
            End Get
        End Property

        ''' <summary>The value the field groups a row by (the week of the year for DateWeekYear).</summary>
        Friend Function GroupValue(ByVal row As DataRow) As Object
            If Not row.Table.Columns.Contains(ColumnName) Then Return DBNull.Value
            Dim v As Object = row(ColumnName)
            If GroupInterval = PivotGroupInterval.DateWeekYear AndAlso TypeOf v Is Date Then
                Return CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(CDate(v), CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
            End If
            Return v
        End Function
    End Class

    Public Class PivotGridFieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of PivotGridField)
        Private ReadOnly mOwner As PivotGridControl

        Friend Sub New(ByVal owner As PivotGridControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal fields As PivotGridField())
            For Each f In fields
                Add(f)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As PivotGridField
            Get
                Return Me.FirstOrDefault(Function(f) f.Name = name OrElse f.FieldName = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As PivotGridField)
            MyBase.InsertItem(index, item)
            item.PivotGrid = mOwner
            mOwner.RefreshData()
        End Sub
    End Class

    Public Class PivotGridOptionsView
        Private ReadOnly mOwner As PivotGridControl
        Private mColumnGrandTotals As Boolean = True, mColumnTotals As Boolean = True
        Private mRowGrandTotals As Boolean = True, mRowTotals As Boolean = True

        Friend Sub New(ByVal owner As PivotGridControl)
            mOwner = owner
        End Sub

        ''' <summary>
        ''' These three are stored and never read, so the grid here always shows its single header
        ''' row, whereas DevExpress shows or hides the field header panels with them.
        ''' </summary>
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDataHeaders As Boolean = True
        Public Property ShowFilterHeaders As Boolean = True

        ''' <summary>The Grand Total column at the right.</summary>
        Public Property ShowColumnGrandTotals As Boolean
            Get
                Return mColumnGrandTotals
            End Get
            Set(value As Boolean)
                mColumnGrandTotals = value
                mOwner.RefreshData()
            End Set
        End Property

        ''' <summary>A total column after each group of an outer column field.</summary>
        Public Property ShowColumnTotals As Boolean
            Get
                Return mColumnTotals
            End Get
            Set(value As Boolean)
                mColumnTotals = value
                mOwner.RefreshData()
            End Set
        End Property

        ''' <summary>The Grand Total row at the bottom.</summary>
        Public Property ShowRowGrandTotals As Boolean
            Get
                Return mRowGrandTotals
            End Get
            Set(value As Boolean)
                mRowGrandTotals = value
                mOwner.RefreshData()
            End Set
        End Property

        ''' <summary>A total row after each group of an outer row field.</summary>
        Public Property ShowRowTotals As Boolean
            Get
                Return mRowTotals
            End Get
            Set(value As Boolean)
                mRowTotals = value
                mOwner.RefreshData()
            End Set
        End Property
    End Class

    Public Class PivotGridOptionsData
        ''' <summary>
        ''' Stored and never read: grouping always runs through the same code in this stub, whatever
        ''' engine is chosen.
        ''' </summary>
        Public Property DataProcessingEngine As PivotDataProcessingEngine
    End Class

    Public Class FormatRuleTotalTypeSettings
        Public Property ApplyToCustomTotalCell As Boolean = True
        Public Property ApplyToGrandTotalCell As Boolean = True
        Public Property ApplyToTotalCell As Boolean = True
    End Class

    ''' <summary>Kept as set; the stand-in grid does not paint format rules.</summary>
    Public Class PivotGridFormatRule
        Public Property Name As String = ""
        Public Property Measure As PivotGridField
        Public Property Rule As DevExpress.XtraEditors.FormatConditionRuleBase
        Public Property Settings As FormatRuleTotalTypeSettings
    End Class

    ''' <summary>The source rows behind one pivot cell.</summary>
    Public Class PivotDrillDownDataSource
        Inherits DataView
        Public Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
        Public ReadOnly Property RowCount As Integer
            Get
                Return Count
            End Get
        End Property
    End Class

    ''' <summary>The pivot's totals as a list: one row per row-field and column-field value pair,
    ''' columns named by the row and column fields' FieldName and FieldName_SummaryType of each data
    ''' field (e.g. sch_ID_Count).</summary>
    Public Class PivotSummaryDataSource
        Inherits DataView
        Public Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class PivotCellEventArgs
        Inherits EventArgs
        Private ReadOnly mSource As DataTable
        Private ReadOnly mRows As List(Of Integer)

        Friend Sub New(ByVal source As DataTable, ByVal rows As List(Of Integer), ByVal dataField As PivotGridField, ByVal value As Object, ByVal columnIndex As Integer, ByVal rowIndex As Integer)
            mSource = source
            mRows = rows
            Me.DataField = dataField
            Me.Value = value
            Me.ColumnIndex = columnIndex
            Me.RowIndex = rowIndex
        End Sub

        Public ReadOnly Property DataField As PivotGridField
        Public ReadOnly Property Value As Object
        Public ReadOnly Property ColumnIndex As Integer
        Public ReadOnly Property RowIndex As Integer

        Public Function CreateDrillDownDataSource() As PivotDrillDownDataSource
            Dim t As DataTable = mSource.Clone()
            For Each c As DataColumn In t.Columns.Cast(Of DataColumn).Where(Function(x) x.ColumnName.StartsWith("~")).ToList()
                t.Columns.Remove(c)
            Next
            For Each i In mRows
                t.Rows.Add(t.Columns.Cast(Of DataColumn).Select(Function(c) mSource.Rows(i)(c.ColumnName)).ToArray())
            Next
            Return New PivotDrillDownDataSource(t)
        End Function
    End Class

    ''' <summary>
    ''' The grid derives from the WinForms DataGridView here, so its rows, columns and cell tags are
    ''' DataGridView ones, unlike DevExpress's PivotGridControl, which is its own control and not a
    ''' DataGridView.
    ''' </summary>
    Public Class PivotGridControl
        Inherits DataGridView
        Implements ISupportInitialize

        ''' <summary>What a grid cell shows: the row and column group (value prefixes) and data field.</summary>
        Private Class CellInfo
            Public RowKey As Object()
            Public ColKey As Object()
            Public Field As PivotGridField
            Public Value As Object
        End Class

        Private mDataSource As Object
        Private mInit As Boolean
        Private mWork As DataTable
        Private mBuckets As Dictionary(Of String, List(Of Integer))
        Private ReadOnly mSummaries As New List(Of WeakReference) ' the summary data sources made, refilled on each refresh

        Public Sub New()
            Fields = New PivotGridFieldCollection(Me)
            OptionsView = New PivotGridOptionsView(Me)
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Fields As PivotGridFieldCollection
        Public ReadOnly Property OptionsView As PivotGridOptionsView
        Public ReadOnly Property OptionsData As New PivotGridOptionsData
        Public ReadOnly Property FormatRules As New List(Of PivotGridFormatRule)
        Public Property MenuManager As Object

        Public Shadows Event CellDoubleClick As EventHandler(Of PivotCellEventArgs)

        Public Shadows Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                Dim oldTable = TryCast(mDataSource, DataTable)
                If oldTable IsNot Nothing Then RemoveHandler oldTable.DefaultView.ListChanged, AddressOf SourceViewChanged
                mDataSource = value
                Dim table = TryCast(value, DataTable)
                If table IsNot Nothing Then AddHandler table.DefaultView.ListChanged, AddressOf SourceViewChanged
                RefreshData()
            End Set
        End Property

        ''' <summary>A table source is shown through its DefaultView: a new RowFilter (a reset) shows again.</summary>
        Private Sub SourceViewChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then RefreshData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            RefreshData()
        End Sub

        ''' <summary>
        ''' Both BestFit methods resize every column of the grid to its cells, whereas DevExpress
        ''' fits only the fields of the named area.
        ''' </summary>
        Public Sub BestFitRowArea()
            AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Public Sub BestFitColumnArea()
            AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        ''' <summary>A print preview of the cells as the grid's is drawn: the column captions, then the rows, page after page.</summary>
        Public Sub ShowPrintPreview()
            Dim nextRow As Integer = 0
            DevExpress.XtraPrinting.PrintPreview.Show(Me, Function(g, b) DevExpress.XtraGrid.Views.Grid.GridView.DrawPage(Me, g, b, nextRow), Sub() nextRow = 0)
        End Sub

        ''' <summary>Stores each field's area, place, visibility, width and display type as XML.</summary>
        Public Sub SaveLayoutToStream(ByVal stream As IO.Stream)
            ' The XML written here holds only these six attributes per field under a PivotLayout
            ' root, not DevExpress's layout format, so a layout saved by DevExpress holds no Field
            ' elements this stub reads and restores nothing here.
            Dim x As New XElement("PivotLayout",
                Fields.Select(Function(f) New XElement("Field", New XAttribute("Name", f.Name), New XAttribute("Area", f.Area.ToString),
                    New XAttribute("AreaIndex", f.AreaIndex), New XAttribute("Visible", f.Visible), New XAttribute("Width", f.Width),
                    New XAttribute("SummaryDisplayType", f.SummaryDisplayType.ToString))))
            x.Save(stream)
        End Sub

        Public Sub RestoreLayoutFromStream(ByVal stream As IO.Stream)
            Dim x As XElement = XElement.Load(stream)
            mInit = True
            Try
                For Each e In x.Elements("Field")
                    Dim f = Fields.FirstOrDefault(Function(p) p.Name = e.@Name)
                    If f Is Nothing Then Continue For
                    f.Area = CType([Enum].Parse(GetType(PivotArea), e.@Area), PivotArea)
                    f.AreaIndex = CInt(e.@AreaIndex)
                    f.Visible = CBool(e.@Visible)
                    f.Width = CInt(e.@Width)
                    f.SummaryDisplayType = CType([Enum].Parse(GetType(PivotSummaryDisplayType), e.@SummaryDisplayType), PivotSummaryDisplayType)
                Next
            Finally
                mInit = False
            End Try
            RefreshData()
        End Sub

        Private Function AreaFields(ByVal area As PivotArea) As List(Of PivotGridField)
            Return Fields.Where(Function(f) f.Visible AndAlso f.Area = area).OrderBy(Function(f) f.AreaIndex).ToList()
        End Function

        ''' <summary>A copy of the source rows with one column per unbound field's expression.</summary>
        Private Function BuildWorkTable() As DataTable
            Dim t As DataTable
            If TypeOf mDataSource Is DataTable Then
                t = CType(mDataSource, DataTable).DefaultView.ToTable()
            ElseIf TypeOf mDataSource Is DataView Then
                t = CType(mDataSource, DataView).ToTable()
            ElseIf TypeOf mDataSource Is BindingSource AndAlso TypeOf CType(mDataSource, BindingSource).List Is DataView Then
                t = CType(CType(mDataSource, BindingSource).List, DataView).ToTable()
            Else
                ' Only a DataTable, a DataView or a BindingSource over a DataView is read; any
                ' other source, such as a list of objects, leaves the grid empty here, whereas
                ' DevExpress also binds to general lists.
                Return Nothing
            End If
            For Each f In Fields.Where(Function(x) x.UnboundExpression <> "")
                If t.Columns.Contains(f.ColumnName) Then Continue For
                Dim type As Type = GetType(String)
                Select Case f.UnboundType
                    Case DevExpress.Data.UnboundColumnType.Integer : type = GetType(Integer)
                    Case DevExpress.Data.UnboundColumnType.Decimal : type = GetType(Decimal)
                    Case DevExpress.Data.UnboundColumnType.DateTime : type = GetType(Date)
                    Case DevExpress.Data.UnboundColumnType.Boolean : type = GetType(Boolean)
                End Select
                Try
                    t.Columns.Add(f.ColumnName, type, CriteriaToDataColumnExpression(f.UnboundExpression))
                Catch ex As Exception
                    ' An expression the DataColumn cannot take leaves the field's column empty, so
                    ' all its values are null, whereas DevExpress evaluates its whole criteria
                    ' language, not just Iif, IsNullOrEmpty, field references and operators.
                    t.Columns.Add(f.ColumnName, type)
                End Try
            Next
            Return t
        End Function

        Private Shared Function KeyOf(ByVal values As IEnumerable(Of Object)) As String
            Return String.Join(ChrW(1), values.Select(Function(v) If(v Is Nothing OrElse v Is DBNull.Value, ChrW(2), v.ToString())))
        End Function

        Private Shared Function BucketKey(ByVal rowKey As Object(), ByVal colKey As Object()) As String
            Return rowKey.Length & ":" & KeyOf(rowKey) & ChrW(3) & colKey.Length & ":" & KeyOf(colKey)
        End Function

        Private Shared Function CompareValue(ByVal a As Object, ByVal b As Object) As Integer
            Dim an = a Is Nothing OrElse a Is DBNull.Value, bn = b Is Nothing OrElse b Is DBNull.Value
            If an OrElse bn Then Return If(an, 0, 1) - If(bn, 0, 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        Private Shared Function CompareKey(ByVal a As Object(), ByVal b As Object()) As Integer
            For i = 0 To Math.Min(a.Length, b.Length) - 1
                Dim c = CompareValue(a(i), b(i))
                If c <> 0 Then Return c
            Next
            Return a.Length - b.Length
        End Function

        ''' <summary>The rows or columns in display order: each full key, a total after each outer
        ''' group when asked, the grand total (empty key) last when asked or when there is no field.</summary>
        Private Shared Function LayoutKeys(ByVal keys As List(Of Object()), ByVal depth As Integer, ByVal totals As Boolean, ByVal grandTotal As Boolean) As List(Of Object())
            Dim result As New List(Of Object())
            If depth > 0 Then AddGroup(keys, 0, depth, totals, result)
            If depth = 0 OrElse grandTotal Then result.Add(New Object() {})
            Return result
        End Function

        Private Shared Sub AddGroup(ByVal keys As List(Of Object()), ByVal level As Integer, ByVal depth As Integer, ByVal totals As Boolean, ByVal result As List(Of Object()))
            Dim i = 0
            While i < keys.Count
                Dim j = i
                While j < keys.Count AndAlso CompareValue(keys(j)(level), keys(i)(level)) = 0
                    j += 1
                End While
                Dim group = keys.GetRange(i, j - i)
                If level + 1 = depth Then
                    result.Add(group(0))
                Else
                    AddGroup(group, level + 1, depth, totals, result)
                    If totals Then result.Add(group(0).Take(level + 1).ToArray())
                End If
                i = j
            End While
        End Sub

        Private Function SummaryOf(ByVal field As PivotGridField, ByVal rowKey As Object(), ByVal colKey As Object()) As Object
            Dim hits As List(Of Integer) = Nothing
            If Not mBuckets.TryGetValue(BucketKey(rowKey, colKey), hits) Then Return Nothing
            Dim values = hits.Select(Function(i) field.GroupValue(mWork.Rows(i))).Where(Function(v) v IsNot Nothing AndAlso v IsNot DBNull.Value).ToList()
            Select Case field.SummaryType
                Case PivotSummaryType.Count
                    Return values.Count
                Case PivotSummaryType.Min, PivotSummaryType.Max
                    If values.Count = 0 Then Return Nothing
                    Dim best = values(0)
                    For Each v In values
                        Dim c = CompareValue(v, best)
                        If (field.SummaryType = PivotSummaryType.Min AndAlso c < 0) OrElse (field.SummaryType = PivotSummaryType.Max AndAlso c > 0) Then best = v
                    Next
                    Return best
                Case Else
                    If values.Count = 0 Then Return Nothing
                    Dim sum As Decimal = values.Sum(Function(v) Convert.ToDecimal(v, CultureInfo.InvariantCulture))
                    If field.SummaryType = PivotSummaryType.Average Then Return sum / values.Count
                    Return sum
            End Select
        End Function

        ''' <summary>The cell's value as shown: the total itself or, for a percent display type, its
        ''' share of the row's/column's (grand) total.</summary>
        Private Function DisplayValue(ByVal field As PivotGridField, ByVal rowKey As Object(), ByVal colKey As Object()) As Object
            Dim v = SummaryOf(field, rowKey, colKey)
            If field.SummaryDisplayType = PivotSummaryDisplayType.Default OrElse v Is Nothing Then Return v
            Dim total As Object = Nothing
            Select Case field.SummaryDisplayType
                Case PivotSummaryDisplayType.PercentOfRowGrandTotal : total = SummaryOf(field, rowKey, New Object() {})
                Case PivotSummaryDisplayType.PercentOfColumnGrandTotal : total = SummaryOf(field, New Object() {}, colKey)
                Case PivotSummaryDisplayType.PercentOfColumn : total = SummaryOf(field, rowKey.Take(Math.Max(0, rowKey.Length - 1)).ToArray(), colKey)
                Case PivotSummaryDisplayType.PercentOfRow : total = SummaryOf(field, rowKey, colKey.Take(Math.Max(0, colKey.Length - 1)).ToArray())
            End Select
            If total Is Nothing OrElse Convert.ToDecimal(total) = 0 Then Return Nothing
            Return Convert.ToDecimal(v) / Convert.ToDecimal(total)
        End Function

        Private Shared Function Format(ByVal field As PivotGridField, ByVal v As Object, ByVal fmt As DevExpress.Utils.FormatInfo) As String
            If v Is Nothing Then Return ""
            If field.SummaryDisplayType <> PivotSummaryDisplayType.Default Then Return Convert.ToDecimal(v).ToString("P2")
            Dim fs = If(fmt.FormatString <> "", fmt.FormatString, field.CellFormat.FormatString)
            If fs <> "" AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(fs, CultureInfo.CurrentCulture)
            Return v.ToString()
        End Function

        ''' <summary>Regroups and retotals the DataSource into the grid, and into each summary data source still in use.</summary>
        Public Sub RefreshData()
            If mInit Then Return
            Regroup()
            For Each v In mSummaries.Select(Function(w) TryCast(w.Target, DataView)).Where(Function(d) d IsNot Nothing).ToList()
                v.Table = SummaryTable()
            Next
            mSummaries.RemoveAll(Function(w) Not w.IsAlive)
        End Sub

        Private Sub Regroup()
            Rows.Clear()
            Columns.Clear()
            mWork = BuildWorkTable()
            If mWork Is Nothing Then Return
            Dim rowFields = AreaFields(PivotArea.RowArea), colFields = AreaFields(PivotArea.ColumnArea), dataFields = AreaFields(PivotArea.DataArea)
            mBuckets = New Dictionary(Of String, List(Of Integer))
            Dim rowKeys As New Dictionary(Of String, Object()), colKeys As New Dictionary(Of String, Object())
            For i = 0 To mWork.Rows.Count - 1
                Dim r = mWork.Rows(i)
                Dim rv = rowFields.Select(Function(f) f.GroupValue(r)).ToArray(), cv = colFields.Select(Function(f) f.GroupValue(r)).ToArray()
                rowKeys(KeyOf(rv)) = rv
                colKeys(KeyOf(cv)) = cv
                For a = 0 To rv.Length
                    For b = 0 To cv.Length
                        Dim k = BucketKey(rv.Take(a).ToArray(), cv.Take(b).ToArray())
                        If Not mBuckets.ContainsKey(k) Then mBuckets(k) = New List(Of Integer)
                        mBuckets(k).Add(i)
                    Next
                Next
            Next
            Dim sortedRows = rowKeys.Values.ToList(), sortedCols = colKeys.Values.ToList()
            sortedRows.Sort(AddressOf CompareKey)
            sortedCols.Sort(AddressOf CompareKey)
            Dim rowLayout = LayoutKeys(sortedRows, rowFields.Count, OptionsView.ShowRowTotals, OptionsView.ShowRowGrandTotals)
            Dim colLayout = LayoutKeys(sortedCols, colFields.Count, OptionsView.ShowColumnTotals, OptionsView.ShowColumnGrandTotals)

            ' The label columns, then one column per column group and data field.
            For Each f In rowFields
                Columns.Add("~r" & Columns.Count, f.Caption)
            Next
            If rowFields.Count = 0 Then Columns.Add("~r0", "")
            Dim dataCols As New List(Of Tuple(Of Object(), PivotGridField))
            For Each ck In colLayout
                For Each f In dataFields
                    If ck.Length = 0 AndAlso colFields.Count > 0 AndAlso Not f.Options.ShowGrandTotal Then Continue For
                    Dim head As String = If(ck.Length = 0, If(colFields.Count > 0, "Grand Total", ""), String.Join(" / ", ck.Select(Function(v) v.ToString())) & If(ck.Length < colFields.Count, " Total", ""))
                    If dataFields.Count > 1 OrElse head = "" Then head = If(head = "", f.Caption, head & " | " & f.Caption)
                    Dim c = Columns(Columns.Add("~d" & Columns.Count, head))
                    c.Width = f.Width
                    c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dataCols.Add(Tuple.Create(ck, f))
                Next
            Next
            Dim nLabels = Math.Max(1, rowFields.Count)
            For Each rk In rowLayout
                Dim cells(Columns.Count - 1) As Object
                If rk.Length = 0 Then
                    cells(0) = "Grand Total"
                Else
                    For i = 0 To rk.Length - 1
                        cells(i) = If(rk(i) Is DBNull.Value, "", rk(i).ToString())
                    Next
                    If rk.Length < rowFields.Count Then cells(rk.Length - 1) = cells(rk.Length - 1).ToString() & " Total"
                End If
                Dim gridRow = Rows(Rows.Add(cells))
                For j = 0 To dataCols.Count - 1
                    Dim ck = dataCols(j).Item1, f = dataCols(j).Item2
                    Dim isTotal = rk.Length < rowFields.Count OrElse ck.Length < colFields.Count
                    Dim isGrand = (rk.Length = 0 AndAlso rowFields.Count > 0) OrElse (ck.Length = 0 AndAlso colFields.Count > 0)
                    Dim v = DisplayValue(f, rk, ck)
                    Dim cell = gridRow.Cells(nLabels + j)
                    cell.Value = Format(f, v, If(isGrand, f.GrandTotalCellFormat, If(isTotal, f.TotalCellFormat, f.CellFormat)))
                    cell.Tag = New CellInfo With {.RowKey = rk, .ColKey = ck, .Field = f, .Value = v}
                Next
                If rk.Length < rowFields.Count Then gridRow.DefaultCellStyle.Font = New Font(Font, FontStyle.Bold)
            Next
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim info = TryCast(Rows(e.RowIndex).Cells(e.ColumnIndex).Tag, CellInfo)
            If info Is Nothing Then Return
            Dim hits As List(Of Integer) = Nothing
            If Not mBuckets.TryGetValue(BucketKey(info.RowKey, info.ColKey), hits) Then hits = New List(Of Integer)
            RaiseEvent CellDoubleClick(Me, New PivotCellEventArgs(mWork, hits, info.Field, info.Value, e.ColumnIndex, e.RowIndex))
        End Sub

        ''' <summary>The totals of every row-field and column-field value pair (no totals rows), again on each RefreshData.</summary>
        Public Function CreateSummaryDataSource() As PivotSummaryDataSource
            Dim s As New PivotSummaryDataSource(SummaryTable())
            mSummaries.Add(New WeakReference(s))
            Return s
        End Function

        Private Function SummaryTable() As DataTable
            Dim t As New DataTable("Summary")
            If mWork Is Nothing Then Return t
            Dim rowFields = AreaFields(PivotArea.RowArea), colFields = AreaFields(PivotArea.ColumnArea), dataFields = AreaFields(PivotArea.DataArea)
            For Each f In rowFields.Concat(colFields)
                If Not t.Columns.Contains(f.FieldName) Then t.Columns.Add(f.FieldName, GetType(Object))
            Next
            Dim dataCols As New List(Of PivotGridField)
            For Each f In dataFields
                Dim n = f.FieldName & "_" & f.SummaryType.ToString()
                If t.Columns.Contains(n) Then Continue For
                t.Columns.Add(n, GetType(Object))
                dataCols.Add(f)
            Next
            Dim seen As New HashSet(Of String)
            For Each r As DataRow In mWork.Rows
                Dim rv = rowFields.Select(Function(f) f.GroupValue(r)).ToArray(), cv = colFields.Select(Function(f) f.GroupValue(r)).ToArray()
                If Not seen.Add(BucketKey(rv, cv)) Then Continue For
                Dim nr = t.NewRow()
                For i = 0 To rowFields.Count - 1
                    nr(rowFields(i).FieldName) = rv(i)
                Next
                For i = 0 To colFields.Count - 1
                    nr(colFields(i).FieldName) = cv(i)
                Next
                For Each f In dataCols
                    nr(f.FieldName & "_" & f.SummaryType.ToString()) = If(SummaryOf(f, rv, cv), DBNull.Value)
                Next
                t.Rows.Add(nr)
            Next
            Return t
        End Function

        ''' <summary>
        ''' Turns a criteria-language expression into a DataColumn expression: Iif with several
        ''' condition/value pairs becomes nested IIF, IsNullOrEmpty(x) an empty-text test.
        ''' </summary>
        Friend Shared Function CriteriaToDataColumnExpression(ByVal expr As String) As String
            Dim sb As New Text.StringBuilder
            Dim i = 0
            While i < expr.Length
                Dim ch = expr(i)
                If ch = "'"c Then
                    Dim j = expr.IndexOf("'"c, i + 1)
                    If j < 0 Then j = expr.Length - 1
                    sb.Append(expr, i, j - i + 1)
                    i = j + 1
                ElseIf ch = "["c Then
                    Dim j = expr.IndexOf("]"c, i)
                    sb.Append(expr, i, j - i + 1)
                    i = j + 1
                ElseIf Char.IsLetter(ch) Then
                    Dim j = i
                    While j < expr.Length AndAlso (Char.IsLetterOrDigit(expr(j)) OrElse expr(j) = "_"c)
                        j += 1
                    End While
                    Dim word = expr.Substring(i, j - i)
                    Dim k = j
                    While k < expr.Length AndAlso expr(k) = " "c
                        k += 1
                    End While
                    If k < expr.Length AndAlso expr(k) = "("c AndAlso (word.Equals("Iif", StringComparison.OrdinalIgnoreCase) OrElse word.Equals("IsNullOrEmpty", StringComparison.OrdinalIgnoreCase)) Then
                        Dim close = MatchingParen(expr, k)
                        Dim args = SplitArgs(expr.Substring(k + 1, close - k - 1)).Select(Function(a) CriteriaToDataColumnExpression(a)).ToList()
                        If word.Equals("IsNullOrEmpty", StringComparison.OrdinalIgnoreCase) Then
                            sb.Append("(LEN(ISNULL(CONVERT(" & args(0) & ", 'System.String'), '')) = 0)")
                        Else
                            sb.Append(NestIif(args, 0))
                        End If
                        i = close + 1
                    Else
                        sb.Append(word)
                        i = j
                    End If
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        Private Shared Function NestIif(ByVal args As List(Of String), ByVal start As Integer) As String
            If start = args.Count - 1 Then Return args(start)
            Return "IIF(" & args(start) & ", " & args(start + 1) & ", " & NestIif(args, start + 2) & ")"
        End Function

        Private Shared Function MatchingParen(ByVal s As String, ByVal open As Integer) As Integer
            Dim depth = 0, inText = False
            For i = open To s.Length - 1
                If s(i) = "'"c Then inText = Not inText
                If inText Then Continue For
                If s(i) = "("c Then depth += 1
                If s(i) = ")"c Then depth -= 1
                If depth = 0 Then Return i
            Next
            Return s.Length - 1
        End Function

        Private Shared Function SplitArgs(ByVal s As String) As List(Of String)
            Dim res As New List(Of String)
            Dim depth = 0, inText = False, start = 0
            For i = 0 To s.Length - 1
                If s(i) = "'"c Then inText = Not inText
                If inText Then Continue For
                If s(i) = "("c Then depth += 1
                If s(i) = ")"c Then depth -= 1
                If s(i) = ","c AndAlso depth = 0 Then
                    res.Add(s.Substring(start, i - start).Trim())
                    start = i + 1
                End If
            Next
            res.Add(s.Substring(start).Trim())
            Return res
        End Function
    End Class

End Namespace
