' Wraps one shared LibMsg.MyMsgBox instance behind overloaded helpers for plain, memo and HTML
' message boxes and for error boxes. Every helper first calls CloseWaitDialog from the wait-dialog
' module, which closes and disposes any open wait dialog before the box appears. The helper then
' passes its arguments to the shared instance and returns that instance's MsgBoxResult unchanged.
' Shorter overloads fill in missing arguments with fixed values: a title of
' Application.ProductName followed by " Message", OkOnly buttons, a timeout of 0 and no parent
' form.
Imports MyLibUtils.MyWaitDialog

Namespace MyMsgBox

    Public Module ModuleUtilsMsgBox

        ''' <summary>
        ''' Created once with the module and reused by every helper below; nothing in this module
        ''' replaces it, so any state it keeps carries over from one call to the next.
        ''' </summary>
        Public oMyMsgBox As New LibMsg.MyMsgBox

        ''' <summary>
        ''' Fullest overload, in which only Title gets a default and Prompt, Buttons, Timeout and
        ''' ParentForm go through as given. For example, with Title Nothing and a product name of
        ''' "Ledger", the box is titled "Ledger Message".
        ''' </summary>
        Public Function MyMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer, ByVal ParentForm As Form) As MsgBoxResult
            ' The wait dialog is closed first so that one left open by a long task does not stay
            ' on screen while the box waits for an answer.
            CloseWaitDialog()
            ' Only Nothing triggers the default title; an empty string is passed on as it is.
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, ParentForm)
            Return ret
        End Function

        ''' <summary>
        ''' Same as the fullest overload, except that Nothing is always passed as the parent form.
        ''' </summary>
        Public Function MyMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' Passes a timeout of 0 and no parent form; Title still falls back to the default when it
        ''' is Nothing.
        ''' </summary>
        Public Function MyMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBox(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' There is no Title parameter here, so the default title is always used.
        ''' </summary>
        Public Function MyMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBox(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' Shortest form, using OkOnly buttons, the default title, a timeout of 0 and no parent
        ''' form.
        ''' </summary>
        Public Function MyMsgBox(ByVal Prompt As Object) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBox(Prompt, MsgBoxStyle.OkOnly, Title, 0, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' The memo helpers mirror the MyMsgBox overloads argument for argument, including the same
        ''' defaults, but call MsgBoxMemo on the shared instance.
        ''' </summary>
        Public Function MyMsgBoxMemo(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer, ByVal ParentForm As Form) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBoxMemo(Prompt, Buttons, Title, Timeout, ParentForm)
            Return ret
        End Function

        Public Function MyMsgBoxMemo(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBoxMemo(Prompt, Buttons, Title, Timeout, Nothing)
            Return ret
        End Function

        Public Function MyMsgBoxMemo(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBoxMemo(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        Public Function MyMsgBoxMemo(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBoxMemo(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        Public Function MyMsgBoxMemo(ByVal Prompt As Object) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgBoxMemo(Prompt, MsgBoxStyle.OkOnly, Title, 0, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' The HTML helpers follow the same pattern but call MsgHtmlBox; the wrapper is named
        ''' MyHtmlMsgBox while the method it calls is MsgHtmlBox.
        ''' </summary>
        Public Function MyHtmlMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer, ByVal ParentForm As Form) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgHtmlBox(Prompt, Buttons, Title, Timeout, ParentForm)
            Return ret
        End Function

        Public Function MyHtmlMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object, ByVal Timeout As Integer) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgHtmlBox(Prompt, Buttons, Title, Timeout, Nothing)
            Return ret
        End Function

        Public Function MyHtmlMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle, ByVal Title As Object) As MsgBoxResult
            CloseWaitDialog()
            If Title Is Nothing Then
                Title = Application.ProductName & " Message"
            End If
            Dim ret As MsgBoxResult = oMyMsgBox.MsgHtmlBox(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        Public Function MyHtmlMsgBox(ByVal Prompt As Object, ByVal Buttons As MsgBoxStyle) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgHtmlBox(Prompt, Buttons, Title, 0, Nothing)
            Return ret
        End Function

        Public Function MyHtmlMsgBox(ByVal Prompt As Object) As MsgBoxResult
            CloseWaitDialog()
            Dim Title As Object = Application.ProductName & " Message"
            Dim ret As MsgBoxResult = oMyMsgBox.MsgHtmlBox(Prompt, MsgBoxStyle.OkOnly, Title, 0, Nothing)
            Return ret
        End Function

        ''' <summary>
        ''' Error boxes take no title, buttons or parent form. The exception object and the timeout
        ''' go straight to MsgError, and the timeout is 0 when it is omitted.
        ''' </summary>
        Public Function MyErrorBox(ByVal exObject As Object, Optional ByVal TimeoutMiliseconds As Integer = 0) As MsgBoxResult
            CloseWaitDialog()
            Dim ret As MsgBoxResult = oMyMsgBox.MsgError(exObject, TimeoutMiliseconds)
            Return ret
        End Function

        ''' <summary>
        ''' Also passes an extra message with the error; the optional timeout still defaults to 0.
        ''' </summary>
        Public Function MyErrorBox(ByVal exObject As Object, ByVal ExtraMessage As String, Optional ByVal TimeoutMiliseconds As Integer = 0) As MsgBoxResult
            CloseWaitDialog()
            Dim ret As MsgBoxResult = oMyMsgBox.MsgError(exObject, ExtraMessage, TimeoutMiliseconds)
            Return ret
        End Function

    End Module

End Namespace
