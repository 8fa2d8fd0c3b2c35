' CUser holds one user's session state and rights constants, and keeps that user's layout
' preferences in the database through stored procedures. Each preference is a row addressed by an
' aria, a setare and the user value dbu_ID. ReadDateTimeSettings loads seven date, time and
' weekday values through Read_DateTimeSettings and falls back to current-culture patterns for any
' that are empty. WriteDateTimeSettings and DeleteDateTimeSettings act on the same seven pairs,
' and the CultureInfo pair is handled on its own. Every command shares Conn, ConnectionTimeout and
' dbu_ID, and reports a SqlException through MyMsgBox or MyErrorBox, which both hand off to
' oMyMsgBox.
Imports System.Data.SqlClient

Imports LibXML
Imports LibTXT
Imports LibINI
Imports System.Xml
Imports LibMsg

Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data.SqlTypes

Partial Public Class CUser
    Inherits System.ComponentModel.Component

    Private isInTeste As Boolean

    ' GRANT SELECT,INSERT,UPDATE,DELETE on DATABASE::La8.06.LibP.
    ' basic rights
    Public Const nLvlSELECT As Integer = 0
    ''' <summary>
    ''' Rights levels are consecutive integers: the basic ones run from 0 to 4 and the further ones
    ''' from 5 to 7.
    ''' </summary>
    Public Const nLvlINSERT As Integer = 1
    Public Const nLvlUPDATE As Integer = 2
    Public Const nLvlDELETE As Integer = 3
    Public Const nLvlPRINT As Integer = 4
    ' seriuos rights

    Public Const nLvlR1 As Integer = 5
    Public Const nLvlR2 As Integer = 6
    Public Const nLvlR3 As Integer = 7


    'app log
    Private Const UN As String = "V6Lxz3YVCajO"
    Private Const UP As String = "CMzUY8EbWNIL"
    Private Const UC As String = "5LNbHt7ByP4CIGVrsd4ffYi7bFVIYRPSROV0IK56b53DUAjWDRJPHaVQD0vP8PsOjkQOOg3Yj+XkAtqozDS/I8rSpLnPjQiGwoyje+BkUCajQq6OSB3nblVpNeAzhJZNCDBKDXdDthg="
    Private Const ACCLENGTH As Integer = 500

    ' constante definite pe baza de date

    ' stored procedures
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
    'end StoreProcedures


    Private mADauthenticated As Boolean
    Private mAuthentication As Integer

    Public Event Eroare As EroareEventHandler
    Public Event OnTimerMessage As OnTimerMessageEventHandler
    ' seteaza si le salveaza in colectia SetariINI sa nu fie nevoie sa fie sterse in destructor
    Public Event NeedSaveINI As NeedSaveINIEventHandler
    Public Event HaltMessage As HaltMessageEventHandler 'cazuri grave PLEASE NOTIFY please contact and give this information on last mentioned phone number



#Region "Layout settings (Date, time, currency etc.Formating )"

    '  LibP constante
    '-----------------------------------------------------------------------------
    '   stored procedures
    ''' <summary>
    ''' Unlike the procedure-name constants above, both layout procedure names are fields. They must
    ''' hold a name before any layout read or write, because every such command takes its text from
    ''' them.
    ''' </summary>
    Private mprcLayoutSettings_Read As String = "prcLayoutSettings_Read"
    '-----------------------------------------------------------------------------

    '   LibP private declarations
    ''' <summary>
    ''' Defaults to the short date pattern plus " HH:mm:ss" when no value is stored.
    ''' </summary>
    Private mDateTimeDisplayFormat As String = "dd.MM.yyyy HH:mm:ss"


    ''' <summary>
    ''' The database stores this flag as the text "true" or "false", and ReadDateTimeSettings treats
    ''' any other stored text as False.
    ''' </summary>
    Private mWeekdaysDisplayFormat As Boolean

    '-----------------------------------------------------------------------------

#End Region ' Layout settings (Date, time, currency etc.Formatting )

#Region "CultureInfo setting for .NET Application"

#Region "CultureInfo LibP constants"
#End Region

#Region "CultureInfo LibP private declarations"
    ''' <summary>
    ''' Only the SystemCultureInfo property reads or sets this field; the layout read and write
    ''' methods below never load or save it, unlike mCultureInfo.
    ''' </summary>
    Private _systemCultureInfo As String

    ''' <summary>
    ''' Because it is ReadOnly, it can be assigned only in a constructor or in its declaration, so
    ''' it stays fixed for the life of the instance.
    ''' </summary>
    Public readonly InstanceID As Integer
    ''' <summary>
    ''' Shared fields have one copy for every CUser in the process, while InstanceID belongs to a
    ''' single instance.
    ''' </summary>
    Private Shared NextInstanceID As Integer = 0
    Private Shared ClassInstanceCount As Long = 0


    Private mConn As SqlClient.SqlConnection

