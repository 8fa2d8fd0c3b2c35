Imports LibP

''' <summary>The example's main form: LibP's jobs from one menu, the messages count in the status bar, the AD browser (005).</summary>
Public Class frmHost
    Inherits Form

    ''' <summary>
    ''' WithEvents binds the session's OnTimerMessage to the handler at the end of this class.
    ''' </summary>
    Private WithEvents oUser As CUser
    Private ReadOnly lblMessages As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
    ''' <summary>
    ''' WithEvents binds the browser control's OnSelectUser to ucAD_OnSelectUser.
    ''' </summary>
    Private WithEvents ucAD As New MyLibAD.ucADbrowser
    Private ReadOnly lblAD As New Label With {.AutoSize = True, .Location = New Point(70, 50), .Text = "Directory user: (none)"}
    Private ReadOnly txtOut As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical,
                                                  .Location = New Point(10, 90), .Size = New Size(560, 250), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}
    ''' <summary>
    ''' One fixed record id shared by Lock and Unlock, so the two menu items always act on the same
    ''' record.
    ''' </summary>
    Private Const RecordID As String = "LibPExample.record-1"

    Public Sub New(ByVal u As CUser)
        oUser = u
        Text = String.Format("{0} - {1} ({2})", Host.AppName, u.ULogginName, u.dbu_functie)
        ClientSize = New Size(580, 380)
        StartPosition = FormStartPosition.CenterScreen
        Dim menu As New MenuStrip
        Dim jobs As New ToolStripMenuItem("&LibP")
        ' Each item is built by Item. Its lambda reads oUser when clicked, and most items pass
        ' their text result to Show.
        jobs.DropDownItems.AddRange(New ToolStripItem() {
            Item("Change password...", Sub() Show(If(Host.ChangePassword(oUser), "Password changed.", "Password not changed."))),
            Item("Send message...", Sub() Host.SendMessage(oUser)),
            Item("Read messages...", Sub() Host.ReadMessages(oUser)),
            New ToolStripSeparator(),
            Item("Lock record", Sub() Show(String.Format("LockRecord({0}): {1}", RecordID, Host.LockRecord(oUser, RecordID)))),
            Item("Unlock record", Sub() Show(String.Format("UnLockRecord({0}): {1}", RecordID, Host.UnLockRecord(oUser, RecordID)))),
            New ToolStripSeparator(),
            Item("Default channel...", Sub() Show("Default channel: " & Host.DefaultChannel(oUser))),
            Item("Birthdays", Sub() Show("CheckBirthdate: " & oUser.CheckBirthdate())),
            Item("Rights", Sub() Show(Host.Rights(oUser))),
            Item("User info...", Sub() Host.UserInfo(oUser)),
            Item("Licence status", Sub() Show(Host.Licence(oUser))),
            Item("Directory users...", Sub() BrowseAD()),
            New ToolStripSeparator(),
            Item("Newsletter: check", Sub() ShowResponse(Host.Newsletter(oUser, "check"))),
            Item("Newsletter: subscribe...", Sub() ShowResponse(Host.Newsletter(oUser, "add", InputBox("E-mail:", "Newsletter", oUser.SalesAccountEmail)))),
            Item("Newsletter: unsubscribe", Sub() ShowResponse(Host.Newsletter(oUser, "delete"))),
            Item("Report version", Sub() Show(Host.ReportVersion(oUser))),
            New ToolStripSeparator(),
            Item("Wait dialog with time left", Sub() Show(Host.WaitWithTimeLeft(Me, 20))),
            Item("Wait dialog with progress", Sub() Show(Host.WaitWithProgress(Me, 20))),
            New ToolStripSeparator(),
            Item("E&xit", Sub() Close())})
        menu.Items.Add(jobs)
        Dim status As New StatusStrip
        status.Items.Add(lblMessages)
        ucAD.Location = New Point(10, 35)
        ' The embedded directory browser starts at the session's directory path, the same path
        ' BrowseAD uses.
        ucAD.mIntialPath = oUser.ADinitialpath
        Controls.AddRange(New Control() {txtOut, ucAD, lblAD, status, menu})
        ' Registers the strip as the form's main menu.
        MainMenuStrip = menu
    End Sub

    Private Shared Function Item(ByVal text As String, ByVal job As Action) As ToolStripMenuItem
        Dim mi As New ToolStripMenuItem(text)
        ' The handler ignores the sender and arguments and just runs the job.
        AddHandler mi.Click, Sub() job()
        Return mi
    End Function

    Private Sub Show(ByVal text As String)
        ' First every LF becomes CRLF, then the CR CR LF this makes out of an existing CRLF
        ' collapses back. For example "a\r\nb\nc" becomes "a\r\r\nb\r\nc" and then "a\r\nb\r\nc".
        txtOut.Text = text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)
    End Sub

    Private Sub ShowResponse(ByVal r As CUser.clsResponse)
        Show(String.Format("Newsletter: {0} {1}", r.Result, r.Response))
    End Sub

    Private Sub BrowseAD()
        Dim ad As New MyLibAD.clsAD()
        ' Only a confirmed pick updates the label, through the same handler the embedded browser's
        ' event uses.
        If ad.BrowseAD(Me, oUser.ADinitialpath) Then ucAD_OnSelectUser(ad.mLogin, ad.mUserName)
    End Sub

    Private Sub ucAD_OnSelectUser(ByVal _mLogin As String, ByVal _mUserName As String) Handles ucAD.OnSelectUser
        lblAD.Text = String.Format("Directory user: {0} ({1})", _mLogin, _mUserName)
    End Sub

    ''' <summary>frmMsgs polls the session's messages; the count goes to the status bar, other kinds are shown.</summary>
    Private Sub oUser_OnTimerMessage(ByVal cMsgType As String, ByVal cMesaj As String, ByVal nnrNew As Integer, ByVal nnrRead As Integer, ByVal nnrNotRead As Integer, ByVal cFrom As String) Handles oUser.OnTimerMessage
        ' Message-count polls update only the status bar and leave the output box alone.
        If cMsgType = "message" Then
            lblMessages.Text = String.Format("Messages: {0} new, {1} read", nnrNew, nnrRead)
        ElseIf cMsgType = "system" AndAlso cMesaj = "ForceLoggout" Then
            ' Closing the main form ends Application.Run in Host.Main, which then logs the session
            ' out.
            Close()
        Else
            ' Any other kind goes to the output box, with the text and the sender joined and no
            ' separator between them.
            Show(cMesaj & cFrom)
        End If
    End Sub
End Class
