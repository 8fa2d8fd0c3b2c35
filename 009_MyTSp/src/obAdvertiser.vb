' Holds one advertiser record in a set of GenProperty fields and moves it between an editing form
' and SQL Server through stored procedures. ReadData loads a row by adv_id into each field's
' aValue and marks that state, while EmptyRec resets every field to its default for a new record.
' Before saving or leaving, IsDataChanged compares the fields against that mark, and
' IsDataServerChanged re-reads the row into sValue to detect edits or deletion by others. cmdSave
' and cmdExit combine both results with message boxes, call SaveData for update or insert, and
' report the outcome to the host through the SetbForceExit and SetbDataSaved events. Each database
' call opens and closes the shared mConn itself.
Imports DevExpress.XtraEditors
Imports MyLibUtils.MyMsgBox
Public Class obAdvertiser
#Region "Events"
    ''' <summary>
    ''' Tells the host form whether it may close. cmdSave first raises it with False and cmdExit
    ''' first raises it with True, and later branches may raise it again with the opposite value.
    ''' </summary>
    Public Event SetbForceExit(ByVal value As Boolean)
    ''' <summary>
    ''' Both commands raise it with False at the start, then raise it again with the SaveData result
    ''' whenever a save is attempted.
    ''' </summary>
    Public Event SetbDataSaved(ByVal value As Boolean)
#End Region

