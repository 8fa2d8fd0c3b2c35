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
        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        Public Property UseEmbeddedNavigator As Boolean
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

        Public Sub ForceInitialize()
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

    Public Class GridFormatRuleCollection
        Inherits List(Of GridFormatRule)
    End Class

End Namespace
