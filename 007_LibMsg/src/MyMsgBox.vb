' Shows custom modal message dialogs and error dialogs and returns the button the user pressed.
' The three message methods differ only in the form they create: plain, multi-line memo, or HTML.
' Each picks an owner window the same way: the given ParentForm if it is still alive, otherwise
' the currently active form, otherwise no owner. MsgError first turns any object into a short
' message and a detailed text, reading SQL Server fields for SqlException and general fields for
' other exceptions, then shows them in MyFrm_Error. Every dialog is created inside Using, so it is
' disposed as soon as it closes.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class MyMsgBox



    ''' <summary>
    ''' Crea un MsgBox personalizado y sin sonido
    ''' </summary>
    ''' <param name="Prompt">Mensaje de texto</param>
    ''' <param name="Buttons">Tipo de Botones</param>
    ''' <param name="Title">Titulo de la ventana</param>
    ''' <param name="ParentForm">Ventana padre de la llamada</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = "Message for you", Optional ByVal TimeoutMiliseconds As Integer = 0, Optional ParentForm As Form = Nothing) As MsgBoxResult

        ' The Using block disposes the form after ShowDialog returns, even though the value leaves
        ' through Return. The DialogResult is handed back as a MsgBoxResult through the function's
        ' return type.
        Using frmMsgBox As New MyFrm_MsgBox(Prompt, Buttons, Title, TimeoutMiliseconds)
            If ParentForm IsNot Nothing Then
                ' A disposed form cannot own a dialog, so a closed ParentForm falls back to
                ' showing the dialog with no owner.
                If Not ParentForm.IsDisposed Then
                    Return frmMsgBox.ShowDialog(ParentForm)
                Else
                    Return frmMsgBox.ShowDialog()
                End If
            Else
                ' ActiveForm is held as Object, so IsDisposed and ShowDialog(fActive) are bound at
                ' run time rather than checked at compile time.
                Dim fActive As Object = Form.ActiveForm

                If fActive IsNot Nothing Then
                    If fActive.IsDisposed = False Then
                        Return frmMsgBox.ShowDialog(fActive)
                    Else
                        Return frmMsgBox.ShowDialog()
                    End If
                End If

                ' Reached only when no form of the application is active, so the dialog has no
                ' owner.
                Return frmMsgBox.ShowDialog()
            End If
        End Using
    End Function


    ''' <summary>
    ''' Crea un MsgBox personalizado y sin sonido con un cuadro de texto multilínea con Copiar al portapapeles
    ''' </summary>
    ''' <param name="Prompt">Mensaje de texto</param>
    ''' <param name="Buttons">Tipo de Botones</param>
    ''' <param name="Title">Titulo de la ventana</param>
    ''' <param name="ParentForm">Ventana padre de la llamada</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MsgBoxMemo(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = "Message for you", Optional ByVal TimeoutMiliseconds As Integer = 0, Optional ParentForm As Form = Nothing) As MsgBoxResult

        ' Same owner selection as MsgBox; only the form class differs.
        Using frmMsgBox As New MyFrm_MsgBoxMemo(Prompt, Buttons, Title, TimeoutMiliseconds)
            If ParentForm IsNot Nothing Then
                If Not ParentForm.IsDisposed Then
                    Return frmMsgBox.ShowDialog(ParentForm)
                Else
                    Return frmMsgBox.ShowDialog()
                End If
            Else
                Dim fActive As Object = Form.ActiveForm

                If fActive IsNot Nothing Then
                    If fActive.IsDisposed = False Then
                        Return frmMsgBox.ShowDialog(fActive)
                    Else
                        Return frmMsgBox.ShowDialog()
                    End If
                End If

                Return frmMsgBox.ShowDialog()
            End If
        End Using
    End Function


    ''' <summary>
    ''' Crea un MsgBox personalizado y sin sonido con un cuadro de texto multilínea con Copiar al portapapeles
    ''' </summary>
    ''' <param name="Prompt">Mensaje de texto</param>
    ''' <param name="Buttons">Tipo de Botones</param>
    ''' <param name="Title">Titulo de la ventana</param>
    ''' <param name="ParentForm">Ventana padre de la llamada</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MsgHtmlBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = "Message for you", Optional ByVal TimeoutMiliseconds As Integer = 0, Optional ParentForm As Form = Nothing) As MsgBoxResult

        ' Same owner selection as MsgBox, with the HTML form.
        Using frmMsgBox As New MyFrm_HtmlMsgBox(Prompt, Buttons, Title, TimeoutMiliseconds)
            If ParentForm IsNot Nothing Then
                If Not ParentForm.IsDisposed Then
                    Return frmMsgBox.ShowDialog(ParentForm)
                Else
                    Return frmMsgBox.ShowDialog()
                End If
            Else
                Dim fActive As Object = Form.ActiveForm

                If fActive IsNot Nothing Then
                    If fActive.IsDisposed = False Then
                        Return frmMsgBox.ShowDialog(fActive)
                    Else
                        Return frmMsgBox.ShowDialog()
                    End If
                End If

                Return frmMsgBox.ShowDialog()
            End If
        End Using
    End Function


    ''' <summary>
    ''' Muestra un cuadro de diálogo con la información del Error
    ''' </summary>
    ''' <param name="exObject">Excepción que se produce</param>
    ''' <remarks></remarks>
    Public Function MsgError(ByVal exObject As Object, Optional ByVal TimeoutMiliseconds As Integer = 0) As DialogResult
        Dim ErrorHtmlDescription As String = ""
        Dim ErrorShortDescription As String = ""

        ' SqlException derives from Exception, so it must be tested first; with the branches
        ' swapped the server, procedure and line fields would never be shown.
        If TypeOf exObject Is SqlException Then
            Dim ex As SqlException = DirectCast(exObject, SqlException)
            ErrorShortDescription = ex.Message
            ErrorHtmlDescription = ex.Message
            ErrorHtmlDescription += vbNewLine & "ErrNumber: " & ex.Number.ToString
            ErrorHtmlDescription += vbNewLine & "ErrSource: " & ex.Source
            ErrorHtmlDescription += vbNewLine & "ErrProcedure: " & ex.Procedure
            ErrorHtmlDescription += vbNewLine & "ErrLineNumber: " & ex.LineNumber.ToString
            ErrorHtmlDescription += vbNewLine & "ErrServer: " & ex.Server
            ErrorHtmlDescription += vbNewLine & "ErrStackTrace: " & ex.StackTrace
            ErrorHtmlDescription += vbNewLine & "ErrTargetSite: " & ex.TargetSite.ToString
            ErrorHtmlDescription += vbNewLine
            ErrorHtmlDescription += vbNewLine

            ' Adds one block per server error after the blank line. With two errors the text gets
            ' "Index #0", its Message and ErrNumber, then the same three lines for "Index #1".
            For i As Int32 = 0 To ex.Errors.Count - 1
                ErrorHtmlDescription += "Index #" & i & _
                    vbNewLine & "Message: " & ex.Errors(i).Message & _
                    vbNewLine & "ErrNumber: " & ex.Errors(i).Number & _
                    vbNewLine
            Next

        ElseIf TypeOf exObject Is Exception Then
            Dim ex As Exception = DirectCast(exObject, Exception)
            ErrorShortDescription = ex.Message
            ErrorHtmlDescription = ex.Message
            ' Each field is added only when it is not Nothing, so a thrown-but-bare exception
            ' yields just its message plus two trailing line breaks.
            If ex.Source IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrSource: " & ex.Source
            End If
            If ex.InnerException IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrInnerException: " & ex.InnerException.ToString
            End If
            If ex.StackTrace IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrStackTrace: " & ex.StackTrace
            End If
            If ex.TargetSite IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrTargetSite: " & ex.TargetSite.ToString
            End If
            ErrorHtmlDescription += vbNewLine
            ErrorHtmlDescription += vbNewLine

        Else
            ' Objects that are not exceptions show only their ToString text, and an empty detail
            ' string tells the error form that there is no detail.
            Try
                ErrorShortDescription = exObject.ToString
                ErrorHtmlDescription = "" 'Indico que no tiene detalle de error
            Catch ex As Exception
                ' If ToString itself throws, the short text falls back to the object's type name.
                ErrorShortDescription = String.Format("Error getting Error Info: {0}!", exObject.GetType.ToString)
                ErrorHtmlDescription = "" 'Indico que no tiene detalle de error
            End Try

        End If

        ' Unlike the message methods, the error dialog is shown with no owner window.
        Using msg As New MyFrm_Error(ErrorShortDescription, ErrorHtmlDescription, TimeoutMiliseconds)

            Return msg.ShowDialog()
        End Using
    End Function


    ''' <summary>
    ''' Muestra un cuadro de diálogo con la información del Error
    ''' </summary>
    ''' <param name="exObject">Excepción que se produce</param>
    ''' <remarks></remarks>
    Public Function MsgError(ByVal exObject As Object, ByVal ExtraMessage As String, Optional ByVal TimeoutMiliseconds As Integer = 0) As DialogResult
        Dim ErrorHtmlDescription As String = ""
        Dim ErrorShortDescription As String = ""

        If TypeOf exObject Is SqlException Then
            Dim ex As SqlException = DirectCast(exObject, SqlException)
            ' A blank or all-space ExtraMessage is ignored. Otherwise it goes first, then a blank
            ' line, then the exception message: "Saving order" and "Timeout expired" give "Saving
            ' order", an empty line, "Timeout expired".
            If ExtraMessage Is DBNull.Value OrElse ExtraMessage Is Nothing OrElse ExtraMessage.Trim = "" Then
                ErrorShortDescription = ex.Message
            Else
                ErrorShortDescription = String.Format("{1}{0}{0}{2}", vbNewLine, ExtraMessage, ex.Message)
            End If
            ErrorHtmlDescription = ex.Message
            ErrorHtmlDescription += vbNewLine & "ErrNumber: " & ex.Number.ToString
            ErrorHtmlDescription += vbNewLine & "ErrSource: " & ex.Source
            ErrorHtmlDescription += vbNewLine & "ErrProcedure: " & ex.Procedure
            ErrorHtmlDescription += vbNewLine & "ErrLineNumber: " & ex.LineNumber.ToString
            ErrorHtmlDescription += vbNewLine & "ErrServer: " & ex.Server
            ErrorHtmlDescription += vbNewLine & "ErrStackTrace: " & ex.StackTrace
            ErrorHtmlDescription += vbNewLine & "ErrTargetSite: " & ex.TargetSite.ToString
            ErrorHtmlDescription += vbNewLine
            ErrorHtmlDescription += vbNewLine

            For i As Int32 = 0 To ex.Errors.Count - 1
                ErrorHtmlDescription += "Index #" & i & _
                    vbNewLine & "Message: " & ex.Errors(i).Message & _
                    vbNewLine & "ErrNumber: " & ex.Errors(i).Number & _
                    vbNewLine
            Next

        ElseIf TypeOf exObject Is Exception Then
            ' In this overload ExtraMessage only reaches the SqlException branch, and Source and
            ' StackTrace are appended without a check; joining Nothing in Visual Basic yields an
            ' empty string, so the label then appears alone.
            Dim ex As Exception = DirectCast(exObject, Exception)
            ErrorShortDescription = ex.Message
            ErrorHtmlDescription = ex.Message
            ErrorHtmlDescription += vbNewLine & "ErrSource: " & ex.Source
            If ex.InnerException IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrInnerException: " & ex.InnerException.ToString
            End If
            ErrorHtmlDescription += vbNewLine & "ErrStackTrace: " & ex.StackTrace
            If ex.TargetSite IsNot Nothing Then
                ErrorHtmlDescription += vbNewLine & "ErrTargetSite: " & ex.TargetSite.ToString
            End If
            ErrorHtmlDescription += vbNewLine
            ErrorHtmlDescription += vbNewLine

        Else
            Try
                ErrorShortDescription = exObject.ToString
                ErrorHtmlDescription = ""
            Catch ex As Exception
                ErrorShortDescription = String.Format("Error getting Error Info: {0}!", exObject.GetType.ToString)
                ErrorHtmlDescription = "" 'Indico que no tiene detalle de error
            End Try

        End If

        ' Both overloads end the same way: the built texts go to MyFrm_Error and its DialogResult
        ' is returned.
        Using msg As New MyFrm_Error(ErrorShortDescription, ErrorHtmlDescription, TimeoutMiliseconds)

            Return msg.ShowDialog()
        End Using
    End Function

End Class