#Region "Members"
    ''' <summary>
    ''' Supplies the connection string copied in the constructor and the command timeout used by
    ''' SaveData.
    ''' </summary>
    Public oUser As MyTSpLibP.CUser
    Private mprcView As String = "prcAdvertiser_ViewOne"
    Private mprcUpdate As String = "prcAdvertiser_UpdateOne"
    Private mprcInsert As String = "prcAdvertiser_Insert"
    Private mDataSaved As Boolean
    ''' <summary>
    ''' Lists every field property so that SetMarker, EmptyRec and both change checks can loop over
    ''' it. A new field declared below has no effect on those loops unless the constructor also adds
    ''' it here.
    ''' </summary>
    Private arGenProp As Collections.ArrayList = New Collections.ArrayList
    ''' <summary>
    ''' A single connection reused by every read and save. Each method opens it on entry and closes
    ''' it before returning.
    ''' </summary>
    Private mConn As New SqlClient.SqlConnection()

#End Region
    ''...Table fields Properties(from dbStructure to GenProperty)...
    Public adv_id As GenProperty = New GenProperty("adv_id", 0, False) '...Field not to be check for data change in frmDetail
    Public adv_cy_id As GenProperty = New GenProperty("adv_cy_id", 0, True)
    Public adv_name As GenProperty = New GenProperty("adv_name", "", True)
    Public adv_cui As GenProperty = New GenProperty("adv_cui", "", True)
    Public adv_link_id As GenProperty = New GenProperty("adv_link_id", "", True)
    Public adv_status As GenProperty = New GenProperty("adv_status", 0, True)
    ''' <summary>
    ''' Both dates start at Now when the object is built and are passed False as the third argument,
    ''' as adv_id is. They are read from the server but never sent back by SetWrokParm.
    ''' </summary>
    Public adv_cr_date As GenProperty = New GenProperty("adv_cr_date", Now, False)
    Public adv_md_date As GenProperty = New GenProperty("adv_md_date", Now, False)

    ''' <summary>
    ''' Copies the user's connection string and fills arGenProp. The order of the Add calls decides
    ''' which changed field Is_DataChanged finds first.
    ''' </summary>
    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)
        oUser = _oUser

        mConn.ConnectionString = oUser.Conn.ConnectionString
        arGenProp.Clear()
        arGenProp.Add(adv_id)
        arGenProp.Add(adv_cy_id)
        arGenProp.Add(adv_name)
        arGenProp.Add(adv_cui)
        arGenProp.Add(adv_link_id)
        arGenProp.Add(adv_status)
        arGenProp.Add(adv_cr_date)
        arGenProp.Add(adv_md_date)
    End Sub

#Region "Read/Save Data Functions"
    ''' <summary>
    ''' ...Read data in Database, self by ID, and fill Properties with values
    '''    Return Nr. of records found (0 if no record)
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadData() As Integer
        ' The connection is opened before the Try block, so if opening fails the exception leaves
        ' the method without reaching Finally or SetMarker.
        mConn.Open()
        Try
            Dim cmd1 As New SqlClient.SqlCommand(mprcView, mConn)
            cmd1.CommandType = CommandType.StoredProcedure
            Dim p01_m_id As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", System.Data.SqlDbType.Int)
            p01_m_id.Direction = ParameterDirection.Input
            ' Uses the current adv_id as the key, so the caller must set adv_id.aValue before
            ' calling.
            p01_m_id.Value = adv_id.aValue
            Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader(CommandBehavior.Default)
            Dim n As Integer = 0
            While dr1.Read
                ' Only the first row is copied into the fields, but n counts every row returned. A
                ' procedure that returns two rows therefore makes the method return 2.
                If n = 0 Then
                    adv_id.aValue = dr1.Item("adv_id")
                    adv_cy_id.aValue = dr1.Item("adv_cy_id")
                    adv_name.aValue = dr1.Item("adv_name")
                    ' ToString turns a DBNull into an empty string before Trim. The other columns
                    ' are assigned without conversion.
                    adv_cui.aValue = dr1.Item("adv_cui").ToString.Trim
                    adv_link_id.aValue = dr1.Item("adv_link_id").ToString.Trim
                    adv_status.aValue = dr1.Item("adv_status")
                    adv_cr_date.aValue = dr1.Item("adv_cr_date")
                    adv_md_date.aValue = dr1.Item("adv_md_date")

                End If
                n += 1
            End While
            dr1.Close() : dr1.Dispose()
            cmd1.Dispose()
            ReadData = n
        Finally
            mConn.Close()
        End Try
        ' Reached only after a successful read, because an exception skips it. Each field's marker
        ' is set from the values just loaded, the same step EmptyRec takes after resetting
        ' defaults.
        SetMarker()
    End Function
    '''<summary>
    ''' ...Read data from Server, self by ID and return Nr. of record found ( 1 or 0)
    '''</summary>
    Private Function ReadDataAgain()
        ' Runs the same view procedure with the same key as ReadData but writes into sValue. This
        ' leaves the user's pending aValue edits untouched and calls no SetMarker, so
        ' Is_DataServerChanged can compare the two states afterwards.
        mConn.Open()
        Try
            Dim cmd1 As New SqlClient.SqlCommand(mprcView, mConn)
            cmd1.CommandType = CommandType.StoredProcedure
            Dim p01_m_id As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", System.Data.SqlDbType.Int)
            p01_m_id.Direction = ParameterDirection.Input
            p01_m_id.Value = adv_id.aValue
            Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader(CommandBehavior.Default)
            Dim n As Integer = 0
            While dr1.Read
                If n = 0 Then
                    ' Filling sValue instead of aValue keeps this read separate from what the form
                    ' is editing.
                    adv_id.sValue = dr1.Item("adv_id")
                    adv_cy_id.sValue = dr1.Item("adv_cy_id")
                    adv_name.sValue = dr1.Item("adv_name")
                    adv_cui.sValue = dr1.Item("adv_cui").ToString.Trim
                    adv_link_id.sValue = dr1.Item("adv_link_id").ToString.Trim
                    adv_status.sValue = dr1.Item("adv_status")
                    adv_cr_date.sValue = dr1.Item("adv_cr_date")
                    adv_md_date.sValue = dr1.Item("adv_md_date")

                End If
                n += 1
            End While
            dr1.Close() : dr1.Dispose()
            cmd1.Dispose()
            ReadDataAgain = n
        Finally
            mConn.Close()
        End Try
    End Function
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' ValidateData is consulted first; when it returns False nothing is sent to the database.
        If ValidateData() = False Then
            SaveData = False
            Exit Function
        End If

        Dim cmd1 As New SqlClient.SqlCommand()
        Dim nRecordsAffected As Integer
        mConn.Open()
        ' Update path. The key goes in @m_ID, then the shared field parameters, then an output
        ' parameter that receives the affected row count.
        If m_AddNew = False Then
            cmd1.CommandText = mprcUpdate
            Dim p01_m_id As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", System.Data.SqlDbType.Int)
            p01_m_id.Direction = ParameterDirection.Input
            p01_m_id.Value = adv_id.aValue
            SetWrokParm(cmd1)
            Dim pN_O_RecordsAffected As SqlClient.SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", System.Data.SqlDbType.Int)
            pN_O_RecordsAffected.Direction = ParameterDirection.Output
            pN_O_RecordsAffected.Value = 0
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = mConn
            ' The timeout comes from the user object rather than from the connection defaults.
            cmd1.CommandTimeout = oUser.ConnectionTimeout
            Try
                cmd1.ExecuteNonQuery()
                ' Read only after ExecuteNonQuery succeeds. If an exception is caught,
                ' nRecordsAffected keeps its initial 0 and the method returns False.
                nRecordsAffected = cmd1.Parameters("@o_recordsAffected").Value
            Catch ex As SqlClient.SqlException
                Select Case ex.Number
                    ' SQL Server error 2601 is a duplicate key in a unique index, so it gets a
                    ' specific message. Any other SQL error is shown through the generic error
                    ' box.
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        ModuleUtilsMsgBox.MyErrorBox(ex, 0)
                End Select
            Catch ex As Exception
                ModuleUtilsMsgBox.MyErrorBox(ex, 0)
            End Try
        Else
            ' Insert path. @m_ID is sent as 0, and @New_ID is added as an extra output for the key
            ' of the inserted row.
            cmd1.CommandText = mprcInsert
            Dim p01_m_id As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", System.Data.SqlDbType.Int)
            p01_m_id.Direction = ParameterDirection.Input
            p01_m_id.Value = 0
            SetWrokParm(cmd1)
            Dim pN_O_RecordsAffected As SqlClient.SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", System.Data.SqlDbType.Int)
            pN_O_RecordsAffected.Direction = ParameterDirection.Output
            pN_O_RecordsAffected.Value = 0
            Dim pN_New_Id As SqlClient.SqlParameter = cmd1.Parameters.Add("@New_ID", System.Data.SqlDbType.Int)
            pN_New_Id.Direction = ParameterDirection.Output
            pN_New_Id.Value = 0
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = mConn
            cmd1.CommandTimeout = oUser.ConnectionTimeout
            Try
                cmd1.ExecuteNonQuery()
                nRecordsAffected = cmd1.Parameters("@o_recordsAffected").Value
                ' Writing the new key back into adv_id lets a later ReadData or update target the
                ' row just inserted.
                adv_id.aValue = cmd1.Parameters("@New_ID").Value
                ' A returned id of -1 is reported as a duplicate, just like SQL error 2601.
                If adv_id.aValue = -1 Then
                    MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                End If
            Catch ex As SqlClient.SqlException
                Select Case ex.Number
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        ModuleUtilsMsgBox.MyErrorBox(ex, 0)
                End Select
            Catch ex As Exception
                ModuleUtilsMsgBox.MyErrorBox(ex, 0)
            End Try
        End If
        cmd1.Dispose()
        mConn.Close()
        ' Example: if the update procedure sets @o_recordsAffected to 1, the result is True. If it
        ' sets 0 because no row matched, the result is False.
        If nRecordsAffected > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub SetWrokParm(ByRef cmd1 As SqlClient.SqlCommand)
        ''IF YOU ADD MORE WORK PARAMETERS , DO NOT FORGET TO SET Check=TRUE!!!
        Dim p_01 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_adv_cy_id", SqlDbType.Int)
        p_01.Direction = ParameterDirection.Input
        p_01.Value = adv_cy_id.aValue

        Dim p_02 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_adv_name", SqlDbType.NVarChar)
        p_02.Direction = ParameterDirection.Input
        p_02.Value = adv_name.aValue

        Dim p_03 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_adv_cui", SqlDbType.VarChar)
        p_03.Direction = ParameterDirection.Input
        p_03.Value = adv_cui.aValue

        Dim p_04 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_adv_link_id", SqlDbType.VarChar)
        p_04.Direction = ParameterDirection.Input
        p_04.Value = adv_link_id.aValue
        Dim p_05 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_adv_status", SqlDbType.Int)
        p_05.Direction = ParameterDirection.Input
        p_05.Value = adv_status.aValue
    End Sub
#End Region
#Region "Empty/IsDataChanged"
    ''' <summary>
    ''' Calls SetMarker on every field in arGenProp. ReadData and EmptyRec run it after loading
    ''' values.
    ''' </summary>
    Public Sub SetMarker()
        For Each gitem As GenProperty In arGenProp
            gitem.SetMarker()
        Next
    End Sub
    ''' <summary>
    ''' Resets each field to the default given at construction, then marks that state. A new record
    ''' therefore reports no local change until the user edits it, and the insert path of cmdSave
    ''' saves nothing before that.
    ''' </summary>
    Public Sub EmptyRec()
        For Each gitem As GenProperty In arGenProp
            gitem.SetDefaVal()
        Next
        SetMarker()
    End Sub
    ''' <summary>
    ''' 1 - Data from Form is changed, 0 - Data not changed, <see cref="cDataChanged"></see> -contains changed values
    ''' </summary>
    Public ReadOnly Property IsDataChanged() As Integer
        Get
            ' Recomputed on every read, and each read also overwrites cDataChanged.
            IsDataChanged = Is_DataChanged()
        End Get
    End Property
    ''' <summary>
    ''' 0 - Data on server ( database ) not changed, 1 - Data was changed on server
    ''' <para>2 - Record was deleted on server (sql)</para>
    ''' </summary>
    Public ReadOnly Property IsDataServerChanged() As Integer
        Get
            ' Each read performs a database query through ReadDataAgain and replaces all sValue
            ' contents. This is why cmdSave and cmdExit read it once into a local.
            IsDataServerChanged = Is_DataServerChanged()
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Holds the name of the first checked field found changed, or an empty string when none is. It
    ''' is rebuilt on each call to Is_DataChanged.
    ''' </summary>
    Private cDataChanged As String

#Region "cmdSave/cmdExit and other Events"
    ''' <summary>
    ''' Save Advertiser record, and notify frmDetail to exit, or not...
    ''' </summary>
    ''' <returns></returns>
    Public Function cmdSave(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' Edit path. Both checks run before any dialog, so the server comparison reflects the
        ' moment the user pressed save.
        If m_AddNew = False Then
            Dim IsDataChangedL As Integer = IsDataChanged
            Dim IsDataServerChangedL As Integer = IsDataServerChanged
            ' The default result is True. Only branches that keep the form open after a reload or
            ' a declined exit return False.
            cmdSave = True
            ' Resets both host flags so that only an explicit branch below can request an exit or
            ' report a save.
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            ' With no local edits, nothing is saved unless the server copy changed and the user
            ' chooses to overwrite.
            If IsDataChangedL = 0 Then
                Select Case IsDataServerChangedL
                    Case 0 'Server Record not changed
                        Exit Function
                    Case 1
                        ' Yes overwrites the server with the local values and No leaves both
                        ' untouched. Cancel, the default button, reloads from the server. If the
                        ' reload finds no row, the record is treated as deleted and the host is
                        ' told to exit. Otherwise False keeps the form open on the refreshed
                        ' values.
                        Select Case MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbCrLf), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                            Case MsgBoxResult.No
                                Exit Function
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If mDataSaved = False Then
                                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        Return False
                                    End If
                                End If
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            Else
                ' Local edits exist. Example: the user changed adv_name and the server row is
                ' unchanged, giving 1 and 0. SaveData then runs, and if it reports one row,
                ' SetbDataSaved(True) is raised and the result is True with SetbForceExit left
                ' False.
                Select Case IsDataServerChangedL
                    Case 0 'Server Record not changed
                        mDataSaved = SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If mDataSaved = False Then
                            If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                Return False
                            End If
                        End If
                    Case 1
                        Select Case MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbCrLf), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                            Case MsgBoxResult.No
                                Exit Function
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If mDataSaved = False Then
                                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        Return False
                                    End If
                                End If
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            End If
        Else
            ' Insert path. No server comparison is made because the row does not exist yet, and a
            ' save happens only when some checked field differs from its marked default.
            Dim IsDataChangedL As Integer = IsDataChanged
            cmdSave = True
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            If IsDataChangedL = 1 Then
                mDataSaved = SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                If mDataSaved = False Then
                    If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        RaiseEvent SetbForceExit(True)
                    Else
                        Return False
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Save Advertiser record if Data changed, notify frmDetail to exit if Record is Saved or Save not needed or return False
    ''' </summary>
    ''' <returns></returns>
    Public Function cmdExit(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' Edit path. Exit is requested at the start, and branches that must keep the form open
        ' raise SetbForceExit(False) and return False.
        If m_AddNew = False Then
            Dim IsDataChangedL As Integer = IsDataChanged    'If Data was modified...
            Dim IsDataServerChangedL As Integer = IsDataServerChanged
            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            ' No local edits. If the server copy changed, the user may reload, and a successful
            ' reload cancels the exit so the new values can be seen.
            If IsDataChangedL = 0 Then
                Select Case IsDataServerChangedL
                    Case 0 'Server Record not changed
                        Exit Function
                    Case 1
                        Select Case MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Read data from server again?", vbCrLf), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                            Case MsgBoxResult.No
                                Exit Function
                            Case MsgBoxResult.Yes
                                ' A reload that finds no row means the record was deleted. The
                                ' exit requested earlier then stays in effect.
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                Else
                                    RaiseEvent SetbForceExit(False)
                                    Return False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                End Select
            Else 'Data changed
                ' Local edits exist, so the user is asked whether to save before the server state
                ' is considered.
                Dim dlg As MsgBoxResult = MyMsgBox(String.Format("Data has been changed!{0}Save?", vbCrLf), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If dlg = MsgBoxResult.Yes Then
                    Select Case IsDataServerChangedL
                        Case 0 'Server Record not changed
                            mDataSaved = SaveData(m_AddNew)
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If mDataSaved = False Then
                                ' When the save fails, answering No cancels the exit. Answering
                                ' Yes leaves the earlier exit request in place and discards the
                                ' edits.
                                If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                    RaiseEvent SetbForceExit(False)
                                    Return False
                                End If
                            End If
                        Case 1
                            Select Case MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Overwrite?{0}{0}(Cancel = refresh data from server)", vbCrLf), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                                ' Declining the overwrite exits without saving, because
                                ' SetbForceExit(True) is still the last value raised.
                                Case MsgBoxResult.No
                                    Exit Function
                                Case MsgBoxResult.Yes
                                    mDataSaved = SaveData(m_AddNew)
                                    RaiseEvent SetbDataSaved(mDataSaved)
                                    If mDataSaved = False Then
                                        If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                            RaiseEvent SetbForceExit(False)
                                            Return False
                                        End If
                                    End If
                                ' Cancel reloads from the server and keeps the form open, unless
                                ' the row has been deleted, in which case the exit continues.
                                Case MsgBoxResult.Cancel
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        Return False
                                    End If
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                    End Select
                Else  ' Data not saved
                    ' The user declined to save. With an unchanged server copy the exit proceeds
                    ' and the edits are dropped, but a changed server copy still offers a reload.
                    Select Case IsDataServerChangedL
                        Case 0 'Server Record not changed
                        Case 1
                            Select Case MyMsgBox(String.Format("Data has been changed on server by somebody else !?{0}Read data from server again?", vbCrLf), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                                Case MsgBoxResult.No
                                    Exit Function
                                Case MsgBoxResult.Yes
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        Return False
                                    End If
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                    End Select
                End If
            End If
        Else
            ' Insert path. There is no server row to compare, so only local edits decide whether
            ' the user is asked to save.
            Dim IsDataChangedL As Integer = IsDataChanged   'If Data was modified...
            Dim IsDataServerChangedL As Integer = 0
            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            If IsDataChangedL = 1 Then
                If MyMsgBox(String.Format("Data has been changed!{0}Save?", vbCrLf), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    mDataSaved = SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    If mDataSaved = False Then
                        ' The default button is No, so pressing Enter after a failed save keeps
                        ' the form open.
                        If MyMsgBox(String.Format("Data not saved!{0}{0}Continue exiting?", vbCrLf), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            RaiseEvent SetbForceExit(False)
                            Return False
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Verify if Data in Dialog differrs from Data in table
    ''' </summary>
    ''' <returns> Return 1 if Data on Form iss changed, 0 if not changed</returns>
    Private Function Is_DataChanged() As Integer
        ' Starts at 0 and skips fields whose ToCheck is False. It stops at the first field whose
        ' aChanged is True, so cDataChanged receives at most one name.
        Is_DataChanged = 0
        cDataChanged = ""
        For Each gItem As GenProperty In arGenProp
            If gItem.ToCheck Then
                If gItem.aChanged Then
                    Is_DataChanged = 1
                    cDataChanged += gItem.Name
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Verify if Data in Table differrs from Data in Dialog
    ''' </summary>
    ''' <returns> Return 0 if data not changed, 1 if is changed, 2 if record is deleted on server(sql)</returns>
    Private Function Is_DataServerChanged() As Integer
        ' ReadDataAgain has no declared return type, so its Object result is converted with CInt
        ' before the row count is compared. A count above zero means the row still exists, and its
        ' sValue contents are then checked field by field.
        If CInt(ReadDataAgain()) > 0 Then '...Record exists
            Is_DataServerChanged = 0
            For Each gItem As GenProperty In arGenProp
                If gItem.ToCheck Then
                    If gItem.sChanged Then
                        Is_DataServerChanged = 1
                        Exit For
                    End If
                End If
            Next
        Else                        'Record deleted
            ' The view procedure returned no row for adv_id, which the commands treat as a
            ' deletion by another user.
            Is_DataServerChanged = 2
        End If
    End Function

    ''' <summary>
    ''' Always returns True here, so SaveData never stops at validation.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = True
    End Function
#End Region
End Class