#End Region ' CultureInfo LibP private declarations

#End Region

    ' for each user !!!
    ' User private declaration
    Private mUIsSysadmin As Boolean
    Private mUIsDBUser As Boolean
    Private mULogginName As String
    Private mUPassword As String
    Private mUuid As Integer
    Private mUserCookie As String

    Private _uUseSkins As Boolean
    Private _useOnlineUpdate As Integer


    Private mmConnectString As String
    Public Server As String
    Public defdb As String
    Public mDB As String
    Public Sections As List(Of LibINI.Node)

    Public cApplication As String



    Private mURights As String
    Private mURights2 As String

    ' userrights
    Private mdbu_ID As String 'varchar(64)
    Private mdbu_uid As Int16
    Private mdbu_sid As String
    Private mdbu_acc As String
    Private mdbu_acc2 As String
    Private mdbu_channels As Integer
    Private mdbu_channelsOriginal As Integer
    Private mdbu_isrole As Int16
    Private mdbu_isuser As Int16
    Private mdbu_nume As String
    Private mdbu_functie As String
    Private mdbu_pass As DateTime
    Private mdbu_birthdate As DateTime
    Private mdbu_change As Boolean
    Private mdbu_Unume As String
    Private mdbu_status As Int16
    Private mdbu_passw As String
    Private mdbu_badcount As Int16
    Private mdbu_cr_date As DateTime
    Private mdbu_md_date As DateTime
    'received data recGrupCod mRol
    '-----------------------------------------------------------------------------
#Region "LicentaProgram Declarations"
    ' licenta program
    '---------------------------------------------------------------------------
    Private merrorMessages As String

    Private misL As Boolean
    Private misCGM As Boolean
    Private misIM As Boolean
    Private mNrDaysBefore As Integer

    '--------------
    Private _useMyTSp As Integer
    Private _useFensaTec As Integer
    '--------------------
    Private mCurDate As Date
    Private mEDate As Date
    Private misLK As Integer
    '-----
    Private mLname As String
    Private mLserial As String
    Public Event OnUseRadioZetaChanged As OnUseRadioZetaChangedEventHandler

    Private _doNotShowHelpTips As Boolean


    Public Event DoNotShowHelpTipsChanged As DoNotShowHelpTipsChangedEventHandler
#End Region ' LicentaProgram Declarations

End Class


#Region "Temporary class classes"

Partial Public Class CUser

    ''' <summary>
    ''' When no title is given, it builds one from the product name, so a product named Foo gets the
    ''' title "Foo Message". It then passes prompt, buttons, title and timeout on to oMyMsgBox. A
    ''' Timeout of 0 is passed through as it is, and the result comes back from oMyMsgBox.
    ''' </summary>
    Public Function MyMsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OKOnly, Optional ByVal Title As Object = Nothing, Optional ByVal Timeout As Integer = 0) As MsgBoxResult
        If Title Is Nothing Then
            Title = Application.ProductName & " Message"
        End If
        Return oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, Nothing)
    End Function 'MyMsgBox

    ''' <summary>
    ''' Overload resolution picks this version when a SqlException is passed, as the catch blocks in
    ''' the layout methods do; both overloads pass 0 as the second argument.
    ''' </summary>
    Public Function MyErrorBox(ByVal ex As SqlException) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function 'MyErrorBox

    ''' <summary>
    ''' Handles every exception that is not typed as SqlException at the call site.
    ''' </summary>
    Public Function MyErrorBox(ByVal ex As Exception) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function 'MyErrorBox

End Class


#End Region ' Temporary classes

'########################## ReadWrite_DateTimeSettings #############################
Partial Class CUser

