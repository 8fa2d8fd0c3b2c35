' Stand-in for DevExpress.XtraVerticalGrid (not to be had here): a vertical grid over a DataGridView,
' one grid row per EditorRow (categories as header rows), one value column per record of the
' DataSource; button-edit rows get a button cell per editor button, combo rows a drop-down.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Class VGridOptionsFilter
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class VGridOptionsBehavior
        ''' <summary>
        ''' Editable is only stored here; cells stay editable when it is False, unlike the real
        ''' grid, which then blocks editing of every row.
        ''' </summary>
        Public Property Editable As Boolean = True
    End Class

    Public Class VGridRows
        Inherits List(Of BaseRow)
        Friend Event Changed As EventHandler
        Public Overloads Sub AddRange(ByVal rows As IEnumerable(Of BaseRow))
            MyBase.AddRange(rows)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public Overloads Sub Add(ByVal row As BaseRow)
            MyBase.Add(row)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class VGridControl
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly mGrid As New DataGridView
        Private mDataSource As Object
        Private ReadOnly mShown As New List(Of BaseRow)
        Private mButtonCols As Integer
        Private mFocused As BaseRow
        Private mBuilding As Boolean

        Public Event CellValueChanged As Events.CellValueChangedEventHandler
        Public Event RecordCellStyle As Events.GetCustomRowCellStyleEventHandler
        Public Event FocusedRowChanged As EventHandler

        Public ReadOnly Property Rows As New VGridRows
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public ReadOnly Property FormatRules As New List(Of StyleFormatConditions.VGridFormatRule)
        Public ReadOnly Property OptionsFilter As New VGridOptionsFilter
        Public ReadOnly Property OptionsBehavior As New VGridOptionsBehavior
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' ShowButtonMode is only stored; Build always gives editor buttons their own button cells
        ''' beside the record. In the real grid this setting decides when the buttons appear
        ''' (always, on the focused row or cell, or only in the editor).
        ''' </summary>
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property RecordWidth As Integer = 100
        Public Property RowHeaderWidth As Integer = 100
        Public Property MenuManager As Object

        Public Sub New()
            mGrid.Dock = DockStyle.Fill
            mGrid.AllowUserToAddRows = False
            mGrid.AllowUserToDeleteRows = False
            mGrid.RowHeadersVisible = False
            mGrid.ColumnHeadersVisible = False
            mGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            mGrid.EditMode = DataGridViewEditMode.EditOnEnter
            Controls.Add(mGrid)
            AddHandler Rows.Changed, Sub() Build()
            AddHandler mGrid.CellValueChanged, AddressOf OnGridCellValueChanged
            AddHandler mGrid.CellContentClick, AddressOf OnGridCellContentClick
            AddHandler mGrid.CellFormatting, AddressOf OnGridCellFormatting
            AddHandler mGrid.CurrentCellChanged, AddressOf OnGridCurrentCellChanged
            AddHandler mGrid.DataError, Sub(s, e) e.ThrowException = False
            AddHandler mGrid.CurrentCellDirtyStateChanged, Sub()
                                                               If TypeOf mGrid.CurrentCell Is DataGridViewComboBoxCell Then mGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                                                           End Sub
        End Sub

        ''' <summary>
        ''' BeginInit does nothing here, and each Rows.Add or AddRange rebuilds the whole grid at
        ''' once through the Changed event. EndInit then builds once more, so initialization is not
        ''' batched as in the real control.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Build()
        End Sub

        ''' <summary>A DataTable or DataView: each of its rows is one record (one value column).</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Build()
            End Set
        End Property

        Private ReadOnly Property View As DataView
            Get
                If TypeOf mDataSource Is DataTable Then Return CType(mDataSource, DataTable).DefaultView
                Return TryCast(mDataSource, DataView)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return If(View Is Nothing, 0, View.Count)
            End Get
        End Property

        ''' <summary>
        ''' FocusedRecord is a plain stored value in this stub; setting it moves no focus, and
        ''' moving to another record's cell does not change it, unlike the real grid.
        ''' </summary>
        Public Property FocusedRecord As Integer
        Public Property FocusedRow As BaseRow
            Get
                Return mFocused
            End Get
            Set(value As BaseRow)
                mFocused = value
                Dim i = mShown.IndexOf(value)
                If i >= 0 AndAlso mGrid.ColumnCount > 1 AndAlso mGrid.Rows(i).Cells(1).Visible Then mGrid.CurrentCell = mGrid.Rows(i).Cells(1)
            End Set
        End Property

        Public Function GetCellValue(ByVal row As BaseRow, ByVal recordIndex As Integer) As Object
            Dim er = TryCast(row, EditorRow)
            If er Is Nothing OrElse View Is Nothing OrElse recordIndex >= View.Count OrElse Not View.Table.Columns.Contains(er.Properties.FieldName) Then Return Nothing
            Return View(recordIndex).Row(er.Properties.FieldName)
        End Function

        ''' <summary>Writes the value into the record's field and shows it.</summary>
        Public Sub SetCellValue(ByVal row As BaseRow, ByVal recordIndex As Integer, ByVal value As Object)
            Dim er = TryCast(row, EditorRow)
            If er Is Nothing OrElse View Is Nothing OrElse recordIndex >= View.Count OrElse Not View.Table.Columns.Contains(er.Properties.FieldName) Then Return
            View(recordIndex).Row(er.Properties.FieldName) = If(value, DBNull.Value)
            ShowValues()
            RaiseEvent CellValueChanged(Me, New Events.CellValueChangedEventArgs(row, recordIndex, value))
        End Sub

        ''' <summary>Ends the edit in progress, writing its value to the record.</summary>
        Public Function PostEditor() As Boolean
            If mGrid.IsCurrentCellInEditMode Then mGrid.EndEdit()
            Return True
        End Function

        Public Sub CloseEditor()
            PostEditor()
        End Sub

        Public Sub RefreshDataSource()
            ShowValues()
        End Sub

        Public Sub UpdateRows()
            ShowValues()
        End Sub

        ''' <summary>Lays out the grid: rows from the row tree, columns from the records.</summary>
        Private Sub Build()
            mBuilding = True
            Try
                mShown.Clear()
                For Each r In Rows
                    AddShown(r)
                Next
                ' One button column per editor button, as wide as its widest text.
                Dim buttonWidths As New List(Of Integer)
                For Each r In mShown.OfType(Of EditorRow)()
                    Dim be = TryCast(r.Properties.RowEdit, RepositoryItemButtonEdit)
                    If be IsNot Nothing AndAlso Not TypeOf be Is RepositoryItemComboBox AndAlso Not TypeOf be Is RepositoryItemImageComboBox Then
                        For b As Integer = 0 To be.Buttons.Count - 1
                            Dim w = Math.Max(28, TextRenderer.MeasureText(ButtonText(be.Buttons(b)).Trim, mGrid.Font, Size.Empty, TextFormatFlags.NoPadding).Width + 10)
                            If b < buttonWidths.Count Then buttonWidths(b) = Math.Max(buttonWidths(b), w) Else buttonWidths.Add(w)
                        Next
                    End If
                Next
                mButtonCols = buttonWidths.Count
                mGrid.Rows.Clear()
                mGrid.Columns.Clear()
                ' Caption and records share the width the buttons leave, in the ratio of RowHeaderWidth to
                ' RecordWidth, so the buttons stay in the panel as they do inside a record's cell (a
                ' DataGridView under Mono scrolls by whole columns and cannot scroll past a wide column).
                mGrid.Columns.Add(New DataGridViewTextBoxColumn With {.Width = RowHeaderWidth, .MinimumWidth = Math.Min(RowHeaderWidth, 80), .FillWeight = Math.Max(1, RowHeaderWidth), .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill, .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable})
                Dim nRec = Math.Max(1, RecordCount)
                For i As Integer = 0 To nRec - 1
                    mGrid.Columns.Add(New DataGridViewTextBoxColumn With {.Width = RecordWidth, .MinimumWidth = Math.Min(RecordWidth, 60), .FillWeight = Math.Max(1, RecordWidth), .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill, .SortMode = DataGridViewColumnSortMode.NotSortable})
                Next
                For Each w In buttonWidths
                    mGrid.Columns.Add(New DataGridViewTextBoxColumn With {.Width = w, .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable})
                Next
                For Each r In mShown
                    ' The row's cells: caption, one per record (a drop-down for combo rows), one per editor button.
                    Dim cells As New List(Of DataGridViewCell) From {New DataGridViewTextBoxCell With {.Value = r.Properties.Caption}}
                    Dim er = TryCast(r, EditorRow)
                    Dim ic = If(er Is Nothing, Nothing, TryCast(er.Properties.RowEdit, RepositoryItemImageComboBox))
                    Dim cb = If(er Is Nothing, Nothing, TryCast(er.Properties.RowEdit, RepositoryItemComboBox))
                    For i As Integer = 1 To nRec
                        If ic IsNot Nothing OrElse cb IsNot Nothing Then
                            Dim c As New DataGridViewComboBoxCell With {.FlatStyle = FlatStyle.Flat}
                            If ic IsNot Nothing Then
                                For Each it In ic.Items
                                    c.Items.Add(it.Description)
                                Next
                            Else
                                For Each it In cb.Items
                                    c.Items.Add(it.ToString)
                                Next
                            End If
                            cells.Add(c)
                        Else
                            cells.Add(New DataGridViewTextBoxCell)
                        End If
                    Next
                    Dim be = If(er Is Nothing OrElse ic IsNot Nothing OrElse cb IsNot Nothing, Nothing, TryCast(er.Properties.RowEdit, RepositoryItemButtonEdit))
                    For b As Integer = 0 To mButtonCols - 1
                        If be IsNot Nothing AndAlso b < be.Buttons.Count Then
                            cells.Add(New DataGridViewButtonCell With {.Value = ButtonText(be.Buttons(b)), .Tag = be.Buttons(b)})
                        Else
                            cells.Add(New DataGridViewTextBoxCell)
                        End If
                    Next
                    Dim gr As New DataGridViewRow
                    gr.Cells.AddRange(cells.ToArray)
                    If er Is Nothing Then
                        gr.DefaultCellStyle.Font = New Font(mGrid.Font, FontStyle.Bold)
                        gr.DefaultCellStyle.BackColor = SystemColors.Control
                        gr.ReadOnly = True
                    End If
                    gr.Tag = r
                    gr.Visible = r.Visible
                    mGrid.Rows.Add(gr)
                Next
            Finally
                mBuilding = False
            End Try
            ShowValues()
        End Sub

        Private Shared Function ButtonText(ByVal eb As DevExpress.XtraEditors.Controls.EditorButton) As String
            If Not String.IsNullOrEmpty(eb.Caption) Then Return eb.Caption
            If eb.Tag IsNot Nothing Then Return eb.Tag.ToString
            Return eb.Kind.ToString
        End Function

        Private Sub AddShown(ByVal r As BaseRow)
            mShown.Add(r)
            For Each c In r.ChildRows
                AddShown(c)
            Next
        End Sub

        Private Sub ShowValues()
            If View Is Nothing Then Return
            mBuilding = True
            Try
                For i As Integer = 0 To mShown.Count - 1
                    Dim er = TryCast(mShown(i), EditorRow)
                    If er Is Nothing Then Continue For
                    For rec As Integer = 0 To Math.Min(View.Count, mGrid.ColumnCount - 1 - mButtonCols) - 1
                        mGrid.Rows(i).Cells(1 + rec).Value = DisplayOf(er, GetCellValue(er, rec))
                    Next
                Next
                ' An editor open on a cell shows the value set, so ending the edit keeps it.
                If mGrid.IsCurrentCellInEditMode AndAlso TypeOf mGrid.EditingControl Is TextBox Then mGrid.EditingControl.Text = If(mGrid.CurrentCell.Value, "").ToString
            Finally
                mBuilding = False
            End Try
            mGrid.Invalidate()
        End Sub

        Private Shared Function DisplayOf(ByVal er As EditorRow, ByVal v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
            Dim ic = TryCast(er.Properties.RowEdit, RepositoryItemImageComboBox)
            If ic IsNot Nothing Then
                Dim it = ic.Items.FirstOrDefault(Function(x) x.Value IsNot Nothing AndAlso x.Value.ToString = v.ToString)
                Return If(it Is Nothing, Nothing, it.Description)
            End If
            Return v.ToString
        End Function

        Private Sub OnGridCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If mBuilding OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 1 OrElse View Is Nothing Then Return
            Dim rec = e.ColumnIndex - 1
            If rec >= View.Count Then Return
            Dim er = TryCast(mShown(e.RowIndex), EditorRow)
            If er Is Nothing OrElse Not View.Table.Columns.Contains(er.Properties.FieldName) Then Return
            Dim shown = mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim v As Object = shown
            Dim ic = TryCast(er.Properties.RowEdit, RepositoryItemImageComboBox)
            If ic IsNot Nothing Then
                Dim it = ic.Items.FirstOrDefault(Function(x) x.Description = If(shown, "").ToString)
                v = If(it Is Nothing, Nothing, it.Value)
            End If
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then v = DBNull.Value
            Try
                View(rec).Row(er.Properties.FieldName) = v
            Catch ex As Exception
                ShowValues()
                Return
            End Try
            RaiseEvent CellValueChanged(Me, New Events.CellValueChangedEventArgs(er, rec, v))
        End Sub

        Private Sub OnGridCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            Dim eb = TryCast(mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag, DevExpress.XtraEditors.Controls.EditorButton)
            If eb Is Nothing Then Return
            Dim er = CType(mShown(e.RowIndex), EditorRow)
            FocusedRow = er
            CType(er.Properties.RowEdit, RepositoryItemButtonEdit).RaiseButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(eb))
        End Sub

        Private Sub OnGridCurrentCellChanged(sender As Object, e As EventArgs)
            If mBuilding OrElse mGrid.CurrentCell Is Nothing Then Return
            Dim r = mShown(mGrid.CurrentCell.RowIndex)
            If r IsNot mFocused Then
                mFocused = r
                RaiseEvent FocusedRowChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub OnGridCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 1 OrElse e.RowIndex >= mShown.Count Then Return
            Dim rec = e.ColumnIndex - 1
            If rec >= RecordCount Then Return
            Dim er = TryCast(mShown(e.RowIndex), EditorRow)
            If er Is Nothing Then Return
            Dim a As New DevExpress.Utils.AppearanceObject
            If Not er.AppearanceCell.BackColor.IsEmpty Then a.BackColor = er.AppearanceCell.BackColor
            ' Only expression rules that are bound to this row and start with "IsNullOrEmpty(" are
            ' checked, and only their BackColor is applied. The real grid evaluates any rule and
            ' expression and applies the whole appearance.
            For Each rule In FormatRules
                Dim ex = TryCast(rule.Rule, DevExpress.XtraEditors.FormatConditionRuleExpression)
                If rule.RowProperties Is er.Properties AndAlso ex IsNot Nothing AndAlso ex.Expression.StartsWith("IsNullOrEmpty(") Then
                    Dim v = GetCellValue(er, rec)
                    If v Is Nothing OrElse v Is DBNull.Value OrElse v.ToString = "" Then a.BackColor = ex.Appearance.BackColor
                End If
            Next
            RaiseEvent RecordCellStyle(Me, New Events.GetCustomRowCellStyleEventArgs(er, rec, a))
            If Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows

    Public Class RowProperties
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property RowEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        ''' <summary>
        ''' ToolTip and ReadOnly are only stored; Build shows no tooltip and leaves the row's record
        ''' cells editable, whereas the real grid shows the tooltip and locks a read-only row.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property [ReadOnly] As Boolean
    End Class

    Public MustInherit Class BaseRow
        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Height, Expanded and ShowCollapseButton are only stored. Every row gets the grid's
        ''' default height, and AddShown always lists child rows, so a collapsed category still
        ''' shows its children, unlike the real grid.
        ''' </summary>
        Public Property Height As Integer
        Public Property Expanded As Boolean = True
        Public Property ShowCollapseButton As Boolean = True
        Public ReadOnly Property Properties As New RowProperties
        Public ReadOnly Property ChildRows As New List(Of BaseRow)
        ''' <summary>
        ''' Only AppearanceCell.BackColor is used, in OnGridCellFormatting; its other settings and
        ''' all of AppearanceHeader have no effect here, unlike the real grid.
        ''' </summary>
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class EditorRow
        Inherits BaseRow
    End Class

    Public Class CategoryRow
        Inherits BaseRow
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Events

    Public Class RowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As DevExpress.XtraVerticalGrid.Rows.BaseRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As DevExpress.XtraVerticalGrid.Rows.BaseRow
    End Class

    Public Class RowCellEventArgs
        Inherits RowEventArgs
        Public Sub New(ByVal row As DevExpress.XtraVerticalGrid.Rows.BaseRow, ByVal recordIndex As Integer)
            MyBase.New(row)
            Me.RecordIndex = recordIndex
        End Sub
        Public ReadOnly Property RecordIndex As Integer
    End Class

    Public Class CellValueChangedEventArgs
        Inherits RowCellEventArgs
        Public Sub New(ByVal row As DevExpress.XtraVerticalGrid.Rows.BaseRow, ByVal recordIndex As Integer, ByVal value As Object)
            MyBase.New(row, recordIndex)
            Me.Value = value
        End Sub
        Public ReadOnly Property Value As Object
    End Class
    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    Public Class GetCustomRowCellStyleEventArgs
        Inherits RowCellEventArgs
        Public Sub New(ByVal row As DevExpress.XtraVerticalGrid.Rows.BaseRow, ByVal recordIndex As Integer, ByVal appearance As DevExpress.Utils.AppearanceObject)
            MyBase.New(row, recordIndex)
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
    End Class
    Public Delegate Sub GetCustomRowCellStyleEventHandler(ByVal sender As Object, ByVal e As GetCustomRowCellStyleEventArgs)

End Namespace

Namespace DevExpress.XtraVerticalGrid.StyleFormatConditions

    Public Class VGridFormatRule
        Public Property Name As String = ""
        Public Property Rule As DevExpress.XtraEditors.FormatConditionRuleBase
        Public Property RowProperties As DevExpress.XtraVerticalGrid.Rows.RowProperties
    End Class

End Namespace
