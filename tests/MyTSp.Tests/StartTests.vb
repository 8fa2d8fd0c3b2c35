Imports System.Data.SqlClient
Imports System.IO
Imports MyTSp
Imports Xunit

''' <summary>
''' The program's start against the stand-ins (scripts/standins.sh): Sub Main's pieces, then the
''' login dialog that CUser.LoggIn shows, filled in and clicked as a user would.
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' Every Exec call and every session in these tests uses this catalog on the local server at
    ''' port 14330.
    ''' </summary>
    Private Const Cs As String = "Data Source=127.0.0.1,14330;Initial Catalog=mytspdatabase;User ID=sa;Password=sa"

    ''' <summary>
    ''' Runs login (which shows frmLogin) and answers each frmLogin with the next step; the
    ''' program's message boxes are closed and their texts kept in messages.
    ''' </summary>
    Private Shared Function Drive(ByVal login As Func(Of Boolean), ByVal messages As List(Of String), ParamArray steps() As Action(Of Form)) As Boolean
        ' done holds each form already handled, so a form that stays open over several ticks is
        ' answered only once.
        Dim done As New HashSet(Of Form)
        Dim nStep As Integer = 0
        ' A Windows Forms timer ticks on the UI thread. Its Tick handler therefore runs inside the
        ' modal loop that login() enters, and sees the forms that loop shows.
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   ' OpenForms is copied first because closing a form inside the
                                   ' loop changes the collection.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Visible OrElse done.Contains(f) Then Continue For
                                       done.Add(f)
                                       If TypeOf f Is MyTSpLibP.frmLogin Then
                                           ' Run the step outside Tick, so the timer can answer the boxes it opens.
                                           Dim stepNow As Action(Of Form) = If(nStep < steps.Length, steps(nStep), Sub(x) x.Close())
                                           nStep += 1
                                           f.BeginInvoke(Sub() stepNow(f))
                                       ElseIf f.Modal Then
                                           messages.Add(String.Join(" ", AllTexts(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            ' The timer lives only while login runs; boxes opened after it returns are not
            ' answered.
            Return login()
        End Using
    End Function

    ''' <summary>
    ''' Depth first: each child's text, then its descendants' texts. The control's own Text, the box
    ''' caption, is left out.
    ''' </summary>
    Private Shared Iterator Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        For Each child As Control In c.Controls
            If child.Text <> "" Then Yield child.Text
            For Each s As String In AllTexts(child)
                Yield s
            Next
        Next
    End Function

    Private Shared Sub SetText(ByVal f As Form, ByVal name As String, ByVal value As String)
        f.Controls.Find(name, True).Single().Text = value
    End Sub

    ''' <summary>Clicks a button or link label of the form.</summary>
    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        ' OnClick is protected, so it is called through reflection. Because Control declares it,
        ' this works for labels as well as buttons.
        Dim onClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onClick.Invoke(f.Controls.Find(name, True).Single(), {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Builds a Drive step that fills the dialog's user and password boxes and clicks its login
    ''' button.
    ''' </summary>
    Private Shared Function LogInWith(ByVal user As String, ByVal password As String) As Action(Of Form)
        Return Sub(f)
                   SetText(f, "txtUser", user)
                   SetText(f, "txtPassword", password)
                   Click(f, "cmdLoggin")
               End Sub
    End Function

    Private Shared Function Exec(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(Cs), cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The mails the SMTP stand-in stored for the address (newest last).</summary>
    Private Shared Function MailsTo(ByVal address As String) As List(Of String)
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the output folder to the first folder that holds MyTSp.slnx, the repository
        ' root.
        While Not File.Exists(Path.Combine(d, "MyTSp.slnx"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        End While
        ' Ordering by last write time makes Last the newest mail. A mail matches when its text
        ' contains the address anywhere, headers included.
        Return Directory.GetFiles(Path.Combine(d, ".data", "mail"), "*.eml").OrderBy(Function(p) File.GetLastWriteTimeUtc(p)).
            Select(Function(p) File.ReadAllText(p)).Where(Function(m) m.Contains(address)).ToList()
    End Function

    ''' <summary>
    ''' Runs the scenario in its own process (this assembly is an exe, see Driver.vb): frmLogin and
    ''' CUser read Application.StartupPath, which must be the folder MyTSp.exe is in.
    ''' </summary>
    Private Shared Sub RunAlone(ByVal scenario As String)
        ' The test assembly itself is run as the program, with the scenario's method name as its
        ' argument.
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MyTSp.Tests.exe")
        Dim psi As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", exe, scenario)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = Path.GetDirectoryName(exe)}
        ' MONO_IOMAP=all makes mono resolve file paths regardless of case and separator.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            ' Both streams are read to the end before the wait. On a nonzero exit code, their text
            ' becomes the assertion message.
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            ' 180000 ms is three minutes.
            Assert.True(p.WaitForExit(180000), "timed out")
            Assert.True(p.ExitCode = 0, output)
        End Using
    End Sub

    <Fact>
    Public Sub Sub_Main_pieces_give_a_logged_in_user_with_the_api_root()
        RunAlone(NameOf(AdminLogsIn))
    End Sub

    <Fact>
    Public Sub A_registered_user_logs_in_once_an_administrator_activated_the_account()
        RunAlone(NameOf(RegisterThenLogIn))
    End Sub

    <Fact>
    Public Sub The_mailed_reset_code_sets_the_new_password_and_logs_in()
        RunAlone(NameOf(ResetWithMailedCode))
    End Sub

    Public Sub AdminLogsIn()
        ' NewSession returns the very object it stores as MainModule.oUser, with the API root set
        ' from the program's settings.
        Dim u As MyTSpLibP.CUser = MainModule.NewSession(Cs)
        Assert.Same(u, MainModule.oUser)
        Assert.Equal("http://127.0.0.1:18080", u.mAPIroot)
        Assert.Equal(u.mAPIroot, MainModule.MyTSpAPIroot)
        Assert.True(Drive(Function() u.LoggIn("", Cs, False), New List(Of String), LogInWith("admin", "Admin#2024")))
        Assert.Equal("admin", u.ULogginName)
        Assert.True(u.u_ID > 0)
    End Sub

    Public Sub RegisterThenLogIn()
        Dim login As String = String.Format("new{0}@company.example", Date.Now.Ticks)
        Dim admin As String = String.Format("cyadmin{0}@company.example", Date.Now.Ticks)
        ' An active company administrator (role 3) of company 1. The registration must mail this
        ' account a notice naming the new login.
        Exec("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) VALUES (@p0, 'x', 3, 1, 1)", admin)
        Dim messages As New List(Of String)
        ' One step does the whole registration: switch the dialog to its register panel, fill it
        ' in with company 1's name, and submit.
        Dim register As Action(Of Form) =
            Sub(f)
                Click(f, "cmdToRegister")
                SetText(f, "txtRegister_User", login)
                SetText(f, "txtRegister_Password", "New#Pass2024")
                SetText(f, "txtRegister_Confirm", "New#Pass2024")
                SetText(f, "txtRegister_Company", CStr(Exec("SELECT cy_name FROM Companies WHERE cy_id = 1")))
                CType(f.Controls.Find("txtRegister_Phone", True).Single(), MyTSpLibP.ucPhoneNumber).EditValue = "0721 234 567"
                Click(f, "cmdRegister")
            End Sub
        Dim u As MyTSpLibP.CUser = MainModule.NewSession(Cs)
        ' Registering does not log in. LoggIn returns False, and the account is stored with status
        ' 0.
        Assert.False(Drive(Function() u.LoggIn("", Cs, False), messages, register))
        Assert.Equal(0, CInt(Exec("SELECT u_status FROM sys_Users WHERE u_login = @p0", login)))
        Assert.Contains(MailsTo(admin), Function(m) m.Contains(login))

        ' Activation is done directly in the table. A fresh session then logs in with the
        ' registered password, and messages keeps collecting.
        Exec("UPDATE sys_Users SET u_status = 1 WHERE u_login = @p0", login)
        u = MainModule.NewSession(Cs)
        Assert.True(Drive(Function() u.LoggIn("", Cs, False), messages, LogInWith(login, "New#Pass2024")))
        Assert.Equal(login, u.ULogginName)
    End Sub

    Public Sub ResetWithMailedCode()
        Dim login As String = String.Format("reset{0}@company.example", Date.Now.Ticks)
        Exec("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) VALUES (@p0, 'x', 4, 1, 1)", login)
        Dim reset As Action(Of Form) =
            Sub(f)
                SetText(f, "txtUser", login)
                ' With the login filled in, this click mails the reset code. The step goes on in
                ' the same handler to fill in the reset fields.
                Click(f, "cmdForgotPassword")
                ' The code is the first word inside <b>…</b> in the newest mail to the login.
                Dim code As String = System.Text.RegularExpressions.Regex.Match(MailsTo(login).Last(), "<b>(\w+)</b>").Groups(1).Value
                SetText(f, "txtResetPassword_user", login)
                SetText(f, "txtResetPassword_code", code)
                SetText(f, "txtResetPassword_password", "Reset#Pass2024")
                SetText(f, "txtResetPassword_confirm", "Reset#Pass2024")
                Click(f, "cmdResetPassword_Save")
            End Sub
        Dim u As MyTSpLibP.CUser = MainModule.NewSession(Cs)
        ' Saving the new password also completes the login: LoggIn returns True with this login as
        ' the user.
        Assert.True(Drive(Function() u.LoggIn("", Cs, False), New List(Of String), reset))
        Assert.Equal(login, u.ULogginName)
    End Sub
End Class
