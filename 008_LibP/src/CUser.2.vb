' Logs a user into the SQL Server database that the rest of the class works through, then checks
' what that user may do and ends the session. LoggInSilent builds the shared connection mConn and
' runs the user lookup, the authentication mode, the bad-login counter and the session cookie,
' then hands over to CheckUserPass for the forced-change and expiry rules. The cookie it stores in
' mUserCookie is what LoggOut later sends back before closing mConn. GetAreaAcc decodes hex-packed
' rights strings, using IsChannelMain and arChannels for channel-specific checks. The skin and
' rights readers reuse the open mConn, so they only work between a successful login and LoggOut.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.Drawing
Imports Newtonsoft.Json
Imports MyLibAD
Imports System.Security.Cryptography

#End Region


Partial Public Class CUser
    Inherits System.ComponentModel.Component
#Region "Properties"
    '*** Using para pt. MenuRights
#Region "constants declaration"


#End Region

#Region " AD variables"

#End Region

#Region "Event declaration"

#End Region

    '**** Variables
#Region "User variables"
#End Region
#Region "User Select variables"
#End Region

    '** these are set/VO to the Application

#Region "User Rights"
#End Region
#End Region
    ''' <summary>
    ''' Returns True only when the account row passes every check, user data loads and CheckUserPass
    ''' accepts the password's age. Each failure path shows a message box and closes mConn before
    ''' returning False, so a caller needs to do no cleanup on False.
    ''' </summary>
    Public Function LoggInSilent(ByVal cUName As String, ByVal cUPass As String) As Boolean
        '** REturns:
        'True if user can access
        'False if not
        '** Records in
        'sys_cookies


#Region "Vars"
        mADauthenticated = False

        ' The trimmed name goes to the stored procedures, and the value from Get512 is compared
        ' with dbu_passw. AD receives the raw cUName and cUPass at the IsAuthenticated call
        ' instead.
        mULogginName = Trim(cUName)
        mUPassword = Get512(cUPass)

        ' The connection string is rebuilt on every call from Server, defdb and the password from
        ' GetU(), so a changed server or database takes effect at the next login.
        mmConnectString = "Server=" & Trim(Server) & ";"
        mmConnectString = mmConnectString & "initial catalog=" & defdb & ";"
        mmConnectString = mmConnectString & "User ID=YOUR_DB_USER;"
        mmConnectString = mmConnectString & "Password=" & GetU() & ";"
        mmConnectString = mmConnectString & "persist security info=True;"
        mmConnectString = mmConnectString & "MultipleActiveResultSets=True;"
        mConn.ConnectionString = mConnectString

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        Dim oriGood As Boolean = True
        merrorMessages = ""
#End Region

        Try
            mConn.Open()
            oriGood = False
        Catch ex As SqlException
            ' 18456 is SQL Server's login-failed error, so it gets a short message instead of the
            ' full error box.
            If ex.Number = 18456 Then
                MyMsgBox("Login failed. (open connection LoggInSilent)", MsgBoxStyle.Critical)
            Else
                MyErrorBox(ex)
            End If
            merrorMessages = ex.ToString
            RaiseEvent Eroare()
        End Try

        ' If Open threw, the connection is still closed and nothing below can run.
        If mConn.State <> ConnectionState.Open Then Return False
#Region "user id, badcount"
        Dim cmdcheck_PWD As New SqlCommand(Me.mprcUsers_GetDataShort, mConn)
        cmdcheck_PWD.CommandType = CommandType.StoredProcedure
        cmdcheck_PWD.CommandTimeout = Me.ConnectionTimeout

        Dim myParam As SqlParameter = cmdcheck_PWD.Parameters.Add("@UName", SqlDbType.VarChar)
        myParam.Direction = ParameterDirection.Input
        myParam.Value = ULogginName

        Dim i As Integer
        merrorMessages = ""
        Try
            da.SelectCommand = cmdcheck_PWD
            ds = New DataSet
            da.Fill(ds)

            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                Dim r As DataRow = ds.Tables(0).Rows(0)

                ' Rows flagged as a role, or not flagged as a user, can never log in, even with a
                ' correct password.
                If r.Item("dbu_isrole") = 1 Or r.Item("dbu_isuser") = 0 Then
                    MyMsgBox("Not an valid account!", MsgBoxStyle.Critical)
                    mConn.Close()
                    Return False
                End If

                ' The user id is captured before the status checks so the bad-count calls below
                ' can send it.
                mdbu_ID = Trim(r.Item("dbu_ID"))

                ' Status 1 means locked (which the failed-password branch can cause through
                ' @WithLock) and -1 means disabled. Any other status continues.
                If r.Item("dbu_status") = 1 Then
                    MyMsgBox("Account is Locked! Contact administrator!", MsgBoxStyle.Critical)
                    mConn.Close()
                    Return False
                ElseIf r.Item("dbu_status") = -1 Then
                    MyMsgBox("Account is Disabeld! Contact administrator!", MsgBoxStyle.Critical)
                    mConn.Close()
                    Return False
                End If

                '*******************
                '** AD Authentication
                mADauthenticated = False
                mAD = r.Item("set_AD").ToString.Trim
                mADinitialpath = r.Item("set_ADpath").ToString.Trim
                ' dbu_auth selects the mode. 0 is rejected, 1 is local password only, 2 is AD
                ' only, and 3 tries AD and falls back to the local password when AD fails or no AD
                ' path is set.
                mAuthentication = r.Item("dbu_auth")

                If mAuthentication = 0 Then
                    MyMsgBox("Login failed. Authentication not set", MsgBoxStyle.Critical)
                    mConn.Close()
                    Return False
                End If

                If mAuthentication = 2 Or mAuthentication = 3 Then
                    If mAD <> "" Then
                        Dim ad As New MyLibAD.clsAD
                        ' This one directory name is rewritten to a specific domain-controller
                        ' host before the AD bind.
                        If mAD = "LDAP://directory.example" Then mAD = "LDAP://dc01.directory.example"
                        mADauthenticated = ad.IsAuthenticated(cUName, cUPass, mAD, True)
                        If mAuthentication = 2 And Not mADauthenticated Then
                            MyMsgBox("Login failed!!!!", MsgBoxStyle.Critical)
                            mConn.Close()
                            Return False
                        End If
                    Else
                        If mAuthentication = 2 Then
                            MyMsgBox("Login failed!!!! No AD defined.", MsgBoxStyle.Critical)
                            mConn.Close()
                            Return False
                        End If
                    End If
                End If

                ' A successful AD bind skips the local password check entirely, including the
                ' bad-count update.
                If mADauthenticated = False Then
                    If mAuthentication = 1 Or mAuthentication = 3 Then

                        If r.Item("dbu_passw").ToString.Trim.Length > 0 Then
                            '** verificare parola local user
                            If Me.UPassword = r.Item("dbu_passw").ToString.Trim Then
                                '** RESET bad count
                                Dim cmdBadCount As New SqlCommand(Me.mprcUsers_BadCount, mConn)
                                cmdBadCount.CommandType = CommandType.StoredProcedure
                                cmdBadCount.CommandTimeout = Me.ConnectionTimeout
                                myParam = cmdBadCount.Parameters.Add("@UID", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = dbu_ID
                                myParam = cmdBadCount.Parameters.Add("@UName", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = mULogginName
                                myParam = cmdBadCount.Parameters.Add("@mApp", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = Application.ProductName
                                myParam = cmdBadCount.Parameters.Add("@mHost", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = Dns.GetHostName().ToUpper()
                                myParam = cmdBadCount.Parameters.Add("@BadCount ", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = 0
                                myParam = cmdBadCount.Parameters.Add("@WithLock ", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = 0
                                myParam = cmdBadCount.Parameters.Add("@Result", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Output
                                myParam.Value = -1
                                cmdBadCount.ExecuteNonQuery()
                            Else
                                Dim withlock As Integer = 0
                                ' Failures are counted from the value read at lookup time. With
                                ' GetLockTimes() returning 3 and a stored count of 2, Badcount
                                ' becomes 3, which reaches the limit, so withlock is 1. A limit of
                                ' 0 or less never locks.
                                Dim Badcount As Integer = r.Item("dbu_badcount") + 1
                                Dim maxCount As Integer = -1
                                maxCount = GetLockTimes()
                                If maxCount > 0 Then
                                    If Badcount >= maxCount Then withlock = 1
                                End If

                                Dim cmdBadCount As New SqlCommand(Me.mprcUsers_BadCount, mConn)
                                cmdBadCount.CommandType = CommandType.StoredProcedure
                                cmdBadCount.CommandTimeout = Me.ConnectionTimeout
                                myParam = cmdBadCount.Parameters.Add("@UID", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = dbu_ID
                                myParam = cmdBadCount.Parameters.Add("@UName", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = mULogginName
                                myParam = cmdBadCount.Parameters.Add("@mApp", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = Application.ProductName
                                myParam = cmdBadCount.Parameters.Add("@mHost", SqlDbType.VarChar)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = Dns.GetHostName().ToUpper()
                                myParam = cmdBadCount.Parameters.Add("@BadCount ", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = Badcount
                                myParam = cmdBadCount.Parameters.Add("@WithLock ", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Input
                                myParam.Value = withlock
                                myParam = cmdBadCount.Parameters.Add("@Result", SqlDbType.Int)
                                myParam.Direction = ParameterDirection.Output
                                myParam.Value = -1
                                cmdBadCount.ExecuteNonQuery()
                                ' The @Result output is read but not checked. The login fails
                                ' whatever the procedure returns.
                                Dim rasp As Object = cmdBadCount.Parameters("@Result").Value
                                MyMsgBox("Login failed!", MsgBoxStyle.Critical)
                                mConn.Close()
                                Return False
                            End If
                        Else
                            '** no password in dba
                            MyMsgBox("Login failed!!! Error in database password", MsgBoxStyle.Critical)
                            mConn.Close()
                            Return False
                        End If
                    End If
                Else
                    '****** Daca autentificat cu AD
                End If   '** ADauthenticated

            Else
                '** user not found
                MyMsgBox("Login failed!!", MsgBoxStyle.Critical)
                mConn.Close()
                Return False
            End If
        Catch ex As SqlException
            If mConn.State = ConnectionState.Open Then mConn.Close()
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
            Return False
        Finally
            ' Finally runs on every Return inside the Try as well, so the adapter, dataset and
            ' lookup command are always disposed.
            da.Dispose()
            ds.Dispose()
            cmdcheck_PWD.Dispose()
        End Try
        '**************************** i = user id
        i = GetUserData()
        If i < 0 Then Return False

        Dim hostname As String = Dns.GetHostName().ToUpper
        Dim myParam_ As SqlParameter
        ' Registers the session for this user, application and upper-cased host name and receives
        ' a session cookie of up to 255 characters. That cookie is what LoggOut later ends.
        Dim cmdcheck_C As New SqlCommand(Me.mprcUsers_Cookies_Get, mConn)
        cmdcheck_C.CommandType = CommandType.StoredProcedure
        cmdcheck_C.CommandTimeout = Me.ConnectionTimeout
        myParam_ = cmdcheck_C.Parameters.Add("@UID", SqlDbType.VarChar)
        myParam_.Direction = ParameterDirection.Input
        myParam_.Value = mdbu_ID

        myParam_ = cmdcheck_C.Parameters.Add("@ULoggin", SqlDbType.VarChar)
        myParam_.Direction = ParameterDirection.Input
        myParam_.Value = mULogginName
        myParam_ = cmdcheck_C.Parameters.Add("@mApp", SqlDbType.VarChar)
        myParam_.Direction = ParameterDirection.Input
        myParam_.Value = Application.ProductName
        myParam_ = cmdcheck_C.Parameters.Add("@mHost", SqlDbType.VarChar)
        myParam_.Direction = ParameterDirection.Input
        myParam_.Value = hostname
        myParam_ = cmdcheck_C.Parameters.Add("@mNotify", SqlDbType.Bit)
        myParam_.Direction = ParameterDirection.Input
        myParam_.Value = True
        myParam_ = cmdcheck_C.Parameters.Add("@UCookie", SqlDbType.VarChar, 255)
        myParam_.Direction = ParameterDirection.Output
        mUuid = 0
        '**// se face scriero
        Try
            Dim ret As Integer = cmdcheck_C.ExecuteNonQuery()
            Dim Result1 As String = cmdcheck_C.Parameters("@UCookie").Value
            mUserCookie = Result1
        Catch ex As SqlException
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
        End Try

#End Region
#Region "Password Reading"


        ' The final result depends on the password-age rules, which can still reject the login and
        ' log the user out.
        LoggInSilent = CheckUserPass()
#End Region
    End Function
    ''' <summary>
    ''' Ends the session on the server when a cookie exists, then always closes mConn if it is open.
    ''' UAction is passed through as the reason recorded for the logout.
    ''' </summary>
    Public Sub LoggOut(Optional ByVal UAction As String = "LoggOUT")
        '** DB commit
        If Not mfrmMsgs Is Nothing Then
            mfrmMsgs.HideIcon()
        End If
        ' No cookie means the session was never registered, so only the connection is closed.
        If mUserCookie <> "" Then
#Region "Vars"
            Dim cmdcheck_C As New SqlCommand(Me.mprcUsers_Cookies_Out, mConn)
            Dim myParam As SqlParameter

            cmdcheck_C.CommandType = CommandType.StoredProcedure
            cmdcheck_C.CommandTimeout = Me.ConnectionTimeout
            myParam = cmdcheck_C.Parameters.Add("@UCookie", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mUserCookie
            myParam = cmdcheck_C.Parameters.Add("@UAction", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = UAction
            myParam = cmdcheck_C.Parameters.Add("@iRes", SqlDbType.Int)
            myParam.Direction = ParameterDirection.ReturnValue
#End Region
            Try
                Dim ret As Integer = cmdcheck_C.ExecuteNonQuery()
                Dim Result1 As String = cmdcheck_C.Parameters("@iRes").Value
                Result1 = Result1
            Catch ex As SqlException
                ' SQL errors 6005, 232 and 109 are ignored, so the logout stays silent when they
                ' occur. Any other SQL error is shown and raises Eroare.
                If ex.Number <> 6005 And ex.Number <> 232 And ex.Number <> 109 Then
                    merrorMessages = ex.ToString

                    MyErrorBox(ex)
                    RaiseEvent Eroare()
                End If
            Catch ex As Exception
                merrorMessages = ex.ToString
                MyErrorBox(ex)
                RaiseEvent Eroare()
            Finally
                cmdcheck_C.Dispose()
            End Try
        End If
        If mConn.State = ConnectionState.Open Then mConn.Close()
    End Sub
    ''' <summary>
    ''' Replaces mConn with a fresh connection that has no connection string. LoggInSilent sets one
    ''' again before opening.
    ''' </summary>
    Public Sub ResetConnection()
        mConn = New SqlConnection

    End Sub
    Public WithEvents mfrmMsgs As frmMsgs
    ''' <summary>
    ''' The message form takes this user object. Until this is called, mfrmMsgs is Nothing and no
    ''' OnMessage events are relayed.
    ''' </summary>
    Public Sub InitiateMsgs()
        mfrmMsgs = New LibP.frmMsgs(Me)
    End Sub
    ''' <summary>
    ''' Forwards each message-form notification unchanged as the class's own OnTimerMessage event.
    ''' </summary>
    Private Sub mfrmMsgs_OnMessage(ByVal cMsgType As String, ByVal cMesaj As String, ByVal nnrNew As Integer, ByVal nnrRead As Integer, ByVal nnrNotRead As Integer, ByVal cFrom As String) Handles mfrmMsgs.OnMessage
        RaiseEvent OnTimerMessage(cMsgType, cMesaj, nnrNew, nnrRead, nnrNotRead, cFrom)
    End Sub

