' Holds up to two wait dialogs in shared module fields, dlg and dlgB, with helpers to create,
' update and close them. A Create helper builds a dialog only when its field is Nothing; otherwise
' it only changes the caption of the existing one, so the other constructor arguments are ignored
' when a dialog is reused. The Set helpers skip any field that is Nothing. CloseWaitDialog closes,
' disposes and clears both fields, which lets the next Create build a fresh dialog.
Namespace MyWaitDialog

    Public Module ModuleUtilsWaitDialog

        ''' <summary>
        ''' These fields are shared by all callers; the message-box helpers also clear them through
        ''' CloseWaitDialog.
        ''' </summary>
        Public dlg As LibMsg.Utils.WaitDialogForm = Nothing
        Public dlgB As LibMsg.Utils.WaitDialogFormB = Nothing

        Sub CreateWaitDialog(ByVal fcaption As String)
            If dlg Is Nothing Then
                dlg = New LibMsg.Utils.WaitDialogForm(fcaption)
            Else
                dlg.Caption = fcaption
            End If
        End Sub

        ''' <summary>
        ''' When a dialog already exists, ftitle is ignored and only the caption changes; use
        ''' SetWaitDialogTitle to change the title.
        ''' </summary>
        Sub CreateWaitDialog(ByVal fcaption As String, ByVal ftitle As String)
            If dlg Is Nothing Then
                dlg = New LibMsg.Utils.WaitDialogForm(fcaption, ftitle)
            Else
                dlg.Caption = fcaption
            End If
        End Sub

        ''' <summary>
        ''' showprogress takes effect only when the dialog is first created; an existing dialog
        ''' keeps the setup it was built with.
        ''' </summary>
        Sub CreateWaitDialog(ByVal fcaption As String, ByVal showprogress As Boolean)
            If dlg Is Nothing Then
                dlg = New LibMsg.Utils.WaitDialogForm(fcaption, showprogress)
            Else
                dlg.Caption = fcaption
            End If
        End Sub

        Sub CreateWaitDialog(ByVal fcaption As String, ByVal ftitle As String, ByVal showprogress As Boolean)
            If dlg Is Nothing Then
                dlg = New LibMsg.Utils.WaitDialogForm(fcaption, ftitle, showprogress)
            Else
                dlg.Caption = fcaption
            End If
        End Sub

        Sub CloseWaitDialog()
            ' Setting the field to Nothing after Dispose lets a later Create build a new dialog
            ' instead of updating a disposed one.
            If (Not dlg Is Nothing) AndAlso (TypeOf dlg Is LibMsg.Utils.WaitDialogForm) Then
                dlg.Close()
                dlg.Dispose()
                dlg = Nothing
            End If
            If (Not dlgB Is Nothing) AndAlso (TypeOf dlgB Is LibMsg.Utils.WaitDialogFormB) Then
                dlgB.Close()
                dlgB.Dispose()
                dlgB = Nothing
            End If
        End Sub

        Sub SetWaitDialogCaption(ByVal fcaption As String)
            If (Not dlg Is Nothing) AndAlso (TypeOf dlg Is LibMsg.Utils.WaitDialogForm) Then
                dlg.Caption = fcaption
            End If
            If (Not dlgB Is Nothing) AndAlso (TypeOf dlgB Is LibMsg.Utils.WaitDialogFormB) Then
                dlgB.Caption = fcaption
            End If
        End Sub
        Sub SetWaitDialogTitle(ByVal ftitle As String)
            If (Not dlg Is Nothing) AndAlso (TypeOf dlg Is LibMsg.Utils.WaitDialogForm) Then
                dlg.Title = ftitle
            End If
            If (Not dlgB Is Nothing) AndAlso (TypeOf dlgB Is LibMsg.Utils.WaitDialogFormB) Then
                dlgB.Title = ftitle
            End If
        End Sub

        ''' <summary>
        ''' For dlgB, the Double is converted with CInt, which rounds to the nearest integer with
        ''' halves going to even. For example, 42.5 becomes 42 and 42.6 becomes 43, and the value is
        ''' passed with a total of 0.
        ''' </summary>
        Sub SetProgressWaitDialog(ByVal fprogress As Double)
            If (Not dlg Is Nothing) AndAlso (TypeOf dlg Is LibMsg.Utils.WaitDialogForm) Then
                dlg.Progress = fprogress
            End If
            If (Not dlgB Is Nothing) AndAlso (TypeOf dlgB Is LibMsg.Utils.WaitDialogFormB) Then
                dlgB.ShowProgress(CInt(fprogress), 0)
            End If
        End Sub

        Sub CreateWaitDialogB(ByVal fcaption As String, ByVal ftitle As String, ByVal showprogress As Boolean, ByVal showgraph As Boolean)
            If dlgB Is Nothing Then
                ' The parent form passed to the B dialog is always Nothing.
                Dim mParentForm As System.Windows.Forms.Form = Nothing
                dlgB = New LibMsg.Utils.WaitDialogFormB(mParentForm, fcaption, ftitle, showprogress, showgraph)
            Else
                ' As with dlg, an existing B dialog only gets its caption updated; the title,
                ' progress and graph flags are ignored.
                dlgB.Caption = fcaption
            End If
        End Sub

        ''' <summary>
        ''' This overload updates only dlgB and leaves dlg untouched, unlike the Double overload,
        ''' which updates both.
        ''' </summary>
        Sub SetProgressWaitDialog(ByVal fprogress As Integer, ByVal fprogressTotal As Integer)
            If (Not dlgB Is Nothing) AndAlso (TypeOf dlgB Is LibMsg.Utils.WaitDialogFormB) Then
                dlgB.ShowProgress(fprogress, fprogressTotal)
            End If
        End Sub

    End Module

End Namespace
