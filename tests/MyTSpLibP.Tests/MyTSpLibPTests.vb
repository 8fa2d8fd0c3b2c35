Imports System.IO
Imports MyTSpLibObj
Imports Xunit

''' <summary>
''' 010's user session and 004's controls as the program uses them, against the SQL, web API and
''' SMTP stand-ins (scripts/standins.sh). Boxes the code shows are answered by AnswerBoxes.
''' </summary>
Partial Public Class MyTSpLibPTests
    ' The administrator the database is seeded with (db/README.md).
    Private Const AdminLogin As String = "admin"
    Private Const AdminPassword As String = "Admin#2024"
    ' A user whose login is a mail address, as registering makes them.
    Private Const MailUser As String = "tester@mytsp.example"

    Private Shared Function NewUser() As MyTSpLibP.CUser
        ' A user object aimed at the test database and web API, not logged in yet.
        Return New MyTSpLibP.CUser("MyTSp") With {.mConnectString = ConnString, .mAPIroot = ApiRoot}
    End Function

    Private Shared Sub EnsureMailUser(ByVal status As Integer)
        ' The insert runs only when the login is missing, using the administrator's password hash,
        ' role 4 and company 1. The UPDATE then sets the asked status either way, whatever an
        ' earlier test left.
        Scalar("INSERT INTO sys_Users (u_login, u_password, u_role, u_status, u_cy_id) SELECT @p0, @p1, 4, @p2, 1 WHERE NOT EXISTS (SELECT 1 FROM sys_Users WHERE u_login = @p0)", MailUser, Sha512Hex(AdminPassword), status)
        Scalar("UPDATE sys_Users SET u_status = @p1 WHERE u_login = @p0", MailUser, status)
    End Sub

    <Fact>
    Public Sub LoggInUser_accepts_the_seeded_administrator()
        Dim u = NewUser()
        ' A successful login sets the login name and a non-empty cookie.
        Assert.True(u.LoggInUser(AdminLogin, Sha512Hex(AdminPassword)))
        Assert.Equal(AdminLogin, u.ULogginName)
        Assert.False(String.IsNullOrEmpty(u.UserCookie))
    End Sub

    <Fact>
    Public Sub LoggInUser_with_a_wrong_password_fails_and_counts_it()
        ' The count is read first, so the check holds whatever earlier runs left.
        Dim before = CInt(Scalar("SELECT u_badcount FROM sys_Users WHERE u_login = @p0", AdminLogin))
        Dim ok As Boolean
        Dim boxes = AnswerBoxes(Sub() ok = NewUser().LoggInUser(AdminLogin, Sha512Hex("not the password")))
        Assert.False(ok)
        Assert.Contains(boxes, Function(b) b.Contains("Wrong password"))
        ' One failed attempt adds exactly 1, and the correct password then resets the count to 0.
        Assert.Equal(before + 1, CInt(Scalar("SELECT u_badcount FROM sys_Users WHERE u_login = @p0", AdminLogin)))
        Assert.True(NewUser().LoggInUser(AdminLogin, Sha512Hex(AdminPassword)))
        Assert.Equal(0, CInt(Scalar("SELECT u_badcount FROM sys_Users WHERE u_login = @p0", AdminLogin)))
    End Sub

    <Fact>
    Public Sub LoggInUser_refuses_a_locked_account()
        ' Status -3 is the locked state.
        EnsureMailUser(-3)
        Dim ok As Boolean
        Dim boxes = AnswerBoxes(Sub() ok = NewUser().LoggInUser(MailUser, Sha512Hex(AdminPassword)))
        Assert.False(ok)
        Assert.Contains(boxes, Function(b) b.Contains("Locked"))
    End Sub

    <Fact>
    Public Sub CheckPasswordPolicy_applies_the_stored_policy()
        Dim pp As New MyTSpLibP.clsPasswordPolicy(ApiRoot)
        ' Result 1 accepts a password and -1 rejects it. A short password's message names the
        ' minimum length, and "Abcdefgh" fails for lack of a digit.
        Assert.Equal(1, pp.CheckPasswordPolicy("Abcdefg1").Result)
        Dim tooShort = pp.CheckPasswordPolicy("Ab1")
        Assert.Equal(-1, tooShort.Result)
        Assert.Contains(pp.pp_minlength.ToString, tooShort.Message)
        Assert.Contains("digit", pp.CheckPasswordPolicy("Abcdefgh").Message)
    End Sub

    <Fact>
    Public Sub CompareNames_matches_near_company_names_only()
        ' With thresholds 0.4 and 0.7, names differing only in punctuation match, while unrelated
        ' names do not.
        Assert.True(MyTSpLibP.CompareNames.CompareNames("Media Vision S.R.L.", "Media-Vision SRL", 0.4D, 0.7D).isOK)
        Assert.False(MyTSpLibP.CompareNames.CompareNames("Media Vision", "Orange Telecom", 0.4D, 0.7D).isOK)
    End Sub

    <Fact>
    Public Sub ucSelect01_lists_active_then_disabled_companies()
        Dim sel As New ucSelect01 With {.oUser = NewUser(), .Procedure = "prcCompany_ForSelect"}
        ' Populate("0") lists active companies and sets Status 0. Populate("1") lists disabled
        ' ones and sets Status 1, and the two id lists share no id.
        sel.Populate("0")
        Assert.NotEmpty(sel.GetListIDs())
        Assert.Equal(0, sel.Status)
        Dim activeIds = sel.GetListIDs().Cast(Of Object).Select(Function(o) o.ToString).ToList()
        sel.Populate("1")
        Assert.Equal(1, sel.Status)
        Assert.DoesNotContain(sel.GetListIDs().Cast(Of Object).Select(Function(o) o.ToString), Function(id) activeIds.Contains(id))
    End Sub

    <Fact>
    Public Sub ucPhoneNumber_checks_the_number_for_the_country()
        Dim cultureBefore As String = Threading.Thread.CurrentThread.CurrentCulture.Name
        Using f As New Form, ph As New MyTSpLibP.ucPhoneNumber
            f.Controls.Add(ph)
            f.Show()
            ' "0721 234 567" passes the check, while the shorter "0721 23" fails it.
            ph.EditValue = "0721 234 567"
            Assert.True(ph.IsPhoneNumberValid())
            ph.EditValue = "0721 23"
            Assert.False(ph.IsPhoneNumberValid())
        End Using
        ' Listing the countries leaves the program's culture as it was.
        Assert.Equal(cultureBefore, Threading.Thread.CurrentThread.CurrentCulture.Name)
    End Sub

    <Fact>
    Public Sub Forgot_password_mails_the_stored_reset_code()
        ' Only mails written since this moment, less one second of slack, are read, so older mails
        ' in the folder are ignored.
        Dim mailDir = Path.Combine(RepoRoot(), ".data", "mail")
        Dim started = Date.UtcNow
        Dim appDir = Path.Combine(Path.GetTempPath(), "mytsp-login")
        Directory.CreateDirectory(appDir)
        ' The test assembly is copied as MyTSp.exe into the temporary folder that frmLogin is
        ' given as its program folder.
        File.Copy(GetType(MyTSpLibPTests).Assembly.Location, Path.Combine(appDir, "MyTSp.exe"), True)
        EnsureMailUser(1)
        Using f As New MyTSpLibP.frmLogin("MyTSp", appDir, False, Nothing, ConnString, ApiRoot)
            f.Show()
            ' The link sends the code for the login in cUser.
            f.cUser = MailUser
            ' The "forgot password" link is a label: click it as the user does.
            Dim link = f.Controls.Find("cmdForgotPassword", True).Single()
            Dim onClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Any box the click opens is answered with OK.
            AnswerBoxes(Sub() onClick.Invoke(link, {EventArgs.Empty}))
        End Using
        ' The code stored for the login must appear in the mail.
        Dim code = CStr(Scalar("SELECT pr_code FROM sys_PasswordResetCodes WHERE u_login = @p0", MailUser))
        Dim mail = Directory.GetFiles(mailDir, "*.eml").Where(Function(m) File.GetLastWriteTimeUtc(m) >= started.AddSeconds(-1)).
            Select(Function(m) File.ReadAllText(m)).Single(Function(t) t.Contains("X-Rcpt-To: <" & MailUser & ">"))
        Assert.Contains(code, mail)
    End Sub

    Private Shared Function RepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up the parent folders until one holds MyTSp.slnx.
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "MyTSp.slnx"))
            d = d.Parent
        End While
        Return d.FullName
    End Function
End Class
