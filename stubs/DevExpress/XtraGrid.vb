' Stand-in for DevExpress.XtraGrid (not to be had here): the grid control is a DataGridView that
' shows its DataSource through its main view's columns.
Namespace DevExpress.XtraGrid

    Public Class EmbeddedNavigator
        Public Property Margin As Padding
        Public Property Enabled As Boolean = True
    End Class

    Public Class GridControl
        Inherits DataGridView
        Private mMainView As DevExpress.XtraGrid.Views.Base.BaseView

        Public Sub New()
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of DevExpress.XtraGrid.Views.Base.BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property LevelTree As New GridLevelNode
        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        ''' <summary>
        ''' Nothing reads this here, so no navigator bar appears, while DevExpress shows one along
        ''' the grid's bottom edge when this is set.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean
        Public Property MenuManager As Object
        Public Property ExternalRepository As DevExpress.XtraEditors.Repository.PersistentRepository
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property MainView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return mMainView
            End Get
            Set(value As DevExpress.XtraGrid.Views.Base.BaseView)
                mMainView = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
            End Set
        End Property

        Public Sub RefreshDataSource()
            Dim cm = TryCast(BindingContext?(DataSource, DataMember), CurrencyManager)
            If cm IsNot Nothing Then cm.Refresh()
        End Sub

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub
        Public Sub EndUpdate()
            ResumeLayout()
            Invalidate()
        End Sub

        ''' <summary>
        ''' This does nothing in this stub, while DevExpress uses it to make the grid finish
        ''' initializing its views before it is shown.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub

        Private ReadOnly mDetails As New List(Of KeyValuePair(Of GridLevelNode, GridControl))
        ''' <summary>
        ''' Master-detail: each level whose relation has the DataSource table as its parent shows the
        ''' focused row's child rows in a grid below this one (one tab per level when there are more).
        ''' </summary>
        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            ' In DevExpress, detail views open inside expandable master rows; here they are
            ' separate grids added to the parent beside this one, and they are built only on the
            ' first data source change after the grid has a parent.
            MyBase.OnDataSourceChanged(e)
            Dim t = TryCast(DataSource, DataTable)
            If mDetails.Count = 0 AndAlso t IsNot Nothing AndAlso Parent IsNot Nothing Then
                Dim nodes = LevelTree.Nodes.Where(Function(n) TypeOf n.LevelTemplate Is DevExpress.XtraGrid.Views.Grid.GridView AndAlso t.ChildRelations.Contains(n.RelationName)).ToList()
                Dim tabs = If(nodes.Count > 1, New TabControl With {.Dock = DockStyle.Bottom}, Nothing)
                For Each n In nodes
                    Dim d As New GridControl With {.Dock = If(tabs Is Nothing, DockStyle.Bottom, DockStyle.Fill)}
                    d.MainView = n.LevelTemplate
                    If tabs Is Nothing Then
                        Parent.Controls.Add(d)
                    Else
                        tabs.TabPages.Add(n.RelationName)
                        tabs.TabPages(tabs.TabPages.Count - 1).Controls.Add(d)
                    End If
                    mDetails.Add(New KeyValuePair(Of GridLevelNode, GridControl)(n, d))
                Next
                If tabs IsNot Nothing Then Parent.Controls.Add(tabs)
                ' The details take the lower half of the parent, also when it is resized.
                Dim below As Control = If(tabs, CType(mDetails.FirstOrDefault().Value, Control))
                If below IsNot Nothing Then
                    below.Height = Parent.ClientSize.Height \ 2
                    AddHandler Parent.Resize, Sub(o, ev) below.Height = below.Parent.ClientSize.Height \ 2
                End If
            End If
            ShowDetailRows()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            ShowDetailRows()
        End Sub

        Private Sub ShowDetailRows()
            Dim drv = If(CurrentRow Is Nothing, Nothing, TryCast(CurrentRow.DataBoundItem, DataRowView))
            For Each p In mDetails
                If drv Is Nothing OrElse Not drv.Row.Table.ChildRelations.Contains(p.Key.RelationName) Then
                    p.Value.DataSource = Nothing
                Else
                    p.Value.DataSource = drv.CreateChildView(p.Key.RelationName)
                End If
            Next
        End Sub
    End Class

    ''' <summary>A conditional format of a grid view (kept, not painted by the stand-in).</summary>
    Public Class GridFormatRule
        Public Property Name As String = ""
        Public Property ApplyToRow As Boolean
        Public Property Enabled As Boolean = True
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public Property ColumnApplyTo As DevExpress.XtraGrid.Columns.GridColumn
        Public Property Rule As DevExpress.XtraEditors.FormatConditionRuleBase
    End Class

    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        Expression
    End Enum

    ''' <summary>An older-style conditional format of a grid view (kept, not painted by the stand-in).</summary>
    Public Class StyleFormatCondition
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property ApplyToRow As Boolean
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public Property Condition As FormatConditionEnum
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Expression As String = ""
    End Class

    Public Class StyleFormatConditionCollection
        Inherits List(Of StyleFormatCondition)
    End Class

    Public Class GridFormatRuleCollection
        Inherits List(Of GridFormatRule)
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As GridFormatRule
            Get
                Return Find(Function(r) r.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A footer summary of a grid column (kept, not computed by the stand-in grid).</summary>
    Public Class GridSummaryItem
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
    End Class

    ''' <summary>A detail level of a grid: its view shows the child rows of the relation (GridControl).</summary>
    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As DevExpress.XtraGrid.Views.Base.BaseView
        Public ReadOnly Property Nodes As New List(Of GridLevelNode)
    End Class

End Namespace
