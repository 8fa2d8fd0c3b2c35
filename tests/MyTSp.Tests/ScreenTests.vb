Imports MyTSp
Imports Xunit

''' <summary>
''' The screens of the main form's menu and its channel-days panel, each through its own code on the
''' stand-ins, logged in as a new user of company 1 (the administrator's password).
''' </summary>
Partial Public Class StartTests

    ''' <summary>A new active user (of company 1) logged in as the session's oUser.</summary>
    Private Shared Function LogInNewUser(Optional ByVal role As Integer = 4) As MyTSpLibP.CUser
        Dim login As String = String.Format("screens{0}@company.example", Date.Now.Ticks)
        ' The new row takes the administrator's stored u_password, so the administrator's password
        ' logs it in. Status 1 and company 1 are fixed, and role is 4 unless the caller passes
        ' another.
        Exec("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) SELECT @p0, u_password, @p1, 1, 1 FROM sys_Users WHERE u_login = 'admin'", login, role)
        Dim u As MyTSpLibP.CUser = MainModule.NewSession(Cs)
        ' Drive must return True: its one step fills the login dialog with the new login, and
        ' LoggIn fills u, which is the session's user from NewSession.
        Assert.True(Drive(Function() u.LoggIn("", Cs, False), New List(Of String), LogInWith(login, "Admin#2024")))
        Return u
    End Function

    ''' <summary>
    ''' The True argument searches the whole control tree. Single fails the test when the name is
    ''' missing or matches more than one control. Returning Object lets callers set EditValue
    ''' late-bound.
    ''' </summary>
    Private Shared Function Find(ByVal f As Control, ByVal name As String) As Object
        Return f.Controls.Find(name, True).Single()
    End Function

    <Fact>
    Public Sub The_profile_save_writes_the_names_and_phone()
        ' Each Fact runs its scenario method in a separate process through RunAlone, which passes
        ' the method's name on the command line.
        RunAlone(NameOf(ProfileSave))
    End Sub

    <Fact>
    Public Sub The_log_in_out_list_shows_the_session_log_in()
        RunAlone(NameOf(LogInOutList))
    End Sub

    <Fact>
    Public Sub Channels_import_adds_each_new_name_once()
        RunAlone(NameOf(ChannelsImport))
    End Sub

    <Fact>
    Public Sub The_channel_days_panel_lists_the_days_from_today()
        RunAlone(NameOf(ChannelDays))
    End Sub

    <Fact>
    Public Sub Setting_a_non_active_status_saves_it_with_role_1()
        RunAlone(NameOf(SetStatusRole))
    End Sub

    Public Sub ProfileSave()
        Dim u = LogInNewUser()
        Using f As New frmUsersProfile()
            f.Show()
            SetText(f, "txt_u_first_name", "Ana")
            SetText(f, "txt_u_last_name", "Pop")
            ' The phone is given with spaces; the expected row below shows it stored without them,
            ' as "0721234567".
            Find(f, "txt_u_phone").EditValue = "0721 234 567"
            Click(f, "cmdSave")
        End Using
        Assert.Equal("Ana Pop 0721234567", CStr(Exec("SELECT u_first_name || ' ' || u_last_name || ' ' || u_phone FROM sys_Users WHERE u_id = @p0", u.u_ID)))
    End Sub

    Public Sub LogInOutList()
        Dim u = LogInNewUser()
        ' The main form is created next to the log form and disposed with it. The log form is
        ' given the new user's id.
        Using main As New frmMain(), f As New frmUsersLogLogInOut(u.u_ID)
            f.Show()
            ' The grid's DataTable belongs to a DataSet whose second table (index 1) holds the log
            ' entries. The test expects one user row, for this user, and one entry with ulog_inout
            ' 1 from the login just made.
            Dim users As DataTable = Find(f, "GridControl_users").DataSource
            Assert.Equal(u.u_ID, CInt(users.Rows.Cast(Of DataRow).Single()("ulog_u_id")))
            Assert.Equal(1, CInt(users.DataSet.Tables(1).Rows.Cast(Of DataRow).Single()("ulog_inout")))
        End Using
    End Sub

    Public Sub ChannelsImport()
        LogInNewUser()
        Dim name As String = String.Format("CH{0}", Date.Now.Ticks)
        Dim messages As New List(Of String)
        Using f As New frmChannelsImport()
            f.Show()
            ' Three lines where the first name appears twice, so the import must add two channels,
            ' not three.
            SetText(f, "txtChannels", String.Join(vbCrLf, name & "a", name & "b", name & "a"))
            ' Click runs inside Drive so the box the import shows is closed and its text kept. No
            ' login dialog opens, so no steps are given.
            Drive(Function()
                      Click(f, "cmdImport")
                      Return True
                  End Function, messages)
        End Using
        ' The unique prefix makes LIKE count only this run's channels.
        Assert.Equal(2, CInt(Exec("SELECT count(*) FROM tblChannels WHERE ch_name LIKE @p0", name & "%")))
        ' The report names the channels upper-cased and followed by ";", for example the name with
        ' "A;" appended.
        Assert.Contains(messages, Function(m) m.Contains("Imported: 2") AndAlso m.Contains(name & "A;"))
    End Sub

    Public Sub ChannelDays()
        ' Only a session is opened here; no user logs in.
        MainModule.NewSession(Cs)
        Dim ch As String = String.Format("DAYS{0}", Date.Now.Ticks)
        Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0)", ch)
        Dim id As Integer = CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", ch))
        ' Two days for the new channel, both with status 1: tomorrow and yesterday. Only
        ' tomorrow's may be listed, in cm_date as ticks.
        Exec("INSERT INTO tblDaysStatus (di_ch_id, di_dateticks, di_status) VALUES (@p0, @p1, 1), (@p0, @p2, 1)", id, Date.Today.AddDays(1).Ticks, Date.Today.AddDays(-1).Ticks)
        Using uc As New ucScheduleChannelsDates()
            uc.PopulateAvailabeSchedule()
            ' Filtering by the unique channel name ignores rows of channels that earlier runs left
            ' in the database.
            Dim rows = CType(Find(uc, "GridControl_ChannelsDates").DataSource, DataTable).Rows.Cast(Of DataRow).Where(Function(r) CStr(r("ch_name")) = ch).ToList()
            Assert.Equal(Date.Today.AddDays(1).Ticks, CLng(rows.Single()("cm_date")))
        End Using
    End Sub

    Public Sub SetStatusRole()
        LogInNewUser(2) ' an administrator: all roles are offered
        Dim login As String = String.Format("pending{0}@company.example", Date.Now.Ticks)
        ' A pending user: status 0, role 4. The dialog below is given the same id, status and
        ' role.
        Exec("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) VALUES (@p0, 'x', 4, 0, 1)", login)
        Dim id As Integer = CInt(Exec("SELECT u_id FROM sys_Users WHERE u_login = @p0", login))
        Dim messages As New List(Of String)
        Using f As New frmUserSetStatusRole(id, 0, 4)
            Drive(Function()
                      f.Show()
                      Find(f, "cmb_u_Status").EditValue = -3 ' a locked user gets role 1 (read only)
                      Click(f, "cmdSave")
                      Return True
                  End Function, messages)
        End Using
        ' Saving must not show any message box.
        Assert.Empty(messages)
        ' "-3 1" means the status was stored and the role changed from 4 to 1.
        Assert.Equal("-3 1", CStr(Exec("SELECT u_status || ' ' || u_role FROM sys_Users WHERE u_id = @p0", id)))
    End Sub
End Class
