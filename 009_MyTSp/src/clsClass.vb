Namespace clsClass

    ''' <summary>
    ''' The e-mail text the schedule screen builds for the TV station from its replacement and
    ''' inventory trees: the HTML and plain-text bodies and the request record they were made from.
    ''' </summary>
    Public Class clsCreateEmailTextResponse
        Public mHtml As String = ""
        Public mText As String = ""
        Public mObject As Object
    End Class

End Namespace
