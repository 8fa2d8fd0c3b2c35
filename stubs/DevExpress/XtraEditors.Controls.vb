' Stand-in for DevExpress.XtraEditors.Controls (not to be had here): editor buttons, their events
' and the editors' enums. Called members only.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        Ok
        Plus
        Minus
        Redo
        Undo
        Delete
        Ellipsis
        Combo
        SpinUp
        SpinDown
        SpinRight
        SpinLeft
        DropDown
        Clear
        Search
        Separator
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
        Style1
        Style2
        Style3
        Style14
    End Enum

    Public Enum CheckBoxStyle
        [Default]
        CheckBox
        Radio
        Custom
        SvgCheckBox1
        SvgToggle1
        SvgToggle2
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
        Always
        Never
    End Enum

    Public Class EditorButtonImageOptions
        Inherits DevExpress.Utils.ImageOptions
        Public Property EnableTransparency As Boolean = True
        Public Property Alignment As ContentAlignment
    End Class

    ''' <summary>A button of a ButtonEdit; a change of Caption/Enabled/Visible redraws the owner's buttons.</summary>
    Public Class EditorButton
        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Friend Collection As EditorButtonCollection

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>The designer's older 14-argument form (image location and image instead of image options).</summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As DevExpress.XtraEditors.ImageLocation, ByVal image As Image, ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As SuperToolTip, ByVal enableImageTransparency As Boolean)
            ' The image transparency flag is dropped here, and the appearance passed on is then
            ' ignored by the 16-argument form, whereas the DevExpress button applies both.
            Me.New(kind, caption, width, enabled, visible, isLeft, New EditorButtonImageOptions With {.Image = image}, shortcut, appearance, Nothing, Nothing, Nothing, toolTip, tag, superTip, ToolTipAnchor.Default)
        End Sub

        ''' <summary>The designer's 16-argument form.</summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageOptions As EditorButtonImageOptions, ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal appearanceHovered As AppearanceObject, ByVal appearancePressed As AppearanceObject, ByVal appearanceDisabled As AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As SuperToolTip, ByVal toolTipAnchor As ToolTipAnchor)
            ' The four appearance objects and the tool tip anchor are ignored in this stub, so
            ' Appearance always stays a fresh default object; the DevExpress button copies them
            ' into its appearance settings and ToolTipAnchor.
            Me.Kind = kind
            mCaption = caption
            Me.Width = width
            mEnabled = enabled
            mVisible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public Property IsDefaultButton As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(ByVal value As Image)
                ImageOptions.Image = value
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property

        ''' <summary>What the button shows: its caption, else a sign for its kind.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                If mCaption <> "" Then Return mCaption
                Select Case Kind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down : Return "v"
                    Case ButtonPredefines.Up : Return "^"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "-"
                    Case ButtonPredefines.Delete, ButtonPredefines.Clear, ButtonPredefines.Close : Return "x"
                    Case ButtonPredefines.Right : Return ">"
                    Case ButtonPredefines.Left : Return "<"
                    Case ButtonPredefines.Search : Return "?"
                    Case ButtonPredefines.Redo : Return ChrW(&H21BB)
                    Case ButtonPredefines.Undo : Return ChrW(&H21BA)
                    Case ButtonPredefines.Glyph : Return ""
                    Case Else : Return "..."
                End Select
            End Get
        End Property

        Private Sub Changed()
            If Collection IsNot Nothing Then Collection.OnChanged()
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Friend Sub OnChanged()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.SetItem(index, item)
            item.Collection = Me
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Item(index).Collection = Nothing
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                b.Collection = Nothing
            Next
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    ''' <summary>A list that tells its owner when it changes.</summary>
    Public Class NotifyingCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Public Event Changed As EventHandler
        Public Sub AddRange(ByVal newItems As IEnumerable(Of T))
            For Each i In newItems
                MyBase.Items.Add(i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)
    End Class

    Public Class ImageComboBoxItem
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1

        Public Sub New()
        End Sub

        Public Sub New(ByVal description As String)
            Me.Description = description
            Value = description
        End Sub

        Public Sub New(ByVal description As String, ByVal value As Object)
            Me.Description = description
            Me.Value = value
        End Sub

        Public Sub New(ByVal description As String, ByVal value As Object, ByVal imageIndex As Integer)
            Me.New(description, value)
            Me.ImageIndex = imageIndex
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits NotifyingCollection(Of ImageComboBoxItem)
        Public Overloads Sub Add(ByVal description As String, ByVal value As Object, ByVal imageIndex As Integer)
            Add(New ImageComboBoxItem(description, value, imageIndex))
        End Sub
        Public Overloads Sub Add(ByVal description As String, ByVal value As Object)
            Add(New ImageComboBoxItem(description, value))
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As DevExpress.Utils.FormatType,
                       ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As DevExpress.Utils.HorzAlignment,
                       ByVal sortOrder As DevExpress.Data.ColumnSortOrder, ByVal allowSort As DevExpress.Utils.DefaultBoolean)
            ' Format type, format string, alignment, sort order and allow-sort are ignored in this
            ' stub, while the DevExpress column keeps each of them and uses them when showing and
            ' sorting the column.
            Me.New(fieldName, caption)
            Me.Width = width
            Me.Visible = visible
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotifyingCollection(Of LookUpColumnInfo)
    End Class

    Public Class QueryResultValueEventArgs
        Inherits EventArgs
        Public Property Value As Object
    End Class
    Public Delegate Sub QueryResultValueEventHandler(ByVal sender As Object, ByVal e As QueryResultValueEventArgs)

    ''' <summary>One choice of a RadioGroup: its value and the text shown for it.</summary>
    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)
    End Class

    ''' <summary>A check list item whose check changed (raised after the change).</summary>
    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(ByVal index As Integer, ByVal state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(ByVal sender As Object, ByVal e As ItemCheckEventArgs)

End Namespace
