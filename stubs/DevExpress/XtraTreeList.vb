' Stand-in for DevExpress.XtraTreeList (not to be had here): a TreeView with the tree list's
' columns and option bags, its nodes made from a data source or appended with values.
Imports DevExpress.XtraTreeList.Nodes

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

    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property PopulateServiceColumns As Boolean
    End Class

    ''' <summary>
    ''' The tree list: its nodes come from DataSource (a DataTable or DataView: KeyFieldName and
    ''' ParentFieldName make the tree) or from AppendNode. A node shows its visible columns' values (an
    ''' image combo's item text); its context menu offers the buttons of the columns visible
    ''' when it opens whose ColumnEdit is a plain button editor, and a click raises that editor's
    ''' ButtonClick with the node focused.
    ''' </summary>
    Public Class TreeList
        Inherits TreeView
        Implements System.ComponentModel.ISupportInitialize
        Private mDataSource As Object

        Public Sub New()
            HideSelection = False
            FullRowSelect = True
        End Sub

        Public ReadOnly Property Columns As New DevExpress.XtraTreeList.Columns.TreeListColumnCollection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public Property SelectImageList As Object
        Public Property StateImageList As Object
        Public Property TreeLevelWidth As Integer = 18
        Public Property MinWidth As Integer
        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property MenuManager As Object
        Public Property ExternalRepository As Object

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                RefreshDataSource()
            End Set
        End Property

        Public Property FocusedNode As TreeListNode
            Get
                Return TryCast(SelectedNode, TreeListNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = value
            End Set
        End Property

        ''' <summary>Remakes the nodes from the DataSource rows (in the view's order); a node whose key was expanded stays so.</summary>
        Public Sub RefreshDataSource()
            Dim expanded As New HashSet(Of String)(AllNodes(Nodes).Where(Function(n) n.IsExpanded).Select(Function(n) n.Name))
            Dim rows As IEnumerable(Of DataRow) = Nothing
            If TypeOf mDataSource Is DataView Then rows = CType(mDataSource, DataView).Cast(Of DataRowView).Select(Function(r) r.Row).ToList()
            If TypeOf mDataSource Is DataTable Then rows = CType(mDataSource, DataTable).Rows.Cast(Of DataRow).ToList()
            BeginUpdate()
            Nodes.Clear()
            If rows IsNot Nothing Then
                Dim byKey As New Dictionary(Of String, TreeListNode)
                Dim made As New List(Of TreeListNode)
                For Each r In rows
                    Dim n As New TreeListNode With {.Row = r}
                    made.Add(n)
                    If r.Table.Columns.Contains(KeyFieldName) Then n.Name = Convert.ToString(r(KeyFieldName)) : byKey(n.Name) = n
                Next
                For Each n In made
                    Dim parentKey = If(n.Row.Table.Columns.Contains(ParentFieldName), Convert.ToString(n.Row(ParentFieldName)), "")
                    Dim p As TreeListNode = Nothing
                    If parentKey <> "" AndAlso byKey.TryGetValue(parentKey, p) AndAlso p IsNot n Then p.Nodes.Add(n) Else Nodes.Add(n)
                    ShowNode(n)
                Next
                made.Where(Function(n) n.Name <> "" AndAlso expanded.Contains(n.Name)).ToList().ForEach(Sub(n) n.Expand())
            End If
            EndUpdate()
        End Sub

        ''' <summary>Adds a node with the values in the order of the columns, under parentNode (Nothing: at the root).</summary>
        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNode As TreeListNode) As TreeListNode
            Dim n As New TreeListNode
            Dim values = TryCast(nodeData, Object())
            If values IsNot Nothing Then
                For i = 0 To Math.Min(values.Length, Columns.Count) - 1
                    n.Values(Columns(i).FieldName) = values(i)
                Next
            End If
            If parentNode Is Nothing Then Nodes.Add(n) Else parentNode.Nodes.Add(n)
            ShowNode(n)
            Return n
        End Function

        Public Sub ClearNodes()
            Nodes.Clear()
        End Sub

        Public Sub DeleteNode(ByVal node As TreeListNode)
            node.Remove()
        End Sub

        Public Function FindNodeByFieldValue(ByVal fieldName As String, ByVal value As Object) As TreeListNode
            Return AllNodes(Nodes).FirstOrDefault(Function(n) Object.Equals(Convert.ToString(n.Item(fieldName)), Convert.ToString(value)))
        End Function

        Private Function AllNodes(ByVal c As TreeNodeCollection) As IEnumerable(Of TreeListNode)
            Return c.OfType(Of TreeListNode).SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
        End Function

        ''' <summary>Shows the node's visible columns' values (button columns left out); its menu is made when it opens.</summary>
        Public Sub RefreshNode(ByVal n As TreeListNode)
            ShowNode(n)
        End Sub

        Private Sub ShowNode(ByVal n As TreeListNode)
            Dim cols = Columns.Where(Function(c) c.Visible AndAlso Not IsButton(c)).OrderBy(Function(c) c.VisibleIndex)
            n.Text = String.Join("  |  ", cols.Select(Function(c) DisplayText(c, n.Item(c.FieldName))).Where(Function(t) t <> ""))
            If n.ContextMenuStrip Is Nothing AndAlso Columns.Any(AddressOf IsButton) Then
                n.ContextMenuStrip = New ContextMenuStrip
                AddHandler n.ContextMenuStrip.Opening, Sub(s, e) e.Cancel = Not FillMenu(n)
            End If
        End Sub

        Private Shared Function IsButton(ByVal c As DevExpress.XtraTreeList.Columns.TreeListColumn) As Boolean
            Return c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.GetType() Is GetType(DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        End Function

        ''' <summary>The text of a value: an image combo's item description where it lists the value.</summary>
        Private Shared Function DisplayText(ByVal c As DevExpress.XtraTreeList.Columns.TreeListColumn, ByVal value As Object) As String
            Dim icb = TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            Dim item = If(icb Is Nothing, Nothing, icb.Items.FirstOrDefault(Function(i) Convert.ToString(i.Value) = Convert.ToString(value)))
            Return If(item Is Nothing, Convert.ToString(value), item.Description)
        End Function

        ''' <summary>Fills a node's menu with the buttons of the columns visible now; False when there are none.</summary>
        Private Function FillMenu(ByVal n As TreeListNode) As Boolean
            Dim menu = n.ContextMenuStrip
            menu.Items.Clear()
            For Each c In Columns.Where(Function(x) x.Visible AndAlso IsButton(x))
                Dim edit = CType(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
                Dim b = If(edit.Buttons.Count > 0, edit.Buttons(0), New DevExpress.XtraEditors.Controls.EditorButton)
                Dim caption = If(c.Caption <> "", c.Caption, If(b.Caption <> "", b.Caption, c.FieldName))
                menu.Items.Add(caption, Nothing, Sub()
                                                     SelectedNode = n
                                                     edit.RaiseButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(b))
                                                 End Sub)
            Next
            Return menu.Items.Count > 0
        End Function

        Public Sub BestFitColumns()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
