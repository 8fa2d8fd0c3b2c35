' Runs the user component's database work against SQL Server: record locking, the default channel,
' update folders, the linked sales person, birthday greetings and the stored app version. Most
' calls go through the shared connection mConn and stored procedures. Methods that call
' ExecuteNonQuery on mConn need it to be open already. ClearDefaChannel and GetSalesPersonFromUser
' instead open their own connection from mConnectString. Most failures are copied into
' merrorMessages, shown through MyErrorBox and announced by raising Eroare. Values read back are
' cached in fields such as mDefaultChannel, _updateDirClient and the sales account fields.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Configuration
Imports LibMsg.CMsg
Imports LibINI.INIManager
Imports MyLibAD
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors

Partial Public Class CUser : Inherits Component

#Region "Variables"

    'jan2019
    'sep2023
#End Region

#Region "Lock/Unlock"


    ''' <summary>
    ''' Asks the LockIt procedure to lock the record cRecID for the current login and cookie, and
    ''' returns its code as enumLock. A negative code means another session holds the lock. With
    ''' bAskMe, frmLock shows who holds it and since when. Cancel returns the negative code, Ignore
    ''' returns LockReadOnly, and any other dialog result calls LockIt again. bRO is only handed to
    ''' the dialog.
    ''' </summary>
    Public Function LockRecord(ByVal cRecID As String,
                               ByVal cLockType As String,
                               ByVal bRO As Boolean,
                               Optional ByVal bAskMe As Boolean = True,
                               Optional nTimes As Integer = 0) As enumLock
        Dim prm As SqlParameter
        Dim mRez As enumLock
        Dim nCount As Integer = 0

        ' Cleared up front so that a caller reading merrorMessages afterwards sees only this
        ' call's failure.
        merrorMessages = ""

        Dim cmd As New SqlCommand("LockIt", mConn)     'all login must be maded in LockIt proc
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = ConnectionTimeout

        prm = cmd.Parameters.Add("@TableName", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        ' The key sent is "##" followed by cRecID, so "AB123" is sent as "##AB123". UnLockRecord
        ' builds the same key and must stay in step with it.
        prm.Value = "##" & cRecID           'record cod (invoiceserie + nr doc)

        prm = cmd.Parameters.Add("@ULockType", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = cLockType   'lock type

        prm = cmd.Parameters.Add("@ULockLoggin", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = mULogginName    'current userLoggin

        prm = cmd.Parameters.Add("@ULockCookie", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = mUserCookie    'current userCookie

        ' Output parameters of variable length need an explicit size. These three describe the
        ' session holding the lock and are read only in the negative branch below.
        prm = cmd.Parameters.Add("@ULockedLoggin", SqlDbType.VarChar, 128) 'userLoggin who has lock this $cRecID object
        prm.Direction = ParameterDirection.Output

        prm = cmd.Parameters.Add("@ULockedCookie", SqlDbType.VarChar, 255)  'userCookie
        prm.Direction = ParameterDirection.Output

        prm = cmd.Parameters.Add("@ULockedWhen", SqlDbType.DateTime)    'userLock time
        prm.Direction = ParameterDirection.Output

        prm = cmd.Parameters.Add("@Rezultat", SqlDbType.Int) ' cod lock=0 do not neew lock/unlock
        prm.Direction = ParameterDirection.Output

        ' The procedure's RETURN value, not @Rezultat, decides the outcome of the loop.
        prm = cmd.Parameters.Add("@Result", SqlDbType.Int)   'TransactLocked | True | False | PermissionDenied | LoginInFromAnotherPlace | LockCancel)
        prm.Direction = ParameterDirection.ReturnValue

        Try
            While True
                ' Reset before each call so that if ExecuteNonQuery throws, the function returns
                ' LockCancel.
                mRez = enumLock.LockCancel
                cmd.ExecuteNonQuery()

                Dim nResult As Integer = CInt(cmd.Parameters("@Result").Value)
                ' The integer code is converted straight to enumLock, so the procedure's codes
                ' must match the enum's values.
                mRez = nResult

                If nResult < 0 Then
                    If bAskMe Then
                        Dim cLockedLoggin As String
                        Dim cLockedCookie As String
                        Dim mLockedWhen As DateTime

                        cLockedLoggin = cmd.Parameters("@ULockedLoggin").Value
                        cLockedCookie = cmd.Parameters("@ULockedCookie").Value
                        mLockedWhen = cmd.Parameters("@ULockedWhen").Value

                        Dim mShowMsg = "Record locked !" & vbCrLf & vbCrLf &
                                        "By: " & cLockedLoggin & vbCrLf &
                                        "At: " & mLockedWhen

                        Dim frm As New frmLock With {.ULoggin = cLockedLoggin, .UWhen = mLockedWhen, .UCookie = cLockedCookie, .fromUCookie = mUserCookie, .fromULoggin = mULogginName, .cn = mConn, .bReadOnly = bRO}
                        ' Any dialog result other than Cancel or Ignore falls through the Select,
                        ' so the loop calls LockIt again at once without the one-second wait.
                        Select Case frm.ShowDialog()

                            Case DialogResult.Cancel
                                Exit While

                            Case DialogResult.Ignore
                                mRez = enumLock.LockReadOnly
                                Exit While

                        End Select
                    Else

                        ' Without the dialog, nTimes > 0 allows nTimes retries after the first
                        ' call (nTimes = 2 gives at most three calls) and nTimes < 0 allows a
                        ' single call. With nTimes = 0 the loop ends only when LockIt returns a
                        ' non-negative result. Each next call waits a second.
                        If nTimes > 0 Then
                            nCount += 1

                            If nCount > nTimes Then
                                Exit While
                            End If

                        ElseIf nTimes < 0 Then

                            Exit While

                        End If
                        Threading.Thread.Sleep(1000)
                    End If
                Else
                    ' A zero or positive code ends the loop and is returned as the lock result.
                    Exit While
                End If
            End While

        Catch sqlExc As SqlException
            ' Only SqlException is caught here. Other exceptions propagate to the caller after the
            ' Finally block disposes the command.
            merrorMessages = sqlExc.ToString


            MyErrorBox(sqlExc)
            RaiseEvent Eroare()

        Finally
            cmd.Dispose()

        End Try

        Return mRez
    End Function

    ''' <summary>
    ''' Releases the lock that LockRecord took on the same cRecID for this login and cookie, and
    ''' returns UnLockIt's RETURN value. The result starts at -3 and stays there when any exception
    ''' is caught, so a failed call can be told apart from a code given by the procedure.
    ''' </summary>
    Public Function UnLockRecord(ByVal cRecID As String) As Integer

        merrorMessages = ""

        Dim nRez As Integer = -3
        Dim cmd As New SqlCommand("UnLockIt", mConn)
        Dim prm As SqlParameter

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = ConnectionTimeout

        prm = cmd.Parameters.Add("@TableName", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = "##" & cRecID

        prm = cmd.Parameters.Add("@ULockLoggin", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = mULogginName

        prm = cmd.Parameters.Add("@ULockCookie", SqlDbType.VarChar)
        prm.Direction = ParameterDirection.Input
        prm.Value = mUserCookie

        prm = cmd.Parameters.Add("@Rezultat", SqlDbType.Int)
        prm.Direction = ParameterDirection.Output

        prm = cmd.Parameters.Add("@Result", SqlDbType.Int)
        prm.Direction = ParameterDirection.ReturnValue

        Try
            cmd.ExecuteNonQuery()
            Dim nResult As Integer = CInt(cmd.Parameters("@Result").Value)
            nRez = nResult

        Catch sqlExc As SqlException
            merrorMessages = sqlExc.ToString


            MyErrorBox(sqlExc)
            RaiseEvent Eroare()

        Catch exc As Exception
            merrorMessages = exc.ToString

            MyErrorBox(exc)
            RaiseEvent Eroare()
        End Try

        Return nRez
    End Function
    ''' <summary>
    ''' Reads pp_locktimes from the first row of sys_PasswordPolicy. Returns -1 when the table has
    ''' no rows or the query fails. An error here is reported through oMyMsgBox rather than
    ''' MyErrorBox.
    ''' </summary>
    Private Function GetLockTimes() As Integer
        Dim nLockTimes As Integer = -1
        Dim dts As New DataSet
        Dim myAdapter As New SqlDataAdapter
        Dim cmd As New SqlCommand("SELECT pp_locktimes from dbo.sys_PasswordPolicy", mConn)
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = ConnectionTimeout

        Try
            myAdapter.SelectCommand = cmd
            myAdapter.Fill(dts)

            If IsDatasetUsableAndTableIndexWithRecords(dts, 0) Then
                nLockTimes = CInt(dts.Tables(0).Rows(0).Item("pp_locktimes"))
            End If

        Catch exc As Exception
            merrorMessages = exc.ToString

            oMyMsgBox.MsgError(exc, vbCrLf & "CUser.reg law")
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
            myAdapter.Dispose()
            dts.Dispose()
        End Try

        Return nLockTimes
    End Function
#End Region

    ''' <summary>
    ''' send msg to mConn user by calling procSendMsg [by Explicit SQL Stmn from cn object]
    ''' </summary>
    ''' <param name="toUsers">destination userLoggin</param>
    ''' <param name="toCookies">destination userCookie</param>
    ''' <param name="toUIDs">destination UID</param>
    ''' <param name="fromUser">source userLoggin</param>
    ''' <param name="fromCookie">sourece userCookie</param>
    ''' <param name="fromUID">sender UID</param>
    ''' <param name="cMsgType">"message" | "SystemMessage" | other</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SendMessageToUser(ByVal toUsers() As String,
                                     ByVal toCookies() As String,
                                     ByVal toUIDs() As String,
                                     ByVal fromUser As String,
                                     ByVal fromCookie As String,
                                     ByVal fromUID As String,
                                     Optional ByVal cMsgType As String = "message") As Boolean
        ' All the work happens in the modal frmMesaj. The form gets the recipient arrays, the
        ' sender data, the message type and mConn, and its bResult is read after the dialog closes
        ' and returned unchanged.
        Dim frm As New frmMesaj
        Dim bRez As Boolean = False

        frm.toUsLoggin = toUsers
        frm.toUsCookie = toCookies
        frm.toUsUID = toUIDs
        frm.fromULoggin = fromUser
        frm.fromUCookie = fromCookie
        frm.fromUID = fromUID
        frm.MsgType = cMsgType
        frm.cn = mConn

        frm.ShowDialog()
        bRez = frm.bResult

        Return bRez
    End Function

#Region "Default Channel"
    Public Sub SetDefaChannel(Optional ByVal pDefaultChannel As String = "")
        Dim mDefaultChannelLocal As String = pDefaultChannel

        Dim cmd As New SqlCommand
        Dim prm As SqlParameter

        If mDefaultChannelLocal = "" Then
            Dim dts As New DataSet
            Dim myAdapter As New SqlDataAdapter
            cmd.CommandText = mprcUsers_ViewOne_ChannelsAcc
            cmd.CommandTimeout = ConnectionTimeout

            prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = dbu_ID

            cmd.Connection = mConn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = ConnectionTimeout

            Try
                myAdapter.SelectCommand = cmd
                myAdapter.Fill(dts, "Channels")

                ' The dialog opens only if Fill succeeded. A SqlException skips it and leaves
                ' everything unchanged.
                Dim sd As New frmSetUserDefaChannel(dts, mDefaultChannel)
                If sd.ShowDialog = DialogResult.OK Then
                    mDefaultChannelLocal = sd.ID

                    If mDefaultChannel <> mDefaultChannelLocal Then
                        ' The same command object is reused. Its connection and CommandType stay
                        ' as set above, while the text and parameters are swapped for the set
                        ' procedure.
                        cmd.CommandText = mprcUsers_SetDefaChannel
                        cmd.Parameters.Clear()

                        prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
                        prm.Direction = ParameterDirection.Input
                        prm.Value = dbu_ID

                        prm = cmd.Parameters.Add("@m_dbu_defach", SqlDbType.VarChar)
                        prm.Direction = ParameterDirection.Input
                        prm.Value = mDefaultChannelLocal

                        prm = cmd.Parameters.Add("@Result", SqlDbType.Int)
                        prm.Direction = ParameterDirection.Output

                        cmd.ExecuteNonQuery()

                        ' @Result is compared late-bound as an Object. A value of 1 or more counts
                        ' as success, while 0 or a negative code leaves mDefaultChannel unchanged
                        ' and shows the error box.
                        If cmd.Parameters("@Result").Value > 0 Then
                            mDefaultChannel = mDefaultChannelLocal
                        Else
                            MsgBox("Error setting Default Channel info!", MsgBoxStyle.Critical)
                        End If

                    End If

                End If

            Catch sqlExc As SqlException
                merrorMessages = sqlExc.ToString

                MyErrorBox(sqlExc)
                RaiseEvent Eroare()

            Finally
                myAdapter.Dispose()
                cmd.Dispose()
                dts.Dispose()
            End Try

        Else
            Try
                ' Example: with mDefaultChannel "A", the argument "A" makes no database call,
                ' while "B" saves B and caches it when the procedure reports success.
                If mDefaultChannel <> mDefaultChannelLocal Then
                    cmd.Connection = mConn
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandTimeout = ConnectionTimeout

                    cmd.CommandText = mprcUsers_SetDefaChannel
                    cmd.Parameters.Clear()

                    prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
                    prm.Direction = ParameterDirection.Input
                    prm.Value = dbu_ID

                    prm = cmd.Parameters.Add("@m_dbu_defach", SqlDbType.VarChar)
                    prm.Direction = ParameterDirection.Input
                    prm.Value = mDefaultChannelLocal

                    prm = cmd.Parameters.Add("@Result", SqlDbType.Int)
                    prm.Direction = ParameterDirection.Output

                    cmd.ExecuteNonQuery()

                    If cmd.Parameters("@Result").Value > 0 Then
                        mDefaultChannel = mDefaultChannelLocal
                    Else
                        MsgBox("Error setting Default Channel info!", MsgBoxStyle.Critical)
                    End If

                End If

            Catch sqlExc As SqlException
                merrorMessages = sqlExc.ToString

                MyErrorBox(sqlExc)
                RaiseEvent Eroare()

            Finally
                cmd.Dispose()

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes an empty default channel for dbu_ID through the same set procedure and, on success,
    ''' empties mDefaultChannel. It opens a separate connection from mConnectString instead of using
    ''' mConn. The Open happens before the Try, so a connection failure reaches the caller rather
    ''' than merrorMessages and Eroare.
    ''' </summary>
    Public Sub ClearDefaChannel()
        Dim cmd As New SqlCommand
        Dim prm As SqlParameter
        Dim cn As New SqlConnection

        cn.ConnectionString = mConnectString
        cn.Open()

        Try
            cmd.Connection = cn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = ConnectionTimeout

            cmd.CommandText = mprcUsers_SetDefaChannel
            cmd.Parameters.Clear()

            prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = dbu_ID

            prm = cmd.Parameters.Add("@m_dbu_defach", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = ""

            prm = cmd.Parameters.Add("@Result", SqlDbType.Int)
            prm.Direction = ParameterDirection.Output

            cmd.ExecuteNonQuery()

            If cmd.Parameters("@Result").Value > 0 Then
                mDefaultChannel = ""
            Else
                MsgBox("Error clear Default Channel info!", MsgBoxStyle.Critical)
            End If

            cn.Close()

        Catch sqlExc As SqlException
            merrorMessages = sqlExc.ToString

            MyErrorBox(sqlExc)
            RaiseEvent Eroare()

        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads dbu_defach for dbu_ID straight from sys_dbUsers, trimmed, without touching the cached
    ''' mDefaultChannel. Returns an empty string when no row is found or the query fails. A
    ''' SqlException is shown twice, first by MsgBox and then by MyErrorBox.
    ''' </summary>
    Public Function GetDefaChannel() As String
        Dim nRez As String = ""
        Dim cmd As New SqlCommand
        Dim dts As New DataSet
        Dim myAdapter As New SqlDataAdapter

        cmd.CommandText = "SELECT dbu_defach FROM dbo.sys_dbUsers WHERE dbu_ID = @dbu_ID"
        ' If() sends an empty string when dbu_ID is Nothing, so the parameter always carries a
        ' value.
        cmd.Parameters.Add("@dbu_ID", SqlDbType.VarChar).Value = If(dbu_ID, "")
        cmd.Connection = mConn
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = ConnectionTimeout

        Try
            myAdapter.SelectCommand = cmd
            myAdapter.Fill(dts)

            If IsDatasetUsableAndTableIndexWithRecords(dts, 0) Then
                nRez = dts.Tables(0).Rows(0).Item("dbu_defach").ToString.Trim
            End If

        Catch sqlExc As SqlException
            merrorMessages = sqlExc.ToString

            MsgBox(sqlExc.ToString & vbCrLf & sqlExc.Message)
            MyErrorBox(sqlExc)
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
            myAdapter.Dispose()
            dts.Dispose()

        End Try

        Return nRez
    End Function

    ''' <summary>
    ''' return update dir at general level or Client level if exists
    ''' </summary>
    ''' <returns>update Dir</returns>
    ''' <remarks>ClientAdmin or Admin</remarks>
    Public Function ReadUpdateDir(ByVal mWhatDir As String) As String
        ' _updateDirClient holds the result for both "Client" and "Admin" requests and is cleared
        ' first, so a failed or unknown request leaves it empty.
        _updateDirClient = ""

        Dim cmd As New SqlCommand
        Dim dts As New DataSet
        Dim myAdapter As New SqlDataAdapter
        Dim cField As String = ""
        Dim bGeneral As Boolean = False

        ' Only the exact strings "Client" and "Admin" pick a column, and the column name
        ' concatenated into the SQL comes only from these two literals. Any other value, including
        ' a different letter case, returns an empty string with no query.
        If mWhatDir = "Client" Then
            cField = "set_updDirClient"
        End If
        If mWhatDir = "Admin" Then
            cField = "set_updDirAdmin"
        End If

        If cField.Length > 0 Then
            cmd = New SqlCommand
            cmd.CommandText = "SELECT " & cField & " FROM sys_Setings"
            cmd.Connection = mConn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = ConnectionTimeout

            Try
                dts = New DataSet
                myAdapter.SelectCommand = cmd
                myAdapter.Fill(dts)

                If IsDatasetUsableAndTableIndexWithRecords(dts, 0) Then
                    ' Only the first row of sys_Setings is used.
                    _updateDirClient = dts.Tables(0).Rows(0).Item(cField)
                Else
                    _updateDirClient = ""
                End If

            Catch sqlExc As SqlException
                merrorMessages = sqlExc.ToString

                MyErrorBox(sqlExc)
                RaiseEvent Eroare()
                _updateDirClient = ""
            Finally
                cmd.Dispose()
                myAdapter.Dispose()
                dts.Dispose()

            End Try

        Else
            _updateDirClient = ""

        End If

        Return _updateDirClient
    End Function

    ''' <summary>
    ''' Refreshes the cached mSalesAccountID, mSalesAccountName and mSalesAccountEmail from the
    ''' sales person linked to this user. When no row matches, all three become empty strings.
    ''' </summary>
    Public Sub RefeshSalesPersonFromUser()
        Dim myT As clsGetSalesPersonFromUser = GetSalesPersonFromUser()
        mSalesAccountID = myT.sp_ID
        mSalesAccountName = myT.sp_name
        mSalesAccountEmail = myT.sp_email
    End Sub


    ''' <summary>
    ''' Looks up the tblSalesPers row whose sp_dbu_ID equals dbu_ID, using its own connection from
    ''' mConnectString and a NOLOCK read. The first match is copied into a new
    ''' clsGetSalesPersonFromUser, and no match gives three empty strings.
    ''' </summary>
    Public Function GetSalesPersonFromUser() As clsGetSalesPersonFromUser
        Dim mRez As New clsGetSalesPersonFromUser
        Dim mcn As New SqlConnection
        Dim cmd As New SqlCommand
        Dim prm As SqlParameter
        Dim dts As New DataSet
        Dim myAdapter As New SqlDataAdapter

        Try
            mcn.ConnectionString = mConnectString
            mcn.Open()

            cmd.CommandText = "SELECT sp_ID, sp_name, sp_email FROM tblSalesPers WITH (NOLOCK) WHERE sp_dbu_ID = @sp_dbu_ID"
            cmd.CommandType = CommandType.Text
            cmd.Connection = mcn
            cmd.CommandTimeout = ConnectionTimeout

            prm = cmd.Parameters.Add("@sp_dbu_ID", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = dbu_ID

            myAdapter.SelectCommand = cmd
            myAdapter.Fill(dts)

            If IsDatasetUsableAndTableIndexWithRecords(dts, 0) Then
                mRez.sp_ID = CType(dts.Tables(0).Rows(0).Item("sp_ID"), String)
                mRez.sp_name = CType(dts.Tables(0).Rows(0).Item("sp_name"), String)
                mRez.sp_email = CType(dts.Tables(0).Rows(0).Item("sp_email"), String)
            Else
                mRez.sp_ID = ""
                mRez.sp_name = ""
                mRez.sp_email = ""
            End If

            mcn.Close()

        Catch exc As Exception
            ' Every exception is swallowed here without an error report. sp_ID and sp_email are
            ' set to empty strings, while sp_name keeps whatever it held.
            mRez.sp_ID = ""
            mRez.sp_email = ""

        Finally
            myAdapter.Dispose()
            cmd.Dispose()
            mcn.Dispose()
            dts.Dispose()

        End Try

        Return mRez
    End Function


    ''' <summary>
    ''' Returns True and shows the greeting form when today is the current user's birthday. It does
    ''' the same when today is a Monday and the birthday fell on the Saturday or Sunday just before
    ''' it in the same month. The check on other users then runs every time, whatever the result.
    ''' </summary>
    Public Function CheckBirthdate() As Boolean
        Dim bRez As Boolean
        Dim bMsgBirthDate As Boolean = False

        ' A birthdate equal to Nothing, the default DateTime, means none is known, so no greeting
        ' is shown.
        If mdbu_birthdate = Nothing Then
            bMsgBirthDate = False
        Else
            If Today.Month = mdbu_birthdate.Month Then
                If Today.Day = mdbu_birthdate.Day Then
                    bMsgBirthDate = True
                Else
                    If Today.DayOfWeek = DayOfWeek.Monday Then
                        ' Only the month and day of the birthdate are used, placed in the current
                        ' year. Example: birthday 8 June and today Monday 10 June gives 8 June
                        ' plus two days, which equals today, so the greeting shows.
                        Dim dGeneratedBirthdate As Date = DateSerial(Today.Year, mdbu_birthdate.Month, mdbu_birthdate.Day)

                        If dGeneratedBirthdate.AddDays(1) = Today Or
                            dGeneratedBirthdate.AddDays(2) = Today Then
                            bMsgBirthDate = True
                        End If

                    End If
                End If
            End If
        End If

        bRez = bMsgBirthDate
        If bMsgBirthDate Then
            ShowLaMultiAni()
        End If

        CheckIsSomeoneBirthdate()

        Return bRez
    End Function

    ''' <summary>
    ''' Collects active users other than the current one whose dbu_info1 holds a birthday, using the
    ''' same today-or-weekend-before-Monday rule as CheckBirthdate. All matches are shown together
    ''' in one frmLaMultiAni list.
    ''' </summary>
    Private Sub CheckIsSomeoneBirthdate()
        Dim ListaLaMulti As New ArrayList
        Dim ds As New DataSet
        Dim myAdapter As New SqlDataAdapter
        ' Filters rows to: not the current dbu_ID, a non-empty dbu_info1, dbu_status 0 and
        ' dbu_isuser non-zero.
        Dim cmd As New SqlCommand("SELECT dbu_nume, dbu_functie, dbu_info1 from dbo.sys_dbUsers WHERE dbu_ID <> @dbu_ID and dbu_info1 <> '' and dbu_status = 0 and dbu_isuser <> 0", mConn)
        Dim nSomeoneBirthdate As Long = 0
        Dim dSomeoneBirthdate As DateTime
        Dim bMsgBirthDate As Boolean = False

        cmd.Parameters.Add("@dbu_ID", SqlDbType.VarChar).Value = If(dbu_ID, "")
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = ConnectionTimeout

        Try
            myAdapter.SelectCommand = cmd
            myAdapter.Fill(ds, 0)

            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    bMsgBirthDate = False

                    Try
                        ' dbu_info1 is read as a DateTime tick count. Text that Val cannot parse
                        ' gives 0, and so does a failed conversion, so the row is skipped below. A
                        ' tick count beyond DateTime's range throws in the next step and is caught
                        ' by the outer handler, which ends the loop.
                        nSomeoneBirthdate = CLng(Val(dr.Item("dbu_info1")))
                    Catch exc As Exception
                        nSomeoneBirthdate = 0
                    End Try

                    If nSomeoneBirthdate > 0 Then
                        dSomeoneBirthdate = New DateTime(nSomeoneBirthdate)

                        If Today.Month = dSomeoneBirthdate.Month Then
                            If Today.Day = dSomeoneBirthdate.Day Then
                                bMsgBirthDate = True
                            Else
                                If Today.DayOfWeek = DayOfWeek.Monday Then
                                    Dim dGeneratedBirthdate As Date = DateSerial(Today.Year, dSomeoneBirthdate.Month, dSomeoneBirthdate.Day)

                                    If dGeneratedBirthdate.AddDays(1) = Today Or
                                        dGeneratedBirthdate.AddDays(2) = Today Then
                                        bMsgBirthDate = True
                                    End If

                                End If
                            End If
                        End If
                    End If


                    ' mName gets dbu_nume, mFullName gets dbu_functie, and mBirthdate gets this
                    ' year's date of the birthday.
                    If bMsgBirthDate Then
                        Dim z As New ZiuaLui

                        'complete obj here
                        z.mName = dr.Item("dbu_nume")
                        z.mFullName = dr.Item("dbu_functie")
                        z.mBirthdate = DateSerial(Today.Year, dSomeoneBirthdate.Month, dSomeoneBirthdate.Day)


                        ListaLaMulti.Add(z)
                    End If

                Next
            End If

        Catch exc As Exception

        Finally
            cmd.Dispose()
            myAdapter.Dispose()
            ds.Dispose()

        End Try

        ' Any exception in the query or the loop is swallowed above, so rows added before it are
        ' still shown here. With no rows, no form opens.
        If ListaLaMulti.Count > 0 Then
            Using frm As New frmLaMultiAni(ListaLaMulti)
                frm.TopMost = True
                frm.ShowDialog()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Shows the greeting form topmost without a list; CheckBirthdate uses this for the current
    ''' user's own birthday.
    ''' </summary>
    Private Sub ShowLaMultiAni()
        Using frm As New frmLaMultiAni()
            frm.TopMost = True
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Stores the app version for dbu_ID as text of the form "Client: x | Admin: y". Only the half
    ''' named by pAsClientAdmin is replaced, and the other half is kept from what ReadVersion
    ''' returned. Any value other than "Client" updates the Admin half. The result of SaveVersion is
    ''' not checked.
    ''' </summary>
    Public Sub SaveAppVersion(ByVal pVersion As String, ByVal pAsClientAdmin As String)
        Dim oVersion As String = ReadVersion()

        If oVersion.Trim <> "" Then
            If oVersion.IndexOf("|") <> -1 Then
                ' Example: stored "Client: 1.2 | Admin: 1.0" with pVersion "1.3" and "Client"
                ' gives "Client: 1.3 | Admin: 1.0". Only the first two pieces of the split are
                ' used, so text after a second "|" is dropped.
                Dim s() As String = oVersion.Split("|")

                If pAsClientAdmin = "Client" Then
                    oVersion = $"Client: {pVersion} | {s(1).Trim}"
                Else
                    oVersion = $"{s(0).Trim} | Admin: {pVersion}"
                End If
            Else

                ' Stored text without "|" is not parsed, and the other half is written as "no".
                If pAsClientAdmin = "Client" Then
                    oVersion = $"Client: {pVersion} | Admin: no"
                Else
                    oVersion = "Client: no | Admin: " & pVersion
                End If
            End If
        Else

            If pAsClientAdmin = "Client" Then
                oVersion = $"Client: {pVersion} | Admin: no"
            Else
                oVersion = "Client: no | Admin: " & pVersion
            End If

        End If

        SaveVersion(oVersion)
    End Sub

    ''' <summary>
    ''' Gets the stored version text from the 128-character output parameter of
    ''' prcUsers_GetAppVersions. Returns an empty string after a SqlException.
    ''' </summary>
    Private Function ReadVersion() As String
        Dim mRez As String
        Dim cmd As New SqlCommand
        Dim prm As SqlParameter

        Try
            cmd.CommandText = "prcUsers_GetAppVersions"
            cmd.CommandTimeout = ConnectionTimeout

            prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = dbu_ID

            prm = cmd.Parameters.Add("@m_dbu_info2", SqlDbType.VarChar, 128)
            prm.Direction = ParameterDirection.Output

            cmd.Connection = mConn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = ConnectionTimeout

            cmd.ExecuteNonQuery()
            mRez = cmd.Parameters("@m_dbu_info2").Value

        Catch sqlExc As SqlException
            mRez = ""
            merrorMessages = sqlExc.ToString

            MyErrorBox(sqlExc)
            RaiseEvent Eroare()

        Finally
            cmd.Dispose()

        End Try

        Return mRez
    End Function

    ''' <summary>
    ''' Writes pVersion through prcUsers_SetAppVersions. Returns True when the call completes
    ''' without a SqlException; any other exception reaches the caller after the command is
    ''' disposed.
    ''' </summary>
    Private Function SaveVersion(ByVal pVersion As String) As Boolean
        Dim bRez As Boolean
        Dim cmd As New SqlCommand
        Dim prm As SqlParameter

        Try
            cmd.CommandText = "prcUsers_SetAppVersions"
            cmd.CommandTimeout = ConnectionTimeout

            prm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = dbu_ID

            prm = cmd.Parameters.Add("@m_dbu_info2", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = pVersion

            cmd.Connection = mConn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = ConnectionTimeout

            cmd.ExecuteNonQuery()
            bRez = True

        Catch sqlExc As SqlException
            bRez = False
            merrorMessages = sqlExc.ToString

            MyErrorBox(sqlExc)
            RaiseEvent Eroare()

        Finally
            cmd.Dispose()

        End Try

        Return bRez
    End Function

#End Region

End Class
