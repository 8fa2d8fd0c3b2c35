' Stand-in for DevExpress.XtraRichEdit (not to be had here): a rich text box; HtmlText keeps the
' HTML and shows it as text.
Namespace DevExpress.XtraRichEdit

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

    Public Enum RichEditRulerVisibility
        Auto
        Visible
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

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property Behavior As New RichEditBehaviorOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
    End Class

    Public Class RichEditView
        Public Property BackColor As Color
    End Class

    Public Class RichEditViews
        Public ReadOnly Property DraftView As New RichEditView
        Public ReadOnly Property SimpleView As New RichEditView
    End Class

    Public Class RichEditControl
        Inherits RichTextBox
        Private mHtml As String = ""
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public Property MenuManager As Object
        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property Views As New RichEditViews

        ''' <summary>The HTML given; shown with line breaks kept and other tags dropped.</summary>
        Public Property HtmlText As String
            Get
                Return mHtml
            End Get
            Set(value As String)
                mHtml = If(value, "")
                Dim t = System.Text.RegularExpressions.Regex.Replace(mHtml, "<br\s*/?>|</p>|</div>|</li>|</tr>", vbLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                Text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(t, "<[^>]+>", ""))
            End Set
        End Property
    End Class

End Namespace
