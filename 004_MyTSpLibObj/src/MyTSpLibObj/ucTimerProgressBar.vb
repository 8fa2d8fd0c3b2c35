' Shows a countdown bar until a given time. Start shows the control, sets IsRunning and runs
' RunTimer on a background task. RunTimer sends "start", "progress" and "stop" actions through
' Invoke, so ProgresssBarDelegateMethod updates the controls on the UI thread. When the end time
' passes, the control hides and IsRunning goes back to False.
Namespace MyTSpLibObj
Public Class ucTimerProgressBar

    Public Property EndDateTime As Date?
    Public Property TimerInterval As Integer = 1

    Public Property IsRunning As Boolean

    Private Sub ucTimerProgressBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stays hidden at run time until Start shows it, but remains visible in the designer.
        If Not DesignMode Then Me.Visible = False
    End Sub

    Public Sub Start(mEndDateTime As Date)
        IsRunning = True
        Me.EndDateTime = mEndDateTime

        ProgresssBarDelegateSet = AddressOf ProgresssBarDelegateMethod
        Me.Invoke(Me.ProgresssBarDelegateSet, New Object() {"start", "", 0})

        ' The countdown loop sleeps between updates, so it runs on a task instead of the UI
        ' thread.
        Dim oTask1 As New Task(Sub() RunTimer(mEndDateTime))
        oTask1.Start()
    End Sub

    Private Sub RunTimer(mEndDateTime As Date)

        Dim countDown As Integer
        Dim countDownMin As Integer
        Dim msg As String = ""

        Dim mPrg = 0.0
        Dim mTotDiff As TimeSpan
        Dim mTotMilis As Double = 0.0

        ' If the end time has already passed, the loop is skipped and only "stop" is sent.
        If Now <= mEndDateTime Then
            mTotDiff = mEndDateTime.Subtract(Now)
            mTotMilis = mTotDiff.TotalMilliseconds

            While Now < mEndDateTime

                mTotDiff = mEndDateTime.Subtract(Now)

                ' This is the share of the starting span that remains. With 60 s at the start and
                ' 15 s left, 15000*100/60000 = 25, so the bar falls toward 0.
                mPrg = mTotDiff.TotalMilliseconds * 100 / mTotMilis

                ' Seconds and Minutes are parts of the span, not totals, so hours are dropped. For
                ' example, 1 min 5 s shows as "1:05".
                countDown = mTotDiff.Seconds
                countDownMin = mTotDiff.Minutes

                msg = String.Format("{0}:{1}", countDownMin, countDown.ToString.PadLeft(2, "0"c))

                ProgresssBarDelegateSet = AddressOf ProgresssBarDelegateMethod
                Me.Invoke(Me.ProgresssBarDelegateSet, New Object() {"progress", msg, mPrg})

                ' TimerInterval is in seconds, so the default of 1 updates once a second.
                System.Threading.Thread.Sleep(TimerInterval * 1000)
            End While

        End If

        IsRunning = False

        msg = ""
        ProgresssBarDelegateSet = AddressOf ProgresssBarDelegateMethod
        Me.Invoke(Me.ProgresssBarDelegateSet, New Object() {"stop", msg, 0})

    End Sub

    Public Delegate Sub ProgresssBarDelegate(ByVal action As String, ByVal mMessage As String, ByVal mProgress As Double)
    Public ProgresssBarDelegateSet As ProgresssBarDelegate

    ''' <summary>
    ''' Runs on the UI thread. The action string picks the update, and any other string does
    ''' nothing.
    ''' </summary>
    Private Sub ProgresssBarDelegateMethod(ByVal action As String, ByVal mMessage As String, ByVal mProgress As Double)

        If action = "progress" Then
            ProgressBarControl1.EditValue = mProgress
            lblRestTime.Text = mMessage

        End If

        If action = "stop" Then
            ProgressBarControl1.EditValue = 0
            Me.Visible = False
        End If

        If action = "start" Then
            ProgressBarControl1.EditValue = 0
            Me.Visible = True
        End If

    End Sub

    Private Sub ucTimerProgressBar_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the label 3 pixels in from the bottom-right corner.
        lblRestTime.Left = Me.Width - lblRestTime.Width - 3
        lblRestTime.Top = Me.Height - lblRestTime.Height - 3

    End Sub

End Class
End Namespace