#Region "CheckRights"

    ''' <summary>
    ''' Scans arChannels in order and answers from the first matching ChID. ChMainSec 1 gives 1, any
    ''' other value gives 2, and no match or an empty list gives 0.
    ''' </summary>
    Public Function IsChannelMain(ByVal mChID As String) As Integer
#Region "Comments"
        '** mChID - Channel ID
        '** mChMain- TV Channel family main ; main1 - main channel for channel 1; main2- main channel for channel2
        '**Returns
        '** 0 - Channel not found
        '** 1 - IsChannel and it is main
        '** 2- IsChannel but not main
#End Region
        For Each crChl As ChannelsList In arChannels
            If crChl.ChID = mChID Then
                If crChl.ChMainSec = 1 Then
                    Return 1
                Else
                    Return 2
                End If
            End If
        Next
        Return 0
    End Function


    ''' <summary>
    ''' Each area owns two hex characters of the rights string, and nLevel selects a bit in that
    ''' byte. For area 3, nArea becomes 5, so characters at zero-based positions 4 and 5 are read.
    ''' For a pair "0C" and level 2, 12 And 4 equals 4, so access is granted.
    ''' </summary>
    Public Function GetAreaAcc(ByVal nArea As Integer, _
                ByVal nLevel As Integer, _
                ByVal cChannelID As String) As Boolean
#Region ""
        'nArea - area number in dbRights (FD, DD, PD..)
        'Level - level code into nArea folder, i.e. 1 - admin, 2 - opr 4 - enter
        '** CheckRights version 2.00
        '** New ID field into sys_users
        '**  Check functions:
        '**  = 0 - 1 right apply for general
        '**  = 1 - 2 rights systems ; one for general, one for the Channel
        '**  = 2 - 3 rights system, one for each channel (not implemented yet)
#End Region


        Dim xArea As Integer = nArea
        nArea = (2 * nArea) - 1
        ' With no channel, the area must first be marked general by IsAreaGeneral, and then
        ' mURights is checked.
        If cChannelID = "" Then
            '** verificare GENERALE
            Dim bAreaGeneral As Boolean
            bAreaGeneral = Me.IsAreaGeneral(xArea)
            If bAreaGeneral = True Then
                Dim mpo As Short
                Dim carray() As Char = mURights.ToCharArray
                mpo = Val("&H" & carray(nArea - 1) & carray(nArea) & "&")

                If (mpo And CType(2 ^ nLevel, Long)) = (2 ^ nLevel) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            ' dbu_channels picks the scheme. 0 always checks mURights. 1 uses mURights for a main
            ' channel, mURights2 for a secondary one, and refuses channels not in arChannels.
            Select Case Me.dbu_channels
                Case 0
                    '** nu se verifica nimic altceva
                    Dim mpo As Short
                    Dim carray() As Char = mURights.ToCharArray
                    mpo = Val("&H" & carray(nArea - 1) & carray(nArea) & "&")
                    If (mpo And CType(2 ^ nLevel, Long)) = (2 ^ nLevel) Then
                        Return True
                    Else
                        Return False
                    End If
                Case 1
                    Select Case Me.IsChannelMain(cChannelID)
                        Case 1
                            '** chl=1; main channel
                            Dim mpo As Short
                            Dim carray() As Char = mURights.ToCharArray
                            mpo = Val("&H" & carray(nArea - 1) & carray(nArea) & "&")

                            If (mpo And CType(2 ^ nLevel, Long)) = (2 ^ nLevel) Then
                                Return True
                            Else
                                Return False
                            End If
                        Case 2
                            '** chl=2 SEC channel
                            Dim mpo As Short
                            Dim carray() As Char = mURights2.ToCharArray
                            mpo = Val("&H" & carray(nArea - 1) & carray(nArea) & "&")

                            If (mpo And CType(2 ^ nLevel, Long)) = (2 ^ nLevel) Then
                                Return True
                            Else
                                Return False
                            End If
                        Case 0
                            '** not found
                            Return False
                    End Select

                Case 2
                    MsgBox("2")
                Case Else

            End Select
        End If


    End Function
    ''' <summary>
    ''' Reloads the user's data through GetUserData and reports failure when it returns a negative
    ''' value.
    ''' </summary>
    Public Function RefreshUserData() As Boolean
        If GetUserData() < 0 Then Return False

        Return True
    End Function
    Private Function mkCookie() As String
        Dim aaa As DateTime = Now
        Return ""
    End Function

#End Region

    ''' <summary>
    ''' Applies two password rules in order, a forced change when dbu_change is set and then expiry
    ''' against the policy's day count. Users authenticated through AD are exempt from both.
    ''' Cancelling either password dialog logs out and returns False.
    ''' </summary>
    Private Function CheckUserPass() As Boolean
        Dim bOK As Boolean = True
        Dim nrDays As Integer
        Dim tsPass As TimeSpan
        Dim nrLeft As Integer

        If dbu_change And Not mADauthenticated Then
            MsgBox("You have to change your password!", MsgBoxStyle.Critical)
            Using frmPwd As New frmPassword(cApplication)
                frmPwd.cLogin = ULogginName
                frmPwd.cID = dbu_ID
                frmPwd.coUser = Me
                If frmPwd.ShowDialog() = DialogResult.OK Then
                    bOK = True
                Else
                    bOK = False
                End If
            End Using
        Else
            bOK = True
        End If

        If Not bOK Then
            LoggOut("LoggOUT")
            Return False
        End If

        ' nrLeft is the policy length minus the whole days since the last change. With a 90-day
        ' policy and a last change 95 days ago, nrLeft is -5 and the password counts as expired.
        ' On exactly day 90 it is 0, which also counts as expired.
        nrDays = ReadNrChgDays()
        tsPass = DateTime.Now.Subtract(dbu_pass.Date)
        nrLeft = nrDays - tsPass.Days
        If nrLeft <= 0 And Not mADauthenticated Then
            MsgBox(String.Format("Your password has expired!{0}{0}Last change was on: {1:F}", vbCrLf, dbu_pass.Date), MsgBoxStyle.Critical)
            Using frmPwd As New frmPassword(cApplication)
                frmPwd.cLogin = ULogginName
                frmPwd.cID = dbu_ID
                frmPwd.coUser = Me
                If frmPwd.ShowDialog() = DialogResult.OK Then
                    bOK = True
                Else
                    bOK = False
                End If
            End Using
        Else
            bOK = True
        End If

        If Not bOK Then
            LoggOut("LoggOUT")
            Return False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Loads this user's SkinName setting from the first returned row into mSkinName. Any exception
    ''' is swallowed and leaves mSkinName unchanged, so a missing setting is harmless.
    ''' </summary>
    Public Sub SkinName_Read()
        Dim cmd As New SqlCommand
        Dim myParam As SqlParameter
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Try
            cmd.CommandText = "prcLayoutSettings_Read"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = mConn
            cmd.CommandTimeout = Me.ConnectionTimeout
            myParam = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = "SkinName"
            myParam = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = "myview"
            myParam = cmd.Parameters.Add("@user", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = dbu_ID
            da.SelectCommand = cmd
            ds = New DataSet
            da.Fill(ds)
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then mSkinName = CStr(ds.Tables(0).Rows(0).Item("valoare"))
        Catch ex As Exception
        Finally
            da.Dispose()
            ds.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stores mSkinName under the same SkinName and myview keys that SkinName_Read uses. It needs
    ''' mConn already open, and errors are silently ignored.
    ''' </summary>
    Public Sub SkinName_Save()
        Dim cmd As New SqlCommand
        Try
            cmd.CommandText = "prcLayoutSettings_Write"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = mConn
            cmd.CommandTimeout = Me.ConnectionTimeout
            Dim myParam As SqlParameter = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = "SkinName"
            myParam = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = "myview"
            myParam = cmd.Parameters.Add("@valoare", SqlDbType.NText)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mSkinName
            myParam = cmd.Parameters.Add("@user", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = dbu_ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses its own connection built from mConnectString rather than mConn. Returns 90 days when
    ''' the policy table has no rows or a SQL error occurs.
    ''' </summary>
    Private Function ReadNrChgDays() As Integer
        Dim cn As New SqlConnection
        Dim cmd As New SqlCommand
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim nDays As Integer
        Try
            cn.ConnectionString = mConnectString
            cn.Open()
            cmd = New SqlCommand("SELECT pp_changedays from sys_PasswordPolicy", cn)
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = Me.ConnectionTimeout
            da.SelectCommand = cmd
            da.Fill(ds)
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                nDays = CInt(ds.Tables(0).Rows(0).Item("pp_changedays"))
            Else
                nDays = 90
            End If
            cn.Close()
        Catch ex As SqlException
            MyErrorBox(ex)
            nDays = 90
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
            da.Dispose()
            ds.Dispose()
            cmd.Dispose()
        End Try
        Return nDays
    End Function

    ''' <summary>
    ''' Clears arRights before querying, so a failed query leaves the list empty or partly filled.
    ''' Rows are added in dbr_ord order.
    ''' </summary>
    Private Sub ReadRightsList()
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        arRights.Clear()
        Dim cmd As New SqlCommand("select * from sys_dbRights order by dbr_ord", mConn)
        cmd.CommandTimeout = Me.ConnectionTimeout
        Try
            da.SelectCommand = cmd
            da.Fill(ds)
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                For Each r As DataRow In ds.Tables(0).Rows
                    Dim rl As New RightsList(CStr(r.Item("dbr_name")), CInt(r.Item("dbr_ord")), CBool(r.Item("dbr_12")))
                    arRights.Add(rl)
                Next
            End If
        Catch ex As SqlException
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
            da.Dispose()
            ds.Dispose()
        End Try
    End Sub

End Class
