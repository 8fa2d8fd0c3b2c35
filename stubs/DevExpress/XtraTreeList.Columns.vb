' Stand-in for DevExpress.XtraTreeList.Columns (not to be had here): tree list columns.
Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class TreeListColumn
        Inherits System.ComponentModel.Component
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property MinWidth As Integer
        Public Property Width As Integer = 75
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property SortOrder As SortOrder
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Format As New DevExpress.Utils.FormatInfo

        ''' <summary>
        ''' BestFit does nothing in this stub; the column keeps its Width, whereas the real column
        ''' resizes to fit its content.
        ''' </summary>
        Public Sub BestFit()
        End Sub
    End Class

    Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)
        Public Sub AddRange(ByVal cols As IEnumerable(Of TreeListColumn))
            For Each c In cols
                Add(c)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As TreeListColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace
