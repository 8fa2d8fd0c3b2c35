Imports MyTSp
Imports Xunit

''' <summary>
''' The session's messages in the main form: a quick message is shown as the poll (010 frmMsgs) hands it to
''' frmMain's handler, and a double-click of the messages panel lists the user's messages (008 frmMesaje); a
''' user added in the user editor gets a message sent through 010's frmMesaj.
''' </summary>
Partial Public Class StartTests

    <Fact>
    Public Sub A_quick_message_is_shown_and_a_double_click_lists_the_messages()
        RunAlone(NameOf(MessagesShownAndListed))
    End Sub

    <Fact>
    Public Sub A_message_reaches_a_user_added_in_the_user_editor()
        RunAlone(NameOf(MessageToAddedUser))
    End Sub

    Public Sub MessageToAddedUser()
        Dim u = LogInNewUser(2)
        Dim login As String = String.Format("messaged{0}@company.example", Date.Now.Ticks)
        Dim text As String = "Hello " & Guid.NewGuid().ToString("N")
        Dim messages As New List(Of String)
        AddUserInEditor(login, messages)
        If u.Conn.State <> ConnectionState.Open Then u.Conn.Open() ' the session's connection, which the host opens
        ' 010's message form, its recipient typed as its picker writes it (the picker lists sys_dbUsers).
        Answering(Of MyTSpLibP.frmMesaj)(Sub() u.SendMessageToUser(New String() {}, New String() {}, New String() {}, u.ULogginName, u.UserCookie, u.u_ID.ToString()), messages,
                                         Sub(f)
                                             SetText(f, "txtTo", login)
                                             SetText(f, "txtMesaj", text)
                                             Try
                                                 CType(f.GetType().GetProperty("tbbSend", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                                             Finally
                                                 f.Close()
                                             End Try
                                         End Sub)
        Assert.Contains("Message send!", messages.Single()) ' and no error box
        Assert.Equal(1, CInt(Exec("SELECT count(*) FROM sys_Messages WHERE msg_toUser = @p0 AND msg_mesaj = @p1 AND msg_fromUser = @p2", login, text, u.ULogginName)))
    End Sub

    Public Sub MessagesShownAndListed()
        Dim u = LogInNewUser()
        Dim text As String = "Hello " & Guid.NewGuid().ToString("N")
        Dim messages As New List(Of String)
        Using main As New frmMain()
            main.Show()
            Dim panel As ToolStripItem = main.Controls.OfType(Of StatusStrip).Single().Items(0)
            ' As 010's frmMesaj writes them: a quick message to the session's table, a message to sys_Messages.
            Exec(String.Format("INSERT INTO [##{0}-{1}] (msg_mesaj, msg_from, msg_cookie, msg_type) VALUES (@p0, 'ana', '', 'quickmessage')", u.ULogginName, u.UserCookie), text)
            Exec("INSERT INTO sys_Messages (msg_toUser, msg_fromUser, msg_fromUID, msg_mesaj, msg_text, msg_type) VALUES (@p0, 'ana', 'usr-ana', @p1, @p1, 'message')", u.ULogginName, text)
            Answering(Of frmMain)(Sub() u.mfrmMsgs.ReadMessages(), messages, Nothing)
            Assert.Contains(messages, Function(m) m.Contains(text) AndAlso m.Contains("From: ana"))
            Assert.StartsWith("You have 1 new mesages!", panel.Text)

            Dim listed As New List(Of String)
            Dim doubleClick = GetType(ToolStripItem).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Answering(Of LibP.frmMesaje)(Sub() doubleClick.Invoke(panel, {EventArgs.Empty}), messages,
                                         Sub(f)
                                             listed.AddRange(CType(Find(f, "lv"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ": " & i.SubItems(1).Text))
                                             f.Close()
                                         End Sub)
            Assert.Equal({"ana: " & text}, listed)
        End Using
    End Sub
End Class
