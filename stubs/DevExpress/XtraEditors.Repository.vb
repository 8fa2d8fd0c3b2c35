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
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>The editor these settings belong to, when they belong to one.</summary>
        Public Property OwnerEdit As Control
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property AllowFocused As Boolean = True
        Private mCharacterCasing As CharacterCasing
        Public Property CharacterCasing As CharacterCasing
            Get
                Return mCharacterCasing
            End Get
            Set(value As CharacterCasing)
                mCharacterCasing = value
                Dim tb = TryCast(OwnerEdit, TextBox)
                If tb IsNot Nothing Then tb.CharacterCasing = value
            End Set
        End Property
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
                ' A value of 0 or less leaves the text box's earlier limit in place, whereas in
                ' DevExpress 0 means no length limit.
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
        Public Property Sorted As Boolean
        Public Property DropDownRows As Integer = 7
        Public Property ExportMode As ExportMode
        Public Property SmallImages As Object
        Public Property LargeImages As Object
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        ''' <summary>
        ''' Columns, DropDownRows, PopupWidth, ShowHeader and ShowFooter are only kept here; the
        ''' editor is a WinForms ComboBox listing DisplayMember, whereas DevExpress shows these
        ''' columns in its drop-down.
        ''' </summary>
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
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ValidateOnEnterKey As Boolean
        Public Property EditMask As String = ""
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo
        ' The earliest and latest date the picker accepts.
        Public Property MinValue As Date
            Get
                ' Without a DateTimePicker owner this reads Date.MinValue whatever was set,
                ' because the limit lives only in the picker; DevExpress keeps it in the settings
                ' object.
                Dim dp = TryCast(OwnerEdit, DateTimePicker)
                Return If(dp Is Nothing, Date.MinValue, dp.MinDate)
            End Get
            Set(value As Date)
                Dim dp = TryCast(OwnerEdit, DateTimePicker)
                ' Dates before DateTimePicker.MinimumDateTime are raised to it, because the
                ' WinForms picker throws on them.
                If dp IsNot Nothing Then dp.MinDate = If(value < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, value)
            End Set
        End Property
        Public Property MaxValue As Date
            Get
                Dim dp = TryCast(OwnerEdit, DateTimePicker)
                Return If(dp Is Nothing, Date.MaxValue, dp.MaxDate)
            End Get
            Set(value As Date)
                Dim dp = TryCast(OwnerEdit, DateTimePicker)
                If dp IsNot Nothing Then dp.MaxDate = If(value > DateTimePicker.MaximumDateTime OrElse value = Date.MinValue, DateTimePicker.MaximumDateTime, value)
            End Set
        End Property
    End Class

    Public Class CheckEditImageOptions
        Public Property ImageChecked As Image
        Public Property ImageUnchecked As Image
        Public Property ImageGrayed As Image
        Public Property ImageIndexChecked As Integer = -1
        Public Property ImageIndexUnchecked As Integer = -1
    End Class

    Public Class CheckBoxOptionsObject
        Public Property Style As DevExpress.XtraEditors.Controls.CheckBoxStyle
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public ReadOnly Property CheckBoxOptions As New CheckBoxOptionsObject
        Public Property ExportMode As ExportMode
        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueGrayed As String = ""
        Public Property DisplayValueUnchecked As String = ""
        Private mCaption As String = ""
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property RadioGroupIndex As Integer = -1
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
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
        Public Property AllowHtmlDraw As DevExpress.Utils.DefaultBoolean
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
        Public Property SizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode
        Public Property ShowCameraMenuItem As DevExpress.XtraEditors.Controls.CameraMenuItemVisibility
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

    ' Settings of a GridLookUpEdit: the list (DataSource), the shown column (DisplayMember), the value column (ValueMember) and the grid view of the popup.
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemButtonEdit
        ''' <summary>
        ''' Setting DataSource, DisplayMember or ValueMember here binds no control, unlike
        ''' DevExpress, where they fill the popup grid and map the edit value.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property PopupFormWidth As Integer
        Public Property PopupFormMinSize As Size
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Public Property PopupView As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                Return View
            End Get
            Set(value As DevExpress.XtraGrid.Views.Grid.GridView)
                View = value
            End Set
        End Property
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit
        Public Property PopupControl As DevExpress.XtraEditors.PopupContainerControl
        Public Property ShowPopupCloseButton As Boolean = True
        Public Property ActionButtonIndex As Integer
    End Class

    ''' <summary>Settings of a SpinEdit; MinValue and MaxValue both 0 mean no limits.</summary>
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private mMin As Decimal
        Private mMax As Decimal
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IsFloatValue As Boolean = True
        Public Property Increment As Decimal = 1D
        Public Property MinValue As Decimal
            Get
                Return mMin
            End Get
            Set(value As Decimal)
                mMin = value
                ApplyLimits()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return mMax
            End Get
            Set(value As Decimal)
                mMax = value
                ApplyLimits()
            End Set
        End Property
        Private Sub ApplyLimits()
            Dim n = TryCast(OwnerEdit, NumericUpDown)
            If n Is Nothing Then Return
            Dim noLimits = mMin = 0D AndAlso mMax = 0D
            n.Minimum = If(noLimits, Decimal.MinValue, mMin)
            n.Maximum = If(noLimits OrElse mMax < mMin, Decimal.MaxValue, mMax)
        End Sub
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property ShowTitle As Boolean
        Public Property Minimum As Integer = 0
        Public Property Maximum As Integer = 100
        Public Property PercentView As Boolean = True
    End Class

    Public Enum ExportMode
        [Default]
        Value
        DisplayText
    End Enum

    ''' <summary>A RadioGroup's choices; a change of the list rebuilds the group's buttons.</summary>
    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
    End Class


End Namespace
