' Stand-in for DevExpress.Utils (not to be had here): appearance and option bags, tool tips, enums.
' Inert property bags; called members only.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
        Flyout
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
        WindLogo
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
        Public Property HotkeyPrefix As Object
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
        Public Property UseToolTipOptions As Boolean
    End Class

    Public Class AppearanceObject
        Public Shared ReadOnly Property DefaultFont As Font
            Get
                Return SystemFonts.DefaultFont
            End Get
        End Property
        Public Property Font As Font = DefaultFont
        ''' <summary>
        ''' Setting a colour, font or other appearance value here leaves the matching Options flag
        ''' False, whereas in DevExpress assigning ForeColor, BackColor, Font and the like also
        ''' turns on UseForeColor, UseBackColor, UseFont and so on.
        ''' </summary>
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property Image As Image
        Public Property FontStyleDelta As FontStyle
        Public Property FontSizeDelta As Integer
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
        Public Property Format As IFormatProvider
    End Class

    Public Class ImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property ImageList As Object
        Public Property Images As Object
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property Location As Object
        Public Property ImageToTextAlignment As Object
        Public Property ImageToTextIndent As Integer
        Public Property ImageUri As Object
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class KeyShortcut
        Public Shared ReadOnly Empty As New KeyShortcut(Keys.None)
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public MustInherit Class BaseToolTipItem
        Public Property LeftIndent As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property Image As Image
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
        Public Property Text As String = ""
        Public Property Icon As Icon
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseToolTipItem)
        Public Overloads Function Add(ByVal text As String) As ToolTipItem
            Dim it As New ToolTipItem With {.Text = text}
            Add(it)
            Return it
        End Function
        Public Function AddSeparator() As ToolTipSeparatorItem
            Dim it As New ToolTipSeparatorItem
            Add(it)
            Return it
        End Function
    End Class

    ''' <summary>A tool tip of title and text items; Text joins the items' texts (as a plain tool tip shows them).</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
        Public Property MaxWidth As Integer
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Text As String
            Get
                Return String.Join(Environment.NewLine, Items.OfType(Of ToolTipItem)().Select(Function(i) i.Text))
            End Get
        End Property
    End Class

    Public Class ToolTipControlInfo
        Public Property [Object] As Object
        Public Property Text As String
        Public Property ToolTipType As ToolTipType
        Public Property SuperTip As SuperToolTip
        Public Sub New(ByVal obj As Object, ByVal text As String)
            Me.Object = obj
            Me.Text = text
        End Sub
    End Class

    ''' <summary>Shows hints through a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits System.ComponentModel.Component
        Private ReadOnly mTip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' This stub never raises GetActiveObjectInfo, so hints appear only through direct ShowHint
        ''' calls, whereas the DevExpress controller raises it as the mouse moves over the controls
        ''' it serves.
        ''' </summary>
        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler
        Public Property AllowHtmlText As Boolean
        Public Property InitialDelay As Integer
        Public Property ReshowDelay As Integer
        Public Property Rounded As Boolean
        Public Property ShowBeak As Boolean
        Public Property ToolTipType As ToolTipType
        Public Sub ShowHint(ByVal info As ToolTipControlInfo)
            Dim c = TryCast(info.Object, Control)
            ' Only info.Text is shown, for three seconds just below the control's left edge, and
            ' nothing at all appears unless info.Object is a Control with a handle; the DevExpress
            ' controller also shows info.SuperTip and applies the delay properties set on it.
            If c IsNot Nothing AndAlso c.IsHandleCreated Then mTip.Show(info.Text, c, 0, c.Height, 3000)
        End Sub
    End Class

    Public Class ImageCollectionStreamer
    End Class

    ''' <summary>Named images; ImageStream (serialized images) is not read here.</summary>
    Public Class ImageCollection
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Private ReadOnly mList As New ImageList
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        Public Property ImageStream As ImageCollectionStreamer
        Public ReadOnly Property Images As ImageList.ImageCollection
            Get
                Return mList.Images
            End Get
        End Property
        Public Sub InsertImage(ByVal img As Image, ByVal name As String, ByVal resourceType As Type, ByVal index As Integer)
            ' The stub ignores resourceType and index and always appends the image under name,
            ' whereas DevExpress inserts it at index.
            mList.Images.Add(name, img)
        End Sub
    End Class

    ' Asks the controller's owner for the hint of the control under the mouse.
    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(ByVal selectedControl As Control)
            Me.SelectedControl = selectedControl
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public Property Info As ToolTipControlInfo
    End Class
    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs)

    ''' <summary>The link a HyperlinkLabelControl click was on.</summary>
    Public Class HyperlinkClickEventArgs
        Inherits EventArgs
        Public Property Text As String
        Public Property Link As String
    End Class

    ''' <summary>A mouse event of a DevExpress control (a grid view's DoubleClick carries one).</summary>
    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(ByVal buttons As MouseButtons, ByVal clicks As Integer, ByVal x As Integer, ByVal y As Integer, ByVal delta As Integer)
            MyBase.New(buttons, clicks, x, y, delta)
        End Sub
        Public Property Handled As Boolean
    End Class

End Namespace
