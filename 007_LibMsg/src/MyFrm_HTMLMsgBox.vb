' Shows a modal message box that renders its prompt as HTML in a browser control and is driven by
' the Interaction.MsgBox style flags. The constructor decodes the MsgBoxStyle bits into an icon,
' up to three captioned buttons, the MsgBoxResult each button reports and a default result, and it
' can start a timer. Each button handler and the timer tick copy their stored result into
' mDialogResult and close the form. The ShowDialog overloads then return mDialogResult, so the
' constructor must finish before either one is called.
Imports Microsoft.VisualBasic.MsgBoxResult
Imports System.Windows


Public Class MyFrm_HtmlMsgBox

    ''' <summary>
    ''' ShowDialog returns this value, so a close that does not go through a button or the timer
    ''' (the title-bar X, for example) reports Cancel, or OK when only the Ok button is shown.
    ''' </summary>
    Private mDialogResult As DialogResult = DialogResult.Cancel
    ''' <summary>
    ''' Results that the left, middle and right buttons report, filled by the constructor for the
    ''' chosen button set; res_Defa is the result reported when the timer fires.
    ''' </summary>
    Private res_btnL As MsgBoxResult
    Private res_btnM As MsgBoxResult
    Private res_btnR As MsgBoxResult
    Private res_Defa As MsgBoxResult
    Private maxL As Integer = 0
    Private maxH As Integer = 0
    Private Const Prompt_TOP As Integer = 30
    Private Const Prompt_LEFT As Integer = 8
    Private Const BOTTOMMARGIN As Integer = 45


    Public Sub New(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = "Message for you", Optional Timeout As Integer = 0)


        ' This call is required by the designer.
        MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        ' Centers the button panel and then shifts it right by Prompt_LEFT; for a form 400 wide
        ' and a panel 200 wide, i = 100 and Left = 108.
        Dim i As Integer = CInt(Int((Width - PanelButtons.Width) / 2))
        PanelButtons.Left = i + Prompt_LEFT
        Me.Text = CStr(Title)
        Dim msgboxbutton As Integer = Buttons And MsgBoxStyle.Critical
        'imagine
        If (Buttons And MsgBoxStyle.Critical) = MsgBoxStyle.Critical Then
            imagine.EditValue = My.Resources._16xp_png_48
        End If
        Dim rnd As Integer
        Dim appo As String = ""
        ' The prompt is wrapped in a small monospace div; its text goes into the markup as-is, so
        ' any tags it contains are rendered by the browser control.
        appo = "</br><div style = ""font-family: 'Courier New', Courier, monospace; font-size: x-small;"">"
        If msgboxbutton = MsgBoxStyle.Critical Then
            appo &= String.Format("<p style=""color:#FF0000"">Trouble: {0}</p></br>", Prompt.ToString)
        Else
            appo &= String.Format("{0}</br>", Prompt.ToString)
        End If
        appo &= "</div>"
        WebBrowser1.DocumentText = appo

        If (Buttons And MsgBoxStyle.Exclamation) = MsgBoxStyle.Exclamation Then
            imagine.EditValue = My.Resources._48xp_png_48
        End If

        If (Buttons And MsgBoxStyle.Information) = MsgBoxStyle.Information Then
            ' Picks one of the 36 numbered images at random; BothBoundsRandoms includes both
            ' bounds, so every case from 1 to 36 can be chosen.
            rnd = BothBoundsRandoms(123, 1, 36)
            Select Case rnd
                Case 1
                    imagine.EditValue = My.Resources.image_68
                Case 2
                    imagine.EditValue = My.Resources.image_86
                Case 3
                    imagine.EditValue = My.Resources.image_87
                Case 4
                    imagine.EditValue = My.Resources.image_88
                Case 5
                    imagine.EditValue = My.Resources.image_92
                Case 6
                    imagine.EditValue = My.Resources.image_93
                Case 7
                    imagine.EditValue = My.Resources.image_106
                Case 8
                    imagine.EditValue = My.Resources.image_109
                Case 9
                    imagine.EditValue = My.Resources.image_110
                Case 10
                    imagine.EditValue = My.Resources.image_116
                Case 11
                    imagine.EditValue = My.Resources.image_118
                Case 12
                    imagine.EditValue = My.Resources.image_128
                Case 13
                    imagine.EditValue = My.Resources.image_183
                Case 14
                    imagine.EditValue = My.Resources.image_185
                Case 15
                    imagine.EditValue = My.Resources.image_186
                Case 16
                    imagine.EditValue = My.Resources.image_187
                Case 17
                    imagine.EditValue = My.Resources.image_191
                Case 18
                    imagine.EditValue = My.Resources.image_227
                Case 19
                    imagine.EditValue = My.Resources.image_230
                Case 20
                    imagine.EditValue = My.Resources.image_231
                Case 21
                    imagine.EditValue = My.Resources.image_232
                Case 22
                    imagine.EditValue = My.Resources.image_235
                Case 23
                    imagine.EditValue = My.Resources.image_237
                Case 24
                    imagine.EditValue = My.Resources.image_238
                Case 25
                    imagine.EditValue = My.Resources.image_272
                Case 26
                    imagine.EditValue = My.Resources.image_274
                Case 27
                    imagine.EditValue = My.Resources.image_279
                Case 28
                    imagine.EditValue = My.Resources.image_287
                Case 29
                    imagine.EditValue = My.Resources.image_306
                Case 30
                    imagine.EditValue = My.Resources.image_311
                Case 31
                    imagine.EditValue = My.Resources.image_360
                Case 32
                    imagine.EditValue = My.Resources.image_408
                Case 33
                    imagine.EditValue = My.Resources.image_410
                Case 34
                    imagine.EditValue = My.Resources.image_417
                Case 35
                    imagine.EditValue = My.Resources.image_418
                Case 36
                    imagine.EditValue = My.Resources.image_445
                Case Else
                    imagine.EditValue = My.Resources._64xp_png_48
            End Select
        End If

        ' &H70 masks all three icon bits, so only an exact Question (32) matches; Exclamation (48)
        ' shares the 32 bit but fails the comparison.
        If (Buttons And &H70) = MsgBoxStyle.Question Then
            imagine.EditValue = My.Resources._32xp_png_48
        End If

        Dim f As Boolean = False
        ' OK is the timeout result for the plain Ok box; the button-set blocks below replace it.
        res_Defa = OK

        ' These are bit tests, not exact matches, so several blocks can run for one style, and
        ' their order matters: RetryCancel (5) also passes the YesNo and OkCancel tests, and
        ' YesNoCancel (3) also passes OkCancel and AbortRetryIgnore. The last block that matches
        ' must be the real set so that it overwrites the captions and results left by earlier
        ' blocks.
        If (Buttons And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then
            btnL.Text = "&Yes"
            btnL.Visible = True
            btnR.Text = "&No"
            btnR.Visible = True
            MyBase.AcceptButton = btnL
            MyBase.CancelButton = btnR
            f = True
            res_btnL = Yes
            res_btnR = No

            ' OkOnly is 0, so Buttons And 0 is 0, which equals False; this test therefore always
            ' holds and starts the default at the left button's result.
            If (Buttons And MsgBoxStyle.OkOnly) = False Then res_Defa = Yes
            ' DefaultButton2 (256) and DefaultButton3 (512) change only the timeout result;
            ' AcceptButton stays btnL whatever these bits are.
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then res_Defa = No
        End If

        If (Buttons And MsgBoxStyle.OkCancel) = MsgBoxStyle.OkCancel Then
            btnL.Text = "&Ok"
            btnL.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True
            MyBase.AcceptButton = btnL
            MyBase.CancelButton = btnR
            f = True
            res_btnL = OK
            res_btnR = Cancel

            If (Buttons And MsgBoxStyle.OkOnly) = False Then res_Defa = OK
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then res_Defa = Cancel
        End If
        ' Runs after the YesNo and OkCancel blocks, which a RetryCancel value also matched, and
        ' replaces their captions and results.
        If (Buttons And MsgBoxStyle.RetryCancel) = MsgBoxStyle.RetryCancel Then
            btnL.Text = "&Retry"
            btnL.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True
            MyBase.AcceptButton = btnL
            MyBase.CancelButton = btnR
            f = True
            res_btnL = Retry
            res_btnR = Cancel

            If (Buttons And MsgBoxStyle.OkOnly) = False Then res_Defa = Retry
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then res_Defa = Cancel
        End If
        If (Buttons And MsgBoxStyle.AbortRetryIgnore) = MsgBoxStyle.AbortRetryIgnore Then
            btnL.Text = "&Abort"
            btnL.Visible = True
            btnM.Text = "&Retry"
            btnM.Visible = True
            btnR.Text = "&Ignore"
            btnR.Visible = True
            MyBase.AcceptButton = btnL
            MyBase.CancelButton = btnR
            f = True
            res_btnL = Abort
            res_btnM = Retry
            res_btnR = Ignore

            If (Buttons And MsgBoxStyle.OkOnly) = False Then res_Defa = Abort
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then res_Defa = Retry
            If (Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then res_Defa = Ignore
        End If
        ' Comes last so that, for YesNoCancel, it overwrites what the OkCancel and
        ' AbortRetryIgnore blocks set, including btnM's Retry caption.
        If (Buttons And MsgBoxStyle.YesNoCancel) = MsgBoxStyle.YesNoCancel Then
            btnL.Text = "&Yes"
            btnL.Visible = True
            btnM.Text = "&No"
            btnM.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True
            MyBase.AcceptButton = btnL
            MyBase.CancelButton = btnR
            f = True
            res_btnL = Yes
            res_btnM = No
            res_btnR = Cancel

            If (Buttons And MsgBoxStyle.OkOnly) = False Then res_Defa = Yes
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then res_Defa = No
            If (Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then res_Defa = Cancel
        End If
        ' f stays False only when none of the low three style bits is set, which is OkOnly; the
        ' lone Ok button sits in the middle and handles both Enter and Esc.
        If f = False Then
            btnM.Text = "&Ok"
            btnM.Visible = True
            MyBase.AcceptButton = btnM
            MyBase.CancelButton = btnM
            res_btnM = OK
            ' Because mDialogResult is preset to OK here, closing the Ok-only box with the
            ' title-bar X also reports OK.
            mDialogResult = DialogResult.OK
        End If
        ' Timer.Interval counts milliseconds, so Timeout is in milliseconds; zero or a negative
        ' value leaves the box open until the user closes it.
        If Timeout > 0 Then
            Timer1.Interval = Timeout
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns a random integer from lower to upper inclusive; the seed argument is not read, and
    ''' the Random instance is seeded from four cryptographic random bytes instead.
    ''' </summary>
    Private Function BothBoundsRandoms(ByVal seed As Integer, ByVal lower As Integer, ByVal upper As Integer) As Integer
        Dim rnd As Byte() = New Byte(3) {}
        Using provider As New Security.Cryptography.RNGCryptoServiceProvider()
            provider.GetBytes(rnd)
        End Using

        ' The four bytes become a full Int32 seed, which may be negative; Random accepts that.
        Dim iSeed As Integer = BitConverter.ToInt32(rnd, 0)

        ' Random.Next excludes its upper bound, so upper + 1 makes upper reachable: lower 1 and
        ' upper 36 give Next(1, 37), which returns 1 to 36.
        Return New Random(iSeed).Next(lower, upper + 1)
    End Function

    Private Sub btnL_Click(sender As Object, e As EventArgs) Handles btnL.Click
        ' MsgBoxResult and DialogResult share numeric values (OK 1, Cancel 2, Abort 3, Retry 4,
        ' Ignore 5, Yes 6, No 7), so the cast keeps the meaning of the result.
        mDialogResult = CType(res_btnL, DialogResult)
        MyBase.DialogResult = mDialogResult
        Me.Close()
    End Sub

    Private Sub btnM_Click(sender As Object, e As EventArgs) Handles btnM.Click
        mDialogResult = CType(res_btnM, DialogResult)
        MyBase.DialogResult = mDialogResult
        Me.Close()
    End Sub

    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        mDialogResult = CType(res_btnR, DialogResult)
        MyBase.DialogResult = mDialogResult
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires once Timeout milliseconds have passed and closes the box as if the default button had
    ''' been chosen.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        mDialogResult = CType(res_Defa, DialogResult)
        MyBase.DialogResult = mDialogResult
        Me.Close()
    End Sub
    ''' <summary>
    ''' Overloads with the same signature hides Form.ShowDialog only for calls made through this
    ''' class; a call made through a Form reference runs the base method. This overload also keeps
    ''' the box above other windows.
    ''' </summary>
    Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
        TopMost = True
        MyBase.ShowDialog()
        ' Returns the stored result rather than the base return value, so a close through the X
        ' reports the preset mDialogResult.
        Return mDialogResult
    End Function

    ''' <summary>
    ''' Unlike the overload without an owner, this one does not set TopMost.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window) As System.Windows.Forms.DialogResult
        MyBase.ShowDialog(owner)
        Return mDialogResult
    End Function
End Class
