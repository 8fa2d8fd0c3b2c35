' Stand-in for DevExpress.XtraGrid.Columns (not to be had here): grid columns.
Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowGroup As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property [ReadOnly] As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property FixedWidth As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
        Public Property ImmediateUpdateAutoFilter As Boolean = True
        Public Property FilterPopupMode As FilterPopupMode
    End Class

    Public Enum FilterPopupMode
        [Default]
        List
        CheckedList
        DateSmart
        DateAlt
        [Date]
        Excel
    End Enum

    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    ''' <summary>Field, caption, visibility and place of one grid column.</summary>
    Public Class GridColumn
        Inherits System.ComponentModel.Component
        Public Property FieldName As String = ""
        Private mCaption As String = ""
        Private mVisible As Boolean
        ''' <summary>The view whose Columns hold this column; told when Visible or Caption changes.</summary>
        Friend Property View As DevExpress.XtraGrid.Views.Base.ColumnView
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                View?.OnColumnChanged(Me)
            End Set
        End Property
        Public Property Name As String = ""
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                ' A column shown by code that has no place yet goes at the end; a hidden one loses its place.
                If Not value Then
                    mVisibleIndex = -1
                ElseIf mVisibleIndex < 0 AndAlso View IsNot Nothing Then
                    mVisibleIndex = View.Columns.Max(Function(c) c.VisibleIndex) + 1
                End If
                View?.OnColumnChanged(Me)
            End Set
        End Property
        Private mVisibleIndex As Integer = -1
        ''' <summary>A place (0 or more) shows the column, -1 hides it, as Visible follows it in DevExpress.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(value As Integer)
                ' This stub only stores the number, so other columns keep their VisibleIndex and
                ' two columns can share one. DevExpress moves the column to that place and
                ' renumbers the other visible columns.
                mVisibleIndex = value
                mVisible = value >= 0
                View?.OnColumnChanged(Me)
            End Set
        End Property
        Public Property Width As Integer = 75
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property Summary As New DevExpress.XtraGrid.GridColumnSummaryItemCollection
        Public Property GroupIndex As Integer = -1
        Public Sub Group()
            GroupIndex = 0
        End Sub
        Public Property MinWidth As Integer
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property Tag As Object
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public Property Fixed As FixedStyle
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
        Public Property AbsoluteIndex As Integer
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property ToolTip As String = ""
        ''' <summary>Set for a column whose values the view asks of CustomUnboundColumnData (the data source has no such field).</summary>
        Public Property UnboundDataType As Type
        Public Property UnboundExpression As String = ""
        Public Overrides Function ToString() As String
            Return If(Caption <> "", Caption, FieldName)
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly mView As DevExpress.XtraGrid.Views.Base.ColumnView

        Public Sub New()
        End Sub

        Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView)
            mView = view
        End Sub

        Public Sub AddRange(ByVal cols As IEnumerable(Of GridColumn))
            For Each c In cols
                Add(c)
            Next
        End Sub

        ''' <summary>
        ''' Only insertion is handled in this stub. Removing or replacing a column leaves its View,
        ''' and the other columns' AbsoluteIndex, unchanged. In DevExpress, AbsoluteIndex follows
        ''' the column's position in the view's Columns.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = mView
            For i As Integer = 0 To Count - 1
                Me(i).AbsoluteIndex = i
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
            column.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

End Namespace
