' A modal message box built from a prompt, a MsgBoxStyle flag set, a title and an optional timeout
' in milliseconds. The constructor reads the icon bits to choose the picture and the button bits
' to set the labels of up to three buttons, storing which MsgBoxResult each button returns and
' which result applies on timeout. Each button click and the timer tick copy their stored result
' into mDialogResult and close the form. The ShowDialog overloads then return that field.
Imports System.Text
Imports Microsoft.VisualBasic.CompilerServices
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

''' <summary> MessageBox MY Needs XtraEditor + My.Resources</summary>
Public Class MyFrm_MsgBoxMemo

    ''' <summary>
    ''' ShowDialog returns this field, not the base DialogResult. It stays Cancel, or OK when only
    ''' the Ok button is shown, when the form closes without a button or the timer, such as through
    ''' the title-bar close box or Alt+F4.
    ''' </summary>
    Private mDialogResult As DialogResult = DialogResult.Cancel
    ''' <summary>
    ''' Results returned by the left, middle and right buttons, and res_Defa for when the timer
    ''' fires; all are filled only by the constructor.
    ''' </summary>
    Private res_btnL, res_btnM, res_btnR, res_Defa As MsgBoxResult

    Private maxL As Integer = 0
    Private maxH As Integer = 0
    Private Const Prompt_TOP As Integer = 30
    Private Const Prompt_LEFT As Integer = 8
    Private Const BOTTOMMARGIN As Integer = 45

    Public Sub New(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = "Message for you", Optional Timeout As Integer = 0)
        AutoScaleMode = AutoScaleMode.Dpi
        InitializeComponent()
        AutoScaleMode = AutoScaleMode.Dpi
        ' Centres the button panel by integer division. For example, a Width of 400 and a panel
        ' 240 wide gives 80, and the panel Left becomes 88 after the prompt offset.
        Dim xLeft As Integer = Int((Width - PanelButtons.Width) / 2)
        PanelButtons.Left = xLeft + Prompt_LEFT
        Text = CStr(Title)

        ' Exclamation (48) contains the Critical bit (16), so an Exclamation style first gets this
        ' picture and is then overwritten by the next check.
        If (Buttons And MsgBoxStyle.Critical) = MsgBoxStyle.Critical Then
            imagine.EditValue = My.Resources._16xp_png_48
        End If
        txtMessage.Text = CStr(Prompt)
        If (Buttons And MsgBoxStyle.Exclamation) = MsgBoxStyle.Exclamation Then
            imagine.EditValue = My.Resources._48xp_png_48
        End If
        If (Buttons And MsgBoxStyle.Information) = MsgBoxStyle.Information Then

            '---------------------------

            Select Case BothBoundsRandoms(123, 1, 36)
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
            '------------------------
        End If
        ' Masking with Exclamation (48) and comparing to Question (32) holds only when the 32 bit
        ' is set and the 16 bit is clear.
        If (Buttons And MsgBoxStyle.Exclamation) = MsgBoxStyle.Question Then
            imagine.EditValue = My.Resources._32xp_png_48            '----------------------------
        End If


        Dim done As Boolean = False


        res_Defa = MsgBoxResult.Ok
        ' The button styles share bits (OkCancel 1, AbortRetryIgnore 2, YesNoCancel 3, YesNo 4,
        ' RetryCancel 5), so several blocks can match one style and the last match wins.
        ' RetryCancel (5) also matches YesNo and OkCancel, and YesNoCancel (3) also matches
        ' OkCancel and AbortRetryIgnore.
        If (Buttons And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then
            btnL.Text = "&Yes"
            btnL.Visible = True
            btnR.Text = "&No"
            btnR.Visible = True

            AcceptButton = btnL
            CancelButton = btnR
            done = True
            res_btnL = MsgBoxResult.Yes
            res_btnR = MsgBoxResult.No
            ' OkOnly is zero, so this test holds for any style.
            If (Buttons And MsgBoxStyle.OkOnly) = MsgBoxStyle.OkOnly Then
                res_Defa = MsgBoxResult.Yes
            End If
            ' DefaultButton2 chooses the right-hand result as the result returned on timeout.
            If ((Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2) Then
                res_Defa = MsgBoxResult.No

            End If


        End If
        If (Buttons And MsgBoxStyle.OkCancel) = MsgBoxStyle.OkCancel Then
            btnL.Text = "&Ok"
            btnL.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True

            AcceptButton = btnL
            CancelButton = btnR
            done = True

            res_btnL = MsgBoxResult.Ok
            res_btnR = MsgBoxResult.Cancel

            ' Resets the timeout result, so an earlier matching block's default does not leak into
            ' this style.
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then
                res_Defa = MsgBoxResult.Ok
            End If
            If ((Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2) Then
                res_Defa = MsgBoxResult.Cancel
            End If


        End If

        If (Buttons And MsgBoxStyle.RetryCancel) = MsgBoxStyle.RetryCancel Then
            btnL.Text = "&Retry"
            btnL.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True

            AcceptButton = btnL
            CancelButton = btnR
            done = True
            res_btnL = MsgBoxResult.Retry
            res_btnR = MsgBoxResult.Cancel

            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then
                res_Defa = MsgBoxResult.Retry
            End If
            If ((Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2) Then
                res_Defa = MsgBoxResult.Cancel
            End If


        End If


        If (Buttons And MsgBoxStyle.AbortRetryIgnore) = MsgBoxStyle.AbortRetryIgnore Then
            btnL.Text = "&Abort"
            btnL.Visible = True
            btnM.Text = "&Retry"
            btnM.Visible = True
            btnR.Text = "&Ignore"
            btnR.Visible = True

            AcceptButton = btnL
            CancelButton = btnR
            done = True
            res_btnL = MsgBoxResult.Abort
            res_btnM = MsgBoxResult.Retry
            res_btnR = MsgBoxResult.Ignore

            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then
                res_Defa = MsgBoxResult.Abort
            End If
            If ((Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2) Then
                res_Defa = MsgBoxResult.Retry
            End If
            ' DefaultButton3 is 512 and DefaultButton2 is 256, and they share no bit, so this
            ' check runs independently and overrides DefaultButton2 only when both bits are
            ' present.
            If ((Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3) Then
                res_Defa = MsgBoxResult.Ignore
            End If


        End If

        If (Buttons And MsgBoxStyle.YesNoCancel) = MsgBoxStyle.YesNoCancel Then
            btnL.Text = "&Yes"
            btnL.Visible = True
            btnM.Text = "&No"
            btnM.Visible = True
            btnR.Text = "&Cancel"
            btnR.Visible = True

            AcceptButton = btnL
            CancelButton = btnR
            done = True
            res_btnL = MsgBoxResult.Yes
            res_btnM = MsgBoxResult.No
            res_btnR = MsgBoxResult.Cancel

            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then
                res_Defa = MsgBoxResult.Yes
            End If
            If ((Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2) Then
                res_Defa = MsgBoxResult.No
            End If
            If ((Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3) Then
                res_Defa = MsgBoxResult.Cancel
            End If


        End If


        ' No button block matched (OkOnly), so only the middle button is shown, and it serves as
        ' both Enter and Escape target.
        If Not done Then
            btnM.Text = "&Ok"
            btnM.Visible = True
            AcceptButton = btnM
            CancelButton = btnM
            res_btnM = MsgBoxResult.Ok
            mDialogResult = DialogResult.OK
        End If

        ' Interval is in milliseconds; a Timeout of 5000 closes the box after five seconds with
        ' res_Defa. Zero or a negative value leaves the box open until the user acts.
        If Timeout > 0 Then
            Timer1.Interval = Timeout
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns an integer from lower to upper inclusive. Four bytes from the cryptographic provider
    ''' become an Int32 seed for a new Random, and upper + 1 is needed because Random.Next excludes
    ''' its upper bound; for (1, 36) the result is 1 to 36.
    ''' </summary>
    Private Function BothBoundsRandoms(ByVal seed As Integer, ByVal lower As Integer, ByVal upper As Integer) As Integer

        Dim randBytes(3) As Byte
        Using provider As New RNGCryptoServiceProvider()
            provider.GetBytes(randBytes)
        End Using

        Dim value As Integer = BitConverter.ToInt32(randBytes, 0)
        Dim rand2 As New Random(value)

        Return rand2.Next(lower, upper + 1)
    End Function
    ''' <summary>
    ''' MsgBoxResult and DialogResult members share numeric values (Ok 1 through No 7), so assigning
    ''' one to the other keeps its meaning. Setting the form's DialogResult also ends a modal loop,
    ''' and Close follows it.
    ''' </summary>
    Private Sub btnL_Click(sender As Object, e As EventArgs) Handles btnL.Click
        mDialogResult = res_btnL
        Me.DialogResult = res_btnL
        Me.Close()
    End Sub

    Private Sub btnM_Click(sender As Object, e As EventArgs) Handles btnM.Click
        mDialogResult = res_btnM
        Me.DialogResult = res_btnM
        Me.Close()
    End Sub

    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        mDialogResult = res_btnR
        Me.DialogResult = res_btnR
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same path as a button click, but uses the style's default result, so a timeout answers as if
    ''' the default button had been pressed.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        mDialogResult = res_Defa
        Me.DialogResult = res_Defa
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shadows hides rather than overrides, so a call through a Form-typed reference reaches the
    ''' base method and gets the base DialogResult instead of mDialogResult. Only this overload
    ''' makes the box TopMost.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        Me.TopMost = True
        MyBase.ShowDialog()
        Return mDialogResult
    End Function

    ''' <summary>
    ''' Blocks until the box closes, then returns the result stored by the last button, the timer or
    ''' the constructor default.
    ''' </summary>
    Public Shadows Function ShowDialog(owner As IWin32Window) As DialogResult
        ' Modal
        MyBase.ShowDialog(owner)
        Return mDialogResult
    End Function
End Class
