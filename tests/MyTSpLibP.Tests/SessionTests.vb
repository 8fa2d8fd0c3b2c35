Imports MyTSpLibP
Imports Xunit

''' <summary>
''' 010 CUser's session calls that the program does not make (examples/MyTSpLibP.Example makes
''' them): settings, record locks, messages between sessions, application versions. Each session is
''' logged in as the seeded administrator and has its connection opened, as the host does.
''' </summary>
Partial Public Class MyTSpLibPTests

    Private Shared Function Session() As CUser
        Dim u = NewUser()
        Assert.True(u.LoggInUser(AdminLogin, Sha512Hex(AdminPassword)))
        u.Conn.Open()
        Return u
    End Function

    <Fact>
    Public Sub DateTime_and_culture_settings_are_written_read_back_and_deleted()
        Dim a = Session()
        a.DateDispalyFormat = "yyyy-MM-dd"
        a.DateTimeDisplayFormat = "yyyy-MM-dd HH:mm"
        a.WeekdaysDisplayFormat = True
        Assert.True(a.WriteDateTimeSettings())
        a.CultureInfo = "de-DE"
        Assert.True(a.WriteCultureInfoSettings())

        Dim b = Session()
        b.ReadDateTimeSettings()
        b.ReadCultureInfoSettings()
        Assert.Equal("yyyy-MM-dd", b.DateDispalyFormat)
        Assert.Equal("yyyy-MM-dd HH:mm", b.DateTimeDisplayFormat)
        Assert.True(b.WeekdaysDisplayFormat)
        Assert.False(b.IsUsingSystemDateTimeFormat)
        Assert.Equal("de-DE", b.CultureInfo)

        b.DeleteDateTimeSettings()
        b.DeleteLayout("CultureInfo", "CultureInfo")
        b.ReadDateTimeSettings()
        b.ReadCultureInfoSettings()
        Assert.Equal(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern, b.DateDispalyFormat)
        Assert.False(b.WeekdaysDisplayFormat)
        Assert.True(b.IsUsingSystemDateTimeFormat)
        Assert.Equal("", b.CultureInfo)
    End Sub

    <Fact>
    Public Sub A_record_locked_by_one_session_is_locked_for_another_until_unlocked()
        Dim a = Session(), b = Session()
        Dim rec = "Test-" & Guid.NewGuid().ToString("N")
        ' Not asked (no lock dialog) and no retry.
        Assert.Equal(CUser.enumLock.LockOk, a.LockRecord(rec, "Exclusive", False, False, -1))
        Assert.Equal(CUser.enumLock.LockExclusive, b.LockRecord(rec, "Exclusive", False, False, -1))
        ' Two tries more, each a second after the one before.
        Dim watch = Stopwatch.StartNew()
        Assert.Equal(CUser.enumLock.LockExclusive, b.LockRecord(rec, "Exclusive", False, False, 2))
        Assert.True(watch.ElapsedMilliseconds >= 2000)
        Assert.Equal(CUser.enumLock.LockNotLocked, CType(b.UnLockRecord(rec), CUser.enumLock))
        Assert.Equal(0, a.UnLockRecord(rec))
        Assert.Equal(CUser.enumLock.LockOk, b.LockRecord(rec, "Exclusive", False, False, -1))
        Assert.Equal(0, b.UnLockRecord(rec))
    End Sub

    <Fact>
    Public Sub A_message_sent_by_one_session_is_read_by_another()
        Dim a = Session(), b = Session()
        Dim text = "Quick " & Guid.NewGuid().ToString("N")
        Dim events As New List(Of String())
        b.InitiateMsgs()
        AddHandler b.OnTimerMessage, Sub(t, m, nNew, nRead, nNotRead, from) events.Add({t, m, nNew.ToString(), from})
        Try
            ' To b's session table: b's poll raises the text with its sender.
            SendThroughForm(Function() a.SendMessageToUser({AdminLogin}, {b.UserCookie}, {b.u_ID.ToString()}, a.ULogginName, a.UserCookie, a.u_ID.ToString(), "quickmessage"), text, Nothing)
            b.mfrmMsgs.ReadMessages()
            Assert.Contains(events, Function(e) e(0) = "quickmessage" AndAlso e(1) = text AndAlso e(3).Contains("From: " & a.ULogginName))
            Dim before = CInt(events.Last(Function(e) e(0) = "message")(2))

            ' A "message" to the login (its recipients typed as the picker writes them): the count rises.
            events.Clear()
            SendThroughForm(Function() a.SendMessageToUser(New String() {}, New String() {}, New String() {}, a.ULogginName, a.UserCookie, a.u_ID.ToString()), text, AdminLogin)
            b.mfrmMsgs.ReadMessages()
            Assert.Equal(before + 1, CInt(events.Single(Function(e) e(0) = "message")(2)))
        Finally
            b.mfrmMsgs.Dispose()
            Scalar("DELETE FROM sys_Messages WHERE msg_mesaj = @p0", text)
        End Try
    End Sub

    ''' <summary>Runs send, and in the message form it opens types the text (and recipients), clicks Send, answers the box and closes the form.</summary>
    Private Shared Sub SendThroughForm(ByVal send As Func(Of Boolean), ByVal text As String, ByVal recipients As String)
        Dim sent As Boolean
        Dim result As Boolean
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If TypeOf f Is frmMesaj Then
                                           If sent Then Continue For
                                           sent = True
                                           f.Controls.Find("txtMesaj", True).Single().Text = text
                                           If recipients IsNot Nothing Then f.Controls.Find("txtTo", True).Single().Text = recipients
                                           Dim tbbSend = CType(f.GetType().GetProperty("tbbSend", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem)
                                           ' Clicked from the form's message loop, so this timer answers the box it shows.
                                           f.BeginInvoke(Sub()
                                                             tbbSend.PerformClick()
                                                             f.Close()
                                                         End Sub)
                                       ElseIf f.Modal Then
                                           f.DialogResult = DialogResult.OK
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            result = send()
        End Using
        Assert.True(sent)
        Assert.True(result)
    End Sub

    <Fact>
    Public Sub The_application_version_is_saved_and_reported()
        Dim a = Session()
        Scalar("UPDATE sys_Users SET u_appversions = '' WHERE u_id = @p0", a.u_ID)
        a.SaveAppVersion("1.2.3", "Client")
        Assert.Equal("Client: 1.2.3 | Admin: no", Scalar("SELECT u_appversions FROM sys_Users WHERE u_id = @p0", a.u_ID))
        a.SaveAppVersion("2.0", "Admin")
        Assert.Equal("Client: 1.2.3 | Admin: 2.0", Scalar("SELECT u_appversions FROM sys_Users WHERE u_id = @p0", a.u_ID))

        ' Reported on a thread of its own to the version service (the web API stand-in here).
        Dim serial = "TEST-" & Guid.NewGuid().ToString("N")
        a.UpdateVersionOnline(serial, "1.2.3", "7")
        Dim stored As Object = Nothing
        For i = 1 To 50
            stored = Scalar("SELECT sv_ver_app || '/' || sv_ver_db FROM sys_SoftwareVersionsOnline WHERE sv_serial = @p0", serial)
            If stored IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal("1.2.3/7", stored)
    End Sub
End Class
