' Stand-in for DevExpress.XtraGrid.Views.Grid (not to be had here): the grid view keeps the
' columns, the focused and selected rows of its GridControl (a DataGridView); a row handle is the
' row's index in the grid.
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsView
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowPreviewRowLines As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceOddRow As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowHorizontalLines As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowVerticalLines As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property ShowPreview As Boolean
        Public Property RowAutoHeight As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowButtonMode As DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum
    End Class

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Class GridOptionsCustomization
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class GridOptionsDetail
        Public Property ShowDetailTabs As Boolean = True
        Public Property EnableMasterViewMode As Boolean = True
    End Class

    Public Class GridOptionsBehavior
        Public Property AutoExpandAllGroups As Boolean
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowIncrementalSearch As Boolean
    End Class

    Public Class GridOptionsMenu
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Public Delegate Sub CustomRowCellEditEventHandler(ByVal sender As Object, ByVal e As CustomRowCellEditEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal item As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            RepositoryItem = item
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class

    Public Class GridOptionsFind
        Public Property AlwaysVisible As Boolean
    End Class

    Public Class IndicatorObjectInfoArgs
        Public Property DisplayText As String
    End Class

    ''' <summary>A row's indicator (the row header) about to be drawn: the handler may set Info.DisplayText.</summary>
    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowIndicatorCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs)

    Public Enum GridMenuType
        User
        Summary
        Column
        Group
        Row
    End Enum

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal menuType As GridMenuType, ByVal menu As DevExpress.XtraGrid.Menu.GridViewMenu)
            Me.MenuType = menuType
            Me.Menu = menu
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As DevExpress.XtraGrid.Menu.GridViewMenu
        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs)

    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView

        Public Event CellValueChanged As DevExpress.XtraGrid.Views.Base.CellValueChangedEventHandler
        Public Event CustomDrawCell As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler
        ''' <summary>Raised on a right click of a column header; the menu the handler fills is then shown.</summary>
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler

        Public Event FocusedRowChanged As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventHandler
        Public Event DoubleClick As EventHandler
        ''' <summary>Not raised here: a level's rows show in a grid of their own below (GridControl); GetDetailView gives Nothing.</summary>
        Public Event MasterRowExpanded As CustomMasterRowEventHandler
        ''' <summary>
        ''' Both arguments are ignored and no detail view is ever built. In DevExpress this returns
        ''' the detail view opened under an expanded master row for that relation.
        ''' </summary>
        Public Function GetDetailView(ByVal rowHandle As Integer, ByVal relationIndex As Integer) As GridView
            Return Nothing
        End Function
        ''' <summary>Raised per cell before it is shown: the handler may swap the cell's repository item.</summary>
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event CustomColumnDisplayText As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventHandler
        Public Event CustomUnboundColumnData As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public ReadOnly Property OptionsFind As New GridOptionsFind
        ''' <summary>Above 0 the grid shows row headers this wide, with the text CustomDrawRowIndicator gives.</summary>
        Public Property IndicatorWidth As Integer = -1
        Protected Sub OnCustomRowCellEdit(ByVal e As CustomRowCellEditEventArgs)
            RaiseEvent CustomRowCellEdit(Me, e)
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property FormatRules As New DevExpress.XtraGrid.GridFormatRuleCollection
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property DetailHeight As Integer = 350
        Public Property GroupCount As Integer
        Private mFocused As Integer = -1
        Private mOldGrid As DevExpress.XtraGrid.GridControl
        Private mHeadersPending As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal grid As DevExpress.XtraGrid.GridControl)
            GridControl = grid
        End Sub

        Protected Overrides Sub OnGridControlChanged()
            If mOldGrid IsNot Nothing Then
                RemoveHandler mOldGrid.DataSourceChanged, AddressOf ShowColumns
                RemoveHandler mOldGrid.CurrentCellChanged, AddressOf GridCurrentChanged
                RemoveHandler mOldGrid.DoubleClick, AddressOf GridDoubleClick
                RemoveHandler mOldGrid.CellValueChanged, AddressOf GridCellValueChanged
                RemoveHandler mOldGrid.CellFormatting, AddressOf GridCellFormatting
                RemoveHandler mOldGrid.ColumnHeaderMouseClick, AddressOf GridHeaderClick
                RemoveHandler mOldGrid.CellContentClick, AddressOf GridButtonClick
                RemoveHandler mOldGrid.DataBindingComplete, AddressOf GridBindingComplete
                RemoveHandler mOldGrid.RowPostPaint, AddressOf GridRowPostPaint
                RemoveHandler mOldGrid.CellClick, AddressOf GridCellClick
                RemoveHandler mOldGrid.ColumnWidthChanged, AddressOf FitRowHeights
            End If
            mOldGrid = GridControl
            If GridControl Is Nothing Then Return
            AddHandler GridControl.DataSourceChanged, AddressOf ShowColumns
            AddHandler GridControl.CurrentCellChanged, AddressOf GridCurrentChanged
            AddHandler GridControl.DoubleClick, AddressOf GridDoubleClick
            AddHandler GridControl.CellValueChanged, AddressOf GridCellValueChanged
            AddHandler GridControl.CellFormatting, AddressOf GridCellFormatting
            AddHandler GridControl.ColumnHeaderMouseClick, AddressOf GridHeaderClick
            AddHandler GridControl.CellContentClick, AddressOf GridButtonClick
            AddHandler GridControl.DataBindingComplete, AddressOf GridBindingComplete
            AddHandler GridControl.RowPostPaint, AddressOf GridRowPostPaint
            AddHandler GridControl.CellClick, AddressOf GridCellClick
            AddHandler GridControl.ColumnWidthChanged, AddressOf FitRowHeights
            ' A level view given the grid (its detail template) leaves the main view as it is.
            If GridControl.MainView Is Nothing Then GridControl.MainView = Me
        End Sub

        Public Overrides Sub EndInit()
            If GridControl Is Nothing Then Return
            GridControl.MultiSelect = OptionsSelection.MultiSelect
            If IndicatorWidth > 0 Then
                GridControl.RowHeadersVisible = True
                GridControl.RowHeadersWidth = IndicatorWidth
            End If
        End Sub

        Private Sub GridRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            If Not GridControl.RowHeadersVisible OrElse GridControl.MainView IsNot Me Then Return
            Dim a As New RowIndicatorCustomDrawEventArgs(e.RowIndex)
            RaiseEvent CustomDrawRowIndicator(Me, a)
            If String.IsNullOrEmpty(a.Info.DisplayText) Then Return
            Dim r As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, GridControl.RowHeadersWidth, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, a.Info.DisplayText, GridControl.Font, r, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
        End Sub

        ''' <summary>A cell whose CustomRowCellEdit item is a button edit, in a column that is not one, becomes a button cell.</summary>
        Private Sub GridBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
            If GridControl.MainView IsNot Me Then Return
            For Each dc As DataGridViewColumn In GridControl.Columns
                If TypeOf dc Is DataGridViewButtonColumn OrElse ColumnAt(dc.Index) Is Nothing Then Continue For
                For Each row As DataGridViewRow In GridControl.Rows
                    Dim ed = CellEdit(row.Index, dc.Index)
                    If TypeOf ed Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit AndAlso ListItems(ed) Is Nothing AndAlso Not TypeOf row.Cells(dc.Index) Is DataGridViewButtonCell Then
                        row.Cells(dc.Index) = New DataGridViewButtonCell()
                        ' Mono's Cells(i) = inserts the cell: the one it stands for goes, or the later cells sit a column too far.
                        If row.Cells.Count > GridControl.Columns.Count Then row.Cells.RemoveAt(dc.Index + 1)
                    End If
                Next
            Next
            FitRowHeights(Me, Nothing)
        End Sub

        ''' <summary>RowAutoHeight: a row is as tall as its pictures need at their columns' widths (aspect kept).</summary>
        Private Sub FitRowHeights(sender As Object, e As EventArgs)
            If Not OptionsView.RowAutoHeight OrElse GridControl.MainView IsNot Me Then Return
            For Each row As DataGridViewRow In GridControl.Rows
                Dim h = GridControl.RowTemplate.Height
                For Each dc In GridControl.Columns.OfType(Of DataGridViewImageColumn)()
                    Dim img = TryCast(row.Cells(dc.Index).FormattedValue, Image)
                    If img IsNot Nothing AndAlso img.Width > 0 Then h = Math.Max(h, (dc.Width - 2) * img.Height \ img.Width + 2)
                Next
                row.Height = h
            Next
        End Sub

        ''' <summary>With columns set, the grid shows the visible ones in VisibleIndex order; otherwise all fields.</summary>
        Private Sub ShowColumns(sender As Object, e As EventArgs)
            Dim g = GridControl
            If g.MainView IsNot Me Then Return ' a detail template acts on its own grid (GridControl.ShowDetail)
            g.MultiSelect = OptionsSelection.MultiSelect
            If Columns.Count = 0 Then
                g.AutoGenerateColumns = True
                Return
            End If
            g.AutoGenerateColumns = False
            g.Columns.Clear()
            For Each c In Columns.Where(Function(x) x.Visible AndAlso x.VisibleIndex >= 0).OrderBy(Function(x) x.VisibleIndex)
                Dim dc As DataGridViewColumn
                If TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit Then
                    Dim ce = DirectCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
                    dc = New DataGridViewCheckBoxColumn With {.CellTemplate = New CheckCell, .TrueValue = ce.ValueChecked, .FalseValue = ce.ValueUnchecked, .ThreeState = ce.AllowGrayed}
                ElseIf c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.GetType() Is GetType(DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit) Then
                    dc = New DataGridViewButtonColumn
                ElseIf TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit Then
                    dc = New DataGridViewImageColumn With {.CellTemplate = New PictureCell, .ImageLayout = DataGridViewImageCellLayout.Zoom}
                Else
                    dc = New DataGridViewTextBoxColumn
                End If
                dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                dc.DataPropertyName = c.FieldName
                dc.HeaderText = c.ToString
                dc.Width = Math.Max(c.Width, 20)
                dc.FillWeight = dc.Width ' ColumnAutoWidth (a look-up's drop-down): the columns share the width as their widths do
                dc.Tag = c
                g.Columns.Add(dc)
            Next
            GridBindingComplete(Me, Nothing)
        End Sub

        Private Sub GridCurrentChanged(sender As Object, e As EventArgs)
            If GridControl.MainView IsNot Me Then Return
            Dim prev = mFocused
            mFocused = FocusedRowHandle
            If prev <> mFocused Then RaiseEvent FocusedRowChanged(Me, New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(prev, mFocused))
        End Sub

        Private Sub GridDoubleClick(sender As Object, e As EventArgs)
            If GridControl.MainView IsNot Me Then Return
            Dim m = TryCast(e, MouseEventArgs)
            Dim pt = If(m Is Nothing, GridControl.PointToClient(Control.MousePosition), m.Location)
            RaiseEvent DoubleClick(Me, New DevExpress.Utils.DXMouseEventArgs(If(m Is Nothing, MouseButtons.Left, m.Button), 2, pt.X, pt.Y, 0))
        End Sub

        Private Function ColumnAt(ByVal index As Integer) As GridColumn
            Return If(index < 0, Nothing, TryCast(GridControl.Columns(index).Tag, GridColumn))
        End Function

        Private Sub GridCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse GridControl.MainView IsNot Me Then Return
            RaiseEvent CellValueChanged(Me, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(e.RowIndex, ColumnAt(e.ColumnIndex), GridControl(e.ColumnIndex, e.RowIndex).Value))
        End Sub

        Private Sub GridCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse GridControl.MainView IsNot Me Then Return
            Dim a As New DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs(e.RowIndex, ColumnAt(e.ColumnIndex), e.Value)
            ' A combo or lookup shows its item's text; a button column shows the first button's caption.
            Dim ed = CellEdit(e.RowIndex, e.ColumnIndex)
            Dim list = ListItems(ed)
            Dim item = If(list Is Nothing, Nothing, list.FirstOrDefault(Function(i) Convert.ToString(i.Key) = Convert.ToString(e.Value)).Value)
            Dim be = TryCast(ed, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            Dim col = ColumnAt(e.ColumnIndex)
            Dim drv = TryCast(GridControl.Rows(e.RowIndex).DataBoundItem, DataRowView)
            If col IsNot Nothing AndAlso col.UnboundDataType IsNot Nothing AndAlso drv IsNot Nothing AndAlso Not drv.Row.Table.Columns.Contains(col.FieldName) Then
                Dim u As New DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs(col, drv.Row.Table.Rows.IndexOf(drv.Row), drv)
                If col.UnboundExpression <> "" Then u.Value = Evaluate(col.UnboundExpression, drv.Row) Else RaiseEvent CustomUnboundColumnData(Me, u)
                Dim fs = col.DisplayFormat.FormatString
                e.Value = If(u.Value Is Nothing OrElse fs = "", u.Value, String.Format(If(fs.Contains("{"), fs, "{0:" & fs & "}"), u.Value))
                e.FormattingApplied = True
            End If
            If item IsNot Nothing Then
                e.Value = item
                e.FormattingApplied = True
            ElseIf TypeOf GridControl(e.ColumnIndex, e.RowIndex) Is DataGridViewButtonCell AndAlso be IsNot Nothing AndAlso be.Buttons.Count > 0 Then
                e.Value = be.Buttons(0).DisplayText.Trim()
                e.FormattingApplied = True
            ElseIf col IsNot Nothing Then
                Dim d As New DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs(e.RowIndex, col, e.Value, Convert.ToString(e.Value))
                RaiseEvent CustomColumnDisplayText(Me, d)
                If d.DisplayText <> Convert.ToString(e.Value) Then e.Value = d.DisplayText : e.FormattingApplied = True
            End If
            RaiseEvent CustomDrawCell(Me, a)
            If Not a.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.Appearance.ForeColor
            If Not a.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = a.Appearance.BackColor
            If a.Appearance.Font IsNot Nothing Then e.CellStyle.Font = a.Appearance.Font
        End Sub

        ''' <summary>
        ''' A check edit's cell: ticked when its value is the item's checked value (TrueValue), also where
        ''' that is a number and the value a number of another type (Mono's own cell ticks only a Boolean).
        ''' </summary>
        Private Class CheckCell
            Inherits DataGridViewCheckBoxCell
            Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
                Return If(TrueValue Is Nothing, TypeOf value Is Boolean AndAlso CBool(value), SameValue(value, TrueValue))
            End Function
            Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
                MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
                If (paintParts And DataGridViewPaintParts.ContentForeground) = 0 Then Return
                Dim state = VisualStyles.CheckBoxState.UncheckedNormal
                If TypeOf formattedValue Is Boolean AndAlso CBool(formattedValue) Then
                    state = VisualStyles.CheckBoxState.CheckedNormal
                ElseIf ThreeState AndAlso FalseValue IsNot Nothing AndAlso Not SameValue(value, FalseValue) Then
                    state = VisualStyles.CheckBoxState.MixedNormal   ' a value neither checked nor unchecked (AllowGrayed)
                End If
                CheckBoxRenderer.DrawCheckBox(graphics, New Point(cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.Y + (cellBounds.Height - 13) \ 2), state)
            End Sub
        End Class

        ''' <summary>A picture edit's cell: the image (or the bytes of one) whole in the cell; nothing when there is none.</summary>
        Private Class PictureCell
            Inherits DataGridViewImageCell
            Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
                If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
                Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
            End Function
            Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
                If formattedValue Is Nothing Then paintParts = paintParts And Not DataGridViewPaintParts.ContentForeground ' not Mono's missing-image cross
                MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            End Sub
        End Class

        ''' <summary>A cell value against a check edit's value: as numbers where both are (1 = True), else as text.</summary>
        Private Shared Function SameValue(ByVal value As Object, ByVal checkValue As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            Try
                Return Convert.ToDecimal(value) = Convert.ToDecimal(checkValue)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                Return String.Equals(Convert.ToString(value), Convert.ToString(checkValue), StringComparison.OrdinalIgnoreCase)
            End Try
        End Function

        ''' <summary>
        ''' An unbound column's expression over a row, in the forms the designers use: fields [x], numbers,
        ''' 'texts', ? (null), True / False, + - * / (+ joins texts), = &lt;&gt; &lt; &gt; &lt;= &gt;=, and the functions
        ''' ToDecimal, ToInt, Today, GetDate, DateDiffDay(start, end), IsNullOrEmpty and Iif(test, value, ..., else).
        ''' Nothing where a value is missing, a division is by zero or the expression uses anything else.
        ''' </summary>
        Private Shared Function Evaluate(ByVal expression As String, ByVal row As DataRow) As Object
            Dim t = System.Text.RegularExpressions.Regex.Matches(expression, "\[[^\]]*\]|'[^']*'|\d+(\.\d+)?|\w+|<>|<=|>=|\S").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Value).ToList()
            Dim i As Integer = 0
            Dim compare As Func(Of Object) = Nothing
            Dim atom As Func(Of Object) =
                Function() As Object
                    Dim k = t(i)
                    i += 1
                    If k = "(" Then
                        Dim v = compare()
                        i += 1
                        Return v
                    ElseIf k = "?" Then
                        Return Nothing
                    ElseIf k.StartsWith("[") Then
                        Return row(k.Substring(1, k.Length - 2))
                    ElseIf k.StartsWith("'") Then
                        Return k.Substring(1, k.Length - 2)
                    ElseIf Char.IsDigit(k(0)) Then
                        Return Decimal.Parse(k, Globalization.CultureInfo.InvariantCulture)
                    ElseIf i >= t.Count OrElse t(i) <> "(" Then
                        Return Boolean.Parse(k)
                    End If
                    Dim args As New List(Of Object)
                    i += 1
                    While t(i) <> ")"
                        args.Add(compare())
                        If t(i) = "," Then i += 1
                    End While
                    i += 1
                    Select Case k.ToLowerInvariant()
                        Case "todecimal" : Return Convert.ToDecimal(args(0))
                        Case "toint" : Return Convert.ToInt32(args(0))
                        Case "today" : Return Date.Today
                        Case "getdate" : Return CDate(args(0)).Date
                        Case "datediffday" : Return (CDate(args(1)).Date - CDate(args(0)).Date).Days
                        Case "isnullorempty" : Return args(0) Is Nothing OrElse IsDBNull(args(0)) OrElse Convert.ToString(args(0)) = ""
                        Case "iif"
                            For a As Integer = 0 To args.Count - 2 Step 2
                                If TypeOf args(a) Is Boolean AndAlso CBool(args(a)) Then Return args(a + 1)
                            Next
                            Return args(args.Count - 1)
                    End Select
                    Throw New NotSupportedException(k)
                End Function
            Dim product As Func(Of Object) =
                Function() As Object
                    Dim v = atom()
                    While i < t.Count AndAlso (t(i) = "*" OrElse t(i) = "/")
                        Dim op = t(i)
                        i += 1
                        Dim w = atom()
                        v = If(op = "*", Convert.ToDecimal(v) * Convert.ToDecimal(w), Convert.ToDecimal(v) / Convert.ToDecimal(w))
                    End While
                    Return v
                End Function
            Dim sum As Func(Of Object) =
                Function() As Object
                    Dim v = product()
                    While i < t.Count AndAlso (t(i) = "+" OrElse t(i) = "-")
                        Dim op = t(i)
                        i += 1
                        Dim w = product()
                        If op = "+" AndAlso (TypeOf v Is String OrElse TypeOf w Is String) Then
                            v = Convert.ToString(v) & Convert.ToString(w)
                        Else
                            v = If(op = "+", Convert.ToDecimal(v) + Convert.ToDecimal(w), Convert.ToDecimal(v) - Convert.ToDecimal(w))
                        End If
                    End While
                    Return v
                End Function
            compare = Function() As Object
                          Dim v = sum()
                          If i >= t.Count OrElse Not {"=", "<>", "<", ">", "<=", ">="}.Contains(t(i)) Then Return v
                          Dim op = t(i)
                          i += 1
                          Dim w = sum()
                          If v Is Nothing OrElse w Is Nothing OrElse IsDBNull(v) OrElse IsDBNull(w) Then Return False
                          Dim c As Integer
                          If TypeOf v Is Date AndAlso TypeOf w Is Date Then
                              c = Date.Compare(CDate(v), CDate(w))
                          ElseIf TypeOf v Is String OrElse TypeOf w Is String Then
                              c = String.CompareOrdinal(Convert.ToString(v), Convert.ToString(w))
                          Else
                              c = Convert.ToDecimal(v).CompareTo(Convert.ToDecimal(w))
                          End If
                          Select Case op
                              Case "=" : Return c = 0
                              Case "<>" : Return c <> 0
                              Case "<" : Return c < 0
                              Case ">" : Return c > 0
                              Case "<=" : Return c <= 0
                              Case Else : Return c >= 0
                          End Select
                      End Function
            Try
                Return compare()
            Catch ex As Exception ' a missing value, a division by zero, or anything not listed above
                Return Nothing
            End Try
        End Function

        ''' <summary>The (value, text) choices of a combo, image combo or lookup item; Nothing for other items.</summary>
        Private Shared Function ListItems(ByVal item As DevExpress.XtraEditors.Repository.RepositoryItem) As List(Of KeyValuePair(Of Object, String))
            Dim cb = TryCast(item, DevExpress.XtraEditors.Repository.RepositoryItemComboBox)
            If cb IsNot Nothing Then Return cb.Items.Select(Function(o) New KeyValuePair(Of Object, String)(o, Convert.ToString(o))).ToList()
            Dim icb = TryCast(item, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            If icb IsNot Nothing Then Return icb.Items.Select(Function(o) New KeyValuePair(Of Object, String)(o.Value, o.Description)).ToList()
            Dim lu = TryCast(item, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
            Dim glu = TryCast(item, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            If lu Is Nothing AndAlso glu Is Nothing Then Return Nothing
            Dim ds = If(lu IsNot Nothing, lu.DataSource, glu.DataSource)
            Dim dm = If(lu IsNot Nothing, lu.DisplayMember, glu.DisplayMember)
            Dim vm = If(lu IsNot Nothing, lu.ValueMember, glu.ValueMember)
            Dim result As New List(Of KeyValuePair(Of Object, String))
            If ds Is Nothing Then Return result
            For Each o In CType(ListBindingHelper.GetList(ds), IEnumerable)
                Dim props = System.ComponentModel.TypeDescriptor.GetProperties(o)
                Dim v = If(vm = "", o, props(vm).GetValue(o))
                result.Add(New KeyValuePair(Of Object, String)(v, Convert.ToString(If(dm = "", v, props(dm).GetValue(o)))))
            Next
            Return result
        End Function

        ''' <summary>
        ''' A click on a combo or lookup cell of an editable view drops down its choices; the one
        ''' picked goes into the row and raises CellValueChanged.
        ''' </summary>
        Private Sub GridCellClick(sender As Object, e As DataGridViewCellEventArgs)
            If GridControl.MainView IsNot Me OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly Then Return
            Dim col = ColumnAt(e.ColumnIndex)
            Dim ed = CellEdit(e.RowIndex, e.ColumnIndex)
            Dim list = ListItems(ed)
            Dim row = GetDataRow(e.RowIndex)
            If list Is Nothing OrElse row Is Nothing OrElse ed.ReadOnly OrElse Not col.OptionsColumn.AllowEdit OrElse col.OptionsColumn.ReadOnly Then Return
            Dim menu As New ContextMenuStrip
            For Each p In list
                Dim value = p.Key
                menu.Items.Add(If(p.Value = "", " ", p.Value), Nothing, Sub()
                                                                          row(col.FieldName) = If(value, DBNull.Value)
                                                                          RaiseEvent CellValueChanged(Me, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(e.RowIndex, col, value))
                                                                      End Sub)
            Next
            Dim r = GridControl.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            menu.Show(GridControl, New Point(r.Left, r.Bottom))
        End Sub

        ''' <summary>The cell's repository item: the column's, or the one a CustomRowCellEdit handler puts instead.</summary>
        Private Function CellEdit(ByVal rowHandle As Integer, ByVal columnIndex As Integer) As DevExpress.XtraEditors.Repository.RepositoryItem
            Dim c = ColumnAt(columnIndex)
            If c Is Nothing Then Return Nothing
            Dim a As New CustomRowCellEditEventArgs(rowHandle, c, c.ColumnEdit)
            OnCustomRowCellEdit(a)
            Return a.RepositoryItem
        End Function

        ''' <summary>A click on a button cell of an editable view focuses its row and raises the item's ButtonClick for its first button.</summary>
        Private Sub GridButtonClick(sender As Object, e As DataGridViewCellEventArgs)
            If Not OptionsBehavior.Editable OrElse GridControl.MainView IsNot Me OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf GridControl(e.ColumnIndex, e.RowIndex) Is DataGridViewButtonCell Then Return
            Dim be = TryCast(CellEdit(e.RowIndex, e.ColumnIndex), DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            If be Is Nothing OrElse be.Buttons.Count = 0 Then Return
            FocusedRowHandle = e.RowIndex
            be.RaiseButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(be.Buttons(0)))
        End Sub

        Private Sub GridHeaderClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Right OrElse Not OptionsMenu.EnableColumnMenu OrElse GridControl.MainView IsNot Me Then Return
            Dim a As New PopupMenuShowingEventArgs(GridMenuType.Column, New DevExpress.XtraGrid.Menu.GridViewColumnMenu(Me, ColumnAt(e.ColumnIndex)))
            RaiseEvent PopupMenuShowing(Me, a)
            If a.Allow AndAlso a.Menu IsNot Nothing Then a.Menu.Show(GridControl, GridControl.PointToClient(Control.MousePosition))
        End Sub

        ''' <summary>Repaints the grid, taking the columns' captions and header colours and fonts again.</summary>
        Public Sub Invalidate()
            If GridControl Is Nothing Then Return
            For Each dc As DataGridViewColumn In GridControl.Columns
                Dim c = TryCast(dc.Tag, GridColumn)
                If c IsNot Nothing Then ShowHeader(dc, c)
            Next
            GridControl.Invalidate()
        End Sub

        Private Shared Sub ShowHeader(ByVal dc As DataGridViewColumn, ByVal c As GridColumn)
            dc.HeaderText = c.ToString
            dc.HeaderCell.Style.Font = c.AppearanceHeader.Font
            If Not c.AppearanceHeader.ForeColor.IsEmpty Then dc.HeaderCell.Style.ForeColor = c.AppearanceHeader.ForeColor
        End Sub

        ''' <summary>Once data is shown, a column's Visible and Caption set by code show at once.</summary>
        Protected Friend Overrides Sub OnColumnChanged(ByVal column As GridColumn)
            If GridControl Is Nothing OrElse GridControl.MainView IsNot Me OrElse GridControl.DataSource Is Nothing Then Return
            Dim dc = GridControl.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(x) x.Tag Is column)
            If dc IsNot Nothing Then
                dc.Visible = column.Visible AndAlso column.VisibleIndex >= 0
                ShowHeader(dc, column)
                ' Header fonts and colours the code sets after the caption show once it is done.
                If GridControl.IsHandleCreated AndAlso Not mHeadersPending Then
                    mHeadersPending = True
                    GridControl.BeginInvoke(New MethodInvoker(Sub()
                                                                  mHeadersPending = False
                                                                  Invalidate()
                                                              End Sub))
                End If
            ElseIf column.Visible AndAlso column.VisibleIndex >= 0 Then
                ShowColumns(Me, EventArgs.Empty)
            End If
        End Sub

        Public Sub PopulateColumns()
            PopulateColumns(If(GridControl Is Nothing, Nothing, GridControl.DataSource))
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(GridControl Is Nothing, 0, GridControl.Rows.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return -1
                Return GridControl.CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                Dim g = GridControl
                If g Is Nothing OrElse value < 0 OrElse value >= g.Rows.Count Then Return
                Dim cell = g.Rows(value).Cells.Cast(Of DataGridViewCell).FirstOrDefault(Function(c) c.Visible)
                If cell IsNot Nothing Then g.CurrentCell = cell
                g.ClearSelection()
                g.Rows(value).Selected = True
            End Set
        End Property

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If GridControl Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= GridControl.Rows.Count Then Return Nothing
            Dim drv = TryCast(GridControl.Rows(rowHandle).DataBoundItem, DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetSelectedRows() As Integer()
            If GridControl Is Nothing Then Return New Integer() {}
            Dim rows = GridControl.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).OrderBy(Function(i) i).ToArray()
            If rows.Length = 0 AndAlso FocusedRowHandle >= 0 Then rows = New Integer() {FocusedRowHandle}
            Return rows
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' <summary>
        ''' A print preview of the rows: the shown columns' captions, then their cells' texts, page after
        ''' page. Where no printer is installed (Mono lays out no PrintDocument then) the pages are drawn
        ''' as images in a preview window of their own.
        ''' </summary>
        Public Sub ShowPrintPreview()
            If GridControl Is Nothing Then Return
            Dim nextRow As Integer = 0
            DevExpress.XtraPrinting.PrintPreview.Show(GridControl, Function(g, b) DrawPage(GridControl, g, b, nextRow), Sub() nextRow = 0)
        End Sub

        ''' <summary>Draws the shown columns' captions, then the rows from nextRow that fit in the bounds; True while rows remain.</summary>
        Friend Shared Function DrawPage(ByVal grid As DataGridView, ByVal g As Graphics, ByVal b As Rectangle, ByRef nextRow As Integer) As Boolean
            Dim cols = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim total = Math.Max(1, cols.Sum(Function(c) c.Width))
            Dim h = CInt(grid.Font.GetHeight(g)) + 4
            Dim y = b.Top
            Dim drawRow = Sub(texts As IEnumerable(Of String), f As Font)
                              Dim x = b.Left
                              For Each t In texts.Zip(cols, Function(a, c) New With {a, .w = CInt(c.Width * b.Width / total)})
                                  g.DrawString(t.a, f, Brushes.Black, New RectangleF(x, y, t.w - 2, h))
                                  x += t.w
                              Next
                              y += h
                          End Sub
            Using bold As New Font(grid.Font, FontStyle.Bold)
                drawRow(cols.Select(Function(c) c.HeaderText), bold)
            End Using
            While nextRow < grid.Rows.Count AndAlso y + h <= b.Bottom
                Dim r = nextRow
                drawRow(cols.Select(Function(c) Convert.ToString(grid(c.Index, r).FormattedValue)), grid.Font)
                nextRow += 1
            End While
            Return nextRow < grid.Rows.Count
        End Function

        ''' <summary>The column chooser: a check list of the view's columns; the checked ones are shown.</summary>
        Public Sub ShowCustomization()
            If GridControl Is Nothing Then Return
            ' Shown here as a modal dialog, so the checked columns take effect only after it
            ' closes, through ShowColumns below. DevExpress's customization form is a floating
            ' window that stays open beside the grid.
            Using f As New Form With {.Text = "Customization", .Size = New Size(260, 400), .StartPosition = FormStartPosition.CenterParent, .FormBorderStyle = FormBorderStyle.SizableToolWindow}
                Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
                For Each c In Columns
                    list.Items.Add(c, c.Visible AndAlso c.VisibleIndex >= 0)
                Next
                f.Controls.Add(list)
                f.ShowDialog(GridControl.FindForm())
                Dim n = Columns.Where(Function(x) x.Visible AndAlso x.VisibleIndex >= 0).Count()
                For i As Integer = 0 To list.Items.Count - 1
                    Dim c = DirectCast(list.Items(i), GridColumn)
                    Dim shown = c.Visible AndAlso c.VisibleIndex >= 0
                    If list.GetItemChecked(i) = shown Then Continue For
                    c.Visible = list.GetItemChecked(i)
                    c.VisibleIndex = If(c.Visible, n, -1)
                    If c.Visible Then n += 1
                Next
                ShowColumns(Me, EventArgs.Empty)
            End Using
        End Sub

        Public Sub BestFitColumns()
            If GridControl IsNot Nothing Then GridControl.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        ''' <summary>
        ''' Here this only repaints the control. DevExpress's RefreshData reloads the rows from the
        ''' data source.
        ''' </summary>
        Public Sub RefreshData()
            If GridControl IsNot Nothing Then GridControl.Refresh()
        End Sub

        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public ReadOnly Property SortInfo As New List(Of GridColumnSortInfo)

        ' The handle of the first row whose field holds the value (compared as text); Int32.MinValue when none.
        Public Function LocateByValue(ByVal fieldName As String, ByVal value As Object) As Integer
            If GridControl Is Nothing Then Return Int32.MinValue
            For i As Integer = 0 To GridControl.Rows.Count - 1
                Dim drv = TryCast(GridControl.Rows(i).DataBoundItem, DataRowView)
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(fieldName) AndAlso String.Equals(Convert.ToString(drv(fieldName)), Convert.ToString(value)) Then Return i
            Next
            Return Int32.MinValue
        End Function

        ' The row and column under a point of the grid (client coordinates).
        Public Function CalcHitInfo(ByVal pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim hi As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            If GridControl Is Nothing Then Return hi
            Dim ht = GridControl.HitTest(pt.X, pt.Y)
            If ht.RowIndex >= 0 Then hi.RowHandle = ht.RowIndex
            If ht.ColumnIndex >= 0 Then
                Dim dc = GridControl.Columns(ht.ColumnIndex)
                hi.Column = If(TryCast(dc.Tag, GridColumn), New GridColumn With {.FieldName = dc.DataPropertyName, .Name = dc.Name})
            End If
            Return hi
        End Function

        Public Sub ClearSorting()
            For Each c In Columns
                c.SortOrder = DevExpress.Data.ColumnSortOrder.None
            Next
        End Sub

        ' One visible column per field of the data source.
        Public Sub PopulateColumns(ByVal dataSource As Object)
            Columns.Clear()
            Dim props = ListBindingHelper.GetListItemProperties(dataSource)
            For i As Integer = 0 To props.Count - 1
                Columns.Add(New GridColumn With {.FieldName = props(i).Name, .Caption = props(i).Name, .Name = props(i).Name, .Visible = True, .VisibleIndex = i})
            Next
            If GridControl IsNot Nothing Then ShowColumns(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property FormatConditions As New DevExpress.XtraGrid.StyleFormatConditionCollection
        Public Property PreviewFieldName As String = ""
        Public Sub Focus()
            If GridControl IsNot Nothing Then GridControl.Focus()
        End Sub
        ''' <summary>
        ''' The body is empty here, so nothing is held back between BeginUpdate and EndUpdate.
        ''' DevExpress stops redrawing the view until the matching EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        ''' <summary>
        ''' Empty here, as BeginUpdate is. DevExpress redraws the view once at this call.
        ''' </summary>
        Public Sub EndUpdate()
        End Sub
        ''' <summary>Ungroups every column (the stand-in grid shows rows ungrouped).</summary>
        Public Sub ExpandAllGroups()
        End Sub
        ''' <summary>
        ''' Does nothing here, while DevExpress collapses every group row.
        ''' </summary>
        Public Sub CollapseAllGroups()
        End Sub
        Public Sub ClearGrouping()
            For Each c In Columns
                c.GroupIndex = -1
            Next
        End Sub
        ''' <summary>
        ''' Empty here. In DevExpress, data changes made until EndDataUpdate do not make the view
        ''' re-sort, regroup or redraw.
        ''' </summary>
        Public Sub BeginDataUpdate()
        End Sub
        ''' <summary>
        ''' Empty here as well. DevExpress handles the held data changes at this call, all at once.
        ''' </summary>
        Public Sub EndDataUpdate()
        End Sub
    End Class

    ''' <summary>A master row expanded to show its detail (RelationIndex: the relation's level).</summary>
    Public Class CustomMasterRowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal relationIndex As Integer)
            Me.RowHandle = rowHandle
            Me.RelationIndex = relationIndex
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property RelationIndex As Integer
    End Class

    Public Delegate Sub CustomMasterRowEventHandler(ByVal sender As Object, ByVal e As CustomMasterRowEventArgs)

End Namespace
