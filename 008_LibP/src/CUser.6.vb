Imports LibP
#Region "Imports"

Imports System.Data.SqlClient
Imports LibMsg.LibMsgFunctions
Imports LibINI.CINI
Imports System.ComponentModel
Imports System.Net
Imports System.Drawing
Imports System.IO
Imports System.Globalization
Imports System.Threading.Thread
Imports MyLibAD.clsAD
Imports TorreVex.TorreVexFunctions
Imports TorreVex.GlobalTorreVexVariables
Imports System.Collections
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports System.Reflection
#End Region

Namespace Global.LibP
Partial Public Class CUser
    Inherits Component


    Public oMyMsgBox As New LibMsg.MyMsgBox 'clasa pentru dialoguri speciale

    ''' <summary>
    ''' RightsAreas hands out this same ArrayList and not a copy, so changes made through it change
    ''' this user's list.
    ''' </summary>
    Dim arRights As New ArrayList
    Dim arChannels As New ArrayList

    ''' <summary>
    ''' This is only the starting path. Once LoggIn reads a user row it replaces this value with the
    ''' set_AD column before any directory check.
    ''' </summary>
    Dim mAD As String = "LDAP://directory.example" 'domeniu pentru autentificare myts
    ''' <summary>
    ''' Replaced from set_ADpath each time a login reaches the user row. The ADinitialpath setter
    ''' can change it afterwards.
    ''' </summary>
    Dim mADinitialpath As String = ""

    Dim mprcLayoutSettings_Write As String = "prcLayoutSettings_Write"
    Dim mDateDispalyFormat As String = "dd.MM.yyyy"
    Dim mDateMaskEditFormat As String = "dd.MM.yyyy"
    Dim mDateTimeMaskEditFormat As String = "dd.MM.yyyy HH:mm:ss"
    ''' <summary>
    ''' dd and MM are zero-padded and HH is the 24-hour clock, so a quarter past two in the
    ''' afternoon shows as 14:15:00 here and as 14:15 with mShortTimeFormat.
    ''' </summary>
    Dim mLongTimeFormat As String = "HH:mm:ss"
    Dim mShortTimeFormat As String = "HH:mm"

    Dim mCultureInfo As String = ""
    ''' <summary>
    ''' False turns off the Windows user's overrides, so this culture formats numbers and dates with
    ''' the stock en-US settings on every machine. CultureInfoToUse can replace it.
    ''' </summary>
    Dim mCultureInfoToUse As New System.Globalization.CultureInfo("en-US", False)


    Dim _updateDirClient As String = ""
    Dim _AccessAllChanels As Boolean = True

    ''' <summary>
    ''' Holds the outcome of the last LoggIn's directory check. Each LoggIn resets it to False and
    ''' only a passed IsAuthenticated sets it, so a login passed by the database password alone
    ''' leaves it False.
    ''' </summary>
    Public ReadOnly Property ADauthenticated As Boolean
        Get
            ADauthenticated = mADauthenticated
        End Get
    End Property


    ''' <summary>dbu_auth as GetUserData read it: 1 database password, 2 directory, 3 either (frmUserInfo shows it).</summary>
    Friend ReadOnly Property Authentication As Integer
        Get
            ' LoggIn turns away the value 0 with "Authentication not set" before it looks at any
            ' password.
            Return mAuthentication
        End Get
    End Property

    Public Property ADinitialpath As String
        Get
            Return mADinitialpath
        End Get
        Set(value As String)
            mADinitialpath = value
        End Set
    End Property

    Public Property CultureInfoToUse As System.Globalization.CultureInfo
        Get
            CultureInfoToUse = mCultureInfoToUse
        End Get
        Set(ByVal value As System.Globalization.CultureInfo)
            ' Stored as given, Nothing included, and the getter hands back that same instance.
            mCultureInfoToUse = value
        End Set
    End Property


    'number of instances of class CUser created - should be only 1 (singleton)
    Public Shared ReadOnly Property InstanceCount As Long
        Get
            ' Counts constructions: each New adds one to the shared ClassInstanceCount.
            Return ClassInstanceCount
        End Get
    End Property

    ReadOnly Property UpdateDirClient As String
        Get
            Return _updateDirClient
        End Get
    End Property
    ReadOnly Property Conn() As SqlConnection
        Get
            ' Opens the shared connection on demand when it is Closed. Any other state, Broken
            ' included, is handed back as it is. Callers get mConn itself, shared with every other
            ' user of Conn, so closing or disposing it affects them all.
            If mConn.State = ConnectionState.Closed Then
                mConn.Open()
            End If
            Conn = mConn
        End Get
    End Property

    ReadOnly Property UIsSysadmin As Boolean
        Get
            UIsSysadmin = mUIsSysadmin
        End Get
    End Property
    ReadOnly Property UIsDBUser As Boolean
        Get
            UIsDBUser = mUIsDBUser
        End Get
    End Property 'Returnes the UserName

    ReadOnly Property ULogginName As String
        Get
            ULogginName = mULogginName
        End Get
    End Property
    ''' <summary>
    ''' Holds the Get512 form of the trimmed password typed at login, which LoggIn compares with the
    ''' trimmed dbu_passw column. The setter stores any value as given.
    ''' </summary>
    Property UPassword() As String
        Get
            UPassword = mUPassword
        End Get
        Set(ByVal Value As String)
            Try
                mUPassword = Value
            Catch ex As Exception
                MyErrorBox(ex)
            End Try
        End Set
    End Property
    ReadOnly Property Uuid As Integer
        Get
            Uuid = mUuid
        End Get
    End Property 'Returnes the Server Cookie from Login

    ReadOnly Property UserCookie As String
        Get
            UserCookie = mUserCookie
        End Get
    End Property

    ReadOnly Property UUseSkins As Boolean
        Get
            UUseSkins = _uUseSkins

        End Get
    End Property
    ReadOnly Property UseOnlineUpdate As Integer
        Get
            UseOnlineUpdate = _useOnlineUpdate

        End Get
    End Property

    ReadOnly Property AccessAllChanels As Boolean
        Get
            AccessAllChanels = _AccessAllChanels

        End Get
    End Property


    ReadOnly Property mConnectString As String
        Get
            ' Appends the current timeout to the base string, which CheckConnection and LoggIn
            ' build ending in ';'. Example: a base ending in "MultipleActiveResultSets=True;" with
            ' a timeout of 30 gives "...MultipleActiveResultSets=True;Connection Timeout=30;".
            ' After a successful open both set the timeout to 600, so strings read later carry
            ' 600.
            Return String.Format("{0}Connection Timeout={1};", mmConnectString, ConnectionTimeout)
        End Get
    End Property

    'end propertyes and variables for System_Preferences

    ReadOnly Property IsConnectionStringOK() As Boolean
        Get
            ' An unset or blank base string fails here, before any keyword is searched for.
            If mmConnectString Is DBNull.Value OrElse String.IsNullOrWhiteSpace(mmConnectString) Then Return False
            ' Only tests that the four words appear somewhere, with case ignored: "initial
            ' catalog" satisfies "catalog" and "User ID" satisfies "user". Or is used rather than
            ' OrElse, so all four searches run and each one rebuilds mConnectString.
            If mConnectString.ToLower.IndexOf("server") = -1 Or mConnectString.ToLower.IndexOf("catalog") = -1 Or mConnectString.ToLower.IndexOf("user") = -1 Or mConnectString.ToLower.IndexOf("password") = -1 Then Return False
            Return True
        End Get
    End Property
    Property ConnectionTimeout() As Integer
        Get
            ConnectionTimeout = mConnectionTimeout
        End Get
        Set(ByVal Value As Integer)
            mConnectionTimeout = Value
        End Set
    End Property
    ''' <summary>
    ''' Used both as the Connection Timeout in mConnectString and as the CommandTimeout of the login
    ''' commands. A successful open in CheckConnection or LoggIn raises it to 600.
    ''' </summary>
    Dim mConnectionTimeout As Integer = 30 ' from myts.ini


    ''SECTION (from myts.ini)

    Dim cHost As String = ""

    Property TR() As String
        Get
            TR = mTR
        End Get
        Set(ByVal Value As String)
            ' Stored upper-cased, so "tv" reads back as "TV". Assigning Nothing throws
            ' NullReferenceException from ToUpper and keeps the old value.
            mTR = Value.ToUpper
        End Set
    End Property ' TV or RD

    Property DefaultChannel() As String
        Get
            DefaultChannel = mDefaultChannel
        End Get
        Set(ByVal Value As String)
            mDefaultChannel = Value
        End Set
    End Property


    ''END SECTION


    Dim mTR As String = "TV"
    Dim mDefaultChannel As String = ""
    Dim mMthCtrShowChannelName As Boolean = True
    Dim mMthCtrAccExecUseDefa As Boolean = True
    Dim mSalesAccountID As String = ""
    Dim mSalesAccountName As String = ""
    Dim mSalesAccountEmail As String = ""


    Property MthCtrShowChannelName() As Boolean
        Get
            MthCtrShowChannelName = mMthCtrShowChannelName
        End Get
        Set(ByVal Value As Boolean)
            mMthCtrShowChannelName = Value
        End Set
    End Property

    Property MthCtrAccExecUseDefa() As Boolean
        Get
            MthCtrAccExecUseDefa = mMthCtrAccExecUseDefa
        End Get
        Set(ByVal Value As Boolean)
            mMthCtrAccExecUseDefa = Value
        End Set
    End Property

    Property SalesAccountID() As String
        Get
            SalesAccountID = mSalesAccountID
        End Get
        Set(ByVal Value As String)
            mSalesAccountID = Value
        End Set
    End Property
    Property SalesAccountName() As String
        Get
            SalesAccountName = mSalesAccountName
        End Get
        Set(ByVal Value As String)
            mSalesAccountName = Value
        End Set
    End Property
    Property SalesAccountEmail() As String
        Get
            SalesAccountEmail = mSalesAccountEmail
        End Get
        Set(ByVal Value As String)
            mSalesAccountEmail = Value
        End Set
    End Property
    Property TimeLimit() As Integer
        Get
            TimeLimit = mTimeLimit
        End Get
        Set(ByVal Value As Integer)
            mTimeLimit = Value
        End Set
    End Property

    Dim mTimeLimit As Integer = 678 ' default value in case it is not defined

    ReadOnly Property URights As String
        Get
            URights = mURights
        End Get
    End Property
    ReadOnly Property URights2 As String
        Get
            URights2 = mURights2
        End Get
    End Property
    ''' <summary>The rights areas (RightsList) GetUserData read from sys_dbRights (frmUserInfo shows them).</summary>
    Friend ReadOnly Property RightsAreas As ArrayList
        Get
            Return arRights
        End Get
    End Property


    '' all values from Users table

    ReadOnly Property dbu_ID As String
        Get
            dbu_ID = mdbu_ID
        End Get
    End Property
    ReadOnly Property dbu_uid() As Short
        Get
            dbu_uid = mdbu_uid
        End Get
    End Property
    ReadOnly Property dbu_acc() As String
        Get
            dbu_acc = mdbu_acc
        End Get
    End Property
    ReadOnly Property dbu_acc2() As String
        Get
            dbu_acc2 = mdbu_acc2
        End Get
    End Property
    ReadOnly Property dbu_channels() As Integer
        Get
            dbu_channels = mdbu_channels
        End Get
    End Property
    ReadOnly Property dbu_isrole() As Short
        Get
            dbu_isrole = mdbu_isrole
        End Get
    End Property
    ReadOnly Property dbu_isuser() As Short
        Get
            dbu_isuser = mdbu_isuser
        End Get
    End Property
    ReadOnly Property dbu_nume() As String
        Get
            dbu_nume = mdbu_nume
        End Get
    End Property
    ReadOnly Property dbu_functie() As String
        Get
            dbu_functie = mdbu_functie
        End Get
    End Property
    ReadOnly Property dbu_pass() As Date
        Get
            dbu_pass = mdbu_pass
        End Get
    End Property
    Property dbu_birthdate() As Date
        Get
            dbu_birthdate = mdbu_birthdate
        End Get
        Set(ByVal Value As Date)
            mdbu_birthdate = Value
        End Set
    End Property
    ReadOnly Property has_birthdate() As Boolean
        Get
            ' Date has no null, so Nothing here means DateTime.MinValue. An unset birthdate and
            ' one actually set to that minimum both read as absent.
            If mdbu_birthdate = Nothing Then
                has_birthdate = False
            Else
                has_birthdate = True
            End If
        End Get
    End Property
    ReadOnly Property dbu_change() As Boolean
        Get
            dbu_change = mdbu_change
        End Get
    End Property
    ReadOnly Property dbu_status() As Short
        Get
            dbu_status = mdbu_status
        End Get
    End Property
    ReadOnly Property dbu_passw() As String
        Get
            dbu_passw = mdbu_passw
        End Get
    End Property
    ReadOnly Property dbu_badcount() As Short
        Get
            dbu_badcount = mdbu_badcount
        End Get
    End Property
    ReadOnly Property dbu_cr_date() As Date
        Get
            dbu_cr_date = mdbu_cr_date
        End Get
    End Property
    ReadOnly Property dbu_md_date() As Date
        Get
            dbu_md_date = mdbu_md_date
        End Get
    End Property




    ReadOnly Property errorMessages As String
        Get
            errorMessages = merrorMessages
        End Get
    End Property
    ReadOnly Property isL As Boolean
        Get
            isL = misL
        End Get
    End Property
    ReadOnly Property isCGM As Boolean
        Get
            isCGM = misCGM
        End Get
    End Property
    ReadOnly Property isIM As Boolean
        Get
            isIM = misIM
        End Get
    End Property
    ReadOnly Property NrDaysBefore() As Integer
        Get
            NrDaysBefore = mNrDaysBefore
        End Get
    End Property
    ReadOnly Property NrChannels() As Integer
        Get
            NrChannels = mNrChannels
        End Get
    End Property

    Dim mNrChannels As Integer = 9999

    Dim _useRadioZeta As Integer = 0 ' 1 if we are using Actions from radio zeta

    Dim mSkinName As String = ""
    Dim _myTSp_apiRoot As String = ""
    Dim _myTS_apiRoot As String = ""

    Public Property useMyTSp As Integer
        Get
            useMyTSp = _useMyTSp
        End Get
        Set(value As Integer)
            _useMyTSp = value
        End Set
    End Property

    ''' <summary>
    ''' gets/set if we are using Actions from Radio ZEta
    ''' </summary>
    Public Property useRadioZeta As Integer
        Get
            Return _useRadioZeta
        End Get
        Set(value As Integer)
            _useRadioZeta = value
            ' The event fires on every assignment, even when the value does not change, and its
            ' handlers run before the setter returns.
            RaiseEvent OnUseRadioZetaChanged()
        End Set
    End Property

    ReadOnly Property EDate As Date
        Get
            EDate = mEDate
        End Get
    End Property
    ReadOnly Property isLK As Integer
        Get
            isLK = misLK
        End Get
    End Property
    ReadOnly Property Lname As String
        Get
            Lname = mLname
        End Get
    End Property
    ReadOnly Property Lserial As String
        Get
            Lserial = mLserial
        End Get
    End Property
    Property SkinName As String
        Get
            SkinName = mSkinName
        End Get
        Set(ByVal Value As String)
            mSkinName = Value
            ' Every assignment calls SkinName_Save after storing the value, even when the same
            ' name is assigned again.
            SkinName_Save()
        End Set
    End Property

    Dim mprcCountries_GetAllDistinct As String


    Public Sub New(ByVal mString As String, ByVal _isInTeste As Boolean)
        MyBase.New()
        ' Each instance takes the next shared id before the shared counters advance, so two
        ' instances built in turn get consecutive ids.
        InstanceID = NextInstanceID
        NextInstanceID = NextInstanceID + 1
        ClassInstanceCount = ClassInstanceCount + 1 'increase instance counter

        ' The connection is created with no connection string, so reading Conn before
        ' CheckConnection or LoggIn has set one makes Open fail.
        mConn = New SqlConnection 'create connection

        cApplication = mString 'set the name of the application to connect
        isInTeste = _isInTeste


    End Sub
    ''' <summary>
    ''' Builds the base connection string from Server, defdb and GetU(), opens and closes the shared
    ''' connection once, and returns whether the open succeeded. Any SQL error is shown, stored in
    ''' errorMessages and signalled through Eroare.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        'tests if server is available and username and password are valid
        mmConnectString = "Server=" & Trim(Server) & ";"
        ' Each part ends in ';' so that mConnectString can append the Connection Timeout directly.
        mmConnectString = mmConnectString & "initial catalog=" & defdb & ";"
        mmConnectString &= "User ID=YOUR_DB_USER;"
        mmConnectString = mmConnectString & "Password=" & GetU() & ";"
        ' persist security info=True leaves the password readable in ConnectionString after the
        ' open. MultipleActiveResultSets=True lets several readers stay open on the one
        ' connection.
        mmConnectString &= "persist security info=True;"
        mmConnectString &= "MultipleActiveResultSets=True;"

        ' Assigned outside the Try, so a malformed string throws ArgumentException here and
        ' reaches the caller instead of returning False.
        mConn.ConnectionString = mConnectString

        Dim cStatus As Boolean = True
        merrorMessages = "" 'erase the error text
        Try
            mConn.Open()
            cStatus = False 'connection OK - return TRue
            ' Raised only after the first open, so that open used the earlier timeout, while
            ' strings built from mConnectString afterwards carry 600.
            ConnectionTimeout = 600
        Catch ex As SqlException
            CheckConnection = False
            ' 18456 is SQL Server's login-failed error and gets a short message instead of the
            ' full error box.
            If ex.Number = 18456 Then
                MyMsgBox("Login failed. (CheckConnection)", MsgBoxStyle.Critical, , 0)
            Else
                MyErrorBox(ex)
            End If
            merrorMessages = ex.ToString
            RaiseEvent Eroare()
        End Try
        ' The result comes from the connection state and not from the Catch, which only sets False
        ' early. An opened connection is closed again, so the check leaves nothing open.
        If mConn.State = ConnectionState.Open Then
            CheckConnection = True
            mConn.Close()
        Else
            CheckConnection = False
        End If
    End Function
    ''' <summary>
    ''' Shows the login form until an attempt passes or the form is cancelled. Each attempt applies
    ''' the chosen section, opens the shared connection, reads the user row, checks the account
    ''' state and the password as dbu_auth says (database, directory or either), updates the
    ''' bad-login count, then loads the user data and cookie and ends with CheckUserPass. Returns
    ''' True only when that last check passes.
    ''' </summary>
    Public Function LoggIn(ByVal cUName As String, Optional ByVal forCheck As Boolean = False, Optional ByVal bTopMost As Boolean = False) As Boolean
        Dim mySelectCMD As SqlCommand
        Dim myParam As SqlParameter
        Dim oDSDIS As New DataSet
        Dim oDAinsDIS As New SqlDataAdapter
        Dim mfrmLogin As frmLogin = Nothing
        Dim i As Integer
        ' Starts False, and every failure path sets False again before leaving, so only
        ' CheckUserPass at the end can make it True.
        LoggIn = False 'by default return false (error)

        Try

            Dim cUNameSV As String = cUName
            ' A saved last login, when not empty, replaces the name passed in. The passed name
            ' still reaches the form as cUserWindows.
            Dim cUName2 As String = LastLoginGet()
            If cUName2 <> "" Then
                cUName = cUName2
            End If
            'create login form (public procedure in TorreVex)
            'frmLogin.cUser should be taked from gui here
            mADauthenticated = False
            ' mADauthenticated is reset just above, so a failed or cancelled attempt never reports
            ' an earlier success. One form serves every attempt and is disposed in the outer
            ' Finally.
            mfrmLogin = New frmLogin(cApplication, Application.StartupPath, forCheck)

            mfrmLogin.cUser = cUName
            mfrmLogin.cUserWindows = cUNameSV
            mfrmLogin.cServer = Server
            mfrmLogin.Section = mDB
            mfrmLogin.Sections = Sections
            mfrmLogin.TopMost = bTopMost

            Dim bCheck As Boolean = False
            Dim z As Boolean = True
            ' z never changes, and this loop repeats the dialog after a failed attempt. Each
            ' failure's Exit While leaves only the inner loop, LoggIn is still False at the test
            ' below, and the form shows again. Cancel or a passed attempt ends it.
            While z

                If mfrmLogin.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Runs once, as the Exit While at its end shows. It exists so that any failed
                    ' step can jump out with Exit While and fall back to the outer retry.
                    While 1 = 1
                        ' Raised on each attempt with the chosen section, before that section's
                        ' server and database are applied.
                        RaiseEvent NeedSaveINI(mfrmLogin.SectionSelected)
                        'sets the variables with the selected section
                        For i = 1 To Sections.Count - 1
                            If Sections(i).Name = mfrmLogin.SectionSelected Then
                                Server = Sections(i).Server
                                defdb = Sections(i).DataBase
                            End If
                        Next

                        'sets the user name and password from the login form
                        mULogginName = Trim(mfrmLogin.cUser)
                        ' Both fields are set before the connection is tried, so ULogginName and
                        ' UPassword hold the last attempt even when it fails. The password is
                        ' trimmed, so spaces typed before or after it never count.
                        mUPassword = Get512(mfrmLogin.cPassword.Trim)

                        'check if connection is ok
                        'check if server is available and username and password are valid


                        'Close the connecton is open via old connection string
                        If Not mConn Is Nothing Then
                            ' A connection left open by an earlier attempt is closed before its
                            ' string is replaced, since an open SqlConnection rejects a new
                            ' ConnectionString. A failure to close is ignored.
                            If mConn.State = ConnectionState.Open Then
                                Try
                                    mConn.Close()
                                Catch ex As Exception
                                    i = 0
                                End Try
                            End If
                        End If

                        'Create new connection
                        mmConnectString = "Server=" & Trim(Server) & ";"
                        mmConnectString = mmConnectString & "initial catalog=" & defdb & ";"
                        mmConnectString &= "User ID=YOUR_DB_USER;"
                        mmConnectString = mmConnectString & "Password=" & GetU() & ";"
                        mmConnectString &= "persist security info=True;"
                        mmConnectString &= "MultipleActiveResultSets=True;"

                        mConn.ConnectionString = mConnectString

                        'check for connection - error 
                        merrorMessages = "" 'erase the error text
                        Dim cStatus As Boolean = True
                        Try
                            mConn.Open()
                            cStatus = False 'connection OK - return TRue
                            ' As in CheckConnection, the commands of this attempt and later
                            ' strings use 600 seconds from here on.
                            ConnectionTimeout = 600
                        Catch ex As SqlException
                            If ex.Number = 18456 Then
                                MyMsgBox("Login failed. (open connection)", MsgBoxStyle.OkOnly, , 0)
                            Else
                                MyErrorBox(ex)
                            End If
                            merrorMessages = ex.ToString
                            RaiseEvent Eroare()
                        End Try


                        ' A failed open falls to the Else below and leaves the inner loop, so the
                        ' dialog shows again.
                        If mConn.State = ConnectionState.Open Then



                            'check if user exists and is ok
                            'get user name and if it is user or role. We don't use roles for normal users

                            mySelectCMD = New SqlCommand(mprcUsers_GetDataShort, mConn)
                            mySelectCMD.CommandType = CommandType.StoredProcedure
                            mySelectCMD.CommandTimeout = ConnectionTimeout


                            myParam = mySelectCMD.Parameters.Add("@UName", SqlDbType.VarChar)
                            myParam.Direction = ParameterDirection.Input
                            ' The user is looked up by the trimmed login name, and only the first
                            ' row returned is used.
                            myParam.Value = Me.ULogginName

                            merrorMessages = ""
                            Try
                                ' Reopens the connection if it closed after the open above. Fill
                                ' then leaves it open, since it was open when Fill started.
                                If mConn.State = ConnectionState.Closed Then
                                    mConn.Open()
                                End If
                                oDAinsDIS.SelectCommand = mySelectCMD
                                oDSDIS = New DataSet
                                oDAinsDIS.Fill(oDSDIS)
                                ' No row means no such user, which the final Else reports as "no
                                ' user".
                                If IsDatasetUsableAndTableIndexWithRecords(oDSDIS, 0) Then
                                    Dim drDIS As DataRow
                                    drDIS = oDSDIS.Tables(0).Rows(0)


                                    ' A role row, or a row not marked as a user, is refused. With
                                    ' Or both columns are read, even when the first already
                                    ' decides.
                                    If drDIS("dbu_isrole") = 1 Or drDIS("dbu_isuser") = 0 Then
                                        MyMsgBox("Not an valid account!", MsgBoxStyle.Critical, , 0)
                                        mConn.Close()
                                        LoggIn = False
                                        Exit While
                                    End If
                                    ' Set before the status checks, so a locked or disabled
                                    ' attempt still leaves dbu_ID holding this user's id.
                                    mdbu_ID = Trim(drDIS("dbu_ID")) 'populate the general var with the userid found

                                    ' By the messages shown, dbu_status 1 means locked and -1
                                    ' disabled. Any other value goes on to the password check.
                                    If drDIS("dbu_status") = 1 Then
                                        MyMsgBox("Account is Locked! Contact administrator!", MsgBoxStyle.Critical, , 0)
                                        mConn.Close()
                                        LoggIn = False
                                        Exit While
                                    End If
                                    If drDIS("dbu_status") = -1 Then
                                        MyMsgBox("Account is Disabeld! Contact administrator!", MsgBoxStyle.Critical, , 0)
                                        mConn.Close()
                                        LoggIn = False
                                        Exit While
                                    End If

                                    'START ACTIVE DIRECTORY AUTHENTICATION FOR MODULE
                                    mADauthenticated = False
                                    ' The directory path comes from the user row on every login
                                    ' and replaces the starting value.
                                    mAD = drDIS.Item("set_AD").ToString.Trim


                                    mADinitialpath = drDIS.Item("set_ADpath").ToString.Trim

                                    'new autentification methods:0,1,2,3, - For MYTS_Admin
                                    'LOGIN process WILL NOT BE AFFCTED BY mUACCESS
                                    '1=DB only - inpu *DB crq*
                                    '2=DB + AD only - input *AD crq* - NERECOMANDAT! (prevederi AD la SSO)
                                    '3=DB + AD - input anything

                                    mAuthentication = drDIS.Item("dbu_auth") '0,1,2,3

                                    'Active DIrectory 

                                    If mAuthentication = 0 Then
                                        ' dbu_auth 0 stops the attempt before any password is
                                        ' looked at.
                                        MyMsgBox("Login failed. Authentication not set", MsgBoxStyle.Critical, , 0)
                                        mConn.Close()
                                        LoggIn = False
                                        Exit While
                                    End If

                                    ' The directory check runs for 2 and 3. With 2 it must pass;
                                    ' with 3 the database password below decides when it fails or
                                    ' when no path is set. Example: dbu_auth 3 with an empty
                                    ' set_AD makes no directory call, mADauthenticated stays
                                    ' False, and the database password decides.
                                    If mAuthentication = 2 Or mAuthentication = 3 Then
                                        If mAD <> "" Then
                                            ''''''''checkingAD
                                            Dim AD As New MyLibAD.clsAD()
                                            ' The directory gets the typed password trimmed but
                                            ' not passed through Get512, unlike the database
                                            ' check.
                                            Dim ADpassword As String = mfrmLogin.cPassword.Trim
                                            ' One configured directory path is swapped for another
                                            ' before the check. Every other path is used as read.
                                            If mAD = "LDAP://directory.tvcompany.example" Then
                                                mAD = "LDAP://dc01.directory.tvcompany.example"
                                            End If
                                            ' bSilent is False, so an error in the fallback lookup
                                            ' is shown in a message box before the result comes
                                            ' back False.
                                            mADauthenticated = AD.IsAuthenticated(mULogginName, ADpassword, mAD, False)
                                            'END ACTIVE DIRECTORY AUTHENTICATION FOR MODULE
                                            If Not mADauthenticated Then
                                                If mAuthentication = 2 Then
                                                    MyMsgBox("Login failed!!!! (pAD)", MsgBoxStyle.Critical, , 0)
                                                    mConn.Close()
                                                    LoggIn = False
                                                    Exit While
                                                End If
                                            End If
                                        Else
                                            If mAuthentication = 2 Then
                                                MyMsgBox("Login failed!!!! No AD defined.", MsgBoxStyle.Critical, , 0)
                                                mConn.Close()
                                                LoggIn = False
                                                Exit While
                                            End If
                                        End If
                                    End If
                                    ' Reached for 1, and for 3 without a directory pass. A failed
                                    ' check under 2 has already left the loop, and a passed one
                                    ' takes the Else below.
                                    If mADauthenticated = False Then
                                        If mAuthentication = 1 Or mAuthentication = 3 Then
                                            ' An empty stored password refuses the attempt, so an
                                            ' empty entry cannot match it.
                                            If drDIS.Item("dbu_passw").ToString.Trim.Length > 0 Then
                                                ' An exact, case-sensitive string comparison between
                                                ' the Get512 form of the typed password and the
                                                ' trimmed stored value.
                                                If UPassword = drDIS.Item("dbu_passw").ToString.Trim Then
                                                    'succes
                                                    'set bad count to 0 - whitout lock
                                                    Dim mySelectCMDOK As SqlCommand
                                                    ' On a match the bad count is written back as 0 with
                                                    ' no lock. This command's @Result is not read.
                                                    mySelectCMDOK = New SqlCommand(mprcUsers_BadCount, mConn)
                                                    mySelectCMDOK.CommandType = CommandType.StoredProcedure
                                                    mySelectCMDOK.CommandTimeout = ConnectionTimeout


                                                    myParam = mySelectCMDOK.Parameters.Add("@UID", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = dbu_ID

                                                    myParam = mySelectCMDOK.Parameters.Add("@UName", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = mULogginName

                                                    myParam = mySelectCMDOK.Parameters.Add("@mApp", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = Application.ProductName
                                                    myParam = mySelectCMDOK.Parameters.Add("@mHost", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = Dns.GetHostName.ToUpper

                                                    myParam = mySelectCMDOK.Parameters.Add("@BadCount ", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = 0

                                                    myParam = mySelectCMDOK.Parameters.Add("@WithLock ", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = 0

                                                    myParam = mySelectCMDOK.Parameters.Add("@Result", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Output
                                                    myParam.Value = -1

                                                    mySelectCMDOK.ExecuteNonQuery()
                                                    mySelectCMDOK.Dispose()
                                                Else
                                                    Dim mTimesBGn As Integer = 0
                                                    Dim mBadCount_4BG As Integer
                                                    ' The new count is one more than the stored one, and
                                                    ' the procedure receives it together with the lock
                                                    ' flag decided below.
                                                    mBadCount_4BG = drDIS.Item("dbu_badcount") + 1
                                                    Dim mLockTimes As Integer = -1
                                                    mLockTimes = GetLockTimes()
                                                    ' Locks only when GetLockTimes is positive and the
                                                    ' new count reaches it. Example: with a limit of 3,
                                                    ' a stored count of 2 gives a new count of 3, which
                                                    ' is not below 3, so WithLock is 1; a stored count
                                                    ' of 1 gives 2 and WithLock 0. A limit of 0 or less
                                                    ' never locks.
                                                    If mLockTimes > 0 Then
                                                        If mBadCount_4BG < mLockTimes Then
                                                            mTimesBGn = 0

                                                        Else
                                                            mTimesBGn = 1
                                                        End If
                                                    End If
                                                    Dim mySelectCMD1 As SqlCommand
                                                    mySelectCMD1 = New SqlCommand(mprcUsers_BadCount, mConn)
                                                    mySelectCMD1.CommandType = CommandType.StoredProcedure
                                                    mySelectCMD1.CommandTimeout = ConnectionTimeout


                                                    myParam = mySelectCMD1.Parameters.Add("@UID", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = dbu_ID

                                                    myParam = mySelectCMD1.Parameters.Add("@UName", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = mULogginName

                                                    myParam = mySelectCMD1.Parameters.Add("@mApp", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = Application.ProductName
                                                    myParam = mySelectCMD1.Parameters.Add("@mHost", SqlDbType.VarChar)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = Dns.GetHostName.ToUpper

                                                    myParam = mySelectCMD1.Parameters.Add("@BadCount ", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = mBadCount_4BG

                                                    myParam = mySelectCMD1.Parameters.Add("@WithLock ", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Input
                                                    myParam.Value = mTimesBGn

                                                    myParam = mySelectCMD1.Parameters.Add("@Result", SqlDbType.Int)
                                                    myParam.Direction = ParameterDirection.Output
                                                    myParam.Value = -1

                                                    mySelectCMD1.ExecuteNonQuery()
                                                    Dim _Return As Object = mySelectCMD1.Parameters.Item("@Result").Value

                                                    ' Every wrong password ends the attempt with the
                                                    ' same message, whether or not the account was just
                                                    ' locked. The next attempt reads the new dbu_status.
                                                    MyMsgBox("Login failed!", MsgBoxStyle.Critical, , 0)
                                                    mySelectCMD1.Dispose()
                                                    mConn.Close()
                                                    LoggIn = False
                                                    Exit While
                                                End If
                                            Else
                                                MyMsgBox("Login failed!!! Error in database password", MsgBoxStyle.Critical, , 0)
                                                mConn.Close()
                                                LoggIn = False
                                                Exit While
                                            End If
                                        End If
                                    Else
                                        'connection with AD success
                                        'set bad conunt to 0 - whitout lock
                                        Dim mySelectCMDRT As SqlCommand
                                        ' A directory pass also resets the bad count to 0 without
                                        ' a lock, whatever the stored count was.
                                        mySelectCMDRT = New SqlCommand(mprcUsers_BadCount, mConn)
                                        mySelectCMDRT.CommandType = CommandType.StoredProcedure
                                        mySelectCMDRT.CommandTimeout = ConnectionTimeout


                                        myParam = mySelectCMDRT.Parameters.Add("@UID", SqlDbType.VarChar)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = dbu_ID

                                        myParam = mySelectCMDRT.Parameters.Add("@UName", SqlDbType.VarChar)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = mULogginName

                                        myParam = mySelectCMDRT.Parameters.Add("@mApp", SqlDbType.VarChar)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = Application.ProductName
                                        myParam = mySelectCMDRT.Parameters.Add("@mHost", SqlDbType.VarChar)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = Dns.GetHostName.ToUpper

                                        myParam = mySelectCMDRT.Parameters.Add("@BadCount ", SqlDbType.Int)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = 0

                                        myParam = mySelectCMDRT.Parameters.Add("@WithLock ", SqlDbType.Int)
                                        myParam.Direction = ParameterDirection.Input
                                        myParam.Value = 0

                                        myParam = mySelectCMDRT.Parameters.Add("@Result", SqlDbType.Int)
                                        myParam.Direction = ParameterDirection.Output
                                        myParam.Value = -1

                                        mySelectCMDRT.ExecuteNonQuery()
                                        mySelectCMDRT.Dispose()

                                    End If
                                Else
                                    MyMsgBox("Login failed!! (no user)", MsgBoxStyle.Critical, , 0)
                                    mConn.Close()
                                    LoggIn = False
                                    Exit While
                                End If
                            Catch ex As SqlException
                                ' The connection is closed before the error is reported, so the
                                ' next attempt starts from a closed connection.
                                If mConn.State = ConnectionState.Open Then
                                    mConn.Close()
                                End If
                                ' 10054, the socket error for a connection reset, only sets a
                                ' short errorMessages text with no error box. Every other SQL
                                ' error is shown in full.
                                If ex.Number <> 10054 Then
                                    merrorMessages = ex.ToString
                                    MyErrorBox(ex)
                                Else
                                    merrorMessages = "Can't (re)connect to Server!"
                                End If
                                RaiseEvent Eroare()
                                LoggIn = False
                                Exit While
                            Finally
                                ' Runs on every path out of the Try, the Exit While paths
                                ' included.
                                mySelectCMD.Dispose()
                            End Try


                            'check user and password ok
                            'GET USER DATA FROM DB
                            '- acess, channels, Lang, servers
                            Dim _GetUserData As Integer = GetUserData()
                            ' Only the sign of GetUserData's result is used: below 0 fails the
                            ' attempt, and anything else goes on.
                            If _GetUserData < 0 Then
                                LoggIn = False
                                Exit While
                            End If

                            '' update Cookies and check if the program runs already and is notified
                            Dim mySelectCMDCK As SqlCommand
                            ' This local hides the class field of the same name. The host name is
                            ' upper-cased, as in the bad-count calls.
                            Dim cHost As String = Dns.GetHostName.ToUpper

                            mySelectCMDCK = New SqlCommand(mprcUsers_Cookies_Get, mConn)
                            mySelectCMDCK.CommandType = CommandType.StoredProcedure
                            mySelectCMDCK.CommandTimeout = ConnectionTimeout

                            myParam = mySelectCMDCK.Parameters.Add("@UID", SqlDbType.VarChar)
                            myParam.Direction = ParameterDirection.Input
                            myParam.Value = mdbu_ID

                            myParam = mySelectCMDCK.Parameters.Add("@ULoggin", SqlDbType.VarChar)
                            myParam.Direction = ParameterDirection.Input
                            myParam.Value = mULogginName

                            myParam = mySelectCMDCK.Parameters.Add("@mApp", SqlDbType.VarChar)
                            myParam.Direction = ParameterDirection.Input
                            myParam.Value = Application.ProductName

                            myParam = mySelectCMDCK.Parameters.Add("@mHost", SqlDbType.VarChar)
                            myParam.Direction = ParameterDirection.Input
                            myParam.Value = cHost

                            myParam = mySelectCMDCK.Parameters.Add("@mNotify", SqlDbType.Bit)
                            myParam.Direction = ParameterDirection.Input
                            ' A login made with forCheck tells the procedure not to notify.
                            myParam.Value = Not forCheck

                            ' Output only, up to 255 characters, and its value is read back after
                            ' the call.
                            myParam = mySelectCMDCK.Parameters.Add("@UCookie", SqlDbType.VarChar, 255)
                            myParam.Direction = ParameterDirection.Output

                            ' Reset to 0 on each attempt before the cookie is fetched.
                            mUuid = 0
                            Try
                                Dim rows As Integer = mySelectCMDCK.ExecuteNonQuery
                                ' The output Value is an Object converted to String. A DBNull here
                                ' would throw InvalidCastException, which is not a SqlException
                                ' and so reaches the outer Catch.
                                Dim mUCook As String = mySelectCMDCK.Parameters.Item("@UCookie").Value
                                mUserCookie = mUCook
                            Catch ex As SqlException
                                ' A failed cookie call is reported but does not end the attempt;
                                ' CheckUserPass still decides.
                                merrorMessages = ex.ToString
                                MyErrorBox(ex)
                                RaiseEvent Eroare()
                            Finally
                                mySelectCMDCK.Dispose()
                            End Try

                            ' The attempt's result is CheckUserPass alone. A False here leaves the
                            ' inner loop through the Exit While below, and the dialog shows again.
                            LoggIn = CheckUserPass() 'chek uUID here

                            If Not LoggIn Then
                                MyMsgBox("Login failed!!!!!", MsgBoxStyle.Critical, , 0)
                            End If
                        Else
                            LoggIn = False
                            Exit While
                        End If
                        ' Leaves the single-pass inner loop on the success path as well.
                        Exit While 'obligatory
                    End While
                Else
                    ' Cancel, or any result other than OK, ends the outer loop at once with False.
                    LoggIn = False
                    Exit While
                End If
                If LoggIn = True Then
                    Exit While
                End If
            End While

            ' Runs after the loop whatever the outcome, Cancel included. The saved last login
            ' becomes the name of the last attempt, or the earlier value when the form was
            ' cancelled before any attempt.
            LastLoginSet(mULogginName)
        Catch ex As Exception
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            LoggIn = False
        Finally
            oDAinsDIS.Dispose()
            oDSDIS.Dispose()
            mfrmLogin.Dispose()
        End Try

    End Function


End Class

End Namespace
