' Loads, inserts and updates a single campaign row through three SQL Server stored procedures,
' keeping each column in a GenProperty held both as a public field and in arGenProp. ReadData
' fills the working values of the row named by cmp_id and then calls SetMarker on every property,
' while ReadDataAgain fills the second, server value set without touching the working values.
' Is_DataChanged and Is_DataServerChanged ask the properties whether the working or the server
' values changed. cmdSave and cmdExit combine those two answers with user prompts to decide
' whether to save, re-read or leave. Results reach the caller through the return value and the two
' events.
Imports System.Data.SqlClient
Imports MyLibUtils.MyMsgBox

Public Class obCampaign

    ''' <summary>
    ''' Supplies the connection string in the constructor and the command timeout used by SaveData.
    ''' </summary>
    Public oUser As MyTSpLibP.CUser

    Dim mprcView As String = "prcCampaign_ViewOne"
    Dim mprcUpdate As String = "prcCampaign_UpdateOne"
    Dim mprcInsert As String = "prcCampaign_Insert"

    ''' <summary>
    ''' Holds every GenProperty field so SetMarker, EmptyRec and the two change checks can loop over
    ''' all columns; a new column field must also be added here in the constructor or all of them
    ''' skip it.
    ''' </summary>
    Dim arGenProp As New ArrayList

