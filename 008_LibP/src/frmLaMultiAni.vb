''' <summary>
''' Shows a fixed-width form that lists the items passed to the second constructor, or an alternate
''' panel when there are none. The parameterless constructor leaves the list empty. On load, the
''' form closes any open splash screen, places whichever panel applies at the top-left corner, and
''' hides the other. For a non-empty list, it writes one line per item into the memo and focuses
''' that panel's close button.
''' </summary>
Public Class frmLaMultiAni
    ''' <summary>
    ''' Starts empty, so a form built with the parameterless constructor always shows
    ''' PanelControl_Tie.
    ''' </summary>
    Private arZiuaLui As New ArrayList

    Private Sub frmLaMultiAni_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' Errors from closing the splash screen are swallowed, so the form still loads when
            ' none is open.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Catch ex As Exception

        End Try

        Me.Width = 314

        If arZiuaLui.Count = 0 Then
            PanelControl_Tie.Visible = True
            PanelControl_Tie.Top = 0
            PanelControl_Tie.Left = 0
            PanelControl_Lui.Visible = False
        Else
            PanelControl_Lui.Visible = True
            PanelControl_Lui.Top = 0
            PanelControl_Lui.Left = 0
            PanelControl_Tie.Visible = False
        End If

        If arZiuaLui.Count <> 0 Then
            MemoEdit1.Text = ""
            For Each oZiua As CUser.ZiuaLui In arZiuaLui
                ' Only items dated today, one day ago or two days ago get a suffix; for example,
                ' an item dated three days ago is listed with just its name.
                If oZiua.mBirthdate = Today Then
                    MemoEdit1.Text &= oZiua.mFullName & " [" & oZiua.mName & "]" & " - Today" & vbCrLf
                ElseIf oZiua.mBirthdate = Today.AddDays(-1) Then
                    MemoEdit1.Text &= oZiua.mFullName & " [" & oZiua.mName & "]" & " - Yesterday" & vbCrLf
                ElseIf oZiua.mBirthdate = Today.AddDays(-2) Then
                    MemoEdit1.Text &= oZiua.mFullName & " [" & oZiua.mName & "]" & " - day before Yesterday" & vbCrLf
                Else
                    MemoEdit1.Text &= oZiua.mFullName & " [" & oZiua.mName & "]" & vbCrLf
                End If
            Next
            ' Focus goes to the close button on the panel that is visible.
            cmdClose2.Focus()
        Else
            cmdClose.Focus()
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.Width = 314
    End Sub
    Public Sub New(ByVal _arZiuaLui As ArrayList)
        InitializeComponent()
        ' The passed list itself is kept, and the width is set later in Load.
        arZiuaLui = _arZiuaLui
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdClose2_Click(sender As Object, e As EventArgs) Handles cmdClose2.Click
        Me.Close()
    End Sub

End Class
