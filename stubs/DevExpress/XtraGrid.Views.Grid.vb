' Stand-in for DevExpress.XtraGrid.Views.Grid (not to be had here): the grid view keeps the
' columns, the focused and selected rows of its GridControl (a DataGridView); a row handle is the
' row's index in the grid.
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceOddRow As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowIncrementalSearch As Boolean
    End Class

    Public Class GridOptionsMenu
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

    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView

        Public Event FocusedRowChanged As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventHandler
        Public Event DoubleClick As EventHandler
        ''' <summary>Raised per cell before it is shown: the handler may swap the cell's repository item.</summary>
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Protected Sub OnCustomRowCellEdit(ByVal e As CustomRowCellEditEventArgs)
            RaiseEvent CustomRowCellEdit(Me, e)
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property DetailHeight As Integer = 350
        Private mFocused As Integer = -1
        Private mOldGrid As DevExpress.XtraGrid.GridControl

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
            End If
            mOldGrid = GridControl
            If GridControl Is Nothing Then Return
            AddHandler GridControl.DataSourceChanged, AddressOf ShowColumns
            AddHandler GridControl.CurrentCellChanged, AddressOf GridCurrentChanged
            AddHandler GridControl.DoubleClick, AddressOf GridDoubleClick
            If GridControl.MainView IsNot Me Then GridControl.MainView = Me
        End Sub

        Public Overrides Sub EndInit()
            If GridControl IsNot Nothing Then GridControl.MultiSelect = OptionsSelection.MultiSelect
        End Sub

        ''' <summary>With columns set, the grid shows the visible ones in VisibleIndex order; otherwise all fields.</summary>
        Private Sub ShowColumns(sender As Object, e As EventArgs)
            Dim g = GridControl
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
                    dc = New DataGridViewCheckBoxColumn With {.TrueValue = ce.ValueChecked, .FalseValue = ce.ValueUnchecked, .ThreeState = ce.AllowGrayed}
                Else
                    dc = New DataGridViewTextBoxColumn
                End If
                dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                dc.DataPropertyName = c.FieldName
                dc.HeaderText = c.ToString
                dc.Width = Math.Max(c.Width, 20)
                dc.Tag = c
                g.Columns.Add(dc)
            Next
        End Sub

        Private Sub GridCurrentChanged(sender As Object, e As EventArgs)
            Dim prev = mFocused
            mFocused = FocusedRowHandle
            If prev <> mFocused Then RaiseEvent FocusedRowChanged(Me, New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(prev, mFocused))
        End Sub

        Private Sub GridDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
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

        Public Sub BestFitColumns()
            If GridControl IsNot Nothing Then GridControl.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Public Sub RefreshData()
            If GridControl IsNot Nothing Then GridControl.Refresh()
        End Sub

        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Public Sub BeginDataUpdate()
        End Sub
        Public Sub EndDataUpdate()
        End Sub
    End Class

End Namespace
