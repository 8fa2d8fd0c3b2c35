Imports MyTSp
Imports Xunit

''' <summary>
''' The main form's Accounts menu: a user added through the user editor (ucUser) logs in, and one unlocked there keeps the role, one set to role 5 there opens again; the status /
''' role dialog reports a failed save as not done; the version check at start (ObdeRo.clsSoftwareVersion) against
''' the update site's page and the second catalog.
''' </summary>
Partial Public Class StartTests

    <Fact>
    Public Sub A_user_added_in_the_user_editor_logs_in()
        ' These scenarios also run in their own process, through RunAlone.
        RunAlone(NameOf(UserAddedLogsIn))
    End Sub

    <Fact>
    Public Sub A_company_administrator_unlocked_in_the_user_editor_keeps_the_role()
        RunAlone(NameOf(UnlockedKeepsRole))
    End Sub

    <Fact>
    Public Sub A_user_set_to_role_5_in_the_user_editor_opens_again()
        RunAlone(NameOf(Role5OpensAgain))
    End Sub

    <Fact>
    Public Sub The_status_role_dialog_does_not_return_OK_when_its_update_fails()
        RunAlone(NameOf(SetStatusRoleFails))
    End Sub

    <Fact>
    Public Sub The_version_check_reports_a_newer_published_version()
        RunAlone(NameOf(NewerVersionPublished))
    End Sub

    <Fact>
    Public Sub The_changes_notification_reaches_two_active_users_with_the_version_filled_in()
        RunAlone(NameOf(ChangesNotificationMailed))
    End Sub

    <Fact>
    Public Sub The_phone_box_takes_the_country_picked_in_its_list()
        RunAlone(NameOf(PhoneCountryPicked))
    End Sub

    Public Sub UserAddedLogsIn()
        ' A role 2 user is logged in first; the status dialog test treats role 2 as an
        ' administrator.
        LogInNewUser(2)
        Dim login As String = String.Format("added{0}@company.example", Date.Now.Ticks)
        Dim messages As New List(Of String)
        AddUserInEditor(login, messages)
        Assert.Empty(messages)
        Dim u As MyTSpLibP.CUser = MainModule.NewSession(Cs)
        Dim hash As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512) ' LoggInUser takes the password as frmLogin hands it on
        ' LoggInUser takes the SHA-512 of the password in hex, not the plain password.
        hash.Calculate(New Simple3Des.Data("Added#Pass2024"))
        Dim ok As Boolean
        ' messages receives the texts of any boxes the call opens, and both checks demand none.
        Answering(Of frmMain)(Sub() ok = u.LoggInUser(login, hash.Value.Hex), messages, Nothing)
        Assert.Empty(messages)
        Assert.True(ok)
        ' Role 4 is the role the editor derived from status 1.
        Assert.Equal(4, u.u_role_id)
    End Sub

    ''' <summary>Adds an active user of company 1 (password Added#Pass2024) through the main form's Accounts > New user.</summary>
    Private Shared Sub AddUserInEditor(ByVal login As String, ByVal messages As List(Of String))
        Using main As New frmMain()
            main.Show()
            ' Menu items are matched by their text, including the & mnemonic, so renaming
            ' "&Accounts" or "&New user" breaks this helper.
            Dim mnu = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "&Accounts")
            mnu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "&New user").PerformClick()
            ' New user opens the editor as the main form's only MDI child.
            Dim f As Form = main.MdiChildren.Single()
            SetText(f, "txt_u_login", login)
            SetText(f, "txt_u_password", "Added#Pass2024")
            SetText(f, "txt_u_password_confirm", "Added#Pass2024")
            Find(f, "cmb_u_Status").EditValue = 1 ' active: the role becomes 4 (user)
            Find(f, "cmb_u_cy_id").EditValue = 1
            Find(f, "txt_u_phone").EditValue = "0721 234 567"
            Answering(Of frmMain)(Sub() Click(f, "cmdSave"), messages, Nothing)
            ' A successful save closes and disposes the editor's form.
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    Public Sub UnlockedKeepsRole()
        LogInNewUser(2)
        Dim login As String = String.Format("locked{0}@company.example", Date.Now.Ticks)
        ' A locked (status -3) company administrator (role 3) who already has a phone.
        Exec("INSERT INTO sys_Users (u_login, u_password, u_phone, u_role, u_status, u_cy_id) VALUES (@p0, 'x', '0721 234 567', 3, -3, 1)", login)
        Dim id As Integer = CInt(Exec("SELECT u_id FROM sys_Users WHERE u_login = @p0", login))
        Dim messages As New List(Of String)
        SaveInEditor(id, "cmb_u_Status", 1, messages) ' active again
        Assert.Empty(messages)
        ' "1 3": active again, and role 3 kept rather than replaced by 4.
        Assert.Equal("1 3", CStr(Exec("SELECT u_status || ' ' || u_role FROM sys_Users WHERE u_id = @p0", id)))
    End Sub

    ''' <summary>Opens user id in the user editor (ucUser), sets the combo to value and saves.</summary>
    Private Shared Sub SaveInEditor(ByVal id As Integer, ByVal combo As String, ByVal value As Integer, ByVal messages As List(Of String))
        Using f As New Form()
            ' The editor control is hosted on a plain form and loads the given user id.
            f.Controls.Add(New ucUser(False, id, False))
            f.Show()
            Find(f, combo).EditValue = value
            Answering(Of frmMain)(Sub() Click(f, "cmdSave"), messages, Nothing)
        End Using
    End Sub

    Public Sub Role5OpensAgain()
        LogInNewUser(2)
        Dim login As String = String.Format("role5{0}@company.example", Date.Now.Ticks)
        ' An active role 4 user whose password hash is copied from the administrator's.
        Exec("INSERT INTO sys_Users (u_login, u_password, u_phone, u_role, u_status, u_cy_id) SELECT @p0, u_password, '0721 234 567', 4, 1, 1 FROM sys_Users WHERE u_login = 'admin'", login)
        Dim id As Integer = CInt(Exec("SELECT u_id FROM sys_Users WHERE u_login = @p0", login))
        Dim messages As New List(Of String)
        ' The role combo is set to 5 and the change saved before the user is opened again.
        SaveInEditor(id, "cmb_u_Role", 5, messages)
        Using f As New Form() ' opened again: its password is still the hash
            f.Controls.Add(New ucUser(False, id, False))
            f.Show()
            Assert.Equal(CStr(id), Find(f, "txtID").Text) ' set after the password is shown
            ' The password box comes back empty; the stored hash is not put into it.
            Assert.Equal("", Find(f, "txt_u_password").Text)
        End Using
        Assert.Empty(messages)
        Assert.Equal(5, CInt(Exec("SELECT u_role FROM sys_Users WHERE u_id = @p0", id)))
    End Sub

    Public Sub SetStatusRoleFails()
        Dim u = LogInNewUser(2)
        u.mConnectString = Cs.Replace("mytspdatabase", "nousers") ' a catalog without sys_Users: the UPDATE fails
        Dim messages As New List(Of String)
        ' The dialog is given the user's own id with status 1 and role 1.
        Using f As New frmUserSetStatusRole(u.u_ID, 1, 1)
            Answering(Of frmMain)(Sub()
                                      f.Show()
                                      Click(f, "cmdSave")
                                  End Sub, messages, Nothing)
            ' With the update failing, the dialog's result must not be OK.
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
        End Using
        Assert.NotEmpty(messages) ' the error box
    End Sub

    Public Sub NewerVersionPublished()
        MainModule.NewSession(Cs)
        ' The updates catalog lives on the same server as the main one, and the program's own
        ' setting must name it.
        Dim updates As String = Cs.Replace("mytspdatabase", "softwareupdates")
        Assert.Equal(updates, MainModule.ObdeRoConnectionString) ' the program's setting
        Dim id As Object = Nothing
        Try
            Exec2(updates, "INSERT INTO SoftwareVersion (version_app, version_db) VALUES ('0.0.1.0', '1')")
            id = Exec2(updates, "SELECT max(sv_id) FROM SoftwareVersion")
            Dim check As New ObdeRo.clsSoftwareVersion(Configuration.ConfigurationManager.AppSettings("SoftwareUpdateRoot"))
            Assert.True(check.CheckSoftwareVersion("MyTSp.exe"))
        Finally
            ' The added row is removed in Finally even when the check fails, so the next run sees
            ' the table as before.
            If id IsNot Nothing Then Exec2(updates, "DELETE FROM SoftwareVersion WHERE sv_id = @p0", id)
        End Try
    End Sub

    ''' <summary>
    ''' Works like Exec, but takes the connection string, so it can reach the second catalog.
    ''' </summary>
    Private Shared Function Exec2(ByVal cs As String, ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlClient.SqlConnection(cs), cmd As New SqlClient.SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Sub ChangesNotificationMailed()
        LogInNewUser(2)
        Dim a1 As String = String.Format("notified{0}a@company.example", Date.Now.Ticks)
        ' The two addresses differ only in the letter before @, a or b.
        Dim a2 As String = a1.Replace("a@", "b@")
        Exec("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) VALUES (@p0, 'x', 4, 1, 1), (@p1, 'x', 4, 1, 1)", a1, a2)
        Dim messages As New List(Of String)
        Using f As New frmUserChangesNotification()
            ' barSend is a non-public property, read through reflection; clicking it sends the
            ' notification.
            Dim send = CType(f.GetType().GetProperty("barSend", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem)
            Answering(Of frmMain)(Sub()
                                      f.Show()
                                      Click(f, "cmdView")
                                      send.PerformClick() ' to all, as BCC
                                  End Sub, messages, Nothing, yes:=True)
        End Using
        Assert.Contains(messages, Function(m) m.Contains("Scheduled to be sent"))
        Dim mails As New List(Of String)
        ' Up to 40 tries, 250 ms apart (about ten seconds). Intersect keeps only mail texts found
        ' for both addresses, that is, a single mail sent to both.
        For i As Integer = 1 To 40 ' the program sends in the background
            mails = MailsTo(a1).Intersect(MailsTo(a2)).ToList()
            If mails.Count > 0 Then Exit For
            Threading.Thread.Sleep(250)
        Next
        ' Single requires exactly one such mail.
        Assert.Contains("Subject: MyTSp version 0.0.0.0", mails.Single())
        Assert.Contains("ver. 0.0.0.0", mails.Single()) ' the newest entry of History.txt
    End Sub

    Public Sub PhoneCountryPicked()
        Dim messages As New List(Of String)
        Using host As New Form(), phone As New ucPhone()
            host.Controls.Add(phone)
            host.Show()
            ' Clicking the phone box's first button opens the country list, which the step below
            ' answers.
            Answering(Of frmPhoneCountries)(Sub() phone.PerformClick(phone.Properties.Buttons(0)), messages,
                                            Sub(d)
                                                Assert.Equal("RO", d.SelectedCountryCode) ' the code it was given
                                                Dim list As ListBox = Find(d, "lstCountries")
                                                ' FindString selects the first item that starts with
                                                ' "DE ".
                                                list.SelectedIndex = list.FindString("DE ")
                                                Click(d, "cmdOK")
                                            End Sub)
            ' The picked code is kept in Tag, and the button caption shows it padded with spaces.
            Assert.Equal("DE", CStr(phone.Tag))
            Assert.Equal(" DE ", phone.Properties.Buttons(0).Caption)
        End Using
        Assert.Empty(messages)
    End Sub
End Class
