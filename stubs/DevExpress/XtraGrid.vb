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

        Public Sub ForceInitialize()
        End Sub

        Private mDetail As GridControl
        Private mDetailNode As GridLevelNode
        ''' <summary>
        ''' Master-detail: when the DataSource table is the parent of a level's relation, the level's
        ''' view shows the focused row's child rows in a second grid below this one.
        ''' </summary>
        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            Dim t = TryCast(DataSource, DataTable)
            mDetailNode = LevelTree.Nodes.FirstOrDefault(Function(n) TypeOf n.LevelTemplate Is DevExpress.XtraGrid.Views.Grid.GridView AndAlso
                t IsNot Nothing AndAlso t.ChildRelations.Contains(n.RelationName))
            If mDetail Is Nothing AndAlso mDetailNode IsNot Nothing Then
                mDetail = New GridControl With {.Dock = DockStyle.Bottom, .Height = Math.Max(120, Height \ 2)}
                Parent?.Controls.Add(mDetail)
                mDetail.MainView = mDetailNode.LevelTemplate
            End If
            ShowDetailRows()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            ShowDetailRows()
        End Sub

        Private Sub ShowDetailRows()
            If mDetail Is Nothing Then Return
            Dim drv = If(CurrentRow Is Nothing, Nothing, TryCast(CurrentRow.DataBoundItem, DataRowView))
            If mDetailNode Is Nothing OrElse drv Is Nothing OrElse Not drv.Row.Table.ChildRelations.Contains(mDetailNode.RelationName) Then
                mDetail.DataSource = Nothing
            Else
                mDetail.DataSource = drv.CreateChildView(mDetailNode.RelationName)
            End If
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

    ''' <summary>A detail level of a grid (master-detail is not shown by the stand-in grid).</summary>
    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As DevExpress.XtraGrid.Views.Base.BaseView
        Public ReadOnly Property Nodes As New List(Of GridLevelNode)
    End Class

End Namespace
