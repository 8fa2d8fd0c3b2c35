Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing.Helpers
Imports MyLibUtils.MyMsgBox
Imports PhoneNumbers
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports MyTSpEmail

''' <summary>
''' A modal sign-in dialog with four tab pages (login, register, reset password, change password),
''' tracked by LogginRegister as 0 to 3. For login and register it only checks the input and closes
''' with OK or Cancel. The entered values stay readable through the cUser, cPassword and r*
''' properties. Reset and change password write to SQL Server themselves through mConnectionString:
''' sys_PasswordResetCodes holds emailed reset codes, and sys_Users holds the SHA-512 hex that
''' Get512 produces. IsCAPSon repaints the header from LogginRegister, so every page switch sets the
''' mode first and then calls it. Password-policy checks go through a shared clsPasswordPolicy built
''' from mAPIroot.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' SQL Server connection string. Every database helper in this form opens its own connection
    ''' from it and disposes it before returning.
    ''' </summary>
    Dim mConnectionString As String
    ''' <summary>
    ''' API root handed to clsPasswordPolicy and clsFunctiiEmail; the form does not use it directly.
    ''' </summary>
    Dim mAPIroot As String
    ''' <summary>
    ''' Combined with Application_StartupPath to find the executable whose file version fills
    ''' mAPIroot-independent mAppVersion; it is also the title of the Ctrl+S message box.
    ''' </summary>
    Dim cApplication As String = ""
    ''' <summary>
    ''' Folder that holds both the executable read in Load and the file used by Ctrl+S and Ctrl+P.
    ''' </summary>
    Dim Application_StartupPath As String = ""
    ''' <summary>
    ''' When True, Load disables the user box, so only the password can be entered for a user name
    ''' preset through cUser.
    ''' </summary>
    Dim forCheck As Boolean = False
    ''' <summary>
    ''' Company list; its first table must have cy_id, cy_name and sel columns, because
    ''' cmdRegister_Click reads the first two and writes sel.
    ''' </summary>
    Dim mDScompanies As DataSet
    ''' <summary>
    ''' Set only by the constructor; True opens the dialog on the change-password page in mode 3.
    ''' </summary>
    Dim mChangePassword As Boolean = False
    ''' <summary>
    ''' Created lazily by the edit and save handlers; GetPasswordPolicy and SetSupertipPassword
    ''' replace it with a fresh instance on every call.
    ''' </summary>
    Dim obPassPolicy As clsPasswordPolicy = Nothing
    ''' <summary>
    ''' Stays empty until Load runs, so header text set before Load carries no version suffix.
    ''' </summary>
    Dim mAppVersion As String = ""
    ''' <summary>
    ''' Mode of the visible page: 0 login, 1 register, 2 reset password, 3 change password. A
    ''' successful reset sets it back to 0, while a successful change keeps 3, so code that opens
    ''' the form can tell which flow closed it.
    ''' </summary>
    Public Property LogginRegister As Integer = 0
    ''' <summary>
    ''' Name and id of the company last chosen in frmSelectCompany or matched exactly in
    ''' cmdRegister_Click. The defaults "none" and -1 mean nothing has been chosen yet.
    ''' </summary>
    Dim register_cy_name As String = "none"
    Dim register_cy_id As Integer = -1
    ''' <summary>
    ''' Win32 non-client mouse-down message with the caption hit-test code. Sending this pair makes
    ''' Windows treat a click on the borderless form as a drag of the title bar.
    ''' </summary>
    Public WM_NCLBUTTONDOWN As Integer = &HA1
    Public HT_CAPTION As Integer = &H2
    ''' <summary>
    ''' user32 SendMessage, used only by the MouseDown handler to start the window drag.
    ''' </summary>
    <DllImportAttribute("user32.dll")>
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Releases the mouse capture the click took, so that Windows can run the caption drag started
    ''' by SendMessage.
    ''' </summary>
    <DllImportAttribute("user32.dll")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    ''' <summary>
    ''' Trimmed text of the login password box. Spaces are already stripped while typing, so the
    ''' trim only matters for text set in code.
    ''' </summary>
    Public ReadOnly Property cPassword() As String
        Get
            Dim s As String = Trim(txtPassword.Text)
            Return (s)
        End Get
    End Property
    ''' <summary>
    ''' The setter fills both the login and change-password user boxes. Users_Check and
    ''' Users_UpdatePassword in the change flow then act on the same login that was preset here.
    ''' </summary>
    Public Property cUser() As String
        Get
            Dim s As String = Trim(txtUser.Text)
            Return (s)
        End Get
        Set(ByVal value As String)
            txtUser.Text = value
            txtChangePassword_User.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Register-page values, trimmed. They stay readable after the dialog closes with OK from
    ''' cmdRegister_Click.
    ''' </summary>
    Public ReadOnly Property rPassword() As String
        Get
            Dim s As String = Trim(txtRegister_Password.Text)
            Return (s)
        End Get
    End Property
    Public Property rUser() As String
        Get
            Dim s As String = Trim(txtRegister_User.Text)
            Return (s)
        End Get
        Set(ByVal value As String)
            txtRegister_User.Text = value
        End Set
    End Property
    Public ReadOnly Property rCompany() As String
        Get
            Dim s As String = Trim(txtRegister_Company.Text)
            Return (s)
        End Get
    End Property
    ''' <summary>
    ''' Phone EditValue is passed through Functii.IsNull with "" as the default before trimming,
    ''' because EditValue, unlike Text, can be null.
    ''' </summary>
    Public ReadOnly Property rPhone() As String
        Get
            Dim s As String = Trim(Functii.IsNull(txtRegister_Phone.EditValue, ""))
            Return (s)
        End Get
    End Property
    ''' <summary>
    ''' Returns the chosen id only while the box still shows the chosen name. For example, picking
    ''' "Alpha" with id 7 gives 7, but editing the box to "Alpha Ltd" afterwards gives -1. In that
    ''' case cmdRegister_Click tries to match the name against the list instead.
    ''' </summary>
    Public ReadOnly Property rCompanyId() As Integer
        Get
            If txtRegister_Company.Text = register_cy_name Then
                Return register_cy_id
            Else
                Return -1
            End If
        End Get
    End Property
    ''' <summary>
    ''' The order matters: InitializeComponent must create the controls before the tab control is
    ''' restyled and the start page is chosen. Without _mChangePassword, the page selected in the
    ''' designer is kept and the mode is 0.
    ''' </summary>
    Public Sub New(_cApplication As String, _Application_StartupPath As String, _forCheck As Boolean, _mDScompanies As DataSet, _mConnectionString As String, _mAPIroot As String, Optional _mChangePassword As Boolean = False)

        InitializeComponent()

        cApplication = _cApplication
        Application_StartupPath = _Application_StartupPath
        forCheck = _forCheck
        mDScompanies = _mDScompanies
        mConnectionString = _mConnectionString
        mAPIroot = _mAPIroot
        mChangePassword = _mChangePassword
        ' Removes borders and the skin from the tab control, so the pages look like one plain
        ' panel.
        With XtraTabControl1
            .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            .BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            .LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
            .LookAndFeel.UseDefaultLookAndFeel = False
        End With
        If mChangePassword Then
            XtraTabControl1.SelectedTabPage = XtraTabPage_ChangePassword
            LogginRegister = 3
        Else
            LogginRegister = 0
        End If

    End Sub
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo($"{Application_StartupPath}\{cApplication}.exe")
        mAppVersion = $" MyTSp [{ fvi.FileMajorPart}.{ fvi.FileMinorPart}.{ fvi.FileBuildPart}.{ fvi.FilePrivatePart}]"
        If forCheck Then
            txtUser.Enabled = False
        End If
        Me.BringToFront()
        txtPassword.Select()
        ' Purges every expired reset code each time the dialog opens. Its result is ignored, and a
        ' database error here shows no message.
        ResetPasswordDeleteOldCodes()
        ' Paints the header for the current mode and warns if Caps Lock is already on when the
        ' dialog opens.
        IsCAPSon()

    End Sub


    ''' <summary>
    ''' Any left-button press on the form background drags the window, since the form has no usable
    ''' title bar.
    ''' </summary>
    Private Sub frmLogin_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            Try
                ReleaseCapture()
                SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
                ' user32 is Windows-only: without it (Mono on Linux) the form is not dragged.
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Enter closes with OK and Escape with Cancel, whichever page is shown. Caps Lock repaints the
    ''' header, because IsKeyLocked reports the new state by the time KeyDown runs.
    ''' </summary>
    Private Sub frmLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Case Keys.CapsLock
                IsCAPSon()
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Ctrl+S encrypts the current password with SecurityClass and overwrites a file in the startup
    ''' folder. Ctrl+P decrypts that file back into the box. Both must use the same key for the
    ''' round trip to work.
    ''' </summary>
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        'SAVE PASSWOR ON LOCAL
        If e.Control And e.KeyCode = Keys.S Then
            ' A blank password is never written, so Ctrl+P cannot replace a stored password with
            ' an empty one.
            If txtPassword.Text IsNot DBNull.Value AndAlso txtPassword.Text IsNot Nothing AndAlso txtPassword.Text.Trim() <> "" Then
                Dim sec As New SecurityClass()
                Dim cipher As String = sec.Encrypt(txtPassword.Text, "<ENCRYPTION_KEY>")
                Dim passwordFile = $"{Application_StartupPath}\_._"
                ' False means overwrite, so the file only ever holds the last saved password.
                Using fstream As New StreamWriter(passwordFile, False)
                    fstream.Write(cipher)
                End Using

                MsgBox($"Password saved!{vbCrLf}Use <Ctrl+P> to retrieve it.", MsgBoxStyle.OkOnly, Me.cApplication)
            End If
        End If
        'GET PASSWORD FROM LOCAL
        If e.Control And e.KeyCode = Keys.P Then
            ' A missing file or empty content leaves the password box unchanged.
            Dim sec As New SecurityClass()
            Dim passwordFile = $"{Application_StartupPath}\_._"
            If File.Exists(passwordFile) Then
                Dim cipher As String = ""
                Using Fstream As New StreamReader(passwordFile)
                    cipher = Fstream.ReadToEnd()
                End Using
                If cipher <> "" Then
                    Dim pass = sec.Decrypt(cipher, "<ENCRYPTION_KEY>")
                    txtPassword.Text = pass
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True while Caps Lock is on. The header then shows the mode name in capitals, adds a
    ''' warning and turns red; otherwise it shows the plain name on green. The tooltip always
    ''' attaches to the login password box, even on the other pages.
    ''' </summary>
    Private Function IsCAPSon() As Boolean
        If System.Windows.Forms.Control.IsKeyLocked(Keys.CapsLock) Then
            Dim toolTipInfo As New ToolTipControlInfo(txtPassword, "CAPS LOCK is on")
            ToolTipController1.ShowHint(toolTipInfo)
            If LogginRegister = 1 Then
                lblLoggin.Text = $"REGISTER{mAppVersion} [CAPS LOCK is ON]"
            ElseIf LogginRegister = 2 Then
                lblLoggin.Text = $"RESET PASSWORD{mAppVersion} [CAPS LOCK is ON]"
            ElseIf LogginRegister = 3 Then
                lblLoggin.Text = $"CHANGE PASSWORD{mAppVersion} [CAPS LOCK is ON]"
            Else
                lblLoggin.Text = $"LOGIN{mAppVersion} [CAPS LOCK is ON]"
            End If
            lblLoggin.BackColor = Color.Red
            lblLoggin.ForeColor = Color.White
            Return True
        Else
            If LogginRegister = 1 Then
                lblLoggin.Text = $"Register{mAppVersion}"
            ElseIf LogginRegister = 2 Then
                lblLoggin.Text = $"Reset Password{mAppVersion}"
            ElseIf LogginRegister = 3 Then
                lblLoggin.Text = $"Change Password{mAppVersion}"
            Else
                lblLoggin.Text = $"Login{mAppVersion}"
            End If
            lblLoggin.BackColor = Color.ForestGreen
            lblLoggin.ForeColor = Color.White
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the policy text as a string for the message box. It always builds a new
    ''' clsPasswordPolicy from mAPIroot, so the text reflects the latest call.
    ''' </summary>
    Private Function GetPasswordPolicy() As String
        If obPassPolicy Is Nothing Then
            obPassPolicy = New clsPasswordPolicy(mAPIroot)
        End If
        obPassPolicy = New clsPasswordPolicy(mAPIroot)
        Return obPassPolicy.sirPaswordPolicy
    End Function
    ''' <summary>
    ''' Builds a titled SuperToolTip from the current policy text and attaches it to the register
    ''' and reset password boxes. Entering either page calls it, so the tip shows the policy as it
    ''' was at that moment.
    ''' </summary>
    Private Sub SetSupertipPassword()
        Dim toolTipTitleItem As New ToolTipTitleItem With
        {
            .Text = "Password Policy"
        }
        Dim toolTipItem As New ToolTipItem With
        {
            .LeftIndent = 6
        }
        obPassPolicy = New clsPasswordPolicy(mAPIroot)
        toolTipItem.Text = obPassPolicy.sirPaswordPolicy
        Dim superTooltip As New SuperToolTip
        superTooltip.Items.Add(toolTipTitleItem)
        superTooltip.Items.Add(toolTipItem)
        superTooltip.MaxWidth = 1000
        txtRegister_Password.SuperTip = superTooltip
        txtResetPassword_password.SuperTip = superTooltip
    End Sub
    ''' <summary>
    ''' Returns 1 when a code was generated, stored and emailed, -1 when storing failed, and -2 when
    ''' no code could be made (unknown user or lookup error). Since only these three values occur,
    ''' the "&gt;= 0" tests in the callers pass only on 1. The code is stored before the email is
    ''' sent, and storing it deletes the user's earlier codes.
    ''' </summary>
    Private Function ResetPasswordSendCode(mUser As String) As Integer
        Dim ret As Integer = 0
        Dim mCode = ResetPasswordGetCode(mUser)
        If mCode <> "" Then
            If ResetPasswordInsertCode(mUser, mCode) = 1 Then
                ret = 1
                ' The mail relay address, port, sender and password come from the application's
                ' appSettings keys. CInt throws if the port key is missing or not numeric.
                Dim obFunctiiEMail = New clsFunctiiEmail(mAPIroot, ConfigurationManager.AppSettings("Office365WebserivceURL"), CInt(ConfigurationManager.AppSettings("Office365WebserivcePort")), True, ConfigurationManager.AppSettings("SenderEmailid"), ConfigurationManager.AppSettings("Password"))
                obFunctiiEMail.SendEmail_PasswordResteCode(mUser, "noreply@mailer.example", mCode)
                MyMsgBox($"You will receive by email a CODE to reset your password")
            Else
                ret = -1
                MyMsgBox($"Error inserting code in database")
            End If
        Else
            ret = -2
            MyMsgBox($"Cannot generate code")
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Returns "" unless ResetPasswordCheckUser finds the login. Candidates are drawn and
    ''' upper-cased until ResetPasswordCheckCode reports no existing row for this user (-2), or
    ''' fails (-9, which also ends the loop). A lookup error (-9) shows no second message, because
    ''' MyErrorBox has already reported it.
    ''' </summary>
    Private Function ResetPasswordGetCode(mUser As String) As String
        Dim mCode As String = ""

        Dim chkUser As Integer = ResetPasswordCheckUser(mUser)
        If chkUser = 1 Then
            Do
                mCode = KeyGenerator.GenerateKey(6, "", "", False).ToUpper()
            Loop Until ResetPasswordCheckCode(mUser, mCode, True) <= 0

        ElseIf chkUser <> -9 Then
            MyMsgBox("You are not a user for this application. Regiter first.")
            mCode = ""
        End If

        Return mCode
    End Function
    ''' <summary>
    ''' Going by the code, it returns 1 when a row exists for the lower-cased login and -1 when none
    ''' does. It returns 0 if the query yields no table, and -9 after showing the exception. On a
    ''' case-sensitive collation, logins stored with capitals are never found.
    ''' </summary>
    Private Function ResetPasswordCheckUser(mUser As String) As Integer
        '     0: not confirmed
        '     1: Ok
        '    -9: Error
        Dim ret As Integer = 0
        Dim ds As New DataSet, da As New SqlClient.SqlDataAdapter, cn As New SqlClient.SqlConnection, cmd As New SqlClient.SqlCommand
        Try
            cn.ConnectionString = mConnectionString
            cn.Open()

            cmd.CommandText = "SELECT u_id FROM sys_Users WHERE u_login = @u_login"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            ' A timeout of 0 makes ADO.NET wait for the query without limit. The same setting is
            ' used by every command in this form.
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p1 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p1.Direction = ParameterDirection.Input
            p1.Value = mUser.ToLower()
            da.SelectCommand = cmd
            da.Fill(ds)
            cn.Close()
            If ds IsNot Nothing Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ret = 1
                    Else
                        ret = -1
                    End If
                Else
                    ret = 0
                End If
            Else
                ret = 0
            End If


        Catch ex As Exception
            ret = -9
            MyErrorBox(ex)
        Finally
            da.Dispose()
            cmd.Dispose()
            cn.Dispose()
            ds.Dispose()
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Looks up the code for the lower-cased login and upper-cased code, so a code typed in lower
    ''' case still matches. With checkExists True, any row gives 1. Otherwise only the first row
    ''' counts: its pr_expire must be later than Now for 1, else -1. No row gives -2, and an
    ''' exception gives -9. For a code stored at 10:00 with expiry 10:00 the next day, a check at
    ''' 09:59 returns 1 and one at 10:01 returns -1.
    ''' </summary>
    Private Function ResetPasswordCheckCode(mUser As String, mCode As String, checkExists As Boolean) As Integer
        '     0: No check
        '     1: Ok
        '    -2: Error Not Found
        '    -9: Error
        Dim ret As Integer = 0
        Dim ds As New DataSet, da As New SqlClient.SqlDataAdapter, cn As New SqlClient.SqlConnection, cmd As New SqlClient.SqlCommand
        Try
            cn.ConnectionString = mConnectionString
            cn.Open()

            cmd.CommandText = "SELECT pr_expire FROM sys_PasswordResetCodes WHERE u_login = @u_login AND pr_code = @pr_code"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p1 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p1.Direction = ParameterDirection.Input
            p1.Value = mUser.ToLower()

            Dim p2 = cmd.Parameters.Add("@pr_code", SqlDbType.VarChar)
            p2.Direction = ParameterDirection.Input
            p2.Value = mCode.ToUpper()

            da.SelectCommand = cmd
            da.Fill(ds)
            cn.Close()

            If ds IsNot Nothing Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        If checkExists = True Then
                            ret = 1
                        Else
                            ' Both sides use local time, matching the Now-based expiry written by
                            ' ResetPasswordInsertCode.
                            If CDate(ds.Tables(0).Rows(0)("pr_expire")) > Now() Then
                                ret = 1
                            Else
                                ret = -1
                            End If
                        End If
                    Else
                        ret = -2
                    End If
                Else
                    ret = -2
                End If
            Else
                ret = -2
            End If


        Catch ex As Exception
            ret = -9
            MyErrorBox(ex)
        Finally
            da.Dispose()
            cmd.Dispose()
            cn.Dispose()
            ds.Dispose()
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Deletes every stored code for the user, then inserts the new one, leaving one pending code
    ''' per user as far as this method goes. Exceptions are swallowed into -9 without a message, and
    ''' ResetPasswordSendCode then reports the insert error.
    ''' </summary>
    Private Function ResetPasswordInsertCode(mUser As String, mCode As String) As Integer
        '     1: Ok
        '    -9: Error
        Dim ret As Integer = 0
        Dim cn As New SqlClient.SqlConnection, cmd As New SqlClient.SqlCommand
        Try
            Dim pr_expire As DateTime
            cn.ConnectionString = mConnectionString
            cn.Open()

            cmd = New SqlClient.SqlCommand
            cmd.CommandText = "DELETE FROM sys_PasswordResetCodes WHERE u_login = @u_login"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p1 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p1.Direction = ParameterDirection.Input
            p1.Value = mUser.ToLower()
            cmd.ExecuteNonQuery()

            ' The code is valid for 24 hours from the local time of the machine that requests it.
            pr_expire = Now().AddHours(24)
            cmd = New SqlClient.SqlCommand
            cmd.CommandText = "INSERT INTO sys_PasswordResetCodes (u_login, pr_code, pr_expire) VALUES (@u_login, @pr_code, @pr_expire)"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p11 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p11.Direction = ParameterDirection.Input
            p11.Value = mUser.ToLower()

            Dim p12 = cmd.Parameters.Add("@pr_code", SqlDbType.VarChar)
            p12.Direction = ParameterDirection.Input
            p12.Value = mCode.ToUpper()

            Dim p13 = cmd.Parameters.Add("@pr_expire", SqlDbType.DateTime)
            p13.Direction = ParameterDirection.Input
            p13.Value = pr_expire

            cmd.ExecuteNonQuery()

            cn.Close()
            ret = 1
        Catch ex As Exception
            ret = -9
        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Deletes every code whose expiry is already in the past by the local clock. It returns 1 on
    ''' success and -9 silently on any error.
    ''' </summary>
    Private Function ResetPasswordDeleteOldCodes() As Integer
        '     1: Ok
        '    -9: Error
        Dim ret As Integer = 0
        Dim cn As New SqlClient.SqlConnection, cmd As New SqlClient.SqlCommand
        Try
            Dim pr_expire As DateTime
            cn.ConnectionString = mConnectionString
            cn.Open()

            pr_expire = Now()
            cmd.CommandText = "DELETE FROM sys_PasswordResetCodes WHERE pr_expire < @pr_expire"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p11 = cmd.Parameters.Add("@pr_expire", SqlDbType.DateTime)
            p11.Direction = ParameterDirection.Input
            p11.Value = pr_expire

            cmd.ExecuteNonQuery()

            cn.Close()
            ret = 1
        Catch ex As Exception
            ret = -9
        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Returns the hex text of a SHA-512 hash of the trimmed string, computed by Simple3Des.Hash.
    ''' Stored u_password values are compared against this exact form, so every write and check must
    ''' go through this method.
    ''' </summary>
    Private Function Get512(pass As String) As String
        ' ********************************************
        ' calcHash function: pass a string and get 
        ' a string as a result
        ' ********************************************
        Dim D As New Simple3Des.Data(pass.Trim())
        Dim H As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        H.Calculate(D)
        Return H.Value.Hex()

    End Function
    ''' <summary>
    ''' Stores the hash of the new password for the login exactly as given; the login is not
    ''' lower-cased here, unlike in the reset-code queries. It returns 1 whenever the UPDATE runs
    ''' without an exception, even if no row matched, and -9 after showing the error.
    ''' </summary>
    Private Function Users_UpdatePassword(_ULogginName As String, _mUPassword As String)
        ' 1: Ok
        '-9: other error
        Dim ret = 0
        Dim cmd As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = mConnectionString
            cn.Open()

            cmd.CommandText = "UPDATE sys_Users SET u_password = @u_password WHERE u_login = @u_login"
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p2 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p2.Direction = ParameterDirection.Input
            p2.Value = _ULogginName

            Dim p3 = cmd.Parameters.Add("@u_password", SqlDbType.VarChar)
            p3.Direction = ParameterDirection.Input
            p3.Value = Get512(_mUPassword)

            cmd.ExecuteNonQuery()
            ret = 1

            cn.Close()
        Catch ex As Exception
            ret = -9
            MyErrorBox(ex)
        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Expects _mUPassword to be a Get512 hash already, because the stored u_password is compared
    ''' to it as text. If a user row exists and the stored value is non-blank and equal, u_status is
    ''' returned as-is. A mismatch or blank stored password gives 10, no row gives 11, and no table
    ''' leaves 0.
    ''' </summary>
    Private Function Users_Check(_ULogginName As String, _mUPassword As String) As Integer
        ' 1: login ok
        '10: Password not Match
        '11: No such user
        '-3: Locked
        '-4: Disabled
        '-9: other error
        Dim ret As Integer = 0
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim drU As DataRow
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = mConnectionString
            cn.Open()

            cmd.CommandText = "SELECT u_id, u_password, u_status, u_badcount, u_role FROM dbo.sys_Users WHERE u_login = @u_login"
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cn

            Dim p4 = cmd.Parameters.Add("@u_login", SqlDbType.VarChar)
            p4.Direction = ParameterDirection.Input
            p4.Value = _ULogginName

            da.SelectCommand = cmd
            da.Fill(ds)

            If ds IsNot Nothing Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        drU = ds.Tables(0).Rows(0)
                        ' A blank stored password can never match, so an account without a
                        ' password always reports 10, even when an empty hash is passed.
                        If drU("u_password").ToString().Trim.Length > 0 AndAlso drU("u_password") = _mUPassword Then
                            ' The status is returned unchanged. For example, 0 reaches
                            ' cmdChangePassword_Save_Click as "pending approval" and -3 as
                            ' "locked".
                            ret = drU("u_status")
                            If ret = 1 Then
                                ' User OK
                            Else

                            End If
                        Else
                            ret = 10
                        End If
                    Else
                        ret = 11
                    End If
                End If
            End If

        Catch ex As Exception
            ret = -9
            MyErrorBox(ex)
        Finally
            cmd.Dispose()
            da.Dispose()
            ds.Dispose()
            cn.Close()
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' The edit button toggles between masked and plain display of the login password.
    ''' </summary>
    Private Sub txtPassword_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPassword.ButtonClick
        If txtPassword.Properties.PasswordChar = "*" Then
            txtPassword.Properties.PasswordChar = Nothing
        Else
            txtPassword.Properties.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' Spaces are stripped as the user types, and the login is mirrored into the reset-page user
    ''' box. Forgot Password therefore starts on the reset page with the same user.
    ''' </summary>
    Private Sub txtUser_user_EditValueChanged(sender As Object, e As EventArgs) Handles txtUser.EditValueChanged
        txtUser.Text = txtUser.Text.Replace(" ", "")
        txtResetPassword_user.Text = txtUser.Text
    End Sub
    ''' <summary>
    ''' Removing spaces on every change means no password entered here can ever contain a space.
    ''' </summary>
    Private Sub txtPassword_EditValueChanged(sender As Object, e As EventArgs) Handles txtPassword.EditValueChanged
        txtPassword.Text = txtPassword.Text.Replace(" ", "")
    End Sub

    ''' <summary>
    ''' Sets the mode before IsCAPSon so the header reads Register. The policy tip is refreshed each
    ''' time the page is entered.
    ''' </summary>
    Private Sub cmdToRegister_Click(sender As Object, e As EventArgs) Handles cmdToRegister.Click
        XtraTabControl1.SelectedTabPage = XtraTabPage_Register
        LogginRegister = 1
        IsCAPSon()
        SetSupertipPassword()

    End Sub
    ''' <summary>
    ''' A code is only sent for the login-box user; the reset page opens only when sending returned
    ''' 1.
    ''' </summary>
    Private Sub cmdForgotPassword_Click(sender As Object, e As EventArgs) Handles cmdForgotPassword.Click
        If ResetPasswordSendCode(txtUser.Text) >= 0 Then
            ResetPassword_Click()
        End If
    End Sub
    ''' <summary>
    ''' Opens the reset page without sending a code, for users who already received one.
    ''' </summary>
    Private Sub cmdResetPassword_Click(sender As Object, e As EventArgs) Handles cmdResetPassword.Click
        ResetPassword_Click()
    End Sub
    ''' <summary>
    ''' Shared by both reset entry points: it switches the page, sets mode 2 before repainting the
    ''' header, and refreshes the policy tip.
    ''' </summary>
    Private Sub ResetPassword_Click()
        XtraTabControl1.SelectedTabPage = XtraTabPage_ResetPassword
        LogginRegister = 2
        IsCAPSon()
        SetSupertipPassword()
    End Sub
    ''' <summary>
    ''' No credentials are checked here; the dialog only closes with OK, and the values stay in
    ''' cUser and cPassword.
    ''' </summary>
    Private Sub cmdLoggin_Click(sender As Object, e As EventArgs) Handles cmdLoggin.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdLogginCancel_Click(sender As Object, e As EventArgs) Handles cmdLogginCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button 0 shows the policy text and button 1 toggles the mask, so the button order in the
    ''' designer must stay as is.
    ''' </summary>
    Private Sub txtRegister_Password_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRegister_Password.ButtonClick
        Select Case e.Button.Index
            Case 1
                If txtRegister_Password.Properties.PasswordChar = "*" Then
                    txtRegister_Password.Properties.PasswordChar = Nothing
                Else
                    txtRegister_Password.Properties.PasswordChar = "*"
                End If
            Case 0
                MyMsgBox(GetPasswordPolicy())
        End Select
    End Sub

    Private Sub txtRegister_Confirm_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRegister_Confirm.ButtonClick
        If txtRegister_Confirm.Properties.PasswordChar = "*" Then
            txtRegister_Confirm.Properties.PasswordChar = Nothing
        Else
            txtRegister_Confirm.Properties.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' The email check only needs an "@" and a "." anywhere in the text. For example, "a.b@c"
    ''' passes while "ab@c" is flagged. It marks the box but blocks nothing by itself;
    ''' cmdRegister_Click repeats the check.
    ''' </summary>
    Private Sub txtRegister_User_EditValueChanged(sender As Object, e As EventArgs) Handles txtRegister_User.EditValueChanged
        txtRegister_User.Text = txtRegister_User.Text.Replace(" ", "")
        If txtRegister_User.Text.IndexOf("@") = -1 Or txtRegister_User.Text.IndexOf(".") = -1 Then
            DxErrorProvider1.SetError(txtRegister_User, "Wrong email format")
        Else
            DxErrorProvider1.SetError(txtRegister_User, "")
        End If
    End Sub
    ''' <summary>
    ''' Rechecks the policy on every keystroke; a Result other than 1 shows its Message beside the
    ''' box.
    ''' </summary>
    Private Sub txtRegister_Password_EditValueChanged(sender As Object, e As EventArgs) Handles txtRegister_Password.EditValueChanged
        txtRegister_Password.Text = txtRegister_Password.Text.Replace(" ", "")
        If obPassPolicy Is Nothing Then
            obPassPolicy = New clsPasswordPolicy(mAPIroot)
        End If
        Dim ret As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtRegister_Password.EditValue.ToString.Trim)
        If ret.Result <> 1 Then
            DxErrorProvider1.SetError(txtRegister_Password, ret.Message)
        Else
            DxErrorProvider1.SetError(txtRegister_Password, "")
        End If
    End Sub
    Private Sub txtRegister_Confirm_EditValueChanged(sender As Object, e As EventArgs) Handles txtRegister_Confirm.EditValueChanged
        txtRegister_Confirm.Text = txtRegister_Confirm.Text.Replace(" ", "")
    End Sub

    ''' <summary>
    ''' Remembers both the id and the name picked, which makes rCompanyId return the id as long as
    ''' the box text is left unchanged.
    ''' </summary>
    Private Sub txtRegister_Company_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRegister_Company.ButtonClick

        Using [oF] = New frmSelectCompany(mDScompanies, False)
            If [oF].ShowDialog(Me) = DialogResult.OK Then
                register_cy_id = [oF].cy_id
                register_cy_name = [oF].cy_name
                txtRegister_Company.Text = register_cy_name

            End If
        End Using

    End Sub
    ''' <summary>
    ''' The mode is reset to 0 before IsCAPSon, so the header reads Login again.
    ''' </summary>
    Private Sub cmdToLoggin_Click(sender As Object, e As EventArgs) Handles cmdToLoggin.Click
        XtraTabControl1.SelectedTabPage = XtraTabPage_Loggin
        LogginRegister = 0
        IsCAPSon()
    End Sub
    ''' <summary>
    ''' Checks, in order, the user, the email format, the password policy, the confirmation, the
    ''' company and the phone; the first failure shows a message and returns. The form writes
    ''' nothing to the database. After the checks it closes with OK, and the r* properties carry the
    ''' entered values.
    ''' </summary>
    Private Sub cmdRegister_Click(sender As Object, e As EventArgs) Handles cmdRegister.Click

        If txtRegister_User.EditValue Is Nothing OrElse txtRegister_User.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No User", MsgBoxStyle.Critical)
            Return
        End If
        If txtRegister_User.Text.IndexOf("@") = -1 Or txtRegister_User.Text.IndexOf(".") = -1 Then
            MyMsgBox("Wrong email format", MsgBoxStyle.Critical)
            Return
        End If
        If txtRegister_Password.EditValue Is Nothing OrElse txtRegister_Password.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Password", MsgBoxStyle.Critical)
            Return
        Else
            DxErrorProvider1.SetError(txtRegister_Password, "")

            If obPassPolicy Is Nothing Then
                obPassPolicy = New clsPasswordPolicy(mAPIroot)
            End If
            Dim ret_check As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtRegister_Password.EditValue.ToString.Trim)
            If ret_check.Result <> 1 Then
                DxErrorProvider1.SetError(txtRegister_Password, ret_check.Message)
                MyMsgBox($"Password Policy not validated!{vbCrLf}{ret_check.Message}", MsgBoxStyle.Critical)
                Return
            Else
                DxErrorProvider1.SetError(txtRegister_Password, "")

                If txtRegister_Confirm.EditValue IsNot Nothing AndAlso txtRegister_Confirm.EditValue.ToString.Trim() <> "" Then
                    If txtRegister_Password.EditValue.ToString.Trim() <> txtRegister_Confirm.EditValue.ToString.Trim() Then
                        MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                        Return
                    End If
                Else
                    MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                    Return
                End If
            End If
        End If
        If txtRegister_Company.EditValue Is Nothing OrElse txtRegister_Company.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Company", MsgBoxStyle.Critical)
            Return
        End If
        If txtRegister_Phone.EditValue Is Nothing OrElse txtRegister_Phone.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Phone", MsgBoxStyle.Critical)
            txtRegister_Phone.Focus()
            Return
        End If

        If txtRegister_Phone.IsPhoneNumberValid = False Then
            MyMsgBox("Not a valid phone number!", MsgBoxStyle.Critical)
            txtRegister_Phone.Focus()
            Return
        End If

        ' A company typed rather than picked is resolved against the list. An exact name match
        ' sets the id, and other rows that CompareNames accepts under the thresholds below are
        ' flagged in sel. When more than one row is matched, frmSelectCompany lets the user
        ' choose.
        If rCompanyId = -1 Then
            Dim maxError As Decimal = 0.4
            Dim maxErrorPercent As Decimal = 0.7
            Dim cy_N1 As String = txtRegister_Company.Text
            ' Flags are cleared first, so rows matched on an earlier attempt do not carry over
            ' into this pass.
            For Each dr As DataRow In mDScompanies.Tables(0).Rows
                dr("sel") = 0
            Next
            Dim iQty As Integer = 0
            For Each dr As DataRow In mDScompanies.Tables(0).Rows
                Dim cy_N2 As String = dr("cy_name").ToString.Trim
                ' On an exact match the search stops with iQty = 1 and the id set, so no choice
                ' dialog appears.
                If cy_N1 = cy_N2 Then
                    register_cy_id = CInt(dr("cy_id"))
                    register_cy_name = dr("cy_name")
                    iQty = 1
                    Exit For
                Else
                    ' A single fuzzy match only sets its sel flag and raises iQty to 1; the id is
                    ' not taken from it, so rCompanyId stays -1.
                    If CompareNames.CompareNames(cy_N1, cy_N2, maxError, maxErrorPercent, 0.2D).isOK Then
                        dr("sel") = 1
                        iQty += 1
                    End If
                End If
            Next
            ' Whether or not a company is chosen in this dialog, the form still closes with OK
            ' below.
            If iQty > 1 Then
                Using [oF] = New frmSelectCompany(mDScompanies, True)
                    If [oF].ShowDialog(Me) = DialogResult.OK Then
                        register_cy_id = [oF].cy_id
                        register_cy_name = [oF].cy_name
                        txtRegister_Company.Text = register_cy_name

                    End If
                End Using
            End If

        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdRegisterCancel_Click(sender As Object, e As EventArgs) Handles cmdRegisterCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtResetPassword_password_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtResetPassword_password.ButtonClick
        If txtResetPassword_password.Properties.PasswordChar = "*" Then
            txtResetPassword_password.Properties.PasswordChar = Nothing
        Else
            txtResetPassword_password.Properties.PasswordChar = "*"
        End If
    End Sub

    Private Sub txtResetPassword_confirm_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtResetPassword_confirm.ButtonClick
        If txtResetPassword_confirm.Properties.PasswordChar = "*" Then
            txtResetPassword_confirm.Properties.PasswordChar = Nothing
        Else
            txtResetPassword_confirm.Properties.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' Uses the same "@" and "." test as the register page; cmdResetPassword_Save_Click repeats it
    ''' before saving.
    ''' </summary>
    Private Sub txtResetPassword_user_EditValueChanged(sender As Object, e As EventArgs) Handles txtResetPassword_user.EditValueChanged
        txtResetPassword_user.Text = txtResetPassword_user.Text.Replace(" ", "")
        If txtResetPassword_user.Text.IndexOf("@") = -1 Or txtResetPassword_user.Text.IndexOf(".") = -1 Then
            DxErrorProvider1.SetError(txtResetPassword_user, "Wrong email format")
        Else
            DxErrorProvider1.SetError(txtResetPassword_user, "")
        End If
    End Sub
    ''' <summary>
    ''' Live policy check for the new password, the same as on the register page.
    ''' </summary>
    Private Sub txtResetPassword_password_EditValueChanged(sender As Object, e As EventArgs) Handles txtResetPassword_password.EditValueChanged
        txtResetPassword_password.Text = txtResetPassword_password.Text.Replace(" ", "")
        If obPassPolicy Is Nothing Then
            obPassPolicy = New clsPasswordPolicy(mAPIroot)
        End If
        Dim ret As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtResetPassword_password.EditValue.ToString.Trim)
        If ret.Result <> 1 Then
            DxErrorProvider1.SetError(txtResetPassword_password, ret.Message)
        Else
            DxErrorProvider1.SetError(txtResetPassword_password, "")
        End If
    End Sub
    Private Sub txtResetPassword_confirm_EditValueChanged(sender As Object, e As EventArgs) Handles txtResetPassword_confirm.EditValueChanged
        txtResetPassword_confirm.Text = txtResetPassword_confirm.Text.Replace(" ", "")
    End Sub

    ''' <summary>
    ''' Returns to the login page in mode 0 without changing anything in the database.
    ''' </summary>
    Private Sub cmdResetPassword_ToLoggin_Click(sender As Object, e As EventArgs) Handles cmdResetPassword_ToLoggin.Click
        XtraTabControl1.SelectedTabPage = XtraTabPage_Loggin
        LogginRegister = 0
        IsCAPSon()
    End Sub

    ''' <summary>
    ''' Sends a new code for the user on the reset page; storing it deletes the previous code, so
    ''' only the newest one stays valid.
    ''' </summary>
    Private Sub cmdResetPassword_ResendCode_Click(sender As Object, e As EventArgs) Handles cmdResetPassword_ResendCode.Click
        If ResetPasswordSendCode(txtResetPassword_user.Text) >= 0 Then
            ResetPassword_Click()
        End If
    End Sub

    ''' <summary>
    ''' After the same field checks as registration and a code check, the code must be valid and
    ''' unexpired (1) before the new password hash is saved. On success the login boxes are filled,
    ''' the mode goes back to 0, and setting DialogResult closes the modal dialog. Result -1 means
    ''' expired, -9 has already been reported, and anything else means a wrong code.
    ''' </summary>
    Private Sub cmdResetPassword_Save_Click(sender As Object, e As EventArgs) Handles cmdResetPassword_Save.Click
        If txtResetPassword_user.EditValue Is Nothing OrElse txtResetPassword_user.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No User", MsgBoxStyle.Critical)
            Return
        End If
        If txtResetPassword_user.Text.IndexOf("@") = -1 Or txtResetPassword_user.Text.IndexOf(".") = -1 Then
            MyMsgBox("Wrong email format", MsgBoxStyle.Critical)
            Return
        End If
        If txtResetPassword_password.EditValue Is Nothing OrElse txtResetPassword_password.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Password", MsgBoxStyle.Critical)
            Return
        Else
            DxErrorProvider1.SetError(txtResetPassword_password, "")

            If obPassPolicy Is Nothing Then
                obPassPolicy = New clsPasswordPolicy(mAPIroot)
            End If
            Dim ret_check As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtResetPassword_password.EditValue.ToString.Trim)
            If ret_check.Result <> 1 Then
                DxErrorProvider1.SetError(txtResetPassword_password, ret_check.Message)
                MyMsgBox($"Password Policy not validated!{vbCrLf}{ret_check.Message}", MsgBoxStyle.Critical)
                Return
            Else
                DxErrorProvider1.SetError(txtResetPassword_password, "")

                If txtResetPassword_confirm.EditValue IsNot Nothing AndAlso txtResetPassword_confirm.EditValue.ToString.Trim() <> "" Then
                    If txtResetPassword_password.EditValue.ToString.Trim() <> txtResetPassword_confirm.EditValue.ToString.Trim() Then
                        MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                        Return
                    End If
                Else
                    MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                    Return
                End If
            End If
        End If
        If txtResetPassword_code.EditValue Is Nothing OrElse txtResetPassword_code.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Code", MsgBoxStyle.Critical)
            Return
        End If
        ' The EditValue objects are converted to String for the parameters; ResetPasswordCheckCode
        ' then lower-cases the user and upper-cases the code.
        Dim chck As Integer = ResetPasswordCheckCode(txtResetPassword_user.EditValue, txtResetPassword_code.EditValue, False)
        If chck = 1 Then
            If Users_UpdatePassword(txtResetPassword_user.EditValue, txtResetPassword_password.EditValue) = 1 Then
                txtUser.Text = txtResetPassword_user.EditValue
                ' The plain new password goes into the login box, so cPassword returns it once the
                ' dialog closes.
                txtPassword.Text = txtResetPassword_password.EditValue
                LogginRegister = 0
                Me.DialogResult = DialogResult.OK
            End If
        ElseIf chck = -1 Then
            MyMsgBox("Code is expired! Re-send new one!", MsgBoxStyle.Critical)
        ElseIf chck <> -9 Then
            MyMsgBox("Wrong Code!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmdResetPasswordCancel_Click(sender As Object, e As EventArgs) Handles cmdResetPasswordCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtChangePassword_Old_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtChangePassword_Old.ButtonClick
        If txtChangePassword_Old.Properties.PasswordChar = "*" Then
            txtChangePassword_Old.Properties.PasswordChar = Nothing
        Else
            txtChangePassword_Old.Properties.PasswordChar = "*"
        End If

    End Sub

    Private Sub txtChangePassword_Password_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtChangePassword_Password.ButtonClick
        If txtChangePassword_Password.Properties.PasswordChar = "*" Then
            txtChangePassword_Password.Properties.PasswordChar = Nothing
        Else
            txtChangePassword_Password.Properties.PasswordChar = "*"
        End If


    End Sub

    Private Sub txtChangePassword_Confirm_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtChangePassword_Confirm.ButtonClick
        If txtChangePassword_Confirm.Properties.PasswordChar = "*" Then
            txtChangePassword_Confirm.Properties.PasswordChar = Nothing
        Else
            txtChangePassword_Confirm.Properties.PasswordChar = "*"
        End If
    End Sub

    Private Sub txtChangePassword_Old_EditValueChanged(sender As Object, e As EventArgs) Handles txtChangePassword_Old.EditValueChanged
        txtChangePassword_Old.Text = txtChangePassword_Old.Text.Replace(" ", "")

    End Sub

    Private Sub txtChangePassword_Password_EditValueChanged(sender As Object, e As EventArgs) Handles txtChangePassword_Password.EditValueChanged
        txtChangePassword_Password.Text = txtChangePassword_Password.Text.Replace(" ", "")
        If obPassPolicy Is Nothing Then
            obPassPolicy = New clsPasswordPolicy(mAPIroot)
        End If
        Dim ret_check As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtChangePassword_Password.EditValue.ToString.Trim)
        If ret_check.Result <> 1 Then
            DxErrorProvider1.SetError(txtChangePassword_Password, ret_check.Message)
        Else
            DxErrorProvider1.SetError(txtChangePassword_Password, "")
        End If
    End Sub

    Private Sub txtChangePassword_Confirm_EditValueChanged(sender As Object, e As EventArgs) Handles txtChangePassword_Confirm.EditValueChanged
        txtChangePassword_Confirm.Text = txtChangePassword_Confirm.Text.Replace(" ", "")

    End Sub

    ''' <summary>
    ''' Verifies the old password before changing it: Get512 hashes it and Users_Check runs against
    ''' the user set through cUser, because the Get512 form is what u_password holds. Only status 1
    ''' allows the update. For example, 10 reports a wrong old password and -3 a locked account.
    ''' </summary>
    Private Sub cmdChangePassword_Save_Click(sender As Object, e As EventArgs) Handles cmdChangePassword_Save.Click
        If txtChangePassword_Old.EditValue Is Nothing OrElse txtChangePassword_Old.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Old Password", MsgBoxStyle.Critical)
            Return
        End If
        If txtChangePassword_Password.EditValue Is Nothing OrElse txtChangePassword_Password.EditValue.ToString.Trim() = "" Then
            MyMsgBox("No Password", MsgBoxStyle.Critical)
            Return
        Else
            DxErrorProvider1.SetError(txtChangePassword_Password, "")

            If obPassPolicy Is Nothing Then
                obPassPolicy = New clsPasswordPolicy(mAPIroot)
            End If
            Dim ret_check As clsPasswordPolicyResult = obPassPolicy.CheckPasswordPolicy(txtChangePassword_Password.EditValue.ToString.Trim)
            If ret_check.Result <> 1 Then
                DxErrorProvider1.SetError(txtChangePassword_Password, ret_check.Message)
                MyMsgBox($"Password Policy not validated!{vbCrLf}{ret_check.Message}", MsgBoxStyle.Critical)
                Return
            Else
                DxErrorProvider1.SetError(txtChangePassword_Password, "")

                If txtChangePassword_Confirm.EditValue IsNot Nothing AndAlso txtChangePassword_Confirm.EditValue.ToString.Trim() <> "" Then
                    If txtChangePassword_Password.EditValue.ToString.Trim() <> txtChangePassword_Confirm.EditValue.ToString.Trim() Then
                        MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                        Return
                    End If
                Else
                    MyMsgBox("Password not confirmed", MsgBoxStyle.Critical)
                    Return
                End If
            End If
        End If
        Dim __mUPassword As String = Get512(txtChangePassword_Old.EditValue)
        Dim chk As Integer = Users_Check(txtChangePassword_User.Text, __mUPassword)
        Dim checkLoginOK As Boolean = False
        Select Case chk
            Case 1

                checkLoginOK = True

            Case 0
                MyMsgBox("Accout is pending approval!", MsgBoxStyle.Critical)
                checkLoginOK = False
            Case 10
                MyMsgBox("Wrong Old password!", MsgBoxStyle.Critical)
                checkLoginOK = False
            Case 11
                MyMsgBox("No such user!", MsgBoxStyle.Critical)
                checkLoginOK = False
            Case -3
                MyMsgBox("Account is Locked! Contact administrator!", MsgBoxStyle.Critical)
                checkLoginOK = False
            Case -4
                MyMsgBox("Account is Disabeld! Contact administrator!", MsgBoxStyle.Critical)
                checkLoginOK = False
            Case -1
                MyMsgBox("Account is Rejected! Contact administrator!", MsgBoxStyle.Critical)
                checkLoginOK = False
            ' These cases have empty bodies and VB Case does not fall through, so they, like any
            ' status not listed, leave checkLoginOK at its initial False without a message.
            Case -2
            Case -5
            Case -6
            Case -7
            Case -8
            Case -9
                checkLoginOK = False
        End Select
        ' On success the new credentials are copied into the login boxes and mode 3 is kept.
        ' Setting DialogResult to OK closes the modal dialog after the message.
        If checkLoginOK Then
            If Users_UpdatePassword(txtChangePassword_User.EditValue, txtChangePassword_Password.EditValue) = 1 Then
                txtUser.Text = txtChangePassword_User.EditValue
                txtPassword.Text = txtChangePassword_Password.EditValue
                LogginRegister = 3
                MyMsgBox("Your passsword has been changed!", MsgBoxStyle.Information)
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it, so no Close call is needed here.
    ''' </summary>
    Private Sub cmdChangePassword_Cancel_Click(sender As Object, e As EventArgs) Handles cmdChangePassword_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Resets the visited flag so the link keeps its normal look, then opens the support page in
    ''' the default browser.
    ''' </summary>
    Private Sub cmdRegisterHelp_Click(sender As Object, e As EventArgs) Handles cmdRegisterHelp.Click
        cmdRegisterHelp.LinkVisited = False
        Process.Start("http://www.support.example/Support/support?sel=15")
    End Sub
End Class
