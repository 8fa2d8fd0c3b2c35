' Stand-in for the outside ExpTreeLib (ExpTree, CShItem), not to be had here: a plain folder tree
' over the file system instead of the Windows shell namespace.

''' <summary>A folder or file of the tree, by its path.</summary>
Public Class CShItem
    Private Sub New(ByVal path As String)
        Me.Path = path
    End Sub

    Public ReadOnly Property Path As String

    Public ReadOnly Property DisplayName As String
        Get
            Dim n = IO.Path.GetFileName(Path.TrimEnd(IO.Path.DirectorySeparatorChar))
            Return If(n = "", Path, n)
        End Get
    End Property

    Public ReadOnly Property IsFolder As Boolean
        Get
            Return IO.Directory.Exists(Path)
        End Get
    End Property

    ''' <summary>The item at an existing path, else Nothing.</summary>
    Public Shared Function GetCShItem(ByVal path As String) As CShItem
        If String.IsNullOrWhiteSpace(path) Then Return Nothing
        Try
            Dim full = IO.Path.GetFullPath(path)
            If IO.Directory.Exists(full) OrElse IO.File.Exists(full) Then Return New CShItem(full)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Public Function GetDirectories() As List(Of CShItem)
        Try
            Return IO.Directory.GetDirectories(Path).OrderBy(Function(d) d).Select(Function(d) New CShItem(d)).ToList()
        Catch ex As Exception
            Return New List(Of CShItem)
        End Try
    End Function

    Public Overrides Function ToString() As String
        Return DisplayName
    End Function
End Class

''' <summary>A folder tree from RootItem (or StartUpDirectory); folders load as they expand.</summary>
Public Class ExpTree
    Inherits UserControl

    ''' <summary>The start folder the callers set, numbered as the shell's folder ids (Environment.SpecialFolder uses the same numbers).</summary>
    Public Enum StartDir
        ''' <summary>
        ''' Only Desktop is defined in this stub, unlike ExpTreeLib, whose StartDir lists many shell
        ''' folders.
        ''' </summary>
        Desktop = 0
    End Enum

    Public Event ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As CShItem)

    Private ReadOnly tv As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private mRoot As CShItem
    Private mStart As StartDir = StartDir.Desktop

    Public Sub New()
        Controls.Add(tv)
        AddHandler tv.BeforeExpand, Sub(s, e) FillNode(e.Node)
        AddHandler tv.AfterSelect, Sub(s, e)
                                       Dim it = TryCast(e.Node.Tag, CShItem)
                                       If it IsNot Nothing Then RaiseEvent ExpTreeNodeSelected(it.Path, it)
                                   End Sub
    End Sub

    ''' <summary>
    ''' AllowFolderRename is only stored in this stub, and the tree never lets a folder be renamed,
    ''' unlike ExpTreeLib, where this property turns on renaming of folder labels.
    ''' </summary>
    Public Property AllowFolderRename As Boolean

    Public Property ShowRootLines As Boolean
        Get
            Return tv.ShowRootLines
        End Get
        Set(ByVal value As Boolean)
            tv.ShowRootLines = value
        End Set
    End Property

    Public Property StartUpDirectory As StartDir
        Get
            Return mStart
        End Get
        Set(ByVal value As StartDir)
            mStart = value
            Dim p = Environment.GetFolderPath(CType(value, Environment.SpecialFolder))
            If Not IO.Directory.Exists(p) Then p = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
            RootItem = CShItem.GetCShItem(p)
        End Set
    End Property

    Public Property RootItem As CShItem
        Get
            Return mRoot
        End Get
        Set(ByVal value As CShItem)
            mRoot = value
            tv.Nodes.Clear()
            If value Is Nothing Then Return
            Dim n = NewNode(value)
            tv.Nodes.Add(n)
            n.Expand()
            tv.SelectedNode = n
        End Set
    End Property

    Public ReadOnly Property SelectedItem As CShItem
        Get
            Return If(tv.SelectedNode Is Nothing, Nothing, TryCast(tv.SelectedNode.Tag, CShItem))
        End Get
    End Property

    ''' <summary>Opens the tree down to the item (when it lies under the root) and selects it when asked.</summary>
    Public Sub ExpandANode(ByVal item As CShItem, Optional ByVal selectIt As Boolean = False)
        If item Is Nothing OrElse tv.Nodes.Count = 0 Then Return
        Dim node = tv.Nodes(0)
        Dim target = item.Path.TrimEnd(IO.Path.DirectorySeparatorChar)
        Do
            Dim cur = DirectCast(node.Tag, CShItem).Path.TrimEnd(IO.Path.DirectorySeparatorChar)
            If String.Equals(cur, target, StringComparison.OrdinalIgnoreCase) Then Exit Do
            If Not target.StartsWith(cur & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) AndAlso cur <> "" Then Return
            node.Expand()
            Dim nextNode As TreeNode = Nothing
            For Each c As TreeNode In node.Nodes
                Dim cp = DirectCast(c.Tag, CShItem).Path
                If target.Equals(cp, StringComparison.OrdinalIgnoreCase) OrElse target.StartsWith(cp & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then nextNode = c
            Next
            If nextNode Is Nothing Then Return
            node = nextNode
        Loop
        node.Expand()
        If selectIt Then tv.SelectedNode = node
    End Sub

    Private Shared Function NewNode(ByVal item As CShItem) As TreeNode
        Dim n As New TreeNode(item.DisplayName) With {.Tag = item}
        n.Nodes.Add(New TreeNode())
        Return n
    End Function

    Private Shared Sub FillNode(ByVal node As TreeNode)
        If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Return
        node.Nodes.Clear()
        For Each d In DirectCast(node.Tag, CShItem).GetDirectories()
            node.Nodes.Add(NewNode(d))
        Next
    End Sub
End Class
