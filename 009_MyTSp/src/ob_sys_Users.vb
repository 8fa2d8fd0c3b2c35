Imports MyLibUtils.MyMsgBox

''' <summary>
''' Holds one user record as a set of GenProperty fields and moves it between the form and the
''' database through three stored procedures. ReadData loads the row, and SaveData writes it back.
''' cmdSave and cmdExit compare the local edits and the current server row, ask the user what to do,
''' and report the outcome through return values and the two events.
''' </summary>
Public Class ob_sys_Users

    ''' <summary>
    ''' Supplies the connection string copied into mConn in the constructor and the command timeout
    ''' used by SaveData.
    ''' </summary>
    Public oUser As MyTSpLibP.CUser
    Private mprcView As String = "prc_sys_Users_ViewOne"
    Private mprcUpdate As String = "prc_sys_Users_UpdateOne"
    Private mprcInsert As String = "prc_sys_Users_Insert"
    ''' <summary>
    ''' Result of the last SaveData call made from cmdSave or cmdExit, also passed on through
    ''' SetbDataSaved.
    ''' </summary>
    Private mDataSaved As Boolean
    ''' <summary>
    ''' Tells the listener whether the form may close; cmdSave resets it to False and cmdExit resets
    ''' it to True before deciding.
    ''' </summary>
    Event SetbForceExit(value As Boolean)
    Event SetbDataSaved(value As Boolean)
    ''' <summary>
    ''' Every GenProperty field, in column order; SetMarker, EmptyRec and both change checks walk
    ''' this list, so a field left out of it is never reset or compared.
    ''' </summary>
    Private arGenProp As New ArrayList
    ''' <summary>
    ''' Opened and closed inside each database call rather than held open, so the object keeps no
    ''' live connection between calls.
    ''' </summary>
    Private mConn As New SqlClient.SqlConnection
    Public u_id As New GenProperty("u_id", "", False) ''' ID;int(Auto Increment)
    Public u_login As New GenProperty("u_login", "", True) ''' Login;varchar
    Public u_password As New GenProperty("u_password", "", True) ''' Password;varchar
    Public u_first_name As New GenProperty("u_first_name", "", True) ''' First Name;nvarchar
    Public u_last_name As New GenProperty("u_last_name", "", True) ''' Last Name;nvarchar
    Public u_phone As New GenProperty("u_phone", "", True) ''' Phone No;varchar
    Public u_role As New GenProperty("u_role", 1, True) ''' Role;int
    Public u_status As New GenProperty("u_status", 0, True) ''' Status;int
    ''' <summary>
    ''' Now() runs when the object is constructed, so the default is the construction time;
    ''' SetWrokParm sends neither date, so both change only when ReadData loads them.
    ''' </summary>
    Public u_cr_date As New GenProperty("u_cr_date", Now(), False) ''' Create Date;datetime
    Public u_md_date As New GenProperty("u_md_date", Now(), False) ''' Modify Date;datetime
    Public u_cy_id As New GenProperty("u_cy_id", 0, True) ''' Country Code;int
    Public u_theme As New GenProperty("u_theme", "", True) ''' Theme;varchar
    Public u_cy_reg As New GenProperty("u_cy_reg", "", True) ''' Country Code;nvarchar
    Public u_badcount As New GenProperty("u_badcount", 0, True) ''' Bad Count;int
    Public u_usetheme As New GenProperty("u_usetheme", False, True) ''' Use Theme;bit
    ''' <summary>
    ''' Receives the name of the first changed property found by Is_DataChanged and is cleared at
    ''' the start of each check; nothing in this class reads it.
    ''' </summary>
    Private cDataChanged As String

    ''' <summary>
    ''' Each read runs ReadDataAgain against the database, so reading this property costs a round
    ''' trip; it returns 0 (no server change), 1 (server values differ) or 2 (row gone).
    ''' </summary>
    Public ReadOnly Property IsDataServerChanged() As Integer
        Get
            IsDataServerChanged = Is_DataServerChanged()
        End Get
    End Property
    ''' <summary>
    ''' 1 if any checked property has a local change, else 0; no database access.
    ''' </summary>
    Public ReadOnly Property IsDataChanged() As Integer
        Get
            IsDataChanged = Is_DataChanged()
        End Get
    End Property

    ''' <summary>
    ''' The connection string is copied, not shared, so later changes to oUser.Conn do not reach
    ''' mConn.
    ''' </summary>
    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)
        Me.oUser = _oUser
        mConn.ConnectionString = Me.oUser.Conn.ConnectionString

        ' Each field must be registered here for the list-based members to see it.
        arGenProp.Clear()
        arGenProp.Add(u_id)
        arGenProp.Add(u_login)
        arGenProp.Add(u_password)
        arGenProp.Add(u_first_name)
        arGenProp.Add(u_last_name)
        arGenProp.Add(u_phone)
        arGenProp.Add(u_role)
        arGenProp.Add(u_status)
        arGenProp.Add(u_cr_date)
        arGenProp.Add(u_md_date)
        arGenProp.Add(u_cy_id)
        arGenProp.Add(u_theme)
        arGenProp.Add(u_cy_reg)
        arGenProp.Add(u_badcount)
        arGenProp.Add(u_usetheme)
    End Sub
    ''' <summary>
    ''' Loads the row for u_id.aValue into the aValue side of every property and returns the number
    ''' of rows read; 0 means the record no longer exists and leaves all values as they were.
    ''' </summary>
    Public Function ReadData() As Integer
        ' Opened outside the Try, so a failed Open throws before the Finally and there is no
        ' connection to close.
        mConn.Open()
        Try
            Dim mcmd As New SqlClient.SqlCommand(mprcView, mConn)
            mcmd.CommandType = CommandType.StoredProcedure

            Dim mParam As SqlClient.SqlParameter
            mParam = mcmd.Parameters.Add("@m_ID", SqlDbType.Int)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = u_id.aValue

            Dim mDR As SqlClient.SqlDataReader
            mDR = mcmd.ExecuteReader(CommandBehavior.Default)
            Dim mCount As Integer = 0
            Do While mDR.Read
                ' Only the first row is copied; any further rows are just counted, so a result of
                ' 2 still leaves the first row's values in place.
                If mCount = 0 Then
                    u_id.aValue = mDR.Item("u_id") '' ID;int(Auto Increment)
                    ' ToString turns a database NULL into an empty string before Trim; the
                    ' nvarchar columns below are assigned without conversion or trimming.
                    u_login.aValue = mDR.Item("u_login").ToString().Trim() '' Login;varchar
                    u_password.aValue = mDR.Item("u_password").ToString().Trim() '' Password;varchar
                    u_first_name.aValue = mDR.Item("u_first_name") '' First Name;nvarchar
                    u_last_name.aValue = mDR.Item("u_last_name") '' Last Name;nvarchar
                    u_phone.aValue = mDR.Item("u_phone").ToString().Trim() '' Phone No;varchar
                    u_role.aValue = mDR.Item("u_role") '' Role;int
                    u_status.aValue = mDR.Item("u_status") '' Status;int
                    u_cr_date.aValue = mDR.Item("u_cr_date") '' Create Date;datetime
                    u_md_date.aValue = mDR.Item("u_md_date") '' Modify Date;datetime
                    u_cy_id.aValue = mDR.Item("u_cy_id") '' Country Code;int
                    u_theme.aValue = mDR.Item("u_theme").ToString().Trim() '' Theme;varchar
                    u_cy_reg.aValue = mDR.Item("u_cy_reg") '' Country Code;nvarchar
                    u_badcount.aValue = mDR.Item("u_badcount") '' Bad Count;int
                    u_usetheme.aValue = mDR.Item("u_usetheme") '' Use Theme;bit
                End If
                mCount += 1
            Loop
            mDR.Close()
            mDR.Dispose()
            mcmd.Dispose()
            ' The caller treats this count as "found" when it is above zero, e.g. cmdSave's Cancel
            ' branch.
            ReadData = mCount
        Finally
            mConn.Close()
        End Try
        ' Runs only when no exception escaped, and also after a zero-row read, so the current
        ' values become the baseline for later change checks.
        SetMarker()
    End Function
    ''' <summary>
    ''' Same query as ReadData, but it fills the sValue side and calls no SetMarker, so local edits
    ''' in aValue stay untouched while the server copy is refreshed. It has no declared return type,
    ''' so it returns Object and Is_DataServerChanged converts it with CInt.
    ''' </summary>
    Private Function ReadDataAgain()
        mConn.Open()
        Try
            Dim mcmd As New SqlClient.SqlCommand(mprcView, mConn)
            mcmd.CommandType = CommandType.StoredProcedure

            Dim mParam As SqlClient.SqlParameter
            mParam = mcmd.Parameters.Add("@m_ID", SqlDbType.Int)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = u_id.aValue

            Dim mDR As SqlClient.SqlDataReader
            mDR = mcmd.ExecuteReader(CommandBehavior.Default)
            Dim mCount As Integer = 0
            Do While mDR.Read
                If mCount = 0 Then
                    u_id.sValue = mDR.Item("u_id") '' ID;int(Auto Increment)
                    u_login.sValue = mDR.Item("u_login").ToString().Trim() '' Login;varchar
                    u_password.sValue = mDR.Item("u_password").ToString().Trim() '' Password;varchar
                    u_first_name.sValue = mDR.Item("u_first_name") '' First Name;nvarchar
                    u_last_name.sValue = mDR.Item("u_last_name") '' Last Name;nvarchar
                    u_phone.sValue = mDR.Item("u_phone").ToString().Trim() '' Phone No;varchar
                    u_role.sValue = mDR.Item("u_role") '' Role;int
                    u_status.sValue = mDR.Item("u_status") '' Status;int
                    u_cr_date.sValue = mDR.Item("u_cr_date") '' Create Date;datetime
                    u_md_date.sValue = mDR.Item("u_md_date") '' Modify Date;datetime
                    u_cy_id.sValue = mDR.Item("u_cy_id") '' Country Code;int
                    u_theme.sValue = mDR.Item("u_theme").ToString().Trim() '' Theme;varchar
                    u_cy_reg.sValue = mDR.Item("u_cy_reg") '' Country Code;nvarchar
                    u_badcount.sValue = mDR.Item("u_badcount") '' Bad Count;int
                    u_usetheme.sValue = mDR.Item("u_usetheme") '' Use Theme;bit
                End If
                mCount += 1
            Loop
            mDR.Close()
            mDR.Dispose()
            mcmd.Dispose()
            ReadDataAgain = mCount
        Finally
            mConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes the record with the update procedure, or with the insert procedure when m_AddNew is
    ''' True, and returns True only when the procedure reports more than zero affected rows; SQL
    ''' errors are shown to the user and yield False.
    ''' </summary>
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' A False from ValidateData stops the save before the connection is opened.
        If Not ValidateData() Then
            SaveData = False
            Exit Function
        End If
        Dim mcmd As New SqlClient.SqlCommand
        Dim mRecordsAffected As Integer
        mConn.Open()

        If Not m_AddNew Then
            mcmd.CommandText = mprcUpdate
            Dim mParam1 As SqlClient.SqlParameter
            mParam1 = mcmd.Parameters.Add("@m_ID", SqlDbType.Int)
            mParam1.Direction = ParameterDirection.Input
            mParam1.Value = u_id.aValue

            ' Adds the shared field parameters after @m_ID and before the output parameters, so
            ' update and insert send the same column values.
            SetWrokParm(mcmd)

            Dim mParam99 As SqlClient.SqlParameter
            mParam99 = mcmd.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            mParam99.Direction = ParameterDirection.Output
            mParam99.Value = 0

            mcmd.CommandType = CommandType.StoredProcedure
            mcmd.Connection = mConn
            ' Timeout comes from the user object rather than the connection, so it applies to each
            ' save command.
            mcmd.CommandTimeout = oUser.ConnectionTimeout

            Try
                mcmd.ExecuteNonQuery()
                ' The procedure's own output count decides success, not the return value of
                ' ExecuteNonQuery.
                mRecordsAffected = mcmd.Parameters("@o_recordsAffected").Value
            Catch ex As SqlClient.SqlException
                Dim mSqlError As SqlClient.SqlException
                mSqlError = ex
                Select Case mSqlError.Number
                    ' SQL Server error 2601 is a duplicate key in a unique index, shown as a short
                    ' "already in database" message; other SQL errors go to MyErrorBox, and
                    ' mRecordsAffected stays 0 in both cases, so SaveData returns False.
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                    Case Else
                        MyErrorBox(mSqlError, 0)
                End Select
            End Try

        Else
            mcmd.CommandText = mprcInsert
            Dim mParam1 As SqlClient.SqlParameter
            mParam1 = mcmd.Parameters.Add("@m_ID", SqlDbType.Int)
            mParam1.Direction = ParameterDirection.Input
            ' 0 is sent for the key of a new row; the server's id comes back in @New_ID.
            mParam1.Value = 0

            SetWrokParm(mcmd)

            Dim mParam99 As SqlClient.SqlParameter
            mParam99 = mcmd.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            mParam99.Direction = ParameterDirection.Output
            mParam99.Value = 0

            Dim mParam100 As SqlClient.SqlParameter
            mParam100 = mcmd.Parameters.Add("@New_ID", SqlDbType.Int)
            mParam100.Direction = ParameterDirection.Output
            mParam100.Value = 0

            mcmd.CommandType = CommandType.StoredProcedure
            mcmd.Connection = mConn
            mcmd.CommandTimeout = oUser.ConnectionTimeout

            Try
                mcmd.ExecuteNonQuery()
                mRecordsAffected = mcmd.Parameters("@o_recordsAffected").Value
                ' Storing the new id makes later ReadData, change checks and updates work on the
                ' row just inserted.
                u_id.aValue = mcmd.Parameters("@New_ID").Value
            Catch ex As SqlClient.SqlException
                Dim mSqlError As SqlClient.SqlException
                mSqlError = ex
                Select Case mSqlError.Number
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                    Case Else
                        MyErrorBox(mSqlError, 0)
                End Select
            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try
        End If

        ' SaveData calls no SetMarker and does not re-read, so the properties' change state after
        ' a save is whatever SetMarker or ReadData last set.
        mcmd.Dispose()
        mConn.Close()

        If mRecordsAffected > 0 Then
            SaveData = True
        Else
            SaveData = False
        End If
    End Function
    Private Sub SetWrokParm(ByRef cmd1 As SqlClient.SqlCommand)
        Dim mParam2 As SqlClient.SqlParameter
        mParam2 = cmd1.Parameters.Add("@m_u_login", SqlDbType.VarChar)
        mParam2.Direction = ParameterDirection.Input
        mParam2.Value = u_login.aValue

        Dim mParam3 As SqlClient.SqlParameter
        mParam3 = cmd1.Parameters.Add("@m_u_password", SqlDbType.VarChar)
        mParam3.Direction = ParameterDirection.Input
        mParam3.Value = u_password.aValue

        Dim mParam4 As SqlClient.SqlParameter
        mParam4 = cmd1.Parameters.Add("@m_u_first_name", SqlDbType.NVarChar)
        mParam4.Direction = ParameterDirection.Input
        mParam4.Value = u_first_name.aValue

        Dim mParam5 As SqlClient.SqlParameter
        mParam5 = cmd1.Parameters.Add("@m_u_last_name", SqlDbType.NVarChar)
        mParam5.Direction = ParameterDirection.Input
        mParam5.Value = u_last_name.aValue

        Dim mParam6 As SqlClient.SqlParameter
        mParam6 = cmd1.Parameters.Add("@m_u_phone", SqlDbType.VarChar)
        mParam6.Direction = ParameterDirection.Input
        mParam6.Value = u_phone.aValue

        Dim mParam7 As SqlClient.SqlParameter
        mParam7 = cmd1.Parameters.Add("@m_u_role", SqlDbType.Int)
        mParam7.Direction = ParameterDirection.Input
        mParam7.Value = u_role.aValue

        Dim mParam8 As SqlClient.SqlParameter
        mParam8 = cmd1.Parameters.Add("@m_u_status", SqlDbType.Int)
        mParam8.Direction = ParameterDirection.Input
        mParam8.Value = u_status.aValue

        Dim mParam11 As SqlClient.SqlParameter
        mParam11 = cmd1.Parameters.Add("@m_u_cy_id", SqlDbType.Int)
        mParam11.Direction = ParameterDirection.Input
        mParam11.Value = u_cy_id.aValue

        Dim mParam12 As SqlClient.SqlParameter
        mParam12 = cmd1.Parameters.Add("@m_u_theme", SqlDbType.VarChar)
        mParam12.Direction = ParameterDirection.Input
        mParam12.Value = u_theme.aValue

        Dim mParam13 As SqlClient.SqlParameter
        mParam13 = cmd1.Parameters.Add("@m_u_cy_reg", SqlDbType.NVarChar)
        mParam13.Direction = ParameterDirection.Input
        mParam13.Value = u_cy_reg.aValue

        Dim mParam14 As SqlClient.SqlParameter
        mParam14 = cmd1.Parameters.Add("@m_u_badcount", SqlDbType.Int)
        mParam14.Direction = ParameterDirection.Input
        mParam14.Value = u_badcount.aValue

        Dim mParam15 As SqlClient.SqlParameter
        mParam15 = cmd1.Parameters.Add("@m_u_usetheme", SqlDbType.Bit)
        mParam15.Direction = ParameterDirection.Input
        mParam15.Value = u_usetheme.aValue


    End Sub

    ''' <summary>
    ''' Calls SetMarker on each registered property; ReadData and EmptyRec call it after loading
    ''' values, and it is public so a caller can set a new baseline after filling the fields itself.
    ''' </summary>
    Public Sub SetMarker()
        For Each oGenProp As GenProperty In arGenProp
            oGenProp.SetMarker()
        Next
    End Sub
    ''' <summary>
    ''' Resets every registered property with SetDefaVal, then marks the result, so a freshly
    ''' emptied record reports no local change.
    ''' </summary>
    Public Sub EmptyRec()
        For Each oGenProp As GenProperty In arGenProp
            oGenProp.SetDefaVal()
        Next
        SetMarker()
    End Sub
    ''' <summary>
    ''' Handles a save without closing: returns True unless the user chooses to stay after a failed
    ''' save or a refresh. For an existing record, both the local check and the server check run
    ''' first. A local change with no server change saves directly. A server change (1) asks to
    ''' overwrite, refresh or do nothing. A deleted row (2) shows a message and raises
    ''' SetbForceExit(True).
    ''' </summary>
    Public Function cmdSave(Optional ByVal m_AddNew As Boolean = False) As Boolean
        Dim mrez As MsgBoxResult
        Dim m_DataServerChanged As Integer
        If Not m_AddNew Then
            Dim m_DataChanged As Integer = Me.IsDataChanged
            ' The server check runs even when nothing changed locally, because a changed server
            ' row still leads to the overwrite prompt below.
            m_DataServerChanged = Me.IsDataServerChanged
            cmdSave = True
            ' Both events are reset to False before any branch, so the listener never keeps flags
            ' from an earlier call.
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            If m_DataChanged = 0 Then
                Select Case m_DataServerChanged
                    ' Nothing changed on either side: no save, and the result stays True.
                    Case 0
                    Case 1
                        mrez = MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbNewLine), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton3)
                        Select Case mrez
                            Case MsgBoxResult.No
                            ' Yes overwrites the server row with the local values even though
                            ' nothing was edited locally.
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        Return False
                                    End If
                                End If
                            Case MsgBoxResult.Cancel
                                ' Cancel reloads the row; if it is gone the form is told to exit,
                                ' otherwise False keeps the form open on the refreshed data.
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                        RaiseEvent SetbForceExit(True)
                End Select
            Else
                Select Case m_DataServerChanged
                    Case 0
                        mDataSaved = SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If Not mDataSaved Then
                            If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                Return False
                            End If
                        End If
                    Case 1
                        mrez = MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbNewLine), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton3)
                        Select Case mrez
                            Case MsgBoxResult.No
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        Return False
                                    End If
                                End If
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                        RaiseEvent SetbForceExit(True)
                End Select
            End If
        Else
            ' A new record has no server row yet, so only the local check runs, and it saves only
            ' when IsDataChanged is 1; with no edits the result is True with SetbDataSaved(False).
            Dim m_DataChanged As Integer = Me.IsDataChanged
            cmdSave = True
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            If m_DataChanged = 1 Then
                mDataSaved = SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                If Not mDataSaved Then
                    ' Default button 2 makes No the preselected answer; No returns False so the
                    ' form stays open with the unsaved data.
                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        RaiseEvent SetbForceExit(True)
                    Else
                        Return False
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Decides whether the form may close, returning True to allow it. SetbForceExit starts as True
    ''' and is set back to False only on the paths that return False. The same 0/1/2 server codes as
    ''' in cmdSave drive the prompts, with an extra "Save?" question when there are local edits.
    ''' </summary>
    Public Function cmdExit(Optional ByVal m_AddNew As Boolean = False) As Boolean
        Dim mrez As MsgBoxResult
        Dim m_DataServerChanged As Integer
        If Not m_AddNew Then
            Dim m_DataChanged As Integer = Me.IsDataChanged
            m_DataServerChanged = Me.IsDataServerChanged
            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            If m_DataChanged = 0 Then
                Select Case m_DataServerChanged
                    Case 0
                    Case 1
                        ' Without local edits, a server change only offers a reload; this prompt
                        ' is not application-modal, unlike the others.
                        mrez = MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Read data from server again?", vbNewLine), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                        Select Case mrez
                            Case MsgBoxResult.No
                            Case MsgBoxResult.Yes
                                ' After a reload that finds the row, False keeps the form open to
                                ' show the fresh values; a missing row lets the form close.
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                                    Return True
                                Else
                                    RaiseEvent SetbForceExit(False)
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                        Return True
                End Select
            Else
                mrez = MyMsgBox(String.Format("Data has been changed!{0}Save?", vbNewLine), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal)
                If mrez = MsgBoxResult.Yes Then
                    Select Case m_DataServerChanged
                        Case 0
                            mDataSaved = SaveData(m_AddNew)
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If Not mDataSaved Then
                                ' Here the test is for No, but the default button is also No, so
                                ' pressing Enter keeps the form open, the same outcome as in
                                ' cmdSave.
                                If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                    RaiseEvent SetbForceExit(False)
                                    Return False
                                End If
                            End If
                        Case 1
                            mrez = MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbNewLine), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton3)
                            Select Case mrez
                                Case MsgBoxResult.No
                                Case MsgBoxResult.Yes
                                    mDataSaved = SaveData(m_AddNew)
                                    RaiseEvent SetbDataSaved(mDataSaved)
                                    If Not mDataSaved Then
                                        If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                            RaiseEvent SetbForceExit(False)
                                            Return False
                                        End If
                                    End If
                                Case MsgBoxResult.Cancel
                                    ' A missing row after Cancel falls through to the final True,
                                    ' so the form closes without saving.
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        Return False
                                    End If
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                            Return True
                    End Select
                Else
                    ' The user declined to save, but a server change still offers a reload before
                    ' closing; a deleted row here only shows the message and the form closes.
                    Select Case m_DataServerChanged
                        Case 0
                        Case 1
                            mrez = MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Read data from server again?", vbNewLine), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                            Select Case mrez
                                Case MsgBoxResult.No
                                Case MsgBoxResult.Yes
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        Return False
                                    End If
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
                    End Select
                End If
            End If
        Else
            Dim m_DataChanged As Integer = Me.IsDataChanged
            ' The server check is skipped for a new record, so only the local change state
            ' matters.
            m_DataServerChanged = 0
            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            If m_DataChanged = 1 Then
                mrez = MyMsgBox(String.Format("Data has been changed!{0}Save?", vbNewLine), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal)
                If mrez = MsgBoxResult.Yes Then
                    mDataSaved = SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    If Not mDataSaved Then
                        If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbNewLine), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            RaiseEvent SetbForceExit(False)
                            Return False
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns 1 as soon as one property with ToCheck set reports aChanged, and stops there, so
    ''' cDataChanged ends up holding at most one name; an empty list gives 0.
    ''' </summary>
    Private Function Is_DataChanged() As Integer
        Dim mrezult As Integer = 0
        cDataChanged = ""
        For Each oGenProp As GenProperty In arGenProp
            If oGenProp.ToCheck AndAlso oGenProp.aChanged Then
                mrezult = 1
                cDataChanged &= oGenProp.Name
                Exit For
            End If
        Next
        Is_DataChanged = mrezult
    End Function
    ''' <summary>
    ''' Refreshes the server copy with ReadDataAgain. Zero rows gives 2. Otherwise it gives 1 if any
    ''' checked property reports sChanged, else 0. For example, if another user edited u_phone, that
    ''' property's sChanged makes the result 1.
    ''' </summary>
    Private Function Is_DataServerChanged() As Integer    ''0 - nothing changed ; 1 - values changed ; 2 - record deleted
        If CInt(ReadDataAgain()) > 0 Then
            Is_DataServerChanged = 0
            For Each oGenProp As GenProperty In arGenProp
                If oGenProp.ToCheck AndAlso oGenProp.sChanged Then
                    Is_DataServerChanged = 1
                    Exit For
                End If
            Next
        Else
            Is_DataServerChanged = 2
        End If
    End Function
    ''' <summary>
    ''' Returns True as written, so SaveData always goes on to the database; a False here would stop
    ''' the save before any connection is opened.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim mRezult As Boolean = True
        Return mRezult
    End Function
End Class
