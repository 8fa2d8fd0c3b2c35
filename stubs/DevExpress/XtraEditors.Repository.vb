' Stand-in for DevExpress.XtraEditors.Repository (not to be had here): editor settings; an
' editor's Properties apply what it shows (password char, items, data binding) to the editor.
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property NullText As String = ""
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New DevExpress.Utils.AppearanceObject
        Public Property [ReadOnly] As Boolean
        ''' <summary>The editor these settings belong to, when they belong to one.</summary>
        Public Property OwnerEdit As Control
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private mPasswordChar As Char = ChrW(0)
        Private mMaxLength As Integer
        Public Property PasswordChar As Char
            Get
                Return mPasswordChar
            End Get
            Set(value As Char)
                mPasswordChar = value
                Dim tb = TryCast(OwnerEdit, TextBox)
                If tb IsNot Nothing Then tb.PasswordChar = value
            End Set
        End Property
        Public Property MaxLength As Integer
            Get
                Return mMaxLength
            End Get
            Set(value As Integer)
                mMaxLength = value
                Dim tb = TryCast(OwnerEdit, TextBox)
                If tb IsNot Nothing AndAlso value > 0 Then tb.MaxLength = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Sub RaiseButtonClick(ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(OwnerEdit, e)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ImageComboBoxItemCollection
        Public Property SmallImages As Object
        Public Property LargeImages As Object
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property DropDownRows As Integer = 7
        Public Property PopupWidth As Integer
        Public Property ShowFooter As Boolean = True
        Public Property ShowHeader As Boolean = True
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Bind()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = value
                Bind()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = value
                Bind()
            End Set
        End Property
        Private Sub Bind()
            Dim cb = TryCast(OwnerEdit, ComboBox)
            If cb Is Nothing Then Return
            cb.DataSource = Nothing
            cb.DisplayMember = mDisplayMember
            cb.ValueMember = mValueMember
            If mDataSource IsNot Nothing Then cb.DataSource = mDataSource
        End Sub
    End Class

    Public Class CalendarTimeProperties
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New CalendarTimeProperties
    End Class

    Public Class CheckEditImageOptions
        Public Property ImageChecked As Image
        Public Property ImageUnchecked As Image
        Public Property ImageGrayed As Image
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private mCaption As String = ""
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public ReadOnly Property ImageOptions As New CheckEditImageOptions
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                If OwnerEdit IsNot Nothing Then OwnerEdit.Text = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Private mScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property ScrollBars As ScrollBars
            Get
                Return mScrollBars
            End Get
            Set(value As ScrollBars)
                mScrollBars = value
                Dim tb = TryCast(OwnerEdit, TextBox)
                If tb IsNot Nothing Then tb.ScrollBars = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class

    ''' <summary>Holds repository items shared by grids.</summary>
    Public Class PersistentRepository
        Inherits System.ComponentModel.Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Items As New List(Of RepositoryItem)
    End Class

End Namespace
