' Lets the user pick a shell folder by wrapping an ExpTree shell tree with a path box and OK and
' Cancel buttons. The path box and the tree stay in step in both directions. A path typed in the
' box either expands that folder in the tree or makes it the tree's root. Choosing a folder in the
' tree writes its path back into the box. OK reports the selected item through ExpTreeNodeSelected
' and then sets the parent form's DialogResult, while StartUpDirectory passes its value on to the
' tree.
Imports ExpTreeLib
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes

Public Class ucFolderBrowser
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "control"
    Private loadRoot As Integer
    Sub New()
        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Created after InitializeComponent, so the list is never Nothing once the control exists;
        ' it starts with no records.
        dataSource = New System.ComponentModel.BindingList(Of Record)()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub
    Private Sub ucFolderBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    ' This object represent a record of the tree list
    Public Class Record
        Public Property Value() As String
        Public Property ID() As Integer
        Public Property ParentID() As Integer
        Public Property ImageIndex() As Integer
        Public Property Working() As Integer
        Public Property Exists() As Integer
        Public Property Tag() As CShItem
    End Class

    Public dataSource As System.ComponentModel.BindingList(Of Record)

#End Region

#Region "GESTIONE PROPERTIES"
    ''' <summary>
    ''' Each value reaches ExpTree only as a number, so it must equal the matching ExpTree.StartDir
    ''' value; changing a number silently points the tree at a different folder.
    ''' </summary>
    Public Enum StartDir
        Desktop = 0
        Programs = 2
        Controls = 3
        Printers = 4
        Personal = 5
        Favorites = 6
        Startup = 7
        Recent = 8
        SendTo = 9
        StartMenu = 11
        MyDocuments = 12
        DesktopDirectory = 16
        MyComputer = 17
        My_Network_Places = 18
        ApplicatationData = 26
        Internet_Cache = 32
        Cookies = 33
        History = 34
        Windows = 36
        System = 37
        Program_Files = 38
        MyPictures = 39
        Profile = 40
        Systemx86 = 41
        AdminTools = 48
    End Enum

    Public Event StartUpDirectoryChanged(ByVal newVal As StartDir)
    Public Event ExpTreeNodeSelected(ByVal SelPath As String, Item As CShItem)

    <System.ComponentModel.Category("Options")>
    <System.ComponentModel.Description("Sets the Initial Directory of the Tree")>
    <System.ComponentModel.DefaultValue(0)>
    <System.ComponentModel.Browsable(True)>
    Public Property StartUpDirectory As StartDir
        Get
            Return m_StartUpDirectory
        End Get
        Set(ByVal Value As StartDir)
            ' IsDefined rejects numbers that name no member, such as CType(1, StartDir), which
            ' throws here before any field or the tree is changed.
            If [Enum].IsDefined(Value.[GetType](), Value) Then
                m_StartUpDirectory = Value
                ExpTree1.StartUpDirectory = CType(CInt(Value), ExpTree.StartDir)
                RaiseEvent StartUpDirectoryChanged(Value)
            Else
                Throw New ApplicationException("Invalid Initial StartUpDirectory")
            End If
        End Set
    End Property

#End Region

    Private EnableEventPost As Boolean = True
    Private m_showHiddenFolders As Boolean = True
    Private mCount As Integer
    Private m_StartUpDirectory As StartDir = StartDir.Desktop
    Private Root As TreeListNode

    Private Sub txtFolder_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFolder.ButtonClick
        'apro x espandere i nodi
        Dim CurItem As CShItem = CShItem.GetCShItem(txtFolder.Text)
        If CurItem Is Nothing Then Exit Sub
        ' A path that resolves to a file rather than a folder leaves the tree untouched.
        If CurItem.IsFolder Then
            ExpTree1.ExpandANode(CurItem, True)
        End If
    End Sub

    Private Sub txtFolder_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFolder.KeyDown
        'mi posiziono sulla directory digitata
        If e.KeyCode = Keys.Return Then
            'Return key pressed
            Dim CurItem As CShItem = CShItem.GetCShItem(txtFolder.Text)
            ' Unlike the button, which only expands the node, Enter makes the typed folder the
            ' tree's root, so folders above it are no longer shown.
            If CurItem IsNot Nothing AndAlso CurItem.IsFolder Then
                ExpTree1.RootItem = CurItem
            End If
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim newItem As CShItem = ExpTree1.SelectedItem
    End Sub

    Private Sub ExpTree1_ExpTreeNodeSelected(SelPath As String, Item As CShItem) Handles ExpTree1.ExpTreeNodeSelected
        ' The path box follows the folder chosen in the tree.
        txtFolder.Text = SelPath
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Hands the selected folder to the host, then closes the dialog that holds the control.
        Dim newItem As CShItem = ExpTree1.SelectedItem
        ' With nothing selected, OK does nothing: no event is raised and the dialog stays open.
        If newItem Is Nothing Then Exit Sub
        ' Raised before DialogResult is set, so handlers see the selection while the form is still
        ' open.
        RaiseEvent ExpTreeNodeSelected(newItem.Path, newItem)
        ' The check lets the control sit on no form; setting DialogResult closes a form that was
        ' shown modally.
        If ParentForm IsNot Nothing Then ParentForm.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel raises no event, so the host learns of it only from DialogResult.
        If ParentForm IsNot Nothing Then ParentForm.DialogResult = DialogResult.Cancel
    End Sub
End Class