#Region "Read Date & Time properties"

    '   Date
    Public Property DateDispalyFormat() As String
        Get
            Return mDateDispalyFormat
        End Get
        Set(ByVal Value As String)
            mDateDispalyFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' The setters of these format properties change only the in-memory value. Nothing reaches the
    ''' database until WriteDateTimeSettings runs, and a later ReadDateTimeSettings overwrites
    ''' whatever was set here.
    ''' </summary>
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
    ''' Each read of this property queries the database instead of using the cached field. It is
    ''' True when the user has no Date/DisplayFormat row or the value is null or empty, and also
    ''' after a failed read, because that path returns an empty string too.
    ''' </summary>
    Public ReadOnly Property IsUsingSystemDateTimeFormat() As Boolean
        Get
            Dim cResult As String = Read_DateTimeSettings("Date", "DisplayFormat")
            If cResult = "" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Makes seven round trips, one for each aria/setare pair, and falls back setting by setting,
    ''' so a user can end up with a mix of stored and system values. It returns True even when reads
    ''' fail, because a failure shows up only as a message box and an empty result.
    ''' </summary>
    Public Function ReadDateTimeSettings() As Boolean
        Dim cResult As String

        ' default system format
        Dim dtSysDateTimeFromat As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim cSystemDateTimeFromat As String = dtSysDateTimeFromat.ShortDatePattern
        ' The appended time part uses HH, a 24-hour clock, whatever the culture's own time pattern
        ' is.
        Dim cSystemDateTimeFromat_SQL As String = dtSysDateTimeFromat.ShortDatePattern & " HH:mm:ss"
        Dim cSystemTimeFromat As String = dtSysDateTimeFromat.LongTimePattern
        Dim cSystemTimeFromatS As String = dtSysDateTimeFromat.ShortTimePattern


        ' #1 Date  (DisplayFormat, MaskFormat)
        cResult = Read_DateTimeSettings("Date", "DisplayFormat")
        ' An empty result means there is no row, the value is null or empty, or the read raised a
        ' SqlException; each of these cases takes the system pattern.
        If cResult <> "" Then
            mDateDispalyFormat = cResult
        Else
            mDateDispalyFormat = cSystemDateTimeFromat
        End If

        cResult = Read_DateTimeSettings("Date", "MaskFormat")
        If cResult <> "" Then
            mDateMaskEditFormat = cResult
        Else
            mDateMaskEditFormat = cSystemDateTimeFromat
        End If
        ' #2 DateTime (DisplayFormat, MaskFormat)
        cResult = Read_DateTimeSettings("DateTime", "DisplayFormat")
        If cResult <> "" Then
            mDateTimeDisplayFormat = cResult
        Else
            mDateTimeDisplayFormat = cSystemDateTimeFromat_SQL
        End If

        cResult = Read_DateTimeSettings("DateTime", "MaskFormat")
        If cResult <> "" Then
            mDateTimeMaskEditFormat = cResult
        Else
            mDateTimeMaskEditFormat = cSystemDateTimeFromat_SQL
        End If

        ' #3 Time
        cResult = Read_DateTimeSettings("Time", "LongTimeFormat")
        If cResult <> "" Then
            mLongTimeFormat = cResult
        Else
            mLongTimeFormat = cSystemTimeFromat
        End If
        ' #4 ShortTime
        cResult = Read_DateTimeSettings("Time", "ShortTimeFormat")
        If cResult <> "" Then
            mShortTimeFormat = cResult
        Else
            mShortTimeFormat = cSystemTimeFromatS
        End If

        ' #5 WeekdaysDisplayFormat
        If Read_DateTimeSettings("Weekdays", "WeekdaysFormat") = "true" Then
            mWeekdaysDisplayFormat = True
        Else
            mWeekdaysDisplayFormat = False
        End If

        Return True

    End Function

    Private Function Read_DateTimeSettings(ByVal _aria As String, ByVal _setare As String) As String

        Dim cResult As String

        Dim cmd As New SqlCommand
        Dim prmInput As SqlParameter
        Dim dsData As New DataSet
        Dim da As New System.Data.SqlClient.SqlDataAdapter

        cmd.CommandText = mprcLayoutSettings_Read

        prmInput = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _aria

        prmInput = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _setare

        prmInput = cmd.Parameters.Add("@user", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        ' Every layout row is addressed by this user value together with aria and setare, so each
        ' user reads and writes separate settings.
        prmInput.Value = dbu_ID 'UserID

        cmd.CommandType = CommandType.StoredProcedure
        ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, so this
        ' read also works when Conn is closed.
        cmd.Connection = Conn 'SqlConnection1
        cmd.CommandTimeout = ConnectionTimeout

        Try
            da.SelectCommand = cmd
            da.Fill(dsData)

            If IsDatasetUsableAndTableIndexWithRecords(dsData, 0) Then
                With dsData.Tables(0).Rows(0)

                    ' The DBNull and Nothing checks both turn a missing value into an empty
                    ' string; any other value is converted to String by the assignment below.
                    If .Item("valoare") Is DBNull.Value Then
                        cResult = ""
                    ElseIf .Item("valoare") Is Nothing Then
                        cResult = ""
                    Else
                        cResult = .Item("valoare")
                    End If

                End With
            Else
                cResult = ""
            End If

        Catch ex As SqlException
            cResult = ""
            Select Case ex.Number
                ' Number 2601 is SQL Server's duplicate-key error for a unique index. It gets a
                ' short critical message, while every other SQL error gets the full error box.
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(ex)
            End Select

        Finally
            ' The Finally block releases the command, adapter and dataset whether or not the read
            ' failed. Disposing the command leaves Conn as it is, since every other method shares
            ' that connection.
            cmd.Dispose()
            da.Dispose()
            dsData.Dispose()

        End Try

        Return cResult

    End Function

    ''' <summary>
    ''' Saves all seven in-memory values, even if they are only system fallbacks loaded by
    ''' ReadDateTimeSettings. After that, later reads treat them as stored values, and
    ''' IsUsingSystemDateTimeFormat returns False once a nonempty Date display format has been
    ''' saved. The result of each write is ignored, so this method returns True even when some
    ''' writes fail.
    ''' </summary>
    Public Function WriteDateTimeSettings() As Boolean

        Write_DateTimeSettings("Date", "DisplayFormat", mDateDispalyFormat)
        Write_DateTimeSettings("Date", "MaskFormat", mDateMaskEditFormat)
        Write_DateTimeSettings("DateTime", "DisplayFormat", mDateTimeDisplayFormat)
        Write_DateTimeSettings("DateTime", "MaskFormat", mDateTimeMaskEditFormat)
        Write_DateTimeSettings("Time", "LongTimeFormat", mLongTimeFormat)
        Write_DateTimeSettings("Time", "ShortTimeFormat", mShortTimeFormat)
        ' IIf returns an Object, and it is passed on as String. Writing the lowercase literals
        ' keeps the value matching the exact "true" test in ReadDateTimeSettings.
        Write_DateTimeSettings("Weekdays", "WeekdaysFormat", IIf(mWeekdaysDisplayFormat, "true", "false"))


        Return True

    End Function

    ''' <summary>
    ''' Calls DeleteLayout for the same seven aria/setare pairs that WriteDateTimeSettings saves.
    ''' The in-memory fields stay unchanged until the next ReadDateTimeSettings, the results of
    ''' DeleteLayout are ignored, and the method returns True.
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
    ''' Sends one value to the layout write procedure. It returns True once ExecuteNonQuery
    ''' completes and False after a SqlException, whose message is shown first. The result does not
    ''' depend on the affected-row count, so a call that changes no row still returns True.
    ''' </summary>
    Private Function Write_DateTimeSettings(ByVal _aria As String, ByVal _setare As String, ByVal _valoare As String) As Boolean

        Dim blResult As Boolean

        Dim cmd As New SqlCommand
        Dim prmInput As SqlParameter

        cmd.CommandText = mprcLayoutSettings_Write

        prmInput = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _aria

        prmInput = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _setare


        ' @valoare is NText, unlike the VarChar key parameters, so the value can hold Unicode
        ' text.
        prmInput = cmd.Parameters.Add("@valoare", SqlDbType.NText)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _valoare

        prmInput = cmd.Parameters.Add("@user", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = dbu_ID 'UserID

        cmd.CommandType = CommandType.StoredProcedure
        ' Conn must already be open here, because ExecuteNonQuery, unlike the Fill used in the
        ' reads, does not open the connection itself. The InvalidOperationException raised on a
        ' closed connection is not a SqlException, so this handler does not catch it.
        cmd.Connection = Conn 'SqlConnection1
        cmd.CommandTimeout = ConnectionTimeout

        Try
            Dim recordCount As Object = cmd.ExecuteNonQuery
            blResult = True
        Catch ex As SqlException
            blResult = False
            Select Case ex.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(ex)
            End Select

        Finally
            cmd.Dispose()

        End Try

        Return blResult

    End Function

#End Region ' DateTime Settings (Read & Write)


#Region "CultureInfo Declarations"

    ''' <summary>
    ''' This property is in-memory only; ReadCultureInfoSettings and WriteCultureInfoSettings move
    ''' the value to and from the database.
    ''' </summary>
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


#End Region

    ''' <summary>
    ''' Stores whatever the read returns, so a missing setting or a failed read leaves CultureInfo
    ''' as an empty string. Unlike the date settings, there is no system fallback here, and the
    ''' method returns True in every case.
    ''' </summary>
    Public Function ReadCultureInfoSettings() As Boolean

        mCultureInfo = Read_CultureInfoSettings("CultureInfo", "CultureInfo")

        Return True

    End Function

    ''' <summary>
    ''' Runs the same query as Read_DateTimeSettings with CultureInfo/CultureInfo as the pair. Only
    ''' DBNull is mapped to an empty string here; any other value is converted straight to String.
    ''' </summary>
    Private Function Read_CultureInfoSettings(ByVal _aria As String, ByVal _setare As String) As String

        Dim cResult As String

        Dim cmd As New SqlCommand
        Dim prmInput As SqlParameter
        Dim dsData As New DataSet
        Dim da As New System.Data.SqlClient.SqlDataAdapter

        cmd.CommandText = mprcLayoutSettings_Read

        prmInput = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _aria

        prmInput = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _setare

        prmInput = cmd.Parameters.Add("@user", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = dbu_ID 'UserID

        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = Conn 'SqlConnection1
        cmd.CommandTimeout = ConnectionTimeout

        Try

            da.SelectCommand = cmd
            da.Fill(dsData)

            If IsDatasetUsableAndTableIndexWithRecords(dsData, 0) Then
                With dsData.Tables(0).Rows(0)
                    If .Item("valoare") Is DBNull.Value Then
                        cResult = ""
                    Else
                        cResult = .Item("valoare")
                    End If
                End With
            Else
                cResult = ""
            End If

        Catch ex As SqlException
            cResult = ""
            Select Case ex.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(ex)
            End Select

        Finally
            cmd.Dispose()
            da.Dispose()
            dsData.Dispose()
        End Try

        Return cResult

    End Function

    ''' <summary>
    ''' Unlike WriteDateTimeSettings, this passes back the success flag of the underlying write, so
    ''' False means a SqlException was shown.
    ''' </summary>
    Public Function WriteCultureInfoSettings() As Boolean

        Return Write_CultureInfoSettings("CultureInfo", "CultureInfo", mCultureInfo)

    End Function

    ''' <summary>
    ''' Uses the same parameter layout as Write_DateTimeSettings: VarChar aria and setare, an NText
    ''' value, and the user taken from dbu_ID.
    ''' </summary>
    Private Function Write_CultureInfoSettings(ByVal _aria As String, ByVal _setare As String, ByVal _valoare As String) As Boolean

        Dim blResult As Boolean

        Dim cmd As New SqlCommand
        Dim prmInput As SqlParameter

        cmd.CommandText = mprcLayoutSettings_Write

        prmInput = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _aria

        prmInput = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _setare

        prmInput = cmd.Parameters.Add("@valoare", SqlDbType.NText)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = _valoare

        prmInput = cmd.Parameters.Add("@user", SqlDbType.VarChar)
        prmInput.Direction = ParameterDirection.Input
        prmInput.Value = dbu_ID 'UserID

        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = Conn 'SqlConnection1
        cmd.CommandTimeout = ConnectionTimeout

        Try
            Dim recordCount As Object = cmd.ExecuteNonQuery
            blResult = True
        Catch ex As SqlException
            blResult = False
            Select Case ex.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical)
                Case Else
                    MyErrorBox(ex)
            End Select

        Finally
            cmd.Dispose()


        End Try

        Return blResult

    End Function

    ''' <summary>
    ''' Public, so it works for any aria/setare pair of the current user, and its procedure name is
    ''' a literal instead of a field. It returns True once ExecuteNonQuery completes and False after
    ''' showing a SqlException, with no special case for error 2601.
    ''' </summary>
    Public Function DeleteLayout(ByVal mAria As String, ByVal mSetare As String) As Boolean
        Dim cmd As New SqlCommand
        Dim prmInput As SqlParameter

        Dim tmpTrans As String = ""
        Try
            cmd.CommandText = "prcLayoutSettings_Delete"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = Conn
            cmd.CommandTimeout = ConnectionTimeout

            prmInput = cmd.Parameters.Add("@aria", SqlDbType.VarChar)
            prmInput.Direction = ParameterDirection.Input
            prmInput.Value = mAria

            prmInput = cmd.Parameters.Add("@setare", SqlDbType.VarChar)
            prmInput.Direction = ParameterDirection.Input
            prmInput.Value = mSetare

            prmInput = cmd.Parameters.Add("@user", SqlDbType.VarChar)
            prmInput.Direction = ParameterDirection.Input
            prmInput.Value = dbu_ID 'UserID

            ' Like the writes, this needs Conn to be open already, because ExecuteNonQuery does
            ' not open the connection.
            cmd.ExecuteNonQuery()

            ' A Return inside Try still runs the Finally block, so the command is disposed on the
            ' success path and on the error path alike.
            Return True
        Catch ex As SqlException
            MyErrorBox(ex)
            Return False
        Finally
            cmd.Dispose()
        End Try
    End Function

End Class
