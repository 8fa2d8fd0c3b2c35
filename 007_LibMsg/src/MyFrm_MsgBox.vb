' Builds a custom message box form from a prompt, a MsgBoxStyle value, a title and an optional
' timeout. The constructor splits the prompt into one label per line, sizes the form and the
' button panel from those labels, chooses an icon from the style's icon bits and sets up one, two
' or three buttons with their MsgBoxResult values. Button clicks and the timer tick copy the
' stored result into mDialogResult and DialogResult and then close the form. Both ShowDialog
' overloads return mDialogResult, which only the constructor and these handlers set.
Option Explicit On

Imports System.Security.Cryptography


Public Class MyFrm_MsgBox

    ''' <summary>
    ''' Value returned by the ShowDialog overloads; each click or tick handler overwrites it before
    ''' closing.
    ''' </summary>
    Private mDialogResult As DialogResult = DialogResult.Cancel
    Private res_btnL As MsgBoxResult

    Private res_btnM As MsgBoxResult
    Private res_btnR As MsgBoxResult

    ''' <summary>
    ''' Read only by the timer tick, so the DefaultButton flags decide only the result of a timeout,
    ''' while Enter still activates the accept button set below.
    ''' </summary>
    Private res_Defa As MsgBoxResult
    ''' <summary>
    ''' Layout accumulators in pixels: the widest label and the bottom edge of the prompt text.
    ''' </summary>
    Private maxL As Integer = 0
    Private maxH As Integer = 0
    Const Prompt_TOP As Integer = 30
    Const Prompt_LEFT As Integer = 8
    Const BOTTOMMARGIN As Integer = 45
    Public Sub New(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly,
      Optional Title As Object = "Message for you",
      Optional Timeout As Integer = 0)

        MyBase.New
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi

        InitializeComponent()
        ' The second assignment is the one in effect once construction ends.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi

        ' "\n" in a Visual Basic string is a literal backslash followed by n, so callers can mark
        ' line breaks in plain text with it.
        Prompt = Prompt.ToString().Replace("\n", vbNewLine)

        Me.txtPrompt.Text = Prompt
        Dim i As Integer
        For i = 0 To Me.txtPrompt.Lines.GetLength(0) - 1
            Dim lbl As New System.Windows.Forms.Label
            Me.XtraScrollableControl1.Controls.Add(lbl)
            lbl.AutoSize = True
            lbl.Text = Trim(txtPrompt.Lines(i))
            lbl.Left = Prompt_LEFT
            ' Lines are stacked at a fixed 16-pixel step whatever each label's own height is.
            lbl.Top = Prompt_TOP + i * 16
            lbl.Visible = True
            If maxL < lbl.Width Then maxL = lbl.Width
            ' Overwritten on each pass, so it ends as the bottom edge of the last label.
            maxH = lbl.Top + lbl.Height

        Next
        maxL += 16
        ' Enforces a minimum text area height, so short prompts still leave room for the icon.
        If maxH < 116 Then maxH = 116

        Dim ww As Integer
        ' Worked example: a widest label of 300 gives maxL 316 and ww 329. A 250-wide panel needs
        ' only 270, so ww stays 329, then gains 8 plus the scroll area's Left before the cap of
        ' 800.
        ww = maxL + 13
        If ww < Me.PanelButtons.Width + 20 Then ww = Me.PanelButtons.Width + 20
        ww += Prompt_LEFT + Me.XtraScrollableControl1.Left
        If ww > 800 Then ww = 800
        Me.Width = ww


        ' Centres the panel on the form width and then shifts it right by Prompt_LEFT, to match
        ' the text indent.
        Dim panelLeft As Integer = Int((Me.Width - Me.PanelButtons.Width) / 2)

        Me.PanelButtons.Left = panelLeft + Prompt_LEFT
        Me.PanelButtons.Top = maxH + 14

        ' Example: maxH 116 puts the panel at 130; with a 40-pixel panel, the form height becomes
        ' 130+40+45 = 215. Past 640, the panel is pulled up so that its bottom stays 45 pixels
        ' above the form's bottom.
        Dim dynBottomMargin As Integer = Me.PanelButtons.Top + Me.PanelButtons.Height + BOTTOMMARGIN
        If dynBottomMargin > 640 Then dynBottomMargin = 640
        Me.PanelButtons.Top = dynBottomMargin - Me.PanelButtons.Height - BOTTOMMARGIN

        Me.Height = dynBottomMargin

        Me.Text = Title

        ' Keeps only the icon bits; for example YesNo Or Exclamation = 4 Or 48 = 52 masks to 48.
        ' Because Exclamation (48) contains the Critical (16) and Question (32) bits, equality
        ' tests rather than bit tests keep the four icons apart.
        Dim iconStyle As MsgBoxStyle = Buttons And (MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Information)
        If iconStyle = MsgBoxStyle.Critical Then
            Me.imagine.EditValue = My.Resources._16xp_png_48
        End If
        If iconStyle = MsgBoxStyle.Exclamation Then
            Me.imagine.EditValue = My.Resources._48xp_png_48
        End If
        If iconStyle = MsgBoxStyle.Information Then
            ' Information boxes show one of 36 images picked at random on each construction.
            Dim ir = BothBoundsRandoms(123, 1, 36)
            Select Case ir
                Case 1
                    Me.imagine.EditValue = My.Resources.image_68
                Case 2
                    Me.imagine.EditValue = My.Resources.image_86
                Case 3
                    Me.imagine.EditValue = My.Resources.image_87
                Case 4
                    Me.imagine.EditValue = My.Resources.image_88
                Case 5
                    Me.imagine.EditValue = My.Resources.image_92
                Case 6
                    Me.imagine.EditValue = My.Resources.image_93
                Case 7
                    Me.imagine.EditValue = My.Resources.image_106
                Case 8
                    Me.imagine.EditValue = My.Resources.image_109
                Case 9
                    Me.imagine.EditValue = My.Resources.image_110
                Case 10
                    Me.imagine.EditValue = My.Resources.image_116
                Case 11
                    Me.imagine.EditValue = My.Resources.image_118
                Case 12
                    Me.imagine.EditValue = My.Resources.image_128
                Case 13
                    Me.imagine.EditValue = My.Resources.image_183
                Case 14
                    Me.imagine.EditValue = My.Resources.image_185
                Case 15
                    Me.imagine.EditValue = My.Resources.image_186
                Case 16
                    Me.imagine.EditValue = My.Resources.image_187
                Case 17
                    Me.imagine.EditValue = My.Resources.image_191
                Case 18
                    Me.imagine.EditValue = My.Resources.image_227
                Case 19
                    Me.imagine.EditValue = My.Resources.image_230
                Case 20
                    Me.imagine.EditValue = My.Resources.image_231
                Case 21
                    Me.imagine.EditValue = My.Resources.image_232
                Case 22
                    Me.imagine.EditValue = My.Resources.image_235
                Case 23
                    Me.imagine.EditValue = My.Resources.image_237
                Case 24
                    Me.imagine.EditValue = My.Resources.image_238
                Case 25
                    Me.imagine.EditValue = My.Resources.image_272
                Case 26
                    Me.imagine.EditValue = My.Resources.image_274
                Case 27
                    Me.imagine.EditValue = My.Resources.image_279
                Case 28
                    Me.imagine.EditValue = My.Resources.image_287
                Case 29
                    Me.imagine.EditValue = My.Resources.image_306
                Case 30
                    Me.imagine.EditValue = My.Resources.image_311
                Case 31
                    Me.imagine.EditValue = My.Resources.image_360
                Case 32
                    Me.imagine.EditValue = My.Resources.image_408
                Case 33
                    Me.imagine.EditValue = My.Resources.image_410
                Case 34
                    Me.imagine.EditValue = My.Resources.image_417
                Case 35
                    Me.imagine.EditValue = My.Resources.image_418
                Case 36
                    Me.imagine.EditValue = My.Resources.image_445
                ' Reached only for a value outside 1 to 36.
                Case Else
                    Me.imagine.EditValue = My.Resources._64xp_png_48
            End Select
        End If
        If iconStyle = MsgBoxStyle.Question Then
            Me.imagine.EditValue = My.Resources._32xp_png_48
        End If
        ' Ends True once any button-set block below matches; False leaves the single Ok button.
        Dim NeedOk As Boolean = False ' no buttons
        Me.res_Defa = vbOK
        ' These tests are bitwise, so several blocks can match, and later blocks overwrite earlier
        ' ones. YesNoCancel (3) also matches OkCancel (1) and AbortRetryIgnore (2) but ends as
        ' Yes/No/Cancel. RetryCancel (5) also matches YesNo (4) and OkCancel but ends as
        ' Retry/Cancel.
        If (Buttons And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then
            Me.btnL.Text = "&Yes"
            Me.btnL.Visible = True
            Me.btnR.Text = "&No"
            Me.btnR.Visible = True
            Me.AcceptButton = Me.btnL
            Me.CancelButton = Me.btnR
            NeedOk = True
            Me.res_btnL = MsgBoxResult.Yes
            Me.res_btnR = MsgBoxResult.No
            ' OkOnly is 0, so this test always holds and each matched block first makes its left
            ' button the timeout default.
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then Me.res_Defa = MsgBoxResult.Yes
            ' For two-button sets, DefaultButton2 selects the right button and DefaultButton3 is
            ' ignored.
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Me.res_Defa = MsgBoxResult.No
        End If

        If (Buttons And MsgBoxStyle.OkCancel) = MsgBoxStyle.OkCancel Then
            Me.btnL.Text = "&Ok"
            Me.btnL.Visible = True
            Me.btnR.Text = "&Cancel"
            Me.btnR.Visible = True
            Me.AcceptButton = Me.btnL
            Me.CancelButton = Me.btnR
            NeedOk = True
            Me.res_btnL = MsgBoxResult.Ok
            Me.res_btnR = MsgBoxResult.Cancel
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then Me.res_Defa = MsgBoxResult.Ok
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Me.res_Defa = MsgBoxResult.Cancel
        End If

        If (Buttons And MsgBoxStyle.RetryCancel) = MsgBoxStyle.RetryCancel Then
            Me.btnL.Text = "&Retry"
            Me.btnL.Visible = True
            Me.btnR.Text = "&Cancel"
            Me.btnR.Visible = True
            Me.AcceptButton = Me.btnL
            Me.CancelButton = Me.btnR
            NeedOk = True
            Me.res_btnL = MsgBoxResult.Retry
            Me.res_btnR = MsgBoxResult.Cancel
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then Me.res_Defa = MsgBoxResult.Retry
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Me.res_Defa = MsgBoxResult.Cancel
        End If

        If (Buttons And MsgBoxStyle.AbortRetryIgnore) = MsgBoxStyle.AbortRetryIgnore Then
            Me.btnL.Text = "&Abort"
            Me.btnL.Visible = True
            Me.btnM.Text = "&Retry"
            Me.btnM.Visible = True
            Me.btnR.Text = "&Ignore"
            Me.btnR.Visible = True
            Me.AcceptButton = Me.btnL
            Me.CancelButton = Me.btnR
            NeedOk = True
            Me.res_btnL = MsgBoxResult.Abort
            Me.res_btnM = MsgBoxResult.Retry
            Me.res_btnR = MsgBoxResult.Ignore
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then Me.res_Defa = MsgBoxResult.Abort
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Me.res_Defa = MsgBoxResult.Retry
            ' If both DefaultButton2 and DefaultButton3 bits are set, DefaultButton3 wins because
            ' it is tested last.
            If (Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then Me.res_Defa = MsgBoxResult.Ignore
        End If

        If (Buttons And MsgBoxStyle.YesNoCancel) = MsgBoxStyle.YesNoCancel Then
            Me.btnL.Text = "&Yes"
            Me.btnL.Visible = True
            Me.btnM.Text = "&No"
            Me.btnM.Visible = True
            Me.btnR.Text = "&Cancel"
            Me.btnR.Visible = True
            Me.AcceptButton = Me.btnL
            Me.CancelButton = Me.btnR
            NeedOk = True
            Me.res_btnL = MsgBoxResult.Yes
            Me.res_btnM = MsgBoxResult.No
            Me.res_btnR = MsgBoxResult.Cancel
            If (Buttons And MsgBoxStyle.OkOnly) = 0 Then Me.res_Defa = MsgBoxResult.Yes
            If (Buttons And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Me.res_Defa = MsgBoxResult.No
            If (Buttons And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then Me.res_Defa = MsgBoxResult.Cancel
        End If

        ' With only Ok shown, both Enter and Esc trigger it. Presetting mDialogResult to OK makes
        ' every way of closing report OK.
        If Not NeedOk Then
            Me.btnM.Text = "&Ok"
            Me.btnM.Visible = True
            Me.AcceptButton = Me.btnM
            Me.CancelButton = Me.btnM
            Me.res_btnM = MsgBoxResult.Ok
            Me.mDialogResult = DialogResult.OK
        End If


        ' Interval is in milliseconds; zero or a negative timeout leaves the box open until the
        ' user acts.
        If Timeout > 0 Then
            Me.Timer1.Interval = Timeout
            Me.Timer1.Enabled = True
        Else
            Me.Timer1.Enabled = False
        End If


    End Sub


    ''' <summary>
    ''' Returns a random integer from lower to upper inclusive; seed is not read.
    ''' </summary>
    Private Function BothBoundsRandoms(seed As Integer, lower As Integer, upper As Integer) As Integer

        Dim rnbr() As Byte = New Byte(3) {}
        Using rCSP1 As New RNGCryptoServiceProvider()
            rCSP1.GetBytes(rnbr)
        End Using
        ' Four bytes from the cryptographic generator seed a new Random, so calls in quick
        ' succession do not repeat a clock-based seed.
        Dim iseed1 = New Random(BitConverter.ToInt32(rnbr, 0))
        ' Next excludes its upper bound, hence the +1; for 1 and 36 it calls Next(1, 37). An upper
        ' of Integer.MaxValue would overflow here.
        Return iseed1.Next(lower, upper + 1)


    End Function


    Private Sub MyFrm_MsgBox_Activated(sender As Object, e As EventArgs) Handles Me.Activated


    End Sub

    Private Sub MyFrm_MsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Shows the current scaling mode name in a label on the form.
        Me.LabelControl1.Text = Me.AutoScaleMode.ToString


    End Sub

    Private Sub btnL_Click(sender As Object, e As EventArgs) Handles btnL.Click
        ' MsgBoxResult members share their numeric values with DialogResult, so the conversion
        ' keeps the meaning. Setting DialogResult on a modal form also ends the dialog.
        Me.mDialogResult = Me.res_btnL
        Me.DialogResult = Me.res_btnL
        Me.Close()
    End Sub

    Private Sub btnM_Click(sender As Object, e As EventArgs) Handles btnM.Click
        Me.mDialogResult = Me.res_btnM
        Me.DialogResult = Me.res_btnM
        Me.Close()
    End Sub

    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        Me.mDialogResult = Me.res_btnR
        Me.DialogResult = Me.res_btnR
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A timeout closes the form with the default chosen from the DefaultButton flags, or with
        ' OK when no button set matched.
        Me.mDialogResult = Me.res_Defa
        Me.DialogResult = Me.res_Defa
        Me.Close()
    End Sub

    ''' <summary>
    ''' Overloads hides the base method, so a call through a Form reference reaches the base version
    ''' instead. Only this overload sets TopMost. Closing by the title bar leaves mDialogResult at
    ''' Cancel, or at OK when only the Ok button is shown.
    ''' </summary>
    Public Overloads Function ShowDialog() As DialogResult
        Me.TopMost = True
        MyBase.ShowDialog()
        Return (Me.mDialogResult)
    End Function

    Public Overloads Function ShowDialog(owner As System.Windows.Forms.IWin32Window) As DialogResult
        ' Returns the stored field rather than the base call's result, matching the overload
        ' without an owner.
        MyBase.ShowDialog(owner)
        Return (Me.mDialogResult)
    End Function


End Class
