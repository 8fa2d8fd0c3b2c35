Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox
Imports System.Net
Imports DevExpress.XtraEditors


''' <summary>
''' Holds the session of one application user: it owns a single SqlConnection, runs the login and
''' registration dialog, checks the credentials against dbo.sys_Users, loads the profile into
''' read-only properties and asks the database for a session cookie. Login goes LoggIn → LoggInUser
''' → Users_Check → GetUserData → the cookie procedure, and each step reopens or closes mConn, so
''' later calls that need an open connection must open it first. Per-user preferences (date/time
''' formats, culture, skin, help tips) go through prcLayoutSettings_Read/Write/Delete, keyed by
''' area, setting name and u_ID, so they only address the right user once u_ID has been loaded. The
''' same connection also serves record locking, messages, version bookkeeping and helper checks,
''' while the login log and the layout reader open their own connections from mConnectString. Errors
''' are mostly shown with MyErrorBox or MyMsgBox and signalled through the Eroare event, not thrown
''' to the caller.
''' </summary>
Public Class CUser
    Inherits System.ComponentModel.Component
    'permissions
    Public Const nLvlSELECT As Integer = 0
    ''' <summary>
    ''' The levels count up from nLvlSELECT = 0 in steps of one to nLvlR3 = 7, so there are eight of
    ''' them, the same as the eight characters that FDecToB3 pads to and FAccAND compares position
    ''' by position.
    ''' </summary>
    Public Const nLvlINSERT As Integer = 1
    Public Const nLvlUPDATE As Integer = 2
    Public Const nLvlDELETE As Integer = 3
    Public Const nLvlPRINT As Integer = 4
    Public Const nLvlR1 As Integer = 5
    Public Const nLvlR2 As Integer = 6
    Public Const nLvlR3 As Integer = 7

    ''' <summary>
    ''' IsChannelMain reads arChannels and casts each element to ChannelsList, so any other kind of
    ''' object stored here makes that loop throw an invalid cast.
    ''' </summary>
    Dim arRights As New ArrayList
    Dim arChannels As New ArrayList
    ''' <summary>
    ''' LoggIn and LoggInSilent both reset this flag to False before they authenticate.
    ''' </summary>
    Dim mADauthenticated As Boolean = False
    Private Const UN As String = "V6Lxz3YVCajO"
    Private Const UP As String = "CMzUY8EbWNIL"
    Private Const UC As String = "5LNbHt7ByP4CIGVrsd4ffYi7bFVIYRPSROV0IK56b53DUAjWDRJPHaVQD0vP8PsOjkQOOg3Yj+XkAtqozDS/I8rSpLnPjQiGwoyje+BkUCajQq6OSB3nblVpNeAzhJZNCDBKDXdDthg="
    Private Const ACCLENGTH As Integer = 500
    ''' <summary>
    ''' The procedure name in mprcUsers_GetData only seeds the SqlCommand in GetUserData, which then
    ''' replaces its CommandText with prcUsers_GetUserData.
    ''' </summary>
    Private Const mprcUsers_GetData As String = "prcUsers_GetData"
    Private Const mprcUsers_GetDataShort As String = "prcUsers_GetDataShort"
    Private Const mprcUsers_Cookies_Get As String = "prcUsers_Cookies_Get"
    Private Const mprcUsers_Cookies_Out As String = "prcUsers_Cookies_Out"
    Private Const mprcUsers_BadCount As String = "prcUsers_BadCount"
    Private Const mprcUsers_ParentAcc As String = "prcUsers_ParentAcc"
    Private Const mprcUsers_ParentAcc2 As String = "prcUsers_ParentAcc2"

    Private Const mprcUsers_ParentChs As String = "prcUsers_ParentChs"
    Private Const mprcUsers_ViewOne_Channels As String = "prcUsers_ViewOne_Channels"
    Private Const mprcUsers_ViewOne_ChannelsInherited As String = "prcUsers_ViewOne_ChannelsInherited"
    Private Const mprcUsers_ChannelsAcc As String = "prcUsers_ChannelsAcc"
    Private Const mprcUsers_ViewOne_ChannelsAcc As String = "prcUsers_ViewOne_ChannelsAcc"
    Private Const mprcUsers_SetDefaChannel As String = "prcUsers_SetDefaChannel"

    ''' <summary>
    ''' The event carries no arguments and is raised after the error has already been shown to the
    ''' user. Handlers that need detail can read errorMessages, but only some paths fill it.
    ''' </summary>
    Public Event Eroare()
    ''' <summary>
    ''' The event is re-raised unchanged from mfrmMsgs.OnMessage, so it only fires after
    ''' InitiateMsgs has created the messages form.
    ''' </summary>
    Public Event OnTimerMessage(ByVal cMsgType As String, ByVal cMesaj As String, ByVal nnrNew As Integer, ByVal nnrRead As Integer, ByVal nnrNotRead As Integer, ByVal cFrom As String)
    Public Event NeedSaveINI(ByVal SectionSelected As String)
    Public Event HaltMessage(ByVal ndays As Integer, ByVal edate As Date)
    ''' <summary>
    ''' The DoNotShowHelpTips setter raises this event only when the stored flag actually changes
    ''' value.
    ''' </summary>
    Public Event DoNotShowHelpTipsChanged(ByVal pDoNotShowHelpTips As Boolean)

    ''' <summary>
    ''' UserLogInOutSave raises this event, and UserLogInOut runs that method on a Task, so handlers
    ''' can run on a thread-pool thread instead of the UI thread.
    ''' </summary>
    Public Event OnUserLogInOut(ByVal m_ulog_log_id As Long)

    Private mprcLayoutSettings_Write As String = "prcLayoutSettings_Write"
    Private mprcLayoutSettings_Read As String = "prcLayoutSettings_Read"
    ''' <summary>
    ''' These literals are only startup defaults. ReadDateTimeSettings replaces every one of them
    ''' with either a stored value or a pattern from the current culture.
    ''' </summary>
    Private mDateDispalyFormat As String = "dd.MM.yyyy"
    Private mDateTimeDisplayFormat As String = "dd.MM.yyyy HH:mm:ss"
    Private mDateMaskEditFormat As String = "dd.MM.yyyy"
    Private mDateTimeMaskEditFormat As String = "dd.MM.yyyy HH:mm:ss"
    Private mWeekdaysDisplayFormat As Boolean
    Private mLongTimeFormat As String = "HH:mm:ss"
    Private mShortTimeFormat As String = "HH:mm"
    ''' <summary>
    ''' The field stays empty until ReadCultureInfoSettings loads it, and it becomes "" again when
    ''' nothing is stored for the user.
    ''' </summary>
    Private mCultureInfo As String = ""
    Private _systemCultureInfo As String

    ''' <summary>
    ''' The format setters only change the in-memory value. Nothing reaches the database until
    ''' WriteDateTimeSettings is called.
    ''' </summary>
    Public Property DateDispalyFormat() As String
        Get
            Return mDateDispalyFormat
        End Get
        Set(ByVal Value As String)
            mDateDispalyFormat = Value
        End Set
    End Property

    Public Property DateTimeDisplayFormat() As String
        Get
            Return mDateTimeDisplayFormat
        End Get
        Set(ByVal Value As String)
            mDateTimeDisplayFormat = Value
        End Set
    End Property

    Public Property DateMaskEditFormat() As String
        Get
            Return mDateMaskEditFormat
        End Get
        Set(ByVal Value As String)
            mDateMaskEditFormat = Value
        End Set
    End Property

    Public Property DateTimeMaskEditFormat() As String
        Get
            Return mDateTimeMaskEditFormat
        End Get
        Set(ByVal Value As String)
            mDateTimeMaskEditFormat = Value
        End Set
    End Property

    Public Property WeekdaysDisplayFormat() As Boolean
        Get
            Return mWeekdaysDisplayFormat
        End Get
        Set(ByVal Value As Boolean)
            mWeekdaysDisplayFormat = Value
        End Set
    End Property

    Public Property LongTimeFormat() As String
        Get
            Return mLongTimeFormat
        End Get
        Set(ByVal Value As String)
            mLongTimeFormat = Value
        End Set
    End Property

    Public Property ShortTimeFormat() As String
        Get
            Return mShortTimeFormat
        End Get
        Set(ByVal Value As String)
            mShortTimeFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills all seven display settings for the current user. Each non-empty stored value wins, and
    ''' each empty one falls back to a pattern from the current culture. For example, with en-US and
    ''' nothing stored, the date display becomes "M/d/yyyy" and the date-time display becomes
    ''' "M/d/yyyy HH:mm:ss". The method returns True even when every read failed, because a failed
    ''' read also gives "" and therefore falls back.
    ''' </summary>
    Public Function ReadDateTimeSettings() As Boolean
        Dim di As System.Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim systemDateDispalyFormat As String = di.ShortDatePattern
        ' The system date-time pattern joins the culture's short date to a fixed 24-hour time,
        ' whatever the culture's own time pattern is.
        Dim systemDateTimeDisplayFormat As String = di.ShortDatePattern + " HH:mm:ss"
        Dim systemLongTimeFormat As String = di.LongTimePattern
        Dim systemShortTimeFormat As String = di.ShortTimePattern
        Dim mAux As String
        mAux = Read_DateTimeSettings("Date", "DisplayFormat")
        ' An empty string stands for three cases here: no row, a NULL value, or an SQL error
        ' inside Read_DateTimeSettings. All three lead to the fallback.
        If mAux <> "" Then
            mDateDispalyFormat = mAux
        Else
            mDateDispalyFormat = systemDateDispalyFormat
        End If
        mAux = Read_DateTimeSettings("Date", "MaskFormat")
        If mAux <> "" Then
            mDateMaskEditFormat = mAux
        Else
            ' When no mask is stored, the mask falls back to the same short date pattern as the
            ' display format, so the edit mask and the display format match by default.
            mDateMaskEditFormat = systemDateDispalyFormat
        End If

        mAux = Read_DateTimeSettings("DateTime", "DisplayFormat")
        If mAux <> "" Then
            mDateTimeDisplayFormat = mAux
        Else
            mDateTimeDisplayFormat = systemDateTimeDisplayFormat
        End If
        mAux = Read_DateTimeSettings("DateTime", "MaskFormat")
        If mAux <> "" Then
            mDateTimeMaskEditFormat = mAux
        Else
            mDateTimeMaskEditFormat = systemDateTimeDisplayFormat
        End If

        mAux = Read_DateTimeSettings("Time", "LongTimeFormat")
        If mAux <> "" Then
            mLongTimeFormat = mAux
        Else
            mLongTimeFormat = systemLongTimeFormat
        End If
        mAux = Read_DateTimeSettings("Time", "ShortTimeFormat")
        If mAux <> "" Then
            mShortTimeFormat = mAux
        Else
            mShortTimeFormat = systemShortTimeFormat
        End If

        mAux = Read_DateTimeSettings("Weekdays", "WeekdaysFormat")
        ' Only the exact lowercase text "true" turns weekday display on, so "True" or "1" would
        ' read as False. WriteDateTimeSettings writes the lowercase form, so the two methods
        ' agree.
        If mAux = "true" Then
            mWeekdaysDisplayFormat = True
        Else
            mWeekdaysDisplayFormat = False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The property queries the database on every read and looks only at Date/DisplayFormat. A user
    ''' who has the other six settings stored but not that one still reports True.
    ''' </summary>
    Public ReadOnly Property IsUsingSystemDateTimeFormat() As Boolean
        Get
            Dim value As String = Read_DateTimeSettings("Date", "DisplayFormat")
            If value = "" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the "valoare" column of the first row from prcLayoutSettings_Read for the current
    ''' u_ID, or "" when there is no row or the value is NULL. SqlDataAdapter.Fill opens Conn if it
    ''' is closed and closes it again afterwards, so the caller does not need an open connection.
    ''' </summary>
    Private Function Read_DateTimeSettings(ByVal _aria As String, ByVal _setare As String) As String

        Dim sComm As New SqlCommand
        Dim MyODS As New DataSet
        Dim cmd As New SqlDataAdapter
        Dim sPara As SqlParameter
        Dim myValue As Object

        sComm.CommandText = mprcLayoutSettings_Read
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _aria
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _setare
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            cmd.SelectCommand = sComm
            cmd.Fill(MyODS)
            If IsDatasetUsableAndTableIndexWithRecords(MyODS, 0) Then
                Dim row As DataRow
                row = MyODS.Tables(0).Rows(0)
                myValue = row("valoare")
                ' IsNull turns DBNull or Nothing into the fallback, which is Nothing here, so this
                ' test is True only when the column holds a real value.
                If Not IsNull(myValue, Nothing) Is Nothing Then
                    Return CType(myValue, String)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch sqlError As SqlException
            ' On an SQL error the method returns "" after showing it. Error 2601 gets the fixed
            ' "Already in Database!" text and every other number gets the full error box. Errors
            ' that are not SqlException are not caught here.
            Read_DateTimeSettings = ""
            Select Case sqlError.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(sqlError)
            End Select
        Finally
            sComm.Dispose()
            cmd.Dispose()
            MyODS.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Writes all seven settings in the same area/setting pairs that ReadDateTimeSettings reads. It
    ''' ignores each write's result and returns True. The weekday flag is stored as lowercase
    ''' "true"/"false" to match the exact comparison on read.
    ''' </summary>
    Public Function WriteDateTimeSettings() As Boolean
        Write_DateTimeSettings("Date", "DisplayFormat", mDateDispalyFormat)
        Write_DateTimeSettings("Date", "MaskFormat", mDateMaskEditFormat)

        Write_DateTimeSettings("DateTime", "DisplayFormat", mDateTimeDisplayFormat)
        Write_DateTimeSettings("DateTime", "MaskFormat", mDateTimeMaskEditFormat)

        Write_DateTimeSettings("Time", "LongTimeFormat", mLongTimeFormat)
        Write_DateTimeSettings("Time", "ShortTimeFormat", mShortTimeFormat)

        Write_DateTimeSettings("Weekdays", "WeekdaysFormat", IIf(mWeekdaysDisplayFormat, "true", "false"))

        Return True
    End Function

    ''' <summary>
    ''' Removes the same seven area/setting pairs that the read and write methods use, so all three
    ''' lists have to be changed together when a setting is added.
    ''' </summary>
    Public Function DeleteDateTimeSettings() As Boolean
        DeleteLayout("Date", "DisplayFormat")
        DeleteLayout("Date", "MaskFormat")
        DeleteLayout("DateTime", "DisplayFormat")
        DeleteLayout("DateTime", "MaskFormat")
        DeleteLayout("Time", "LongTimeFormat")
        DeleteLayout("Time", "ShortTimeFormat")
        DeleteLayout("Weekdays", "WeekdaysFormat")
        Return True
    End Function

    ''' <summary>
    ''' Unlike the readers, this uses ExecuteNonQuery, which does not open the connection by itself,
    ''' so Conn must already be open when it is called. It returns True on success and False after
    ''' an SQL error has been shown.
    ''' </summary>
    Private Function Write_DateTimeSettings(ByVal _aria As String, ByVal _setare As String, ByVal _valoare As String) As Boolean

        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        sComm.CommandText = mprcLayoutSettings_Write
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _aria
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _setare
        ' The value goes in as NText, so formats of any length can be stored. Area, setting and
        ' user are sent as VarChar, and the integer u_ID is converted to text.
        sPara = sComm.Parameters.Add("@valoare", SqlDbType.NText)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _valoare
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            sComm.ExecuteNonQuery()
            Return True
        Catch sqlError As SqlException
            Write_DateTimeSettings = False
            Select Case sqlError.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(sqlError)
            End Select
        Finally
            sComm.Dispose()
        End Try
    End Function

    Public Property CultureInfo() As String
        Get
            Return mCultureInfo
        End Get
        Set(ByVal Value As String)
            mCultureInfo = Value
        End Set
    End Property

    Public Property SystemCultureInfo() As String
        Get
            Return _systemCultureInfo
        End Get
        Set(ByVal Value As String)
            _systemCultureInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores whatever Read_CultureInfoSettings returns, including "" when nothing is stored or the
    ''' read failed.
    ''' </summary>
    Public Sub ReadCultureInfoSettings()
        mCultureInfo = Read_CultureInfoSettings("CultureInfo", "CultureInfo")
    End Sub

    ''' <summary>
    ''' Works like Read_DateTimeSettings for the CultureInfo area. The only difference is that it
    ''' calls ToString on the value, so a NULL in "valoare" becomes "" instead of needing a separate
    ''' check.
    ''' </summary>
    Private Function Read_CultureInfoSettings(ByVal _aria As String, ByVal _setare As String) As String

        Dim sComm As New SqlCommand
        Dim MyODS As New DataSet
        Dim cmd As New SqlDataAdapter
        Dim sPara As SqlParameter

        sComm.CommandText = mprcLayoutSettings_Read
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _aria
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _setare
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            cmd.SelectCommand = sComm
            cmd.Fill(MyODS)
            If IsDatasetUsableAndTableIndexWithRecords(MyODS, 0) Then
                Return MyODS.Tables(0).Rows(0)("valoare").ToString
            Else
                Return ""
            End If
        Catch sqlError As SqlException
            Read_CultureInfoSettings = ""
            Select Case sqlError.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(sqlError)
            End Select
        Finally
            sComm.Dispose()
            cmd.Dispose()
            MyODS.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Persists mCultureInfo and passes on the writer's True/False result, so callers can tell
    ''' whether the save worked.
    ''' </summary>
    Public Function WriteCultureInfoSettings() As Boolean
        Return Write_CultureInfoSettings("CultureInfo", "CultureInfo", mCultureInfo)
    End Function

    Private Function Write_CultureInfoSettings(ByVal _aria As String, ByVal _setare As String, ByVal _valoare As String) As Boolean

        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        sComm.CommandText = mprcLayoutSettings_Write
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _aria
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _setare
        sPara = sComm.Parameters.Add("@valoare", SqlDbType.NText)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = _valoare
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            sComm.ExecuteNonQuery()
            Return True
        Catch sqlError As SqlException
            Write_CultureInfoSettings = False
            Select Case sqlError.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(sqlError)
            End Select
        Finally
            sComm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes one setting of the current user by area and setting name. Like the other writers it
    ''' needs Me.Conn to be open already. It returns False after showing any SQL error.
    ''' </summary>
    Public Function DeleteLayout(mAria As String, mSetare As String) As Boolean
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter

        Try
            sComm.CommandText = "prcLayoutSettings_Delete"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.Connection = Me.Conn
            sComm.CommandTimeout() = ConnectionTimeout

            sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mAria
            sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mSetare
            sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = Me.u_ID

            sComm.ExecuteNonQuery()
            Return True

        Catch sqlError As SqlException
            DeleteLayout = False
            MyErrorBox(sqlError)
        Finally
            sComm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' InitiateMsgs creates this form. Declaring it WithEvents is what connects mfrmMsgs_OnMessage
    ''' to it. LoggOut hides its icon only when the form exists.
    ''' </summary>
    Public WithEvents mfrmMsgs As frmMsgs

    ''' <summary>
    ''' The default culture is en-US with useUserOverride set to False, so regional changes the user
    ''' made in Windows do not alter number or date formatting through this object.
    ''' </summary>
    Private mCultureInfoToUse As New Globalization.CultureInfo("en-US", False)
    Public Property CultureInfoToUse() As Globalization.CultureInfo
        Get
            Return mCultureInfoToUse
        End Get
        Set(ByVal value As Globalization.CultureInfo)
            mCultureInfoToUse = value
        End Set
    End Property

    ''' <summary>
    ''' NextInstanceID and ClassInstanceCount are shared by every CUser, and only the constructor
    ''' changes them. InstanceCount therefore counts instances created, not instances still alive.
    ''' </summary>
    Private Shared NextInstanceID As Integer = 0
    Public ReadOnly InstanceID As Integer
    Private Shared ClassInstanceCount As Int64 = 0

    Public Shared ReadOnly Property InstanceCount() As Long
        Get
            Return ClassInstanceCount
        End Get
    End Property

    ''' <summary>
    ''' The one connection most methods share. The constructor creates it without a connection
    ''' string, OpenConnection and CheckConnection set the string before each open, ResetConnection
    ''' replaces it, and Users_Insert disposes it.
    ''' </summary>
    Dim mConn As SqlConnection
    Dim mUIsSysadmin As Boolean
    Dim mUIsDBUser As Boolean
    Dim mULogginName As String
    ''' <summary>
    ''' After LoggIn or LoggInSilent this holds the Get512 hash of the typed password, not the plain
    ''' text. LoggInUser stores whatever it is given.
    ''' </summary>
    Dim mUPassword As String
    Dim mUserCookie As String
    Dim _uUseSkins As Boolean

    Dim mmConnectString As String
    Dim mmAPIroot As String
    ''' <summary>
    ''' Starts at 30 seconds and is raised to 600 after the first successful open. The value serves
    ''' as the CommandTimeout of every command and is also appended to mConnectString.
    ''' </summary>
    Dim mConnectionTimeout As Integer = 30
    Public cApplication As String
    Dim cHost As String = ""

    Dim mu_id As Integer
    Dim mu_role_id As Integer
    Dim mu_role As String
    Dim mu_name As String
    Dim mu_first_name As String
    Dim mu_last_name As String
    Dim mu_phone As String
    Dim mu_cy_id As Integer
    Dim mu_cy_name As String
    Dim mu_pass_date As Date
    Dim mu_change As Boolean
    Dim mu_status As Integer
    Dim mu_status_title As String
    Dim mu_password As String
    Dim mu_badcount As Integer
    Dim mu_cr_date As Date
    Dim mu_md_date As Date

    Dim merrorMessages As String

    Dim mNrDaysBefore As Integer
    Dim mCurDate As Date, mEDate As Date

    Dim misLK As Integer
    Dim mLname As String
    Dim mLserial As String

    Dim mSkinName As String = ""

    ''' <summary>
    ''' The getter appends the current timeout to the stored text. For example, "Server=s;Initial
    ''' Catalog=c" with a timeout of 600 becomes "Server=s;Initial Catalog=c; Connection
    ''' Timeout=600;". The string therefore changes once an open has raised the timeout.
    ''' </summary>
    Public Property mConnectString() As String
        Get
            Return String.Format("{0}; Connection Timeout={1};", mmConnectString, ConnectionTimeout)
        End Get
        Set(ByVal Value As String)
            mmConnectString = Value
        End Set
    End Property
    Public Property mAPIroot() As String
        Get
            Return mmAPIroot
        End Get
        Set(ByVal Value As String)
            mmAPIroot = Value
        End Set
    End Property
    ''' <summary>
    ''' A plain substring test on the lowercased full string, which must contain all four words.
    ''' "Server=s;Initial Catalog=c;User ID=u;Password=p" passes. "Data Source=s;Initial
    ''' Catalog=c;User ID=u;Password=p" fails because "server" does not appear in it.
    ''' </summary>
    Public ReadOnly Property IsConnectionStringOK As Boolean
        Get
            If mmConnectString Is DBNull.Value OrElse String.IsNullOrWhiteSpace(mmConnectString) Then
                Return False
            Else
                If mConnectString.ToLower().IndexOf("server") = -1 _
                    Or mConnectString.ToLower().IndexOf("catalog") = -1 _
                    Or mConnectString.ToLower().IndexOf("user") = -1 _
                    Or mConnectString.ToLower().IndexOf("password") = -1 Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Get
    End Property

    Public Property ConnectionTimeout() As Integer
        Get
            Return mConnectionTimeout
        End Get
        Set(ByVal Value As Integer)
            mConnectionTimeout = Value
        End Set
    End Property
    ''' <summary>
    ''' Users_Check sets the id as soon as it finds the login, before it checks the password. After
    ''' a failed attempt, u_ID therefore holds the id of the account that was tried.
    ''' </summary>
    Public ReadOnly Property u_ID() As Integer
        Get
            Return mu_id
        End Get
    End Property
    Public ReadOnly Property u_role_id() As Integer
        Get
            Return mu_role_id
        End Get
    End Property
    Public ReadOnly Property u_role() As String
        Get
            Return mu_role
        End Get
    End Property
    Public ReadOnly Property u_name() As String
        Get
            Return mu_name
        End Get
    End Property
    Public ReadOnly Property u_first_name() As String
        Get
            Return mu_first_name
        End Get
    End Property
    Public ReadOnly Property u_last_name() As String
        Get
            Return mu_last_name
        End Get
    End Property
    Public ReadOnly Property u_phone() As String
        Get
            Return mu_phone
        End Get
    End Property
    Public ReadOnly Property u_cy_id() As Integer
        Get
            Return mu_cy_id
        End Get
    End Property
    Public ReadOnly Property u_cy_name() As String
        Get
            Return mu_cy_name
        End Get
    End Property
    Public ReadOnly Property u_pass_date() As Date
        Get
            Return mu_pass_date
        End Get
    End Property
    Public ReadOnly Property u_change() As Boolean
        Get
            Return mu_change
        End Get
    End Property
    Public ReadOnly Property u_status() As Integer
        Get
            Return mu_status
        End Get
    End Property
    Public ReadOnly Property u_status_title() As String
        Get
            Return mu_status_title
        End Get
    End Property
    ''' <summary>
    ''' GetUserData copies this from the u_password column, so it is the stored form of the
    ''' password, the same form that Users_Check compares against.
    ''' </summary>
    Public ReadOnly Property u_password() As String
        Get
            Return mu_password
        End Get
    End Property
    Public ReadOnly Property u_badcount() As Integer
        Get
            Return mu_badcount
        End Get
    End Property
    Public ReadOnly Property u_cr_date() As Date
        Get
            Return mu_cr_date
        End Get
    End Property
    Public ReadOnly Property u_md_date() As Date
        Get
            Return mu_md_date
        End Get
    End Property

    Public ReadOnly Property errorMessages() As String
        Get
            Return merrorMessages
        End Get
    End Property

    Public ReadOnly Property NrDaysBefore() As Integer
        Get
            Return mNrDaysBefore
        End Get
    End Property

    Public ReadOnly Property EDate() As Date
        Get
            Return mEDate
        End Get
    End Property

    Public ReadOnly Property isLK() As Integer
        Get
            Return misLK
        End Get
    End Property

    Public ReadOnly Property Lname() As String
        Get
            Return mLname
        End Get
    End Property
    Public ReadOnly Property Lserial() As String
        Get
            Return mLserial
        End Get
    End Property

    Public ReadOnly Property Conn() As SqlConnection
        Get
            Return mConn
        End Get
    End Property

    Public ReadOnly Property UIsSysadmin() As Boolean
        Get
            Return mUIsSysadmin
        End Get
    End Property
    Public ReadOnly Property UIsDBUser() As Boolean
        Get
            Return mUIsDBUser
        End Get
    End Property
    Public ReadOnly Property ULogginName() As String
        Get
            Return mULogginName
        End Get
    End Property
    Public Property UPassword() As String
        Get
            Return mUPassword
        End Get
        Set(ByVal Value As String)
            Try
                mUPassword = Value
            Catch ex As Exception
                MyErrorBox(ex)
            End Try
        End Set
    End Property
    Public ReadOnly Property UserCookie() As String
        Get
            Return mUserCookie
        End Get
    End Property
    Public ReadOnly Property UUseSkins() As Boolean
        Get
            Return _uUseSkins
        End Get
    End Property

    ''' <summary>
    ''' Setting the name saves it at once through SkinName_Save, which needs mConn to be open and
    ''' ignores every error. A failed save leaves only the in-memory value changed.
    ''' </summary>
    Public Property SkinName() As String
        Get
            Return mSkinName
        End Get
        Set(ByVal Value As String)
            mSkinName = Value
            SkinName_Save()
        End Set
    End Property

    ''' <summary>
    ''' mString becomes cApplication, which LoggIn passes to frmLogin. The connection is created
    ''' empty because its string is only known later, when mConnectString is set.
    ''' </summary>
    Public Sub New(ByVal mString As String)
        MyBase.New()

        InstanceID = NextInstanceID
        NextInstanceID += 1
        ClassInstanceCount += 1
        mConn = New SqlConnection()
        cApplication = mString

    End Sub

    ''' <summary>
    ''' Tests the connection string by opening and then closing mConn, and raises the timeout to 600
    ''' as a side effect of success. The result comes from the connection state after the Try, so a
    ''' failed open gives False. Call this only while mConn is closed, because its ConnectionString
    ''' cannot be changed on an open connection.
    ''' </summary>
    Function CheckConnection() As Boolean

        mConn.ConnectionString = mConnectString
        merrorMessages = ""

        Try
            mConn.Open()
            ConnectionTimeout = 600
        Catch sqlError As SqlException
            CheckConnection = False
            ' Number 18456 gets a short login-failed message, and every other SQL error gets the
            ' full error box. Both paths raise Eroare.
            If sqlError.Number = 18456 Then
                MyMsgBox("Login failed. (CheckConnection)", MsgBoxStyle.Critical)
            Else
                MyErrorBox(sqlError)
            End If
            RaiseEvent Eroare()
        End Try

        If mConn.State = ConnectionState.Open Then
            CheckConnection = True
            mConn.Close()
        Else
            CheckConnection = False
        End If
    End Function

    ''' <summary>
    ''' Expects the password already in the stored (hashed) form, because Users_Check compares it
    ''' directly with u_password. The function has no declared type, so it returns a Boolean boxed
    ''' as Object. On success it loads the profile and obtains the session cookie, and it leaves
    ''' mConn closed afterwards.
    ''' </summary>
    Public Function LoggInUser(ByVal pULogginName As String, ByVal pUPassword As String)
        Dim res As Boolean
        res = False

        LoggInUser = res
        mULogginName = pULogginName
        mUPassword = pUPassword

        OpenConnection()
        If mConn.State <> ConnectionState.Open Then
            LoggInUser = False
            Exit Function
        End If

        ' Users_Check returns u_status for a matching password, or its own codes. 1 succeeds. 0,
        ' 10, 11, -1, -3, -4 and -5 show a message. -9 (an error already shown) and -8, -7, -6, -2
        ' fail silently. Any other value, such as a status of 2, matches no Case and also leaves
        ' res False without a message.
        Select Case Users_Check(pULogginName, pUPassword)
            Case 1
                res = True
            Case 0
                MyMsgBox("Accout is pending approval!", MsgBoxStyle.Critical)
                res = False
            Case 10
                MyMsgBox("Wrong password!", MsgBoxStyle.Critical)
                res = False
            Case 11
                MyMsgBox("No such user!", MsgBoxStyle.Critical)
                res = False
            Case -1
                MyMsgBox("Account is Rejected! Contact administrator!", MsgBoxStyle.Critical)
                res = False
            Case -3
                MyMsgBox("Account is Locked! Contact administrator!", MsgBoxStyle.Critical)
                res = False
            Case -4
                MyMsgBox("Account is Disabeld! Contact administrator!", MsgBoxStyle.Critical)
                res = False
            Case -5
                MyMsgBox("Access denied!", MsgBoxStyle.Critical)
                res = False
            Case -9
                res = False
            Case -8
            Case -7
            Case -6
            Case -2
        End Select

        If res = True Then
            ' Only a negative result stops the login. GetUserData returns 0 when no row comes
            ' back, and the login still continues in that case.
            If Me.GetUserData() < 0 Then LoggInUser = False : Exit Function

            ' Users_Check closed mConn in its Finally, and ExecuteNonQuery on the cookie procedure
            ' needs an open connection, so it is reopened here.
            OpenConnection()

            Dim loginCookie As String
            Dim cHostDNS As String
            ' The machine name is sent in upper case as @mHost, together with the product name of
            ' the running application as @mApp.
            cHostDNS = Dns.GetHostName.ToUpper
            Dim sComm As New SqlCommand(mprcUsers_Cookies_Get, mConn)
            Dim sPara As SqlParameter
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@UID", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mu_id
            sPara = sComm.Parameters.Add("@ULoggin", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = pULogginName
            sPara = sComm.Parameters.Add("@mApp", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = Application.ProductName
            sPara = sComm.Parameters.Add("@mHost", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = cHostDNS
            Dim mReceiveNotify As Boolean = False
            sPara = sComm.Parameters.Add("@mNotify", SqlDbType.Bit)
            sPara.Direction = ParameterDirection.Input
            ' mReceiveNotify is False, so @mNotify is sent as bit 1, the negation.
            sPara.Value = Not mReceiveNotify


            ' Output parameters of variable length need an explicit size. The 255 here limits the
            ' cookie text that can come back.
            sPara = sComm.Parameters.Add("@UCookie", SqlDbType.VarChar, 255)
            sPara.Direction = ParameterDirection.Output
            Try
                sComm.ExecuteNonQuery()
                ' The cookie is kept in mUserCookie and later identifies this session to LoggOut,
                ' LockRecord and UnLockRecord. If the call fails, the old value stays and the
                ' login goes on after the error is shown.
                loginCookie = sComm.Parameters("@UCookie").Value
                mUserCookie = loginCookie
            Catch sqlError As SqlException
                MyErrorBox(sqlError)
                RaiseEvent Eroare()

            Catch ex As Exception
                MyErrorBox(ex)
                RaiseEvent Eroare()
            Finally
                sComm.Dispose()
                ' The connection is closed whether the cookie call worked or not, so LoggInUser
                ' always ends with mConn closed.
                mConn.Close()
            End Try

            ' The final result comes from CheckUserPass, so a failed cookie call does not by
            ' itself make the login fail.
            res = CheckUserPass()
            If res = False Then
                MyMsgBox("Login failed!!!!!", MsgBoxStyle.Critical)
            End If
        Else
            res = False
        End If

        LoggInUser = res
    End Function

    ''' <summary>
    ''' Shows the login/registration dialog until a login succeeds, a registration finishes, or the
    ''' user cancels. The last name saved in lastlogin.ll replaces cUName when it exists, and the
    ''' active companies are loaded so the dialog can offer them. A failed login shows the dialog
    ''' again. A registration that ends pending returns False, one that ends active logs in once and
    ''' returns that result, and any other registration outcome shows the dialog again.
    ''' </summary>
    Public Function LoggIn(ByVal cUName As String, ByVal mConnectionString As String, ByVal changePassword As Boolean, Optional ByVal forCheck As Boolean = False, Optional ByVal bTopMost As Boolean = False) As Boolean
        Dim re As Boolean = False
        Dim myLogin As frmLogin = Nothing

        Dim myODS As New DataSet
        Dim badDS As New SqlDataAdapter

        Try
            Dim mmUName = LastLoginGet()
            If mmUName <> "" Then cUName = mmUName

            mADauthenticated = False
            ' GetCompanies returns Nothing on failure without a message, so frmLogin can receive
            ' Nothing here.
            Dim mComp As DataSet = GetCompanies()

            myLogin = New frmLogin(cApplication, Application.StartupPath, forCheck, mComp, mConnectionString, mAPIroot, changePassword)

            myLogin.cUser = cUName
            myLogin.TopMost = bTopMost

            Do
                If myLogin.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If myLogin.LogginRegister = 0 Then
                        merrorMessages = ""
                        'Login
                        mULogginName = Trim(myLogin.cUser)
                        ' The typed password is trimmed and hashed with Get512 before comparison,
                        ' so sys_Users.u_password has to hold the same SHA-512 hex text.
                        mUPassword = Get512(myLogin.cPassword.Trim)

                        re = LoggInUser(mULogginName, mUPassword)

                        ' In a Do … Loop While, Continue Do jumps to the condition. Because re is
                        ' False, the dialog is shown again.
                        If re = False Then Continue Do
                    Else
                        If myLogin.LogginRegister = 1 Then
                            ' regres stays 0 when the connection could not be opened, the account
                            ' already exists, or the insert failed. With 0 neither exit below
                            ' applies, so the loop shows the dialog again.
                            Dim regres As Integer = 0 ' o:razvratit 1:istema 2:activat
                            mULogginName = Trim(myLogin.rUser)
                            mUPassword = Get512(myLogin.rPassword.Trim)
                            Dim mCompany As String = Trim(myLogin.rCompany)
                            Dim mCompanyID As Integer = myLogin.rCompanyId
                            Dim mPhone As String = Trim(myLogin.rPhone)

                            OpenConnection()
                            If mConn.State = ConnectionState.Open Then
                                ' Users_Insert returns 2 for an account that is active at once, 1
                                ' for one that waits for approval, -1 for a login that already
                                ' exists, and -9 after an error whose text is in merrorMessages.
                                Dim mres As Integer = Users_Insert(mULogginName, mUPassword, mCompany, mCompanyID, mPhone)
                                If mres = 1 Then 'inregistrat, in asteptare - mail la administrator
                                    regres = 1
                                    ' For a pending account the administrators found are e-mailed
                                    ' and listed to the user. If none are found, or the lookup
                                    ' failed, only a plain confirmation appears.
                                    Dim adminsInfo As AminUsersForCompany = Users_GetAdmins(mCompanyID)
                                    If adminsInfo.Message <> "" Then
                                        Dim myMsg As String = "<b>Your request has been received.</b>" & vbCrLf & vbCrLf
                                        myMsg &= "Please contact:" & vbCrLf
                                        myMsg &= adminsInfo.Message
                                        myMsg &= "to approve your request." & vbCrLf
                                        ' The message already contains <b> tags, and the line
                                        ' breaks become <br/> so they also show in the HTML
                                        ' message box.
                                        myMsg = myMsg.Replace(vbCrLf, "<br/>")
                                        ' The mail helper takes its service address and port from
                                        ' the Office365WebserivceURL and Office365WebserivcePort
                                        ' app settings. AdminEmails is the comma-separated login
                                        ' list from Users_GetAdmins.
                                        Dim mEmail As New MyTSpEmail.clsFunctiiEmail(mAPIroot, ConfigurationManager.AppSettings("Office365WebserivceURL"), CInt(ConfigurationManager.AppSettings("Office365WebserivcePort")), True, "mailer@company.example", "YOUR_SMTP_PASSWORD")
                                        mEmail.SendEmail_UserAccessRequest(adminsInfo.AdminEmails, "admin@company.example", mULogginName)
                                        MyHtmlMsgBox(myMsg)
                                    Else
                                        MyMsgBox("Your request has been received")
                                    End If
                                ElseIf mres = 2 Then ' inregistrat, activ
                                    regres = 2
                                    MyMsgBox("Your Account has been created.")
                                ElseIf mres = -1 Then 'utilizator existent
                                    MyMsgBox("This account already exists!")
                                Else
                                    MyMsgBox(merrorMessages)
                                End If
                            End If

                            ' A pending registration ends the dialog with False. An active one
                            ' tries a single login with the new credentials and ends the loop
                            ' whatever that login returns.
                            If regres = 1 Then
                                re = False
                                Exit Do
                            ElseIf regres = 2 Then
                                re = LoggInUser(mULogginName, mUPassword)
                                Exit Do
                            End If
                        Else
                            re = False
                            Exit Do
                        End If
                    End If
                Else
                    re = False
                    Exit Do
                End If
            Loop While re = False

            ' The name is remembered even when the login failed or was cancelled, as long as one
            ' was typed, so the next dialog starts with it.
            If mULogginName <> "" Then LastLoginSet(mULogginName)

            LoggIn = re
        Catch ex As Exception
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            LoggIn = False
        Finally
            badDS.Dispose()
            myODS.Dispose()
            myLogin.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sets the login name and its Get512 hash, then opens mConn and leaves it open for later
    ''' calls. On an open error it shows the message, raises Eroare and returns without throwing.
    ''' </summary>
    Public Sub LoggInSilent(ByVal cUName As String, ByVal cUPass As String)
        mADauthenticated = False
        mULogginName = Trim(cUName)
        mUPassword = Get512(cUPass)

        mConn.ConnectionString = mConnectString
        Dim myODS As New DataSet
        Dim badDS As New SqlDataAdapter
        merrorMessages = ""
        Try
            mConn.Open()
        Catch sqlError As SqlException
            If sqlError.Number = 18456 Then
                MyMsgBox("Login failed. (open connection LoggInSilent)", MsgBoxStyle.Critical)
            Else
                MyErrorBox(sqlError)
            End If
            RaiseEvent Eroare()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Ends the session on the server by sending the cookie and an action name to the cookie
    ''' procedure, then closes mConn if it is open. Nothing is sent without a cookie. The call uses
    ''' mConn as it is, so the connection must be open for the server-side logout to happen.
    ''' </summary>
    Sub LoggOut(Optional ByVal UAction As String = "LoggOUT")

        If Not (mfrmMsgs Is Nothing) Then
            mfrmMsgs.HideIcon()
        End If

        If mUserCookie <> "" Then
            Dim sComm As New SqlCommand(mprcUsers_Cookies_Out, mConn)
            Dim sPara As SqlParameter
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@UCookie", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mUserCookie
            sPara = sComm.Parameters.Add("@UAction", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = UAction
            sPara = sComm.Parameters.Add("@iRes", SqlDbType.Int)
            sPara.Direction = ParameterDirection.ReturnValue
            Try
                sComm.ExecuteNonQuery()
                Dim loginCookie As String
                loginCookie = sComm.Parameters("@iRes").Value
            Catch sqlError As SqlException
                'system mesaj
                If Not (sqlError.Number = 6005 Or sqlError.Number = 232 Or _
                    sqlError.Number = 109) Then
                    MyErrorBox(sqlError)
                    RaiseEvent Eroare()
                End If
            Catch ex As Exception
                MyErrorBox(ex)
                RaiseEvent Eroare()
            Finally
                sComm.Dispose()
            End Try
        End If

        If mConn.State = ConnectionState.Open Then mConn.Close()

    End Sub

    ''' <summary>
    ''' Closes mConn first if it is open, ignoring any error, because ConnectionString can only be
    ''' changed on a closed connection and mConnectString may have changed with the timeout. It
    ''' never throws: on failure it shows the error and raises Eroare, so callers check mConn.State
    ''' afterwards.
    ''' </summary>
    Private Sub OpenConnection()
        If Not mConn Is Nothing AndAlso mConn.State = ConnectionState.Open Then
            Try
                mConn.Close()
            Catch ex As Exception

            End Try
        End If
        mConn.ConnectionString = mConnectString
        merrorMessages = ""
        Try
            mConn.Open()
            ' Raising the timeout after a successful open changes both later command timeouts and
            ' the Connection Timeout part of mConnectString.
            ConnectionTimeout = 600
        Catch sqlError As SqlException
            If sqlError.Number = 18456 Then
                MyMsgBox("Login failed. (open connection)")
            Else
                MyErrorBox(sqlError)
            End If
            RaiseEvent Eroare()
        End Try
    End Sub
    ''' <summary>
    ''' Replaces mConn with a new connection that has no connection string; the next OpenConnection
    ''' or CheckConnection supplies one. The previous connection object is not closed here.
    ''' </summary>
    Public Sub ResetConnection()
        mConn = New SqlConnection
    End Sub

#Region "Users"
    Private Function Users_Insert(ByVal _ULogginName As String, ByVal _mUPassword As String, ByVal _mCompany As String, ByVal _mCompanyID As Integer, ByVal _mPhone As String)
        Dim res As Integer = 0
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "prcUsers_Insert"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sPara = sComm.Parameters.Add("@u_login", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _ULogginName
            sPara = sComm.Parameters.Add("@u_password", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _mUPassword
            sPara = sComm.Parameters.Add("@u_first_name", SqlDbType.NVarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ""
            sPara = sComm.Parameters.Add("@u_last_name", SqlDbType.NVarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ""
            sPara = sComm.Parameters.Add("@u_cy_reg", SqlDbType.NVarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _mCompany
            sPara = sComm.Parameters.Add("@u_cy_reg_id", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            ' A company id of zero or less is sent as NULL, so the procedure receives only the
            ' typed company name.
            If _mCompanyID > 0 Then
                sPara.Value = _mCompanyID
            Else
                sPara.Value = DBNull.Value
            End If
            sPara = sComm.Parameters.Add("@u_phone", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _mPhone

            sPara = sComm.Parameters.Add("@Result", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Output
            sPara = sComm.Parameters.Add("@NeedCallAdmin", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Output

            merrorMessages = ""
            sComm.ExecuteNonQuery()
            ' The outputs are read as integers, so a NULL output throws and goes to the Catch,
            ' which turns it into -9.
            Dim iResult As Integer = sComm.Parameters("@Result").Value
            Dim Needcalladmin As Integer = sComm.Parameters("@NeedCallAdmin").Value

            If iResult = 1 Then
                If Needcalladmin = 0 Then
                    res = 2 ' inregistrat si activ deja
                Else
                    res = 1 'inregistrat in asteptare actibvare- must call admin
                End If
            Else
                res = -1 'nume existent
            End If
            mConn.Close()

        Catch ex As Exception
            res = -9 'eroare
            merrorMessages = ex.ToString
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            mConn.Dispose()
        End Try

        Users_Insert = res
    End Function


    ''' <summary>
    ''' Writes the given value straight into u_password for the login. Callers have to pass the
    ''' Get512 hash so that Users_Check can still compare it.
    ''' </summary>
    Private Function Users_UpdatePassword(ByVal _ULogginName As String, ByVal _mUPassword As String)
        Dim res As Integer = 0
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "UPDATE sys_Users SET u_password = @u_password WHERE u_login = @u_login"
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sPara = sComm.Parameters.Add("@u_login", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _ULogginName
            sPara = sComm.Parameters.Add("@u_password", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _mUPassword

            merrorMessages = ""
            sComm.ExecuteNonQuery()
            Dim iResult As Integer = sComm.Parameters("@Result").Value

            If iResult = 1 Then 'OK
                res = 1
            Else '!OK
                res = -1
            End If
            mConn.Close()

        Catch ex As Exception
            res = -9 'eroare
            merrorMessages = ex.ToString
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            mConn.Dispose()
        End Try

        Users_UpdatePassword = res
    End Function

    ''' <summary>
    ''' Looks the login up in dbo.sys_Users and decides the code. A u_role of 5 gives 11, the same
    ''' code as an unknown login, so the user sees "No such user!". An empty or different password
    ''' adds one to the stored bad count and gives 10. Otherwise the method returns u_status itself.
    ''' </summary>
    Private Function Users_Check(ByVal _ULogginName As String, ByVal _mUPassword As String) As Integer
        Dim res As Integer = 0
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Dim sAdapter As New SqlDataAdapter
        Dim sData As New DataSet
        Dim uID As Integer
        Try
            sComm.CommandText = "SELECT u_id, u_password, u_status, u_badcount, u_role FROM dbo.sys_Users WHERE u_login = @u_login"
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sPara = sComm.Parameters.Add("@u_login", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _ULogginName
            sAdapter.SelectCommand = sComm
            ' LoggInUser opened mConn beforehand, and Fill leaves an already-open connection open,
            ' so the bad-count UPDATE below can still run on it.
            sAdapter.Fill(sData)
            If Not sData Is Nothing AndAlso sData.Tables.Count > 0 AndAlso sData.Tables(0).Rows.Count > 0 Then
                Dim drRow As DataRow = sData.Tables(0).Rows(0)
                mu_id = drRow("u_id")
                If drRow("u_role") = 5 Then ' user stearsa (initial 5)
                    res = 11
                ElseIf Not drRow("u_password").ToString.Trim.Length > 0 OrElse drRow("u_password") <> _mUPassword Then ' parola gresita
                    ' The new count is the stored value plus one. A row with u_badcount 2 and a
                    ' wrong password writes 3. Users_UpdateBadCount closes mConn, which is
                    ' harmless here because the row is already in memory.
                    Users_UpdateBadCount(_ULogginName, drRow("u_badcount") + 1)
                    res = 10
                Else
                    res = CInt(drRow("u_status"))
                    ' The bad count is reset to 0 only for status 1. A correct password on a
                    ' pending, locked or rejected account leaves the count unchanged.
                    If res = 1 Then Users_UpdateBadCount(_ULogginName, 0)
                End If
            Else ' loginname gresit
                res = 11
            End If
        Catch ex As Exception
            ' Any exception becomes -9 after the error box. LoggInUser shows nothing more for that
            ' code.
            res = -9 'eroare
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            sAdapter.Dispose()
            sData.Dispose()
            mConn.Close()
        End Try

        Users_Check = res
    End Function
    ''' <summary>
    ''' Sets u_badcount for the login to the given value. It returns 1 on success or -9 after
    ''' showing the error, and always closes mConn in its Finally.
    ''' </summary>
    Private Function Users_UpdateBadCount(ByVal _ULogginName As String, ByVal u_badcount As Integer) As Integer
        Dim res As Integer = 0
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "UPDATE dbo.sys_Users SET u_badcount = @u_badcount WHERE u_login = @u_login"
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sPara = sComm.Parameters.Add("@u_login", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = _ULogginName
            sPara = sComm.Parameters.Add("@u_badcount", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = u_badcount

            sComm.ExecuteNonQuery()
            res = 1
        Catch ex As Exception
            res = -9 'eroare
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            mConn.Close()
        End Try

        Users_UpdateBadCount = res
    End Function

    ''' <summary>
    ''' Message holds one HTML-formatted line per administrator. AdminEmails holds their logins,
    ''' trimmed, lowercased and comma-separated, and these are used as e-mail addresses.
    ''' </summary>
    Public Class AminUsersForCompany
        Public Message As String = ""
        Public AdminEmails As String = ""
    End Class
    ''' <summary>
    ''' First looks for active users with role 3 in the given company. Only if there are none does
    ''' it take active users with role 2 from all companies. For each user it builds a line from the
    ''' name, login and phone. Example: first name "Jo", empty last name, login "jdoe", phone "555"
    ''' gives "  - &lt;b&gt;Jo&lt;/b&gt; at &lt;b&gt;jdoe&lt;/b&gt; or &lt;b&gt;555&lt;/b&gt;".
    ''' Without any name part the title is "Administrator".
    ''' </summary>
    Private Function Users_GetAdmins(ByVal u_cy_id As Integer) As AminUsersForCompany
        Dim res As New AminUsersForCompany
        Dim sComm As New SqlCommand
        Dim sAdapter As New SqlDataAdapter
        Dim sData As New DataSet
        Dim drRow As DataRow

        Try
            OpenConnection()
            'admini pt user
            sComm.CommandText = String.Format("SELECT u_id, u_login, u_first_name, u_last_name, u_phone FROM dbo.sys_Users WHERE (u_role = 3) AND (u_status = 1) AND (u_cy_id = {0})", u_cy_id)
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sAdapter.SelectCommand = sComm
            sAdapter.Fill(sData)
            Dim mFormat As String = "  - <b>{0}</b> at <b>{1}</b> or <b>{2}</b>"

            If IsDatasetUsableAndTableIndexWithRecords(sData, 0) Then
                Dim mOneAdmin As String = ""
                Dim mUserTitle As String = ""
                For Each drRow In sData.Tables(0).Rows
                    If Not IsDBNullOrNothingOrEmpty(drRow("u_first_name")) Then
                        If Not IsDBNullOrNothingOrEmpty(drRow("u_last_name")) Then
                            mUserTitle = drRow("u_first_name").ToString.Trim & " " & drRow("u_last_name").ToString.Trim
                        Else
                            mUserTitle = drRow("u_first_name").ToString.Trim
                        End If
                    Else
                        If Not IsDBNullOrNothingOrEmpty(drRow("u_last_name")) Then
                            mUserTitle = drRow("u_last_name").ToString.Trim
                        Else
                            mUserTitle = ""
                        End If
                    End If

                    If mUserTitle <> "" Then
                        mOneAdmin = String.Format(mFormat, mUserTitle, drRow("u_login").ToString.Trim, drRow("u_phone").ToString.Trim)
                    Else
                        mOneAdmin = String.Format(mFormat, "Administrator", drRow("u_login").ToString.Trim, drRow("u_phone").ToString.Trim)
                    End If
                    ' The first login starts the list and each later one is appended after a
                    ' comma. Logins "A@x" and "b@y" give "a@x,b@y".
                    If res.AdminEmails = "" Then
                        res.AdminEmails = drRow("u_login").ToString.Trim.ToLower
                    Else
                        res.AdminEmails &= "," & drRow("u_login").ToString.Trim.ToLower
                    End If
                    res.Message &= mOneAdmin & vbCrLf
                Next
            Else
                'admini pt altii
                sComm = New SqlCommand
                sComm.CommandText = "SELECT u_id, u_login, u_first_name, u_last_name, u_phone FROM dbo.sys_Users WHERE (u_role = 2) AND (u_status = 1)"
                sComm.CommandType = CommandType.Text
                sComm.CommandTimeout = ConnectionTimeout
                sComm.Connection = mConn
                sAdapter.SelectCommand = sComm
                ' This fills the same DataSet again. Fill adds the rows to the existing default
                ' table, which is still empty from the first query, so Tables(0) now holds only
                ' these rows.
                sAdapter.Fill(sData)
                If IsDatasetUsableAndTableIndexWithRecords(sData, 0) Then
                    Dim mOneAdmin As String = ""
                    Dim mUserTitle As String = ""
                    For Each drRow In sData.Tables(0).Rows
                        If Not IsDBNullOrNothingOrEmpty(drRow("u_first_name")) Then
                            If Not IsDBNullOrNothingOrEmpty(drRow("u_last_name")) Then
                                mUserTitle = drRow("u_first_name").ToString.Trim & " " & drRow("u_last_name").ToString.Trim
                            Else
                                mUserTitle = drRow("u_first_name").ToString.Trim
                            End If
                        Else
                            If Not IsDBNullOrNothingOrEmpty(drRow("u_last_name")) Then
                                mUserTitle = drRow("u_last_name").ToString.Trim
                            Else
                                mUserTitle = ""
                            End If
                        End If
                        If mUserTitle <> "" Then
                            mOneAdmin = String.Format(mFormat, mUserTitle, drRow("u_login").ToString.Trim, drRow("u_phone").ToString.Trim)
                        Else
                            mOneAdmin = String.Format(mFormat, "Administrator", drRow("u_login").ToString.Trim, drRow("u_phone").ToString.Trim)
                        End If
                        If res.AdminEmails = "" Then
                            res.AdminEmails = drRow("u_login").ToString.Trim.ToLower
                        Else
                            res.AdminEmails &= "," & drRow("u_login").ToString.Trim.ToLower
                        End If
                        res.Message &= mOneAdmin & vbCrLf
                    Next
                Else
                    res.Message = ""
                End If
            End If

        Catch ex As Exception
            ' After an error the message is blank, so LoggIn falls back to the plain "request
            ' received" text and no e-mail is sent.
            res.Message = ""
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            sAdapter.Dispose()
            sData.Dispose()
            mConn.Close()
        End Try

        Return res
    End Function

#End Region

#Region " GetData "
    ''' <summary>
    ''' Loads companies with cy_status 0 and adds a constant column sel = 0 to each row. On any
    ''' error it returns Nothing and stores the exception text in merrorMessages without showing it.
    ''' It always closes mConn.
    ''' </summary>
    Private Function GetCompanies() As DataSet
        Dim res As New DataSet
        Dim sComm As New SqlCommand
        Dim sAdapter As New SqlDataAdapter
        Try
            OpenConnection()

            sComm.CommandText = "SELECT cy_name, cy_status, cy_id, 0 as sel from Companies WHERE cy_status = 0"
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            merrorMessages = ""
            sAdapter.SelectCommand = sComm
            sAdapter.Fill(res)
        Catch ex As Exception
            res = Nothing
            merrorMessages = ex.ToString
        Finally
            sComm.Dispose()
            sAdapter.Dispose()
            mConn.Close()
        End Try
        Return res
    End Function

#End Region

    ''' <summary>
    ''' Creating the form with this instance connects its OnMessage event through the WithEvents
    ''' field, so OnTimerMessage only works after this call.
    ''' </summary>
    Public Sub InitiateMsgs()
        mfrmMsgs = New frmMsgs(Me)
    End Sub
    Private Sub mfrmMsgs_OnMessage(ByVal cMsgType As String, ByVal cMesaj As String, ByVal nnrNew As Integer, ByVal nnrRead As Integer, ByVal nnrNotRead As Integer, ByVal cFrom As String) Handles mfrmMsgs.OnMessage
        RaiseEvent OnTimerMessage(cMsgType, cMesaj, nnrNew, nnrRead, nnrNotRead, cFrom)
    End Sub

    ''' <summary>
    ''' Returns 1 when the first channel with a matching ChID has ChMainSec = 1, 2 when that channel
    ''' has any other ChMainSec value, and 0 when no channel matches or the list is empty.
    ''' </summary>
    Function IsChannelMain(ByVal mChID As String) As Integer
        For Each mItem As ChannelsList In arChannels
            If mItem.ChID = mChID Then
                If mItem.ChMainSec = 1 Then Return 1 Else Return 2
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Only a negative GetUserData result counts as failure. A user id with no data row (result 0)
    ''' still returns True and leaves the old profile values in place.
    ''' </summary>
    Public Function RefreshUserData() As Boolean
        If Me.GetUserData() < 0 Then Return False Else Return True
    End Function

    Private Function mkCookie() As String
        Dim sa As String = ""
        Dim dm As Date = Now
        Return sa
    End Function
    Private Function CheckUserPass() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Loads the saved skin into mSkinName for the current u_ID, relying on Fill to open mConn if
    ''' needed. With no row the old name stays. Every exception is swallowed, including the one a
    ''' NULL value raises on assignment, so the previous name is kept silently.
    ''' </summary>
    Public Sub SkinName_Read()
        Dim sComm As New SqlCommand
        Dim sAdapter As New SqlDataAdapter
        Dim sData As New DataSet
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "prcLayoutSettings_Read"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.Connection = mConn
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = "SkinName"
            sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = "myview"
            sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = u_ID

            
            sAdapter.SelectCommand = sComm
            sData = New DataSet
            sAdapter.Fill(sData)
            If Not sData Is Nothing AndAlso sData.Tables.Count > 0 AndAlso sData.Tables(0).Rows.Count > 0 Then
                mSkinName = sData.Tables(0).Rows(0)("valoare")
            End If

        Catch ex As Exception
        Finally
            sAdapter.Dispose()
            sData.Dispose()
            sComm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Stores mSkinName under the SkinName/myview key for the current user. It needs mConn open,
    ''' and any failure is swallowed without a message or a result.
    ''' </summary>
    Public Sub SkinName_Save()
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "prcLayoutSettings_Write"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.Connection = mConn
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = "SkinName"
            sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = "myview"
            sPara = sComm.Parameters.Add("@valoare", SqlDbType.NText)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mSkinName
            sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = u_ID

            sComm.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the profile of mu_id into the fields behind the u_ properties. It returns 1 when a row
    ''' comes back, 0 when none does, and -9 on any exception, without showing it. Fields are
    ''' assigned in order, so an exception part way through, such as a NULL in r_name, leaves the
    ''' earlier fields updated.
    ''' </summary>
    Public Function GetUserData() As Integer
        Dim res As Integer = 0
        Dim sAdapter As New SqlDataAdapter
        Dim sData As New DataSet
        Dim sComm As New SqlCommand(mprcUsers_GetData, mConn)
        Dim sPara As SqlParameter

        Try
            ' The command was created with mprcUsers_GetData, but this line replaces it, so
            ' prcUsers_GetUserData is the procedure that actually runs.
            sComm.CommandText = "prcUsers_GetUserData"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = mConn
            sPara = sComm.Parameters.Add("@u_id", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mu_id

            merrorMessages = ""
            sAdapter.SelectCommand = sComm
            sData = New DataSet
            sAdapter.Fill(sData)
            If Not sData Is Nothing AndAlso sData.Tables.Count > 0 AndAlso sData.Tables(0).Rows.Count > 0 Then
                Dim myRow As DataRow = sData.Tables(0).Rows(0)
                mu_role_id = CInt(myRow("u_role"))
                mu_role = myRow("r_name")
                ' The full name always joins first and last name with one space. First "Jo" and an
                ' empty last name give "Jo " with a trailing space.
                mu_name = myRow("u_first_name").ToString.Trim & " " & myRow("u_last_name").ToString.Trim
                mu_first_name = myRow("u_first_name").ToString.Trim
                mu_last_name = myRow("u_last_name").ToString.Trim
                mu_phone = myRow("u_phone").ToString.Trim
                mu_password = myRow("u_password")
                mu_cr_date = CDate(myRow("u_cr_date"))
                mu_md_date = CDate(myRow("u_md_date"))
                mu_status = CInt(myRow("u_status"))
                mu_status_title = myRow("stat_title")
                mu_badcount = CInt(myRow("u_badcount"))
                ' Users without a company get 0 and "" instead of NULL. Columns such as r_name,
                ' u_password and stat_title have no such guard.
                mu_cy_id = CInt(IsNull(myRow("u_cy_id"), 0))
                mu_cy_name = CStr(IsNull(myRow("cy_name"), ""))
                ' Only role 1 marks the user as sysadmin. u_role_id keeps the same number for
                ' finer checks.
                If CType(myRow("u_role"), Integer) = 1 Then
                    mUIsSysadmin = True
                Else
                    mUIsSysadmin = False
                End If

                _uUseSkins = CBool(myRow("u_usetheme"))

                res = 1
            End If

        Catch ex As Exception
            res = -9 'eroare
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Converts a decimal string to base 3, padded on the left to eight digits, by collecting the
    ''' remainders of repeated division by 3 and then reversing them. For "10": remainder 1, then 0,
    ''' then a quotient of 1 gives "101" reversed, so the result is "00000101", since 9 + 0 + 1 =
    ''' 10. Text that Val cannot parse counts as 0. Values above 6560 need nine digits, and PadLeft
    ''' never shortens them.
    ''' </summary>
    Private Function FDecToB3(ByVal sDec As String) As String
        Dim vDec As Integer
        Dim mRez As String = ""
        Dim sResult As String = ""

        vDec = Val(sDec)
        If vDec < 3 Then
            sResult = vDec.ToString
        Else
            Dim vQ, vR As Integer
            vQ = vDec
            Do
                vR = vQ Mod 3
                mRez = mRez & vR
                ' vQ / 3 is floating-point division, and Int takes the floor, so this step is
                ' integer division by 3.
                vQ = Int(vQ / 3)
                If vQ < 3 Then
                    mRez = mRez & vQ
                    Exit Do
                End If
            Loop
            Dim i As Short
            For i = mRez.ToCharArray.GetLength(0) - 1 To 0 Step -1
                sResult = sResult & mRez.ToCharArray()(i)
            Next
        End If

        Return FFormatB3To8(sResult)
    End Function
    ''' <summary>
    ''' The inverse of FDecToB3: each digit is weighted by 3 raised to its distance from the right
    ''' end, and the sum is padded to four digits. "00000101" gives 9 + 1 = 10, returned as "0010".
    ''' </summary>
    Private Function FB3ToDec(ByVal cB3 As String) As String
        Dim vDec As Integer
        For i As Short = 0 To cB3.ToCharArray.GetLength(0) - 1
            vDec = vDec + Val(cB3.ToCharArray()(i)) * Math.Pow(3, cB3.ToCharArray.GetLength(0) - 1 - i)
        Next
        Return FFormatDecTo4(vDec)
    End Function
    Private Function FFormatB3To8(ByVal cB3 As String) As String
        Return cB3.PadLeft(8, "0")
    End Function
    Private Function FFormatDecTo4(ByVal vDec As Integer) As String
        Return vDec.ToString.PadLeft(4, "0")
    End Function
    ''' <summary>
    ''' Combines two eight-character strings position by position. A '0' or '1' in cAccC is kept,
    ''' and any other character takes the character from cAccP at that position. cAccC "00000201"
    ''' with cAccP "00000121" gives "00000101".
    ''' </summary>
    Private Function FAccAND(ByVal cAccC As String, ByVal cAccP As String) As String
        cAccC = cAccC.PadLeft(8, "0")
        cAccP = cAccP.PadLeft(8, "0")
        Dim aC, aP As Char()
        aC = cAccC.ToCharArray
        aP = cAccP.ToCharArray
        Dim i As Short
        For i = 0 To 7
            aC(i) = IIf(aC(i) = "0", "0", IIf(aC(i) = "1", "1", aP(i)))
        Next
        Dim cAccR As String = ""
        For i = 0 To 7
            cAccR &= aC(i)
        Next

        Return cAccR
    End Function
    ''' <summary>
    ''' Pads the string on the right with '0' to a multiple of four, then converts each
    ''' four-character group with FDecToB3. "1234" becomes "01200201". The ReDim gives the array one
    ''' more slot than there are groups, and that last slot stays Nothing.
    ''' </summary>
    Private Function FAccToArray(ByVal cAcc As String) As Array
        Dim nLen As Short
        Dim nVA As Short
        Dim arAcc() As String
        Dim mAcc As Char()
        nLen = cAcc.Length

        If (nLen Mod 4) <> 0 Then
            cAcc = cAcc.PadRight(CInt(Int(nLen / 4) + 1) * 4, "0")
            nLen = cAcc.Length
        End If

        ReDim mAcc(nLen)
        ReDim arAcc(Int(nLen / 4))
        mAcc = cAcc.ToCharArray

        For nVA = 0 To nLen - 4 Step 4
            arAcc(nVA / 4) = FDecToB3(mAcc(nVA) & mAcc(nVA + 1) & mAcc(nVA + 2) & mAcc(nVA + 3))
        Next
        Return arAcc
    End Function

    ''' <summary>
    ''' Values of zero or more are what LockRecord treats as success. A return value from the
    ''' procedure that is not listed is still carried as its number once cast to this enum.
    ''' </summary>
    Public Enum enumLock
        LockOk = 0
        LockExclusive = -1
        LockShared = -2
        LockReadOnly = -3
        LockCancel = -4
        LockNotFound = -999
        LockNotLocked = -998
    End Enum
    ''' <summary>
    ''' Runs LockIt until it succeeds or a rule stops it. With bAskMe, frmLock is shown: Cancel
    ''' returns the procedure's negative code, Ignore returns LockReadOnly, and any other answer
    ''' tries again. Without asking, a positive nTimes allows that many retries one second apart
    ''' (nTimes = 2 gives three calls), a negative nTimes allows a single call, and nTimes = 0 keeps
    ''' retrying every second until the lock is granted.
    ''' </summary>
    Public Function LockRecord(ByVal cRecID As String, ByVal cLockType As String, ByVal bRO As Boolean, Optional bAskMe As Boolean = True, Optional nTimes As Integer = 0) As enumLock
        Dim RetResult As enumLock = enumLock.LockCancel
        Dim mx As Integer = 0
        merrorMessages = ""
        Dim sComm As New SqlCommand("LockIt", mConn)
        Dim sPara As SqlParameter
        sComm.CommandType = CommandType.StoredProcedure
        sComm.CommandTimeout = ConnectionTimeout
        sPara = sComm.Parameters.Add("@TableName", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        ' The record id is sent with a "##" prefix. UnLockRecord adds the same prefix, so the two
        ' methods must keep it identical.
        sPara.Value = "##" & cRecID
        sPara = sComm.Parameters.Add("@ULockType", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = cLockType
        sPara = sComm.Parameters.Add("@ULockLoggin", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = mULogginName
        sPara = sComm.Parameters.Add("@ULockCookie", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = mUserCookie
        sComm.Parameters.Add("@ULockedLoggin", SqlDbType.VarChar, 128).Direction = ParameterDirection.Output
        sComm.Parameters.Add("@ULockedCookie", SqlDbType.VarChar, 255).Direction = ParameterDirection.Output
        sComm.Parameters.Add("@ULockedWhen", SqlDbType.DateTime).Direction = ParameterDirection.Output
        sComm.Parameters.Add("@Rezultat", SqlDbType.Int).Direction = ParameterDirection.Output
        sComm.Parameters.Add("@Result", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
        Try
            Do
                ' The result is reset before each call, so an SQL error in the middle of a retry
                ' returns LockCancel instead of the previous attempt's code.
                RetResult = enumLock.LockCancel
                sComm.ExecuteNonQuery()
                Dim Result As Integer = sComm.Parameters("@Result").Value
                RetResult = CType(Result, enumLock)

                If Result >= 0 Then
                    Exit Do
                Else
                    If bAskMe Then
                        Dim mULoggin As String = sComm.Parameters("@ULockedLoggin").Value
                        Dim mUCookie As String = sComm.Parameters("@ULockedCookie").Value
                        Dim mUWhen As Date = sComm.Parameters("@ULockedWhen").Value
                        Dim merrUserCaption = "Record locked !" & vbCrLf & vbCrLf & "By: " & mULoggin & vbCrLf & "At: " & mUWhen
                        ' The dialog receives the current lock holder, this session's login and
                        ' cookie, the shared connection and the read-only flag.
                        Dim mLockRes As DialogResult = (New frmLock With {.ULoggin = mULoggin, .UWhen = mUWhen, .UCookie = mUCookie, .fromUCookie = mUserCookie, .fromULoggin = mULogginName, .cn = mConn, .bReadOnly = bRO}).ShowDialog
                        If mLockRes = Windows.Forms.DialogResult.Cancel Then
                            Exit Do
                        ElseIf mLockRes = Windows.Forms.DialogResult.Ignore Then
                            RetResult = enumLock.LockReadOnly
                            Exit Do
                        End If
                    Else
                        If nTimes > 0 Then
                            mx += 1
                            If mx > nTimes Then
                                Exit Do
                            End If
                        ElseIf nTimes < 0 Then
                            Exit Do
                        End If
                        ' The sleep blocks the calling thread, which is the UI thread when this is
                        ' called from a form.
                        Threading.Thread.Sleep(1000) ' a second before the next LockIt
                    End If

                End If
            Loop
        Catch sqlError As SqlException
            'system mesaj
            RetResult = enumLock.LockCancel
            MyErrorBox(sqlError)
            RaiseEvent Eroare()
        Finally
            sComm.Dispose()
        End Try

        Return RetResult
    End Function
    ''' <summary>
    ''' Releases the lock held under this session's login and cookie and returns the procedure's
    ''' return value. It returns -3 when the call fails with an SQL error, after showing it.
    ''' </summary>
    Public Function UnLockRecord(ByVal cRecID As String) As Integer
        Dim RetResult As Integer
        merrorMessages = ""
        RetResult = -3
        Dim sComm As New SqlCommand("UnLockIt", mConn)
        Dim sPara As SqlParameter
        sComm.CommandType = CommandType.StoredProcedure
        sComm.CommandTimeout = ConnectionTimeout
        sPara = sComm.Parameters.Add("@TableName", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = "##" & cRecID
        sPara = sComm.Parameters.Add("@ULockLoggin", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = mULogginName
        sPara = sComm.Parameters.Add("@ULockCookie", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = mUserCookie
        sComm.Parameters.Add("@Rezultat", SqlDbType.Int).Direction = ParameterDirection.Output
        sComm.Parameters.Add("@Result", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
        Try
            sComm.ExecuteNonQuery()
            RetResult = sComm.Parameters("@Result").Value
        Catch sqlError As SqlException
            'system mesaj
            MyErrorBox(sqlError)
            RaiseEvent Eroare()
        End Try

        Return RetResult

    End Function

    ''' <summary>
    ''' Reads pp_locktimes from the first row of dbo.sys_PasswordPolicy. It returns -1 when there is
    ''' no row or an error occurs, and an error is also shown and raises Eroare.
    ''' </summary>
    Private Function GetLockTimes() As Integer
        Dim RetResult As Integer = -1

        Dim mODS As New DataSet
        Dim mDS As New SqlDataAdapter
        Dim sComm As New SqlCommand("SELECT pp_locktimes from dbo.sys_PasswordPolicy", mConn)
        sComm.CommandType = CommandType.Text
        sComm.CommandTimeout = ConnectionTimeout
        Try
            mDS.SelectCommand = sComm
            mDS.Fill(mODS)
            If IsDatasetUsableAndTableIndexWithRecords(mODS, 0) Then
                RetResult = CInt(mODS.Tables(0).Rows(0)("pp_locktimes"))
            End If

        Catch ex As Exception
            MyErrorBox(ex)
            RaiseEvent Eroare()
        Finally
            sComm.Dispose()
            mDS.Dispose()
            mODS.Dispose()
        End Try

        Return RetResult
    End Function

    ''' <summary>
    ''' The three recipient arrays are passed to frmMesaj in parallel. The result is the form's
    ''' bResult after the modal dialog closes.
    ''' </summary>
    Public Function SendMessageToUser(ByVal toUsers() As String, ByVal toCookies() As String, ByVal toUIDs() As String, ByVal fromUser As String, ByVal fromCookie As String, ByVal fromUID As String, Optional ByVal cMsgType As String = "message") As Boolean
        Dim myForm As New frmMesaj
        myForm.toUsLoggin = toUsers
        myForm.toUsCookie = toCookies
        myForm.toUsUID = toUIDs
        myForm.fromULoggin = fromUser
        myForm.fromUCookie = fromCookie
        myForm.fromUID = fromUID
        myForm.MsgType = cMsgType
        myForm.cn = mConn
        myForm.ShowDialog()
        Return myForm.bResult

    End Function

#Region "UsersLog"
    ''' <summary>
    ''' Starts the log write on a Task and returns at once. The log id only reaches the caller
    ''' through the OnUserLogInOut event.
    ''' </summary>
    Public Sub UserLogInOut(ByVal ulog_u_id As Integer, ByVal ulog_u_login As String, ByVal ulog_inout As Integer, ByVal ulog_log_id As Long)
        Dim t = New Task(Sub() UserLogInOutSave(ulog_u_id, ulog_u_login, ulog_inout, ulog_log_id))
        t.Start()
    End Sub

    ''' <summary>
    ''' Opens a separate connection from mConnectString, so it neither needs nor disturbs mConn and
    ''' can run alongside it. When ulog_inout is 2 it first deletes log rows created before midnight
    ''' 32 days ago, ignoring any failure. It returns the log id on success or -9 on an SQL error,
    ''' and raises OnUserLogInOut in both cases.
    ''' </summary>
    Public Function UserLogInOutSave(ByVal ulog_u_id As Integer, ByVal ulog_u_login As String, ByVal ulog_inout As Integer, ByVal ulog_log_id As Long) As Long
        Dim Result As Long = 0
        Dim sComm As New SqlCommand
        Dim sConn As New SqlConnection
        Dim sPara As SqlParameter

        Try
            sConn.ConnectionString = mConnectString
            sConn.Open()
            If ulog_inout = 2 Then
                sComm = New SqlCommand
                sComm.CommandText = "DELETE FROM dbo.sys_UsersLog WHERE ulog_cr_date < @ulog_cr_date"
                sComm.CommandType = CommandType.Text
                sComm.CommandTimeout = ConnectionTimeout
                sComm.Connection = sConn
                sPara = sComm.Parameters.Add("@ulog_cr_date", SqlDbType.DateTime)
                sPara.Direction = ParameterDirection.Input
                sPara.Value = Today.AddDays(-32)
                Try
                    sComm.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
            ' A log id of 0 means "make a new one": the current tick count is used, and it fits
            ' the BigInt column.
            If ulog_log_id = 0 Then ulog_log_id = Now.Ticks
            sComm = New SqlCommand
            sComm.CommandText = "INSERT INTO dbo.sys_UsersLog (ulog_u_id, ulog_u_login, ulog_inout, ulog_log_id) VALUES (@ulog_u_id, @ulog_u_login, @ulog_inout, @ulog_log_id)"
            sComm.CommandType = CommandType.Text
            sComm.CommandTimeout = ConnectionTimeout
            sComm.Connection = sConn
            sPara = sComm.Parameters.Add("@ulog_u_id", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ulog_u_id
            sPara = sComm.Parameters.Add("@ulog_u_login", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ulog_u_login
            sPara = sComm.Parameters.Add("@ulog_inout", SqlDbType.Int)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ulog_inout
            sPara = sComm.Parameters.Add("@ulog_log_id", SqlDbType.BigInt)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = ulog_log_id
            sComm.ExecuteNonQuery()
            sConn.Close()
            Result = ulog_log_id
        Catch sqlError As SqlException
            'system mesaj
            Result = -9
        Finally
            sComm.Dispose()
            sConn.Dispose()
        End Try

        RaiseEvent OnUserLogInOut(Result)

        Return Result

    End Function
#End Region

#Region "Client Versions"
    ''' <summary>
    ''' Keeps one text per user in the form "Client: x | Admin: y" and replaces only the side being
    ''' reported. For example, stored "Client: 1.0 | Admin: 2.0" with "Client" and "1.1" becomes
    ''' "Client: 1.1 | Admin: 2.0". Any pAsClientAdmin other than "Client" counts as Admin. An empty
    ''' stored text, or one without "|", starts over with "no" for the other side.
    ''' </summary>
    Public Sub SaveAppVersion(ByVal pVersion As String, ByVal pAsClientAdmin As String)
        Dim mVer As String = ReadVersion()
        If mVer.Trim <> "" Then
            If mVer.IndexOf("|") <> -1 Then
                Dim mVers As String() = mVer.Split("|")
                If pAsClientAdmin = "Client" Then
                    mVer = String.Format("Client: {0} | {1}", pVersion, mVers(1).Trim)
                Else '"Admin"
                    mVer = String.Format("{0} | Admin: {1}", mVers(0).Trim, pVersion)
                End If
            Else
                If pAsClientAdmin = "Client" Then
                    mVer = String.Format("Client: {0} | Admin: no", pVersion)
                Else '"Admin"
                    mVer = "Client: no | Admin: " & pVersion
                End If
            End If
        Else
            If pAsClientAdmin = "Client" Then
                mVer = String.Format("Client: {0} | Admin: no", pVersion)
            Else '"Admin"
                mVer = "Client: no | Admin: " & pVersion
            End If
        End If

        SaveVersion(mVer)
    End Sub

    ''' <summary>
    ''' Reads the stored version text through an output parameter of up to 128 characters. It needs
    ''' mConn open, and it returns "" after showing any SQL error.
    ''' </summary>
    Private Function ReadVersion() As String
        Dim res As String
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter

        Try
            sComm.CommandText = "prcUsers_GetAppVersions"
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@m_ID", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = u_ID
            sComm.Parameters.Add("@m_dbu_info2", SqlDbType.VarChar, 128).Direction = ParameterDirection.Output
            sComm.Connection = mConn
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sComm.ExecuteNonQuery()

            res = sComm.Parameters("@m_dbu_info2").Value
        Catch sqlError As SqlException
            res = ""
            MyErrorBox(sqlError)
            RaiseEvent Eroare()
        Finally
            sComm.Dispose()
        End Try

        ReadVersion = res
    End Function
    ''' <summary>
    ''' Saves the combined version text for u_ID. It returns True on success and False after an SQL
    ''' error has been shown. It needs mConn to be open.
    ''' </summary>
    Private Function SaveVersion(ByVal pVersion As String) As Boolean
        Dim res As Boolean

        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        Try
            sComm.CommandText = "prcUsers_SetAppVersions"
            sComm.CommandTimeout = ConnectionTimeout
            sPara = sComm.Parameters.Add("@m_ID", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = u_ID
            sPara = sComm.Parameters.Add("@m_dbu_info2", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = pVersion
            sComm.Connection = mConn
            sComm.CommandType = CommandType.StoredProcedure
            sComm.CommandTimeout = ConnectionTimeout
            sComm.ExecuteNonQuery()

            res = True
        Catch sqlError As SqlException
            res = False
            MyErrorBox(sqlError)
            RaiseEvent Eroare()
            Exit Function
        Finally
            sComm.Dispose()
        End Try

        Return res
    End Function

#End Region

#Region "Get Lserial"
    ''' <summary>
    ''' Returns the trimmed dbinf_S value from the first row of dbo.sys_dbVersion, or "" when the
    ''' table has no rows. Fill opens mConn itself if needed.
    ''' </summary>
    Function GetLserial() As String
        Dim res As String = ""
        Dim mODS As New DataSet
        Dim mDS As New SqlDataAdapter
        Dim sComm As New SqlCommand("SELECT * from dbo.sys_dbVersion", mConn)
        sComm.CommandType = CommandType.Text
        sComm.CommandTimeout = ConnectionTimeout
        Try
            mDS.SelectCommand = sComm
            mDS.Fill(mODS)
            If IsDatasetUsableAndTableIndexWithRecords(mODS, 0) Then
                res = mODS.Tables(0).Rows(0)("dbinf_S").ToString.Trim
            End If
        Catch ex As Exception
            res = False
        Finally
            sComm.Dispose()
            mDS.Dispose()
            mODS.Dispose()
        End Try

        Return res
    End Function
#End Region

    ''' <summary>
    ''' The test is a substring search, so besides single digits any run of consecutive digits in
    ''' that order, such as "12" or "789", also returns True.
    ''' </summary>
    Private Function IsDigit(ByVal mChar As String) As Boolean
        If "0123456789".IndexOf(mChar) <> -1 Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "Encrypt - Decrypt"

    ''' <summary>
    ''' Builds a Simple3Des from UP and returns DecryptData applied to UC, or "" after an error box
    ''' if either step throws.
    ''' </summary>
    Private Function GetU() As String

        Dim res As String = ""
        Try
            Dim mCrypt As New Simple3Des(UP)
            res = mCrypt.DecryptData(UC)
        Catch ex As Exception
            MyErrorBox(ex)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Trims the text, hashes it with the SHA-512 provider of Simple3Des.Hash and returns the
    ''' digest as hex text. SHA-512 gives 64 bytes, so the result is 128 hex characters. LoggIn,
    ''' LoggInSilent and the registration path all store passwords in this form.
    ''' </summary>
    Private Function Get512(ByVal pass As String) As String
        Dim mText As String = pass.Trim
        Dim text As New Simple3Des.Data(mText)

        Dim sha512 As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        sha512.Calculate(text)

        Return sha512.Value.Hex
    End Function
#End Region

#Region "Layout Setting"
    ''' <summary>
    ''' Unlike the private readers, this takes an explicit user id and opens its own connection, so
    ''' it works whatever state mConn is in. mValoare is only changed when a row exists, and the
    ''' result says whether it was. A NULL value or any error gives False, with two message boxes.
    ''' </summary>
    Public Function LayoutRead(ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String, ByRef mValoare As String) As Boolean
        Dim res As Boolean
        Dim cn As New SqlConnection
        Dim sComm As New SqlCommand
        Dim ds As New DataSet
        Dim mad As New SqlDataAdapter

        Try
            cn.ConnectionString = mConnectString
            cn.Open()

            sComm.CommandText = "prcLayoutSettings_Read"
            sComm.CommandType = CommandType.StoredProcedure
            sComm.Connection = cn
            sComm.CommandTimeout = ConnectionTimeout

            Dim sPara As SqlParameter

            sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mAria
            sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mSetare
            sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
            sPara.Direction = ParameterDirection.Input
            sPara.Value = mUserID

            mad.SelectCommand = sComm
            mad.Fill(ds)
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                mValoare = ds.Tables(0).Rows(0)("valoare")
                res = True
            Else
                res = False
            End If
            cn.Close()
        Catch ex As Exception
            res = False
            MsgBox("The layout setting could not be read.")
            MyErrorBox(ex)
        Finally
            sComm.Dispose()
            cn.Dispose()
            mad.Dispose()
            ds.Dispose()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Reads the first line of lastlogin.ll in the application folder. A missing file or a read
    ''' error gives "". An empty file gives Nothing, which VB string comparison treats like "", so
    ''' LoggIn then keeps its cUName argument.
    ''' </summary>
    Private Function LastLoginGet() As String
        Dim res As String = ""
        Dim mFile As String = String.Format("{0}\lastlogin.ll", Application.StartupPath)

        Try
            If File.Exists(mFile) Then
                Using myStream As New StreamReader(mFile)
                    res = myStream.ReadLine
                End Using
            End If
        Catch ex As Exception
            res = ""
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Overwrites lastlogin.ll in the application folder with a single line holding the login name.
    ''' It returns False when the file cannot be written, for example in a read-only folder.
    ''' </summary>
    Private Function LastLoginSet(ByVal mLL As String) As Boolean
        Dim res As Boolean = False
        Dim mFile As String = String.Format("{0}\lastlogin.ll", Application.StartupPath)

        Try
            Using myStream As New StreamWriter(mFile, False)
                myStream.WriteLine(mLL)
                res = True
            End Using
        Catch ex As Exception
            res = False
        End Try

        Dim myDateFile As Boolean = File.Exists(mFile)

        Return res
    End Function

    ''' <summary>
    ''' Reports the serial and the application and database versions to a web endpoint on a new
    ''' thread, so the caller never waits. The fields are set before Start, so the thread sees them.
    ''' Any exception is swallowed.
    ''' </summary>
    Public Sub UpdateVersionOnline(ByVal _Serial As String, ByVal _App As String, ByVal _DB As String)
        Try
            Dim myOperation As New TasksUpdateVersionOnline
            Dim ObjThread As System.Threading.Thread = New System.Threading.Thread(AddressOf myOperation.SomeTask)
            myOperation.mSerial = _Serial
            myOperation.mVer_app = _App
            myOperation.mVer_db = _DB
            ObjThread.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Class TasksUpdateVersionOnline

        Sub New()
        End Sub

        Public Sub SomeTask()
            Try
                Dim mPOSTData As String = String.Format("ls={0}&ver_app={1}&ver_db={2}", mSerial, mVer_app, mVer_db)
                ' The request body is built as a JSON object. Serial "S1", app "1.2" and db "3"
                ' give {"LicenceSerial":"S1","Ver_app":"1.2","Ver_db":"3"}.
                mPOSTData = "{"
                mPOSTData &= String.Format("""LicenceSerial"":""{0}"",", mSerial)
                mPOSTData &= String.Format("""Ver_app"":""{0}"",", mVer_app)
                mPOSTData &= String.Format("""Ver_db"":""{0}""", mVer_db)
                mPOSTData &= "}"
                HttpPost(API, mPOSTData)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Posts the body encoded as ASCII, so characters outside ASCII are sent as '?'. It returns
        ''' the trimmed response text, or "ERROR" on any exception. SomeTask ignores the result.
        ''' </summary>
        Private Function HttpPost(url As String, Parameters As String) As String
            Dim rez As String = ""
            Try
                Dim req As WebRequest = WebRequest.Create(url)
                req.ContentType = "application/x-www-form-urlencoded"
                req.Method = "POST"
                Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Parameters)
                req.ContentLength = bytes.Length
                Dim os As Stream = req.GetRequestStream()
                os.Write(bytes, 0, bytes.Length) 'Push it out there
                os.Close()
                Dim resp As WebResponse = req.GetResponse()
                If Not resp Is Nothing Then
                    Dim sr As StreamReader =
                         New StreamReader(resp.GetResponseStream())
                    rez = sr.ReadToEnd().Trim()
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                rez = "ERROR"
            End Try
            Return rez
        End Function

        ''' <summary>
        ''' The endpoint comes from the UpdateVersionOnlineURL app setting, and when that key is
        ''' missing the built-in address is used instead.
        ''' </summary>
        Friend API As String = If(ConfigurationManager.AppSettings("UpdateVersionOnlineURL"), "http://support.vendor.example/api/updatesoftwareversion.aspx")
        Friend mSerial As String
        Friend mVer_app As String
        Friend mVer_db As String

    End Class

#End Region

#Region "doNotShowHelpTips"
    Private _doNotShowHelpTips As Boolean
    ''' <summary>
    ''' Every assignment writes the flag to the database, but the change event fires only when the
    ''' value differs. Setting False → True writes and raises the event, while True → True writes
    ''' without raising it.
    ''' </summary>
    Public Property DoNotShowHelpTips As Boolean
        Get
            Return _doNotShowHelpTips
        End Get
        Set(Value As Boolean)
            Dim mBOOL = If(_doNotShowHelpTips = Value, False, True)
            _doNotShowHelpTips = Value
            Write_ShowHelpTipsSettings()

            If mBOOL Then
                RaiseEvent DoNotShowHelpTipsChanged(Value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Loads the flag without raising DoNotShowHelpTipsChanged. The text "0" means False, any other
    ''' non-NULL value means True, and a missing row or NULL means False. After an SQL error it
    ''' returns False but leaves the field as it was.
    ''' </summary>
    Public Function Read_ShowHelpTipsSettings() As Boolean
        Dim sComm As New SqlCommand
        Dim MyODS As New DataSet
        Dim cmd As New SqlDataAdapter
        Dim sPara As SqlParameter

        sComm.CommandText = mprcLayoutSettings_Read
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = "HelpTips"
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = "DoNotShow"
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            cmd.SelectCommand = sComm
            cmd.Fill(MyODS)
            If IsDatasetUsableAndTableIndexWithRecords(MyODS, 0) Then
                Dim row As DataRow
                row = MyODS.Tables(0).Rows(0)
                If row("valoare") IsNot DBNull.Value AndAlso row("valoare") IsNot Nothing Then
                    If row("valoare") = "0" Then
                        _doNotShowHelpTips = False
                    Else
                        _doNotShowHelpTips = True
                    End If
                Else
                    _doNotShowHelpTips = False
                End If
            Else
                _doNotShowHelpTips = False
            End If
            Return _doNotShowHelpTips
        Catch sqlError As SqlException
            Read_ShowHelpTipsSettings = False
            MyErrorBox(sqlError)
        Finally
            sComm.Dispose()
            cmd.Dispose()
            MyODS.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Saves the flag as "1" or "0", the form that Read_ShowHelpTipsSettings interprets. Like the
    ''' other writers, it needs Conn to be open already.
    ''' </summary>
    Private Function Write_ShowHelpTipsSettings() As Boolean
        Dim sComm As New SqlCommand
        Dim sPara As SqlParameter
        sComm.CommandText = mprcLayoutSettings_Write
        sPara = sComm.Parameters.Add("@aria", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = "HelpTips"
        sPara = sComm.Parameters.Add("@setare", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = "DoNotShow"
        sPara = sComm.Parameters.Add("@valoare", SqlDbType.NText)
        sPara.Direction = ParameterDirection.Input
        If _doNotShowHelpTips Then
            sPara.Value = "1"
        Else
            sPara.Value = "0"
        End If
        sPara = sComm.Parameters.Add("@user", SqlDbType.VarChar)
        sPara.Direction = ParameterDirection.Input
        sPara.Value = u_ID
        sComm.CommandType = CommandType.StoredProcedure
        sComm.Connection = Me.Conn
        sComm.CommandTimeout() = ConnectionTimeout
        Try
            sComm.ExecuteNonQuery()
            Return True
        Catch sqlError As SqlException
            Write_ShowHelpTipsSettings = False
            Select Case sqlError.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(sqlError)
            End Select
        Finally
            sComm.Dispose()
        End Try
    End Function

#End Region

#Region "IsNullOrNothing"
    ''' <summary>
    ''' A DataSet counts as usable when it is not Nothing and has at least one table, even if that
    ''' table has no rows.
    ''' </summary>
    Public Function IsDatasetUsable(ByVal Value As DataSet) As Boolean
        If Not Value Is Nothing AndAlso Value.Tables.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsDatasetUsableAndTableIndex(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        If IsDatasetUsable(Value) Then
            If Value.Tables.Count - 1 >= TableIndex Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' DataTableCollection returns Nothing for an unknown table name instead of throwing, which is
    ''' what this test relies on.
    ''' </summary>
    Public Function IsDatasetUsableAndTableName(ByVal Value As DataSet, ByVal TableName As String) As Boolean
        If IsDatasetUsable(Value) Then
            If Not Value.Tables(TableName) Is Nothing Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True only when the table at TableIndex exists and has at least one row. A negative index
    ''' also passes the count test and then throws when the table is accessed.
    ''' </summary>
    Public Function IsDatasetUsableAndTableIndexWithRecords(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        If IsDatasetUsable(Value) Then
            If Value.Tables.Count - 1 >= TableIndex Then
                If Value.Tables(TableIndex).Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function IsDatasetUsableAndTableNameWithRecords(ByVal Value As DataSet, ByVal TableName As String) As Boolean
        If IsDatasetUsable(Value) Then
            If Not Value.Tables(TableName) Is Nothing Then
                If Value.Tables(TableName).Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns False for DBNull, Nothing or whitespace-only text and True otherwise, so its result
    ''' is the opposite of IsDBNullOrNothingOrEmpty. The early Exit Function returns the function's
    ''' own default value, False, not res. For example, " " gives False and "a" gives True.
    ''' </summary>
    Public Function IsNullOrNothingOrEmpty(ByVal Value As Object) As Boolean
        Dim res As Boolean = True

        Try
            If Value IsNot DBNull.Value Then
                res = True
            Else
                res = False
                Exit Function
            End If
        Catch ex As Exception
            res = False
            Exit Function
        End Try

        Try
            If Not Value Is Nothing Then
                res = True
            Else
                res = False
                Exit Function
            End If
        Catch ex As Exception
            res = False
            Exit Function
        End Try

        Try
            If Value.ToString.Trim <> "" Then
                res = True
            Else
                res = False
            End If
        Catch ex As Exception
            res = False
        End Try

        Return res
    End Function
    Public Function IsDBNullOrNothing(ByVal Value As Object) As Boolean
        If Value Is DBNull.Value OrElse Value Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Whitespace counts as empty because the text is trimmed first, so "  " returns True, like
    ''' DBNull and Nothing.
    ''' </summary>
    Public Function IsDBNullOrNothingOrEmpty(ByVal Value As Object) As Boolean
        If Value Is DBNull.Value OrElse Value Is Nothing OrElse Value.ToString.Trim = "" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Also treats the literal text "null" in any letter case as empty. "NULL" returns True, while
    ''' " null " returns False because that comparison does not trim.
    ''' </summary>
    Public Function IsDBNullOrNothingOrEmptyOrNull(ByVal Value As Object) As Boolean
        If Value Is DBNull.Value OrElse Value Is Nothing Then
            Return True
        ElseIf Value.ToString.Trim = "" OrElse Value.ToString.ToLower = "null" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like SQL ISNULL: the value is returned unchanged unless it is DBNull or Nothing.
    ''' IsNull(DBNull.Value, 0) gives 0.
    ''' </summary>
    Public Function IsNull(ByVal Value As Object, ByVal ReturnValue As Object) As Object
        If Not IsDBNullOrNothing(Value) Then
            Return Value
        End If
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Also replaces text that is blank after trimming, so IsNullOrEmpty("  ", "x") gives "x",
    ''' while IsNull would return the spaces.
    ''' </summary>
    Public Function IsNullOrEmpty(ByVal Value As Object, ByVal ReturnValue As Object) As Object
        If Not IsDBNullOrNothingOrEmpty(Value) Then
            Return Value
        End If
        Return ReturnValue
    End Function

#End Region


End Class
