' Stand-in for DevExpress.XtraRichEdit (not to be had here): the rich editor keeps its document as
' HTML (HtmlText) and shows it in a web browser view; the compatibility settings and document
' character defaults are kept as set. Called members only.
Namespace DevExpress.XtraRichEdit

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    ''' <summary>Process-wide defaults for rich editors made afterwards.</summary>
    Public Class RichEditControlCompatibility
        Public Shared Property UseThemeFonts As Boolean = True
        Public Shared Property DefaultFontSize As Single = 11
        Public Shared Property DefaultFontName As String = "Calibri"
    End Class

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class

    Public Enum RichEditViewType
        Simple
        Draft
        PrintLayout
    End Enum

    Public Enum DocumentLayoutUnit
        Document
        Pixel
    End Enum

    Public Enum DocumentCapability
        [Default]
        Disabled
        Enabled
        Hidden
    End Enum

    Public Class RichEditBehaviorOptions
        Public Property CreateNew As DocumentCapability
        Public Property Cut As DocumentCapability
        Public Property Drag As DocumentCapability
        Public Property Drop As DocumentCapability
        Public Property Open As DocumentCapability
        Public Property Paste As DocumentCapability
    End Class

    Public Class RichEditView
        Public Property BackColor As Color
    End Class

    Public Class RichEditViews
        Public ReadOnly Property DraftView As New RichEditView
        Public ReadOnly Property SimpleView As New RichEditView
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
        Public ReadOnly Property Behavior As New RichEditBehaviorOptions
    End Class

    Public Class CharacterProperties
        Public Property FontName As String = RichEditControlCompatibility.DefaultFontName
        Public Property FontSize As Single = RichEditControlCompatibility.DefaultFontSize
    End Class

    Public Class Document
        Public ReadOnly Property DefaultCharacterProperties As New CharacterProperties
    End Class

    Public Class RichEditControl
        Inherits Control
        Private mHtml As String = ""
        Private ReadOnly mView As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .BackColor = SystemColors.Window}

        Public Event DocumentLoaded As EventHandler
        Public Event EmptyDocumentCreated As EventHandler

        Public Sub New()
            Controls.Add(mView)
        End Sub

        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property Document As New Document
        Public ReadOnly Property Views As New RichEditViews
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public Property MenuManager As Object
        Public Property [ReadOnly] As Boolean = True

        ' Plain text shown as it is (the import wizard's field list).
        Public Overrides Property Text As String
            Get
                Return mView.Text
            End Get
            Set(value As String)
                mView.Text = value
            End Set
        End Property

        ''' <summary>The document as HTML; setting it loads a new document (DocumentLoaded, or
        ''' EmptyDocumentCreated for an empty text). The view shows its text without the tags.</summary>
        Public Property HtmlText As String
            Get
                Return mHtml
            End Get
            Set(value As String)
                mHtml = If(value, "")
                Dim plain = System.Text.RegularExpressions.Regex.Replace(mHtml, "<br\s*/?>|</div>|</p>", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                plain = System.Text.RegularExpressions.Regex.Replace(plain, "<[^>]+>", "")
                mView.Text = System.Net.WebUtility.HtmlDecode(plain)
                If mHtml = "" Then
                    RaiseEvent EmptyDocumentCreated(Me, EventArgs.Empty)
                Else
                    RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
                End If
            End Set
        End Property
    End Class

End Namespace
