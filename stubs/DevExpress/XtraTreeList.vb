' Stand-in for DevExpress.XtraTreeList (not to be had here): a TreeView with the tree list's
' columns and option bags.
Namespace DevExpress.XtraTreeList

    Public Enum DragNodesMode
        None
        [Single]
        Multiple
        [Default]
    End Enum

    Public Class TreeListOptionsView
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowRoot As Boolean = True
        Public Property ShowColumns As Boolean = True
    End Class

    Public Class TreeListOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    Public Class TreeListOptionsDragAndDrop
        Public Property DragNodesMode As DragNodesMode
    End Class

    Public Class TreeList
        Inherits TreeView
        Implements System.ComponentModel.ISupportInitialize
        Public ReadOnly Property Columns As New DevExpress.XtraTreeList.Columns.TreeListColumnCollection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property SelectImageList As Object
        Public Property StateImageList As Object
        Public Property TreeLevelWidth As Integer = 18
        Public Property MinWidth As Integer
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
