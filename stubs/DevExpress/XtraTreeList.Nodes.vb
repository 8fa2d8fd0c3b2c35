' Stand-in for DevExpress.XtraTreeList.Nodes (not to be had here): a tree list node is a tree node
' that holds its record (the data row it was made from, or the values it was appended with).
Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNode
        Inherits TreeNode
        Friend Row As DataRow
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The node's value of a field (column FieldName); Nothing when it has none.</summary>
        Default Public Property Item(ByVal fieldName As String) As Object
            Get
                If Row IsNot Nothing AndAlso Row.Table.Columns.Contains(fieldName) Then Return Row(fieldName)
                Dim v As Object = Nothing
                Values.TryGetValue(fieldName, v)
                Return v
            End Get
            Set(value As Object)
                If Row IsNot Nothing AndAlso Row.Table.Columns.Contains(fieldName) Then Row(fieldName) = value Else Values(fieldName) = value
            End Set
        End Property

        Default Public Property Item(ByVal column As DevExpress.XtraTreeList.Columns.TreeListColumn) As Object
            Get
                Return Item(column.FieldName)
            End Get
            Set(value As Object)
                Item(column.FieldName) = value
            End Set
        End Property

        Public Function GetValue(ByVal column As Object) As Object
            Return If(TypeOf column Is String, Item(CStr(column)), Item(CType(column, DevExpress.XtraTreeList.Columns.TreeListColumn)))
        End Function

        Public Sub SetValue(ByVal column As Object, ByVal value As Object)
            If TypeOf column Is String Then Item(CStr(column)) = value Else Item(CType(column, DevExpress.XtraTreeList.Columns.TreeListColumn)) = value
        End Sub

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property
    End Class

End Namespace