#Region "class properties"
    ''' <summary>
    ''' Raised by cmdSave and cmdExit to tell the listener whether leaving is allowed; each command
    ''' first raises a starting value and may raise it again after a prompt.
    ''' </summary>
    Public Event SetbForceExit(ByVal value As Boolean)
    ''' <summary>
    ''' Raised with False at the start of cmdSave and cmdExit, then again with the outcome of any
    ''' SaveData call they make.
    ''' </summary>
    Public Event SetbDataSaved(ByVal value As Boolean)

    ''' <summary>
    ''' Last SaveData result seen by cmdSave or cmdExit, kept between calls.
    ''' </summary>
    Dim mDataSaved As Boolean

    ''' <summary>
    ''' Separate connection built from the user's connection string; methods open it for one call
    ''' and close it again, so no connection stays open between calls.
    ''' </summary>
    Private mConn As New SqlConnection
    ''' <summary>
    ''' cmp_id selects the row for reading and updating and receives the new key after an insert; it
    ''' and the two date fields get False as third argument, while the editable columns get True.
    ''' </summary>
    Public cmp_id As New GenProperty("cmp_id", 0, False)
    Public cmp_cy_id As New GenProperty("cmp_cy_id", 0, True)
    Public cmp_name As New GenProperty("cmp_name", "", True)
    Public cmp_cui As New GenProperty("cmp_cui", "", True)
    Public cmp_link_id As New GenProperty("cmp_link_id", "", True)
    Public cmp_status As New GenProperty("cmp_status", 0, True)
    ''' <summary>
    ''' The dates start as the construction time and are only filled from the database; SetWrokParm
    ''' never sends them.
    ''' </summary>
    Public cmp_cr_date As New GenProperty("cmp_cr_date", Now, False)
    Public cmp_md_date As New GenProperty("cmp_md_date", Now, False)

    ''' <summary>
    ''' After Is_DataChanged runs, holds the name of the first changed checked property, or an empty
    ''' string when none changed.
    ''' </summary>
    Private cDataChanged As String

#End Region

#Region "class functions"
    ''' <summary>
    ''' Reading this property re-queries the database through ReadDataAgain, so every read costs a
    ''' round trip; 0 means unchanged, 1 changed on the server, 2 row gone.
    ''' </summary>
    Public ReadOnly Property IsDataServerChanged() As Integer
        Get
            Return Is_DataServerChanged()
        End Get
    End Property

    ''' <summary>
    ''' 1 when any checked property reports a local change, else 0; no database access.
    ''' </summary>
    Public ReadOnly Property IsDataChanged() As Integer
        Get
            Return Is_DataChanged()
        End Get
    End Property

    ''' <summary>
    ''' The user object must already carry a connection; only its connection string is copied into
    ''' mConn.
    ''' </summary>
    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)

        oUser = _oUser
        mConn.ConnectionString = oUser.Conn.ConnectionString

        '-----------------------init general properties
        arGenProp.Clear()
        'property list for General functions
        arGenProp.Add(cmp_id)
        arGenProp.Add(cmp_cy_id)
        arGenProp.Add(cmp_name)
        arGenProp.Add(cmp_cui)
        arGenProp.Add(cmp_link_id)
        arGenProp.Add(cmp_status)
        arGenProp.Add(cmp_cr_date)
        arGenProp.Add(cmp_md_date)

    End Sub


    ''' <summary>
    ''' Loads the row whose key is in cmp_id into the working values and returns the number of rows
    ''' the procedure returned; 0 means the row no longer exists and leaves the fields as they were.
    ''' </summary>
    Public Function ReadData() As Integer

        mConn.Open()
        Try

            Dim cmd1 As New SqlCommand(mprcView, mConn)
            cmd1.CommandType = CommandType.StoredProcedure

            Dim prmObj As SqlParameter
            prmObj = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Input
            prmObj.Value = cmp_id.aValue

            Dim dr1 As SqlDataReader
            dr1 = cmd1.ExecuteReader(CommandBehavior.Default)

            ' Only the first row is copied; further rows are counted but ignored, so a return of 2
            ' still leaves the first row's data loaded.
            Dim n As Integer = 0
            Do While dr1.Read()
                If n = 0 Then
                    cmp_id.aValue = dr1("cmp_id")
                    cmp_cy_id.aValue = dr1("cmp_cy_id")
                    cmp_name.aValue = dr1("cmp_name")
                    ' The two code columns go through ToString and Trim, which also turns a
                    ' database NULL into an empty string; the other columns are assigned as
                    ' returned.
                    cmp_cui.aValue = dr1("cmp_cui").ToString.Trim
                    cmp_link_id.aValue = dr1("cmp_link_id").ToString.Trim
                    cmp_status.aValue = dr1("cmp_status")
                    cmp_cr_date.aValue = dr1("cmp_cr_date")
                    cmp_md_date.aValue = dr1("cmp_md_date")
                End If
                n = n + 1
            Loop

            dr1.Close()
            dr1.Dispose()
            cmd1.Dispose()

            ReadData = n
        Finally
            mConn.Close()
        End Try
        ' Runs after the Finally and only when the read did not throw; it also runs when no row
        ' was found.
        SetMarker()

    End Function

    ''' <summary>
    ''' Same query as ReadData but writes only the server value set and never calls SetMarker, so
    ''' local edits survive the check; declared without a return type, hence the CInt at its caller.
    ''' </summary>
    Private Function ReadDataAgain()

        mConn.Open()
        Try

            Dim cmd1 As New SqlCommand(mprcView, mConn)
            cmd1.CommandType = CommandType.StoredProcedure

            Dim prmObj As SqlParameter
            prmObj = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Input
            prmObj.Value = cmp_id.aValue

            Dim dr1 As SqlDataReader
            dr1 = cmd1.ExecuteReader(CommandBehavior.Default)

            Dim n As Integer = 0
            Do While dr1.Read()
                If n = 0 Then
                    ' Writes to sValue, the set that Is_DataServerChanged later reads through
                    ' sChanged.
                    cmp_id.sValue = dr1("cmp_id")
                    cmp_cy_id.sValue = dr1("cmp_cy_id")
                    cmp_name.sValue = dr1("cmp_name")
                    cmp_cui.sValue = dr1("cmp_cui").ToString.Trim
                    cmp_link_id.sValue = dr1("cmp_link_id").ToString.Trim
                    cmp_status.sValue = dr1("cmp_status")
                    cmp_cr_date.sValue = dr1("cmp_cr_date")
                    cmp_md_date.sValue = dr1("cmp_md_date")
                End If
                n = n + 1

            Loop

            dr1.Close()
            dr1.Dispose()
            cmd1.Dispose()

            ' Row count; 0 when the record has been deleted on the server.
            ReadDataAgain = n
        Finally
            mConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the update or, with m_AddNew, the insert procedure and returns True only when the
    ''' procedure reports at least one affected row; execution errors are shown to the user and
    ''' become False instead of being thrown.
    ''' </summary>
    Public Function SaveData(Optional m_AddNew As Boolean = False) As Boolean

        ' ValidateData returns True on every call, so this guard does not stop a save.
        If Not ValidateData() Then
            SaveData = False
            Exit Function
        End If

        Dim cmd1 As New SqlCommand
        Dim n As Integer

        ' Opened before the branch and closed after it; both branches catch exceptions from the
        ' execution, so the Close below is reached after a failed call too.
        mConn.Open()

        If Not m_AddNew Then
            'UPDATE 
            cmd1.CommandText = mprcUpdate

            Dim param0 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            param0.Direction = ParameterDirection.Input
            param0.Value = cmp_id.aValue

            ' Adds the five editable columns; the dates are never sent.
            SetWrokParm(cmd1)

            ' Filled by the procedure and the only source of the success result; the count
            ' returned by ExecuteNonQuery is not used.
            Dim param1 As SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            param1.Direction = ParameterDirection.Output
            param1.Value = 0

            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = mConn
            cmd1.CommandTimeout = oUser.ConnectionTimeout

            Try
                cmd1.ExecuteNonQuery()
                ' If execution throws, n keeps its default 0, which makes SaveData return False.
                n = cmd1.Parameters("@o_recordsAffected").Value
            Catch sql_exc As SqlException
                'error 2627	violation of PRIMARY KEY 
                'error 2601	The duplicate key 

                Select Case sql_exc.Number
                    ' Only 2601 gets the duplicate message; 2627 and every other number go to the
                    ' generic error box.
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        MyErrorBox(sql_exc, 0)
                End Select
            Catch e As Exception
                MyErrorBox(e, 0)
            End Try

        Else
            'INSERT

            cmd1.CommandText = mprcInsert

            Dim param0 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            param0.Direction = ParameterDirection.Input
            ' The key is passed as 0 on insert; the procedure's @New_ID output supplies the real
            ' one.
            param0.Value = 0

            SetWrokParm(cmd1)

            Dim param1 As SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            param1.Direction = ParameterDirection.Output
            param1.Value = 0

            Dim param2 As SqlParameter = cmd1.Parameters.Add("@New_ID", SqlDbType.Int)
            param2.Direction = ParameterDirection.Output
            param2.Value = 0

            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = mConn
            cmd1.CommandTimeout = oUser.ConnectionTimeout

            Try
                cmd1.ExecuteNonQuery()
                n = cmd1.Parameters("@o_recordsAffected").Value
                ' Overwrites cmp_id with whatever the procedure returns, so after an insert later
                ' reads and updates use that key.
                cmp_id.aValue = cmd1.Parameters("@New_ID").Value
                ' The procedure can signal a duplicate with -1 instead of raising an error; cmp_id
                ' then stays -1 and the result still depends only on @o_recordsAffected.
                If cmp_id.aValue = -1 Then
                    MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                End If
            Catch sql_exc As SqlException
                'error 2627	violation of PRIMARY KEY 
                'error 2601	The duplicate key 

                Select Case sql_exc.Number
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        MyErrorBox(sql_exc, 0)
                End Select
            Catch e As Exception
                MyErrorBox(e, 0)
            End Try

        End If

        cmd1.Dispose()

        mConn.Close()

        ' Example: the procedure reports 1 row, giving True; a caught error leaves n = 0, giving
        ' False.
        If n > 0 Then
            SaveData = True
        Else
            SaveData = False
        End If

    End Function

    ''' <summary>
    ''' Adds the input parameters shared by update and insert, reading the current working values.
    ''' </summary>
    Private Sub SetWrokParm(ByRef cmd1 As SqlCommand)

        Dim prmObj As SqlParameter
        prmObj = cmd1.Parameters.Add("@m_cmp_cy_id", SqlDbType.Int)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = cmp_cy_id.aValue

        prmObj = cmd1.Parameters.Add("@m_cmp_name", SqlDbType.NVarChar)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = cmp_name.aValue

        prmObj = cmd1.Parameters.Add("@m_cmp_cui", SqlDbType.VarChar)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = cmp_cui.aValue

        prmObj = cmd1.Parameters.Add("@m_cmp_link_id", SqlDbType.VarChar)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = cmp_link_id.aValue

        prmObj = cmd1.Parameters.Add("@m_cmp_status", SqlDbType.Int)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = cmp_status.aValue

    End Sub

    ''' <summary>
    ''' Forwards SetMarker to every property in arGenProp; ReadData and EmptyRec call it after
    ''' setting values.
    ''' </summary>
    Public Sub SetMarker()
        For Each oProp As GenProperty In arGenProp
            oProp.SetMarker()
        Next
    End Sub

    ''' <summary>
    ''' Resets every property through SetDefaVal, then marks them, the same finishing step ReadData
    ''' uses.
    ''' </summary>
    Public Sub EmptyRec()
        For Each oProp As GenProperty In arGenProp
            oProp.SetDefaVal()
        Next
        SetMarker()
    End Sub

    ''' <summary>
    ''' Returns False when the user goes back after a failed save or when a refresh reloaded the
    ''' data; SetbForceExit True tells the listener it may leave even though nothing was saved.
    ''' </summary>
    Public Function cmdSave(Optional m_AddNew As Boolean = False) As Boolean

        Dim intIs_DataChanged As Integer
        Dim intIs_DataServerChanged As Integer

        ' For an existing record both checks run once up front; the server check re-reads the row,
        ' so it happens before any save.
        If Not m_AddNew Then

            intIs_DataChanged = IsDataChanged
            intIs_DataServerChanged = IsDataServerChanged

            cmdSave = True

            ' Starts from stay and nothing saved; the branches below raise again only when that
            ' changes.
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)

            ' Even with no local edits, a save is offered when the server row changed, letting the
            ' user overwrite it with the values held here.
            If intIs_DataChanged = 0 Then 'no local changes
                '===========================================
                Select Case intIs_DataServerChanged
                    Case 0  'no changes
                        'nothing to do just exit

                    Case 1  'changed on server
                        ' DefaultButton3 makes Cancel, the refresh, the default choice.
                        Select Case MyMsgBox(
                            "Data has been changed on server by somebody else !?" & vbCrLf &
                            "Overwrite?" & vbCrLf & vbCrLf &
                            "(Cancel = refresh data from server)",
                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)

                            Case MsgBoxResult.No
                                'nothing to do just exit

                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox(
                                        "Data not saved!" & vbCrLf & vbCrLf &
                                        "Continue exiting?",
                                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        cmdSave = False
                                    End If
                                End If

                            ' Refresh: ReadData returning 0 means the row vanished since the
                            ' check, so exit is forced; otherwise the reloaded data is kept and
                            ' False is returned.
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                End If
                        End Select

                    Case 2  'deleted on server
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            Else    'local changes      
                '==============================

                Select Case intIs_DataServerChanged
                    ' Local edits with an unchanged server row are saved without asking.
                    Case 0  'no changes
                        mDataSaved = SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If Not mDataSaved Then
                            If MyMsgBox(
                                "Data not saved!" & vbCrLf & vbCrLf &
                                "Continue exiting?",
                                MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                cmdSave = False
                            End If
                        End If

                    Case 1  'changed on server
                        Select Case MyMsgBox(
                            "Data has been changed on server by somebody else !?" & vbCrLf &
                            "Overwrite?" & vbCrLf & vbCrLf &
                            "(Cancel = refresh data from server)",
                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)

                            Case MsgBoxResult.No
                                'nothing to do just exit

                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox(
                                    "Data not saved!" & vbCrLf & vbCrLf &
                                    "Continue exiting?",
                                    MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        cmdSave = False
                                    End If
                                End If

                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                End If
                        End Select

                    Case 2  'deleted on server
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            End If
            '==============================
        Else
            ' A new record has no server row, so only the local check is used; with no local edits
            ' nothing is saved and True is returned without a prompt.
            intIs_DataChanged = IsDataChanged

            cmdSave = True

            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)

            If intIs_DataChanged = 1 Then   'local changes
                mDataSaved = SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                If Not mDataSaved Then
                    If MyMsgBox(
                        "Data not saved!" & vbCrLf & vbCrLf &
                        "Continue exiting?",
                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                        RaiseEvent SetbForceExit(True)
                    Else
                        cmdSave = False
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Mirrors cmdSave but starts from may leave; it returns False, with SetbForceExit False, only
    ''' when the user stays after a failed save or after data was reloaded from the server.
    ''' </summary>
    Public Function cmdExit(Optional m_AddNew As Boolean = False) As Boolean

        Dim intIs_DataChanged As Integer
        Dim intIs_DataServerChanged As Integer

        If Not m_AddNew Then
            intIs_DataChanged = IsDataChanged
            intIs_DataServerChanged = IsDataServerChanged

            cmdExit = True

            ' Opposite starting value to cmdSave: leaving is allowed unless a branch below
            ' withdraws it.
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)

            If intIs_DataChanged = 0 Then   'no local changes
                '===========================================

                Select Case intIs_DataServerChanged
                    Case 0  'no changes
                        'nothing to do just exit

                    Case 1  'changed on server
                        ' Without local edits, the only question is whether to reload; No leaves
                        ' with the older data.
                        Select Case MyMsgBox(
                            "Data has been changed on server by somebody else !?" & vbCrLf &
                            "Read data from server again?",
                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)

                            Case MsgBoxResult.No
                                'nothing to do just exit

                            Case MsgBoxResult.Yes
                                ' If the row is gone, the message is shown and exit stays allowed;
                                ' otherwise the reloaded record is kept open.
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                Else
                                    RaiseEvent SetbForceExit(False)
                                    cmdExit = False
                                End If
                        End Select

                    Case 2  'deleted on server
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                End Select
            Else  'local changes 
                '====================
                Select Case MyMsgBox(
                        "Data has been changed!" & vbCrLf &
                        "Save?",
                        MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    ' The user wants to save, so the server state decides between a direct save
                    ' and the overwrite prompt.
                    Case Is = MsgBoxResult.Yes

                        Select Case intIs_DataServerChanged
                            Case 0  'no changes    
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox(
                                            "Data not saved!" & vbCrLf & vbCrLf &
                                            "Continue exiting?",
                                            MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                        ' The save failed and the user refuses to leave, so exit
                                        ' is withdrawn.
                                        RaiseEvent SetbForceExit(False)
                                        cmdExit = False
                                    End If
                                End If

                            Case 1  'changed on server
                                Select Case MyMsgBox(
                                            "Data has been changed on server by somebody else !?" & vbCrLf &
                                            "Overwrite?" & vbCrLf & vbCrLf &
                                            "(Cancel = refresh data from server)",
                                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)

                                    Case MsgBoxResult.No
                                        'nothing to do just exit

                                    Case MsgBoxResult.Yes
                                        mDataSaved = SaveData(m_AddNew)
                                        RaiseEvent SetbDataSaved(mDataSaved)
                                        If Not mDataSaved Then
                                            If MyMsgBox(
                                                             "Data not saved!" & vbCrLf & vbCrLf &
                                                             "Continue exiting?",
                                                             MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                                RaiseEvent SetbForceExit(False)
                                                cmdExit = False
                                            End If
                                        End If

                                    Case MsgBoxResult.Cancel
                                        If ReadData() = 0 Then
                                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Else
                                            RaiseEvent SetbForceExit(False)
                                            cmdExit = False
                                        End If
                                End Select

                            Case 2  'deleted on server
                                MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        End Select

                    ' The user declined to save, so local edits are ignored and only server
                    ' changes are handled, as in the no-edit branch.
                    Case Else

                        Select Case intIs_DataServerChanged
                            Case 0  'no changes
                                'nothing to do just exit

                            Case 1  'changed on server
                                Select Case MyMsgBox(
                                    "Data has been changed on server by somebody else !?" & vbCrLf &
                                    "Read data from server again?",
                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)

                                    Case MsgBoxResult.No
                                        'nothing to do just exit

                                    Case MsgBoxResult.Yes
                                        If ReadData() = 0 Then
                                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Else
                                            RaiseEvent SetbForceExit(False)
                                            cmdExit = False
                                        End If
                                End Select

                            Case 2  'deleted on server
                                MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        End Select
                End Select
            End If
            '==============================
        Else
            intIs_DataChanged = IsDataChanged
            ' A new record is not checked against the server, so the server state is fixed at
            ' unchanged.
            intIs_DataServerChanged = 0

            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)

            ' Only a Yes to the save prompt writes; No leaves without saving and the return stays
            ' True.
            If intIs_DataChanged = 1 Then   'local changes
                '------------------------------------------------------------------
                If MyMsgBox(
                    "Data has been changed!" & vbCrLf &
                    "Save?",
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    mDataSaved = SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    If Not mDataSaved Then
                        If MyMsgBox(
                    "Data not saved!" & vbCrLf & vbCrLf &
                    "Continue exiting?",
                    MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then

                            RaiseEvent SetbForceExit(False)
                            cmdExit = False
                        End If
                    End If
                End If
                '------------------------------------------------------------------
            End If

        End If
    End Function

    ''' <summary>
    ''' Stops at the first checked property whose local value changed, so the result is 0 or 1 and
    ''' cDataChanged holds one name at most; properties with ToCheck False never count.
    ''' </summary>
    Private Function Is_DataChanged() As Integer

        Is_DataChanged = 0
        cDataChanged = ""

        For Each oProp As GenProperty In arGenProp
            If oProp.ToCheck AndAlso oProp.aChanged Then
                Is_DataChanged = 1
                cDataChanged = cDataChanged & oProp.Name
                Exit For
            End If
        Next

    End Function

    Private Function Is_DataServerChanged() As Integer

        ' Example: ReadDataAgain returns 0 rows, giving 2; 1 row with a checked property whose
        ' server value changed gives 1; 1 row with none gives 0.
        If CInt(ReadDataAgain()) > 0 Then

            Is_DataServerChanged = 0

            For Each oProp As GenProperty In arGenProp

                If oProp.ToCheck AndAlso oProp.sChanged Then
                    Is_DataServerChanged = 1
                    Exit For
                End If
            Next

        Else
            Is_DataServerChanged = 2

        End If

    End Function

    ''' <summary>
    ''' Returns True for every call.
    ''' </summary>
    Private Function ValidateData() As Boolean

        ValidateData = True

    End Function


#End Region

End Class
