Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports LibP
Imports Xunit

''' <summary>
''' LibP's jobs as the example (examples/LibPExample, module Host) runs them, against the stand-ins and
''' slapd (scripts/standins.sh, scripts/slapd.sh): its dialogs filled in and clicked as a user would.
''' Each scenario runs in its own process (RunAlone), whose StartupPath holds LibPExample.xml.
''' </summary>
Public Class HostTests
    ''' <summary>
    ''' Used by Exec to seed rows and read what the jobs stored, outside any LibP session.
    ''' </summary>
    Private Const Cs As String = "Data Source=127.0.0.1,14330;Initial Catalog=mytspdatabase;User ID=sa;Password=sa"

    ''' <summary>
    ''' Runs the job; each dialog whose type is named by an unused step is answered by that step, the
    ''' other modal forms (message and error boxes, dialogs with no step left) are cancelled and their
    ''' texts kept in messages.
    ''' </summary>
    Private Shared Function Drive(Of T)(ByVal job As Func(Of T), ByVal messages As List(Of String), ParamArray steps() As (Form As String, Act As Action(Of Form))) As T
        ' A working copy from which each step is removed once used. A form type listed twice is
        ' answered by its steps in the order given.
        Dim pending As New List(Of (Form As String, Act As Action(Of Form)))(steps)
        ' Forms already answered or cancelled. Without this set, a dialog still open on the next
        ' tick would be answered a second time.
        Dim handled As New HashSet(Of Form)
        ' A step runs inside a BeginInvoke callback, where an exception would not reach the test.
        ' It is stored here and rethrown once the job returns.
        Dim failure As Exception = Nothing
        Using tm As New Timer With {.Interval = 300}
            AddHandler tm.Tick, Sub()
                                    ' Forms that are disposed or hidden are dropped, so a form
                                    ' instance shown again is treated as new on a later tick.
                                    handled.RemoveWhere(Function(x) x.IsDisposed OrElse Not x.Visible)
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Not f.Visible OrElse handled.Contains(f) Then Continue For
                                        ' Matched by the form's type name, for example "frmLogin",
                                        ' against the first unused step with that name.
                                        Dim i As Integer = pending.FindIndex(Function(s) s.Form = f.GetType().Name)
                                        If i >= 0 Then
                                            handled.Add(f)
                                            Dim act As Action(Of Form) = pending(i).Act
                                            pending.RemoveAt(i)
                                            ' Outside Tick, so the timer can answer the boxes the step opens.
                                            f.BeginInvoke(Sub()
                                                              Try
                                                                  act(f)
                                                              Catch ex As Exception
                                                                  failure = ex
                                                                  f.Close()
                                                              End Try
                                                          End Sub)
                                        ElseIf f.Modal Then
                                            handled.Add(f)
                                            ' Collects the text of every nested control, so a
                                            ' box's label can be searched with Contains.
                                            messages.Add(String.Join(" ", AllTexts(f)))
                                            f.DialogResult = DialogResult.Cancel ' as the user's Cancel (a shown-again dialog keeps its last result)
                                        End If
                                    Next
                                End Sub
            tm.Start()
            ' The job runs on this thread. Its modal dialogs pump messages, which is what lets the
            ' timer's Tick run while the job waits.
            Dim res As T = job()
            ' Checked before the leftover steps, so a step's own exception is reported instead of
            ' the steps it never reached.
            If failure IsNot Nothing Then Throw New Exception("a dialog step failed", failure)
            ' Every step must have been used. A dialog that never appeared leaves its form name
            ' here and fails the assertion.
            Assert.Empty(pending.Select(Function(s) s.Form))
            Return res
        End Using
    End Function

    ''' <summary>
    ''' Walks depth first, yielding a control's text before its children's. A control without text
    ''' is skipped, but its children are still searched.
    ''' </summary>
    Private Shared Iterator Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        For Each child As Control In c.Controls
            If child.Text <> "" Then Yield child.Text
            For Each s As String In AllTexts(child)
                Yield s
            Next
        Next
    End Function

    ''' <summary>A Friend member (control, bar item, component) of a LibP form.</summary>
    Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
        ' IgnoreCase lets callers give names in any case. VB exposes WithEvents designer members
        ' as properties, which is why GetProperty is used rather than GetField.
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        Dim p = o.GetType().GetProperty(name, flags)
        Return p.GetValue(o)
    End Function

    Private Shared Sub SetText(ByVal f As Form, ByVal name As String, ByVal value As String)
        ' Searches the whole control tree. Single fails the step if the name is missing or matches
        ' more than one control.
        f.Controls.Find(name, True).Single().Text = value
    End Sub

    ''' <summary>Clicks a button of the form.</summary>
    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        ' Calls the protected Control.OnClick by reflection. This raises Click and runs the form's
        ' handlers as a real click would, with no mouse input.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Member(f, name), {EventArgs.Empty})
    End Sub

    Private Shared Function LogInWith(ByVal user As String, ByVal password As String) As (String, Action(Of Form))
        ' Builds a Drive step. Calling it twice gives two steps, which answer two successive
        ' showings of the login dialog.
        Return ("frmLogin", Sub(f)
                                SetText(f, "txtUser", user)
                                SetText(f, "txtPassword", password)
                                Click(f, "cmdOk")
                            End Sub)
    End Function

    ''' <summary>The example's session, logged in through LibP's login dialog.</summary>
    Private Shared Function LogIn(ByVal user As String, ByVal password As String) As CUser
        Dim u As CUser = Host.NewSession()
        ' LoggIn returns True once a login has succeeded. The box texts are not examined here.
        Assert.True(Drive(Function() u.LoggIn(""), New List(Of String), LogInWith(user, password)))
        Return u
    End Function

    Private Shared Function Exec(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(Cs), cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' matches.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Produces the same hash that the assertions read back from dbu_passw and dbup_pass. Seeded
    ''' users are inserted with it so they can log in with the plain password.
    ''' </summary>
    Private Shared Function Hash(ByVal password As String) As String
        Dim h As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        h.Calculate(New Simple3Des.Data(password))
        Return h.Value.Hex
    End Function

    Private Shared Sub RunAlone(ByVal scenario As String)
        ' The test assembly is itself an executable. The child process runs Driver.Main with the
        ' scenario name as its only argument.
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LibPExample.Tests.exe")
        Dim psi As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", exe, scenario)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = Path.GetDirectoryName(exe)}
        ' MONO_IOMAP set to all makes Mono ignore case differences in file paths.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            ' The combined output becomes the failure message below, so it shows the exception
            ' that Driver printed.
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            ' 180000 ms is three minutes for the whole scenario.
            Assert.True(p.WaitForExit(180000), "timed out")
            ' Driver returns 1 when the scenario threw, so a failing scenario fails this Fact with
            ' its output.
            Assert.True(p.ExitCode = 0, output)
        End Using
    End Sub

    <Fact>
    Public Sub A_wrong_password_is_refused_and_the_login_form_asks_again()
        ' NameOf ties the argument to the method. Driver finds it with GetMethod, so scenarios
        ' must stay Public and take no parameters.
        RunAlone(NameOf(WrongThenRightPassword))
    End Sub

    <Fact>
    Public Sub A_password_change_is_refused_by_the_policy_then_confirmed_and_stored()
        RunAlone(NameOf(ChangePassword))
    End Sub

    <Fact>
    Public Sub A_message_sent_by_one_session_is_read_by_the_other()
        RunAlone(NameOf(SendAndReadMessage))
    End Sub

    <Fact>
    Public Sub A_record_locked_by_one_session_is_reported_locked_to_another()
        RunAlone(NameOf(LockFromTwoSessions))
    End Sub

    <Fact>
    Public Sub A_directory_user_logs_in_with_the_directory_password()
        RunAlone(NameOf(DirectoryLogIn))
    End Sub

    <Fact>
    Public Sub The_seeded_database_has_no_licence()
        RunAlone(NameOf(LicenceStatus))
    End Sub

    <Fact>
    Public Sub A_role_member_has_the_role_s_rights_where_his_own_say_inherit()
        RunAlone(NameOf(RightsOfARoleMember))
    End Sub

    <Fact>
    Public Sub A_role_that_passes_nothing_down_cuts_off_the_channels_of_the_roles_above()
        RunAlone(NameOf(ChannelsCutOffByRole))
    End Sub

    <Fact>
    Public Sub The_default_channel_picked_is_stored()
        RunAlone(NameOf(DefaultChannel))
    End Sub

    <Fact>
    Public Sub A_user_is_greeted_on_the_birthday()
        RunAlone(NameOf(Birthday))
    End Sub

    <Fact>
    Public Sub A_newsletter_subscription_is_added_found_and_removed()
        RunAlone(NameOf(Newsletter))
    End Sub

    <Fact>
    Public Sub The_version_report_reaches_the_web_service_and_the_user_row()
        RunAlone(NameOf(VersionReport))
    End Sub

    <Fact>
    Public Sub The_login_offers_every_database_section_and_logs_into_the_one_picked()
        RunAlone(NameOf(SectionPicked))
    End Sub

    <Fact>
    Public Sub User_info_shows_the_rights_and_channels_the_Rights_item_computes()
        RunAlone(NameOf(UserInfoRights))
    End Sub

    ''' <summary>
    ''' A scenario run only through RunAlone, not a Fact of its own.
    ''' </summary>
    Public Sub SectionPicked()
        Dim u As CUser = Host.NewSession()
        Dim offered As New List(Of String)
        Dim pick = Sub(f As Form)
                       Dim cmbDBs = CType(Member(f, "cmbDBs"), DevExpress.XtraEditors.ComboBoxEdit)
                       ' The offered sections are recorded only while the combo is visible. If it
                       ' is hidden, offered stays empty and the assertion below fails.
                       If cmbDBs.Visible Then offered.AddRange(cmbDBs.Properties.Items.Cast(Of Object).Select(Function(x) x.ToString()))
                       cmbDBs.EditValue = "Local"
                       ' Item2 is the step's action, reused to enter the credentials and click OK
                       ' on this same form.
                       LogInWith("dan", "Dan#2024").Item2(f)
                   End Sub
        Assert.True(Drive(Function() u.LoggIn(""), New List(Of String), ("frmLogin", pick)))
        Assert.Equal({"DB", "Local"}, offered)
        ' The session's data source is the one named in section Local, which shows the picked
        ' section was used to connect.
        Assert.Equal("localhost,14330", u.Conn.DataSource) ' LibPExample.xml's section Local
        Assert.Equal("usr-dan", u.dbu_ID)
    End Sub

    Public Sub UserInfoRights()
        ' Runs for two accounts, so the grids are checked against two different sets of rights.
        For Each account In {("ana", "Ana#2024"), ("dan", "Dan#2024")}
            Dim u As CUser = LogIn(account.Item1, account.Item2)
            Dim shown As New Dictionary(Of String, DataTable)
            Dim look = Sub(f As Form)
                           For Each name In {"GridControl0", "GridControl1", "GridControl2", "TreeListM", "TreeListS"}
                               ' Member is applied twice: first for the grid or tree control, then
                               ' for its DataSource property.
                               shown(name) = CType(Member(Member(f, name), "DataSource"), DataTable)
                           Next
                           ' Closing the dialog ends UserInfo, so Drive can return.
                           f.Close()
                       End Sub
            Drive(Function()
                      Host.UserInfo(u)
                      Return True
                  End Function, New List(Of String), ("frmUserInfo", look))
            ' Rights: the general areas, as GetAreaAcc gives them
            Assert.Equal({"Users", "Reports"}, shown("GridControl0").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Area"))))
            For Each r As DataRow In shown("GridControl0").Rows
                For l As Integer = 0 To 7
                    ' Columns i0 to i7 hold one flag per right level. Each must equal GetAreaAcc
                    ' for that area with no channel. The area index is the position of the area
                    ' name in Host.Areas.
                    Assert.Equal(u.GetAreaAcc(Array.IndexOf(Host.Areas, r("Area")), l, ""), CInt(r("i" & l)) = 1)
                Next
            Next
            ' Schedule per channel: main rights on the main channels, secondary on the secondary ones
            Dim main As DataRow = shown("GridControl1").Rows(0), secondary As DataRow = shown("GridControl2").Rows(0)
            Assert.Equal("Schedule", main("Area"))
            ' For a level whose flag is 1, every uc_ch_ID in the tree counts; for a level whose
            ' flag is 0, none do.
            Dim ids = Function(tree As String, r As DataRow, l As Integer) If(CInt(r("i" & l)) = 1, shown(tree).Rows.Cast(Of DataRow).Select(Function(c) CStr(c("uc_ch_ID"))), {})
            For l As Integer = 0 To 7
                ' Both sides are sorted, so only the set of channel IDs is compared, not their
                ' order.
                Assert.Equal(u.GetActualChannelsWithRights(2, l).Cast(Of String).OrderBy(Function(c) c),
                             ids("TreeListM", main, l).Concat(ids("TreeListS", secondary, l)).OrderBy(Function(c) c))
            Next
        Next
    End Sub

    Public Sub WrongThenRightPassword()
        Dim messages As New List(Of String)
        Dim u As CUser = Host.NewSession()
        ' The first attempt fails and the login form is shown again. The second step answers it
        ' with the right password.
        Assert.True(Drive(Function() u.LoggIn(""), messages, LogInWith("dan", "Wrong#2024"), LogInWith("dan", "Dan#2024")))
        Assert.Contains(messages, Function(m) m.Contains("Login failed!"))
        Assert.Equal("usr-dan", u.dbu_ID)
        Assert.Equal("Dan Ionescu", u.dbu_functie)
        ' After the successful login, dbu_badcount reads 0 despite the failed attempt before it.
        Assert.Equal(0, CInt(Exec("SELECT dbu_badcount FROM sys_dbUsers WHERE dbu_ID = 'usr-dan'")))
    End Sub

    Public Sub ChangePassword()
        ' The Ticks suffix gives each run its own user ID, so repeated runs never collide on the
        ' insert.
        Dim uName As String = "pw" & Date.Now.Ticks
        ' @p0 fills both dbu_ID and dbu_nume. The password is stored only as its hash.
        Exec("INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_passw, dbu_acc, dbu_acc2) VALUES (@p0, @p0, 'Password test', @p1, '3280', '3280')", uName, Hash("Old#Pass2024"))
        Dim u As CUser = LogIn(uName, "Old#Pass2024")
        Dim refused As String = ""
        Dim change = Sub(f As Form)
                         Dim txtPass1 As Control = CType(Member(f, "txtPass1"), Control)
                         SetText(f, "txtPass0", "Old#Pass2024")
                         txtPass1.Text = "Short#1"
                         Click(f, "cmdOk")
                         ' The policy's refusal is read from the ErrorProvider of txtPass1 before
                         ' the second attempt changes the text.
                         refused = CType(Member(txtPass1, "ErrorProvider1"), ErrorProvider).GetError(txtPass1)
                         ' After the refusal the dialog stays open without OK, so the same form
                         ' can take the second attempt.
                         Assert.False(f.DialogResult = DialogResult.OK)
                         txtPass1.Text = "New#Pass2025"
                         Click(f, "cmdOk")
                     End Sub
        ' A second dialog that asks for the new password again before the change is stored.
        Dim confirm = Sub(f As Form)
                          SetText(f, "TextBox1", "New#Pass2025")
                          Click(f, "cmdOk")
                      End Sub
        Assert.True(Drive(Function() Host.ChangePassword(u), New List(Of String), ("frmPassword", change), ("frmConfirmPass", confirm)))
        Assert.Contains("at least 8", refused)
        Assert.Equal(Hash("New#Pass2025"), CStr(Exec("SELECT dbu_passw FROM sys_dbUsers WHERE dbu_ID = @p0", uName)))
        ' After the change, the old hash is found in sys_dbUsersP and the new one in sys_dbUsers.
        Assert.Equal(Hash("Old#Pass2024"), CStr(Exec("SELECT dbup_pass FROM sys_dbUsersP WHERE dbu_ID = @p0", uName)))
    End Sub

    Public Sub SendAndReadMessage()
        Dim ana As CUser = LogIn("ana", "Ana#2024")
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        ' The Ticks suffix makes the text unique, so the lookup by msg_mesaj below matches only
        ' this message.
        Dim text As String = "Meeting at " & Date.Now.Ticks
        Dim messages As New List(Of String)
        Dim send = Sub(f As Form)
                       ' The recipient field arrives filled from SendMessage's second argument.
                       Assert.Equal("dan", f.Controls.Find("txtTo", True).Single().Text)
                       SetText(f, "txtMesaj", text)
                       ' A DevExpress bar item is not a Control, so it is clicked through
                       ' PerformClick instead of OnClick.
                       CType(Member(f, "tbbSend"), DevExpress.XtraBars.BarItem).PerformClick()
                       f.Close()
                   End Sub
        Assert.True(Drive(Function() Host.SendMessage(ana, "dan"), messages, ("frmMesaj", send)))
        ' The confirmation box is cancelled by Drive, and its text is kept in messages.
        Assert.Contains(messages, Function(m) m.Contains("Message send!"))
        Dim shown As New List(Of String)
        Dim read = Sub(f As Form)
                       For Each it As ListViewItem In CType(Member(f, "Lv"), ListView).Items
                           ' The sender is the item text and the message is the second column.
                           shown.Add(it.Text & ": " & it.SubItems(1).Text)
                       Next
                       f.Close()
                   End Sub
        Drive(Function()
                  Host.ReadMessages(dan)
                  Return True
              End Function, New List(Of String), ("frmMesaje", read))
        Assert.Contains("ana: " & text, shown)
        ' Reading the message in the other session sets msg_read to 1.
        Assert.Equal(1, CInt(Exec("SELECT msg_read FROM sys_Messages WHERE msg_mesaj = @p0", text)))
    End Sub

    Public Sub LockFromTwoSessions()
        Dim ana As CUser = LogIn("ana", "Ana#2024")
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        ' A unique key per run, so no lock left by an earlier run interferes.
        Dim rec As String = "invoice-" & Date.Now.Ticks
        Assert.Equal(CUser.enumLock.LockOk, Host.LockRecord(ana, rec))
        Dim shown As String = ""
        Dim cancel = Sub(f As Form)
                         shown = f.Controls.Find("lblMsg", True).Single().Text
                         Click(f, "cmdCancel")
                     End Sub
        ' The second session's attempt opens frmLock, which names the holder. Cancelling it makes
        ' LockRecord return LockExclusive.
        Assert.Equal(CUser.enumLock.LockExclusive, Drive(Function() Host.LockRecord(dan, rec), New List(Of String), ("frmLock", cancel)))
        Assert.Contains("By: ana", shown)
        ' UnLockRecord returns 0 here, and after it the second session's lock succeeds.
        Assert.Equal(0, Host.UnLockRecord(ana, rec))
        Assert.Equal(CUser.enumLock.LockOk, Host.LockRecord(dan, rec))
    End Sub

    Public Sub DirectoryLogIn()
        Dim messages As New List(Of String)
        Dim ana As CUser = Host.NewSession()
        ' The first password is wrong. The second is the directory password, which differs from
        ' the database password used in the other scenarios.
        Assert.True(Drive(Function() ana.LoggIn(""), messages, LogInWith("ana", "Ana#wrong1"), LogInWith("ana", "Ana#2024ad")))
        Assert.Contains(messages, Function(m) m.Contains("Login failed!"))
        ' ADauthenticated is set, which shows the directory accepted the login.
        Assert.True(ana.ADauthenticated)
        Assert.Equal("usr-ana", ana.dbu_ID)
    End Sub

    Public Sub LicenceStatus()
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        ' The seeded database holds no licence. Lname is still readable while isL is False.
        Assert.StartsWith("No valid licence", Host.Licence(dan))
        Assert.Equal("MyTSp", dan.Lname)
        Assert.False(dan.isL)
    End Sub

    Public Sub RightsOfARoleMember()
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        ' Channel IDs are looked up by name, so the assertions depend only on the channel names.
        Dim tvOne As String = CStr(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = 'TV One'"))
        Dim tvTwo As String = CStr(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = 'TV Two'"))
        ' In area 1, insert is granted and update is not.
        Assert.True(dan.GetAreaAcc(1, CUser.nLvlINSERT, ""))
        Assert.False(dan.GetAreaAcc(1, CUser.nLvlUPDATE, ""))
        ' Schedule (2) is per channel: his own digits say inherit on main channels, so the role's rights count
        Assert.False(dan.GetAreaAcc(2, CUser.nLvlSELECT, ""))
        ' With a channel given, the channel rights apply: delete on the first channel, and select
        ' but not insert on the second.
        Assert.True(dan.GetAreaAcc(2, CUser.nLvlDELETE, tvOne))
        Assert.True(dan.GetAreaAcc(2, CUser.nLvlSELECT, tvTwo))
        Assert.False(dan.GetAreaAcc(2, CUser.nLvlINSERT, tvTwo))
        ' Reports (3): his 0 is not overridden by the role's 1
        Assert.False(dan.GetAreaAcc(3, CUser.nLvlSELECT, ""))
        ' The channel IDs appear in this order in the Rights text.
        Assert.Contains("select on channels " & tvOne & ", " & tvTwo, Host.Rights(dan))
        ' the per-channel table ##C_<user> of all his channels: select on both, insert on TV One alone
        Assert.True(dan.FillActualChannelsRights(2, CUser.nLvlSELECT))
        Assert.False(dan.FillActualChannelsRights(2, CUser.nLvlINSERT))
        ' The user does not have access to all channels.
        Assert.False(dan.AccessAllChanels)
        ' The global temporary table is named after the user ID and quoted because of the hyphen.
        ' After the insert-level fill, exactly one row has uch_acc set to 1.
        Assert.Equal(1, CInt(Exec("SELECT count(*) FROM ""##C_usr-dan"" WHERE uch_acc = 1")))
    End Sub

    Public Sub ChannelsCutOffByRole()
        Dim uName As String = "cut" & Date.Now.Ticks
        ' A role that is not phased, inheriting its channels from "sales" (phased, its own channel list)
        Exec("INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_isrole, dbu_isuser, dbu_acc, dbu_acc2, dbu_channels, dbu_auth, dbu_phased, dbu_pID) VALUES (@p0, @p0, 'Cut-off role', 1, 0, '3280', '3280', 2, 1, 0, 'role-sales')",
             "role-" & uName)
        ' The user's dbu_pID points at the role inserted just before. Both share the same Ticks
        ' suffix.
        Exec("INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_passw, dbu_acc, dbu_acc2, dbu_channels, dbu_pID) VALUES (@p0, @p0, 'Cut-off test', @p1, '3280', '3280', 2, @p2)",
             uName, Hash("Cut#Pass2024"), "role-" & uName)
        Dim u As CUser = LogIn(uName, "Cut#Pass2024")
        ' His inherit stops at the role, which passes nothing down: mode 0, not the channels of "sales"
        Assert.Equal(0, u.dbu_channels)
    End Sub

    Public Sub DefaultChannel()
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        ' Cleared first, so the value checked below can only come from the dialog.
        dan.ClearDefaChannel()
        Dim tvTwo As Integer = CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = 'TV Two'"))
        Dim pick = Sub(f As Form)
                       ' The lookup's EditValue is the channel ID as an Integer.
                       CType(Member(f, "LookUpEdit1"), DevExpress.XtraEditors.LookUpEdit).EditValue = tvTwo
                       Click(f, "cmdOk")
                   End Sub
        ' DefaultChannel returns the chosen ID as text, and the same value is stored in
        ' dbu_defach.
        Assert.Equal(tvTwo.ToString(), Drive(Function() Host.DefaultChannel(dan), New List(Of String), ("frmSetUserDefaChannel", pick)))
        Assert.Equal(tvTwo.ToString(), CStr(Exec("SELECT dbu_defach FROM sys_dbUsers WHERE dbu_ID = 'usr-dan'")))
    End Sub

    Public Sub Birthday()
        Dim uName As String = "bd" & Date.Now.Ticks
        ' dbu_info1 holds a birth date with today's month and day, stored as Ticks text, so
        ' CheckBirthdate finds a birthday on whatever day the test runs. The fixed year is a leap
        ' year, so the date can also be built on 29 February.
        Exec("INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_passw, dbu_acc, dbu_acc2, dbu_info1) VALUES (@p0, @p0, 'Birthday test', @p1, '3280', '3280', @p2)",
             uName, Hash("Old#Pass2024"), New Date(1992, Today.Month, Today.Day).Ticks.ToString())
        Dim u As CUser = LogIn(uName, "Old#Pass2024")
        Dim greeted As Boolean = False
        Assert.True(Drive(Function() u.CheckBirthdate(), New List(Of String), ("frmLaMultiAni", Sub(f)
                                                                                                   greeted = True
                                                                                                   f.Close()
                                                                                               End Sub)))
        ' greeted is set only if frmLaMultiAni appeared.
        Assert.True(greeted)
    End Sub

    Public Sub Newsletter()
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        Dim events As New List(Of String)
        ' The handler records the action and result of each newsletter event.
        AddHandler dan.OnAppNewsletter, Sub(a, r, t) events.Add(a & " " & r)
        ' Removes any subscription left by an earlier run. Its result is not checked.
        Host.Newsletter(dan, "delete")
        ' check gives 0 when no subscription exists and 1 when one does. In that case Response
        ' holds the stored address.
        Assert.Equal(0, Host.Newsletter(dan, "check").Result)
        Assert.Equal(1, Host.Newsletter(dan, "add", "dan&news@company.example").Result)
        Dim found As CUser.clsResponse = Host.Newsletter(dan, "check")
        Assert.Equal(1, found.Result)
        Assert.Equal("dan&news@company.example", found.Response)
        Assert.Equal(1, Host.Newsletter(dan, "delete").Result)
        Assert.Equal(0, Host.Newsletter(dan, "check").Result)
        ' The add raised the event with result 1.
        Assert.Contains("add 1", events)
    End Sub

    Public Sub VersionReport()
        Dim dan As CUser = LogIn("dan", "Dan#2024")
        Dim before As Integer = CInt(Exec("SELECT count(*) FROM sys_SoftwareVersionsOnline"))
        Host.ReportVersion(dan)
        ' dbu_info2 begins with the client's product version.
        Assert.StartsWith("Client: " & Application.ProductVersion & " | ", CStr(Exec("SELECT dbu_info2 FROM sys_dbUsers WHERE dbu_ID = 'usr-dan'")))
        Dim n As Integer = before
        ' The web service's row may only appear after ReportVersion returns. The count is polled
        ' up to 50 times, 200 ms apart, about ten seconds in all.
        For i As Integer = 1 To 50
            n = CInt(Exec("SELECT count(*) FROM sys_SoftwareVersionsOnline"))
            If n > before Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' Exactly one new row is expected, not merely more rows.
        Assert.Equal(before + 1, n)
    End Sub
End Class
