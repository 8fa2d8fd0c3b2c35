''' <summary>One menu of CUser's session calls; each asks for what it needs and writes what it did below.</summary>
Public Class frmSession
    Inherits Form

    Private ReadOnly mUser As MyTSpLibP.CUser
    ''' <summary>
    ''' The log fills the form and is read-only, so the actions below are the only thing that writes
    ''' to it.
    ''' </summary>
    Private ReadOnly txtLog As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

    Public Sub New(ByVal user As MyTSpLibP.CUser)
        mUser = user
        Text = "MyTSpLibP session - " & user.ULogginName
        Size = New Size(700, 500)
        Dim menu As New ToolStripMenuItem("&Session")
        Dim items As New List(Of (String, Action)) From {
            ("Date/time settings: &read", AddressOf DateTimeRead),
            ("Date/time settings: &write...", AddressOf DateTimeWrite),
            ("Date/time settings: &delete", Sub() Log("Date/time settings deleted: " & mUser.DeleteDateTimeSettings())),
            ("&Culture: read", Sub()
                                   ' CultureInfo is logged only after ReadCultureInfoSettings has
                                   ' run, so the line shows the property as that call leaves it.
                                   mUser.ReadCultureInfoSettings()
                                   Log("Culture: '" & mUser.CultureInfo & "'")
                               End Sub),
            ("Culture: write...", AddressOf CultureWrite),
            ("S&kin: read", Sub()
                                mUser.SkinName_Read()
                                Log("Skin: '" & mUser.SkinName & "'")
                            End Sub),
            ("Skin: save...", AddressOf SkinSave),
            ("&Help tips: read", Sub() Log("Do not show help tips: " & mUser.Read_ShowHelpTipsSettings())),
            ("Log in &silently...", AddressOf SilentLogin),
            ("Reset co&nnection", Sub()
                                      ' The connection state is read after ResetConnection, so the
                                      ' log shows the state the reset leaves.
                                      mUser.ResetConnection()
                                      Log("Connection reset: " & mUser.Conn.State.ToString())
                                  End Sub),
            ("&Lock record...", AddressOf LockRecord),
            ("&Unlock record...", AddressOf UnlockRecord),
            ("Send &message...", Sub() Log("Message sent: " & mUser.SendMessageToUser(New String() {}, New String() {}, New String() {}, mUser.ULogginName, mUser.UserCookie, mUser.u_ID.ToString()))),
            ("Send &quick message...", Sub() SendToSession("quickmessage")),
            ("Send &alert...", Sub() SendToSession("alert")),
            ("Save application &version...", AddressOf SaveVersion),
            ("Report version &online...", AddressOf ReportVersion)}
        For Each it In items
            ' Each menu item's Click handler ignores its sender and arguments and just runs the
            ' action paired with that caption in the list.
            Dim run = it.Item2
            menu.DropDownItems.Add(it.Item1, Nothing, Sub() run())
        Next
        Dim strip As New MenuStrip()
        strip.Items.Add(menu)
        ' The strip is added after the log, so it docks first at the top and the fill-docked log
        ' takes the rest of the form.
        Controls.AddRange(New Control() {txtLog, strip})
        ' Setting MainMenuStrip gives this strip the form's Alt-key and mnemonic handling.
        MainMenuStrip = strip
        Log($"Logged in as {mUser.ULogginName} (user {mUser.u_ID}, session {mUser.UserCookie})")
    End Sub

    Private Sub Log(ByVal line As String)
        ' AppendText adds at the end and scrolls the caret there. vbCrLf is the line break a
        ' multiline TextBox shows.
        txtLog.AppendText(line & vbCrLf)
    End Sub

    ''' <summary>Asks for one value; Nothing when cancelled.</summary>
    Private Function Ask(ByVal prompt As String, Optional ByVal value As String = "") As String
        Using f As New Form With {.Text = prompt, .Size = New Size(420, 120), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent},
              t As New TextBox With {.Text = value, .Location = New Point(10, 10), .Width = 380},
              ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(234, 45)},
              cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(315, 45)}
            f.Controls.AddRange(New Control() {t, ok, cancel})
            ' Enter presses OK and Esc presses Cancel. The buttons' DialogResult values close the
            ' dialog without any click handlers.
            f.AcceptButton = ok
            f.CancelButton = cancel
            ' Closing the box or pressing Cancel gives Nothing, while OK on an empty box gives "".
            ' The date, culture, skin, login, version and report actions stop only on Nothing, so
            ' they accept "". The lock, unlock and send actions stop on both.
            Return If(f.ShowDialog(Me) = DialogResult.OK, t.Text, Nothing)
        End Using
    End Function

    Private Sub DateTimeRead()
        mUser.ReadDateTimeSettings()
        Log($"Date: {mUser.DateDispalyFormat} (mask {mUser.DateMaskEditFormat}); date-time: {mUser.DateTimeDisplayFormat} (mask {mUser.DateTimeMaskEditFormat}); " &
            $"time: {mUser.LongTimeFormat} / {mUser.ShortTimeFormat}; weekdays: {mUser.WeekdaysDisplayFormat}; system formats: {mUser.IsUsingSystemDateTimeFormat}")
    End Sub

    Private Sub DateTimeWrite()
        Dim d = Ask("Date format", mUser.DateDispalyFormat)
        If d Is Nothing Then Return
        ' Both formats are asked for before anything is assigned, so cancelling the second
        ' question leaves every setting on the session unchanged.
        Dim dt = Ask("Date-time format", mUser.DateTimeDisplayFormat)
        If dt Is Nothing Then Return
        mUser.DateDispalyFormat = d
        ' The mask formats get the same strings as the display formats. For example, entering
        ' "dd.MM.yyyy" sets both DateDispalyFormat and DateMaskEditFormat to it.
        mUser.DateMaskEditFormat = d
        mUser.DateTimeDisplayFormat = dt
        mUser.DateTimeMaskEditFormat = dt
        Log("Date/time settings written: " & mUser.WriteDateTimeSettings())
    End Sub

    Private Sub CultureWrite()
        Dim c = Ask("Culture (e.g. en-US)", mUser.CultureInfo)
        If c Is Nothing Then Return
        mUser.CultureInfo = c
        Log("Culture written: " & mUser.WriteCultureInfoSettings())
    End Sub

    Private Sub SkinSave()
        Dim s = Ask("Skin name", mUser.SkinName)
        If s Is Nothing Then Return
        mUser.SkinName = s ' the property saves it
        Log("Skin saved: '" & s & "'")
    End Sub

    Private Sub SilentLogin()
        Dim u = Ask("Login", mUser.ULogginName)
        If u Is Nothing Then Return
        Dim p = Ask("Password")
        If p Is Nothing Then Return
        ' A host logs in silently before it opens the session's connection, and LoggInSilent opens it.
        If mUser.Conn.State = ConnectionState.Open Then mUser.Conn.Close()
        mUser.LoggInSilent(u, p)
        ' ULogginName and the connection state are read after LoggInSilent, so the log shows what
        ' the login left behind.
        Log($"Silent login as {mUser.ULogginName}: connection {mUser.Conn.State}")
    End Sub

    Private Sub LockRecord()
        Dim id = Ask("Record to lock (e.g. Channel-1)")
        If String.IsNullOrEmpty(id) Then Return
        ' The lock type "Exclusive" and False are passed as they are, and the call's result is
        ' logged unchanged.
        Log($"Lock {id}: {mUser.LockRecord(id, "Exclusive", False)}")
    End Sub

    Private Sub UnlockRecord()
        Dim id = Ask("Record to unlock")
        If String.IsNullOrEmpty(id) Then Return
        Dim r = mUser.UnLockRecord(id)
        ' A result of 0 is logged as unlocked. Any other value is shown by its enumLock member
        ' name, and a value with no member shows as its number.
        Log($"Unlock {id}: {If(r = 0, "unlocked", CType(r, MyTSpLibP.CUser.enumLock).ToString())}")
    End Sub

    ''' <summary>A quick message or alert (frmMesaj) to the newest MyTSp session of a login that is in (sys_Cookies, ck_app MyTSp, ck_out empty).</summary>
    Private Sub SendToSession(ByVal kind As String)
        Dim login = Ask("To the session of login", mUser.ULogginName)
        If String.IsNullOrEmpty(login) Then Return
        Dim cookie As String = Nothing
        ' The query runs on the session's own connection, which must be open, or ExecuteReader
        ' throws InvalidOperationException. It picks the MyTSp row of that login with no ck_out,
        ' newest ck_in first.
        Using cmd As New SqlCommand("SELECT TOP 1 ck_login, ck_cookie FROM sys_Cookies WHERE ck_login = @login AND ck_app = @app AND ck_out IS NULL ORDER BY ck_in DESC", mUser.Conn)
            cmd.Parameters.AddWithValue("@app", "MyTSp")
            cmd.Parameters.AddWithValue("@login", login)
            Using r = cmd.ExecuteReader()
                ' The login is replaced by ck_login as it is stored, and that stored value is what
                ' goes into the message.
                If r.Read() Then login = r.GetString(0) : cookie = r.GetString(1)
            End Using
        End Using
        ' A cookie that is still Nothing means no row matched.
        If cookie Is Nothing Then
            Log($"No session of {login} is in")
            Return
        End If
        ' Each of the three arrays holds one entry, for the single recipient: its login, its
        ' cookie and an empty string. The kind goes as the last argument, unlike the plain message
        ' item, which sends three empty arrays.
        Log($"{kind} to {login} (session {cookie}) sent: " & mUser.SendMessageToUser({login}, {cookie}, {""}, mUser.ULogginName, mUser.UserCookie, mUser.u_ID.ToString(), kind))
    End Sub

    Private Sub SaveVersion()
        ' The default is this example's own product version, not MyTSp's.
        Dim v = Ask("Application version", Application.ProductVersion)
        If v Is Nothing Then Return
        ' The answer is passed on as typed; nothing here checks that it is Client or Admin.
        Dim who = Ask("Saved as Client or Admin", "Client")
        If who Is Nothing Then Return
        mUser.SaveAppVersion(v, who)
        Log($"Version {v} saved as {who}")
    End Sub

    Private Sub ReportVersion()
        Dim serial = Ask("Licence serial", mUser.GetLserial())
        If serial Is Nothing Then Return
        Dim app = Ask("Application version", Application.ProductVersion)
        If app Is Nothing Then Return
        ' The database version has no default, and OK on an empty box reports "".
        Dim db = Ask("Database version", "")
        If db Is Nothing Then Return
        mUser.UpdateVersionOnline(serial, app, db)
        Log($"Version {app} / {db} reported for '{serial}'")
    End Sub
End Class
