' Stand-in for DevExpress.XtraTreeList.Nodes (not to be had here): a tree list node is a tree node.
Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNode
        Inherits TreeNode
    End Class

End Namespace
