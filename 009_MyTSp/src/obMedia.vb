' Loads, edits and saves one row of a media table through three stored procedures, and asks the
' user what to do when the local copy or the server copy has changed. Each column is held in a
' GenProperty listed in arGenProp. ReadData fills their aValue parts and then calls SetMarker,
' while ReadDataAgain fills their sValue parts with the current server row. Is_DataChanged and
' Is_DataServerChanged read the per-property flags, and cmdSave and cmdExit combine both answers
' with message boxes before calling SaveData. The outcome is reported through return values and
' the SetbForceExit and SetbDataSaved events, and one SqlConnection is opened and closed inside
' each database call.
Option Compare Binary
Option Explicit On

Imports System.Data.SqlClient
Imports MyTSpLibP
Imports MyLibUtils.MyMsgBox

Public Class obMedia
    ''' <summary>
    ''' Supplies the connection string, copied once in the constructor, and the command timeout that
    ''' SaveData uses.
    ''' </summary>
    Public oUser As CUser
    Private mprcView As String = "prcMedia_ViewOne"
    Private mprcUpdate As String = "prcMedia_UpdateOne"
    Private mprcInsert As String = "prcMedia_Insert"
    '
    Private mDataSaved As Boolean
    ''' <summary>
    ''' Every GenProperty that must take part in SetMarker, EmptyRec and the change checks has to be
    ''' added to this list in the constructor; a field left out of it is never checked or reset.
    ''' </summary>
    Private arGenProp As New ArrayList
    '
    Private mConn As New SqlConnection
    Public m_id As New GenProperty("m_id", 0)
    ''' <summary>
    ''' Together with m_status, these are the only two values SetWrokParm sends to the server; the
    ''' id and the dates are only read back.
    ''' </summary>
    Public m_name As New GenProperty("m_name", "", True)
    ''' <summary>
    ''' Now() is evaluated when the object is created, so both date defaults hold the construction
    ''' time until ReadData replaces them.
    ''' </summary>
    Public m_cr_date As New GenProperty("m_cr_date", Now())
    Public m_md_date As New GenProperty("m_md_date", Now())
    Public m_status As New GenProperty("m_status", 0, True)
    ''' <summary>
    ''' Rebuilt by each Is_DataChanged call; it ends up holding the name of the first checked
    ''' property found changed, or stays empty.
    ''' </summary>
    Private cDataChanged As String '// string for datachanged
    '
    Public Event SetbForceExit(ByVal value As Boolean)
    ''' <summary>
    ''' Raised with False at the start of cmdSave and cmdExit, then again with the result of any
    ''' SaveData call they make.
    ''' </summary>
    Public Event SetbDataSaved(ByVal value As Boolean)
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property IsDataServerChanged() As Integer
        Get
            '
            IsDataServerChanged = Is_DataServerChanged()
        End Get
    End Property
    ''' <summary>
    ''' Returns 1 or 0 from Is_DataChanged without touching the database, unlike IsDataServerChanged
    ''' above, which runs the view procedure on every read and returns 0, 1 or 2.
    ''' </summary>
    Public ReadOnly Property IsDataChanged() As Integer
        Get
            '
            IsDataChanged = Is_DataChanged()
        End Get
    End Property
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub New(ByRef _oUser As CUser)
        ' The GenProperty field initializers run right after this base call, so the list filled
        ' below holds the same instances that the public fields expose.
        MyBase.New()
        '
        oUser = _oUser
        ' Only the connection string is copied; this object opens and closes its own connection
        ' and does not use oUser.Conn itself.
        mConn.ConnectionString = oUser.Conn.ConnectionString
        '
        arGenProp.Clear()
        '
        arGenProp.Add(m_id)
        ' This order is the order in which the change checks visit the properties, which decides
        ' which name reaches cDataChanged first.
        arGenProp.Add(m_name)
        arGenProp.Add(m_cr_date)
        arGenProp.Add(m_md_date)
        arGenProp.Add(m_status)
    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Function ReadData() As Integer
        ' Loads the row whose key is m_id.aValue into the aValue parts and returns how many rows
        ' the procedure produced; 0 means no such record, which cmdSave and cmdExit treat as
        ' deleted by someone else.
        Dim cmd As SqlCommand
        Dim prmObj As SqlParameter
        Dim rd As SqlDataReader
        Dim i As Integer
        '
        'Open connection
        mConn.Open()
        '
        '*****************************************************************************************
        ' THIS SECTION GETS THE DATA TO DISPLAY ON THE FORM
        '*****************************************************************************************
        'Create Command
        cmd = New SqlCommand(mprcView, mConn)
        cmd.CommandType = Data.CommandType.StoredProcedure
        '
        prmObj = cmd.Parameters.Add("@m_ID", SqlDbType.Int)
        prmObj.Direction = ParameterDirection.Input
        ' The current key is sent as it is; with the default of 0 the procedure is asked for key
        ' 0.
        prmObj.Value = m_id.aValue
        '
        Try
            'Read record into datareader
            rd = cmd.ExecuteReader(CommandBehavior.Default)
            '
            'Store values from data reader in properties
            i = 0
            ' Only the first row is copied, but every row is counted; for example, two returned
            ' rows leave the first row's values in place and make the result 2.
            Do While (rd.Read())
                If i = 0 Then
                    ' Values are assigned as the reader returns them, so a database NULL reaches
                    ' aValue as DBNull.Value rather than as the property's default.
                    m_id.aValue = rd.Item("m_id")
                    m_name.aValue = rd.Item("m_name")
                    m_cr_date.aValue = rd.Item("m_cr_date")
                    m_md_date.aValue = rd.Item("m_md_date")
                    m_status.aValue = rd.Item("m_status")
                End If
                i = i + 1
            Loop
            'Close reader and connection
            rd.Close()
            rd.Dispose()
            ' After the Finally block the row count becomes the result and SetMarker is called on
            ' the loaded values; an exception from the reader leaves the function before either
            ' step, though the connection is still closed.
            cmd.Dispose()
        Finally
            'close connection
            mConn.Close()
        End Try
        '
        ReadData = i
        '
        SetMarker()
    End Function
    ''' <summary>
    ''' Runs the same query as ReadData but writes into the sValue parts, leaving aValue and the
    ''' markers alone so the user's edits survive the check. Declared without a type, it returns an
    ''' Object holding the row count, which Is_DataServerChanged converts with CInt.
    ''' </summary>
    Private Function ReadDataAgain()
        Dim cmd As SqlCommand
        Dim prmObj As SqlParameter
        Dim rd As SqlDataReader
        Dim i As Integer
        '
        'Open connection
        mConn.Open()
        '
        '*****************************************************************************************
        ' THIS SECTION GETS THE CURRENT DATA FROM THE SERVER
        '*****************************************************************************************
        'Create Command
        cmd = New SqlCommand(mprcView, mConn)
        cmd.CommandType = Data.CommandType.StoredProcedure
        '
        prmObj = cmd.Parameters.Add("@m_ID", SqlDbType.Int)
        prmObj.Direction = ParameterDirection.Input
        prmObj.Value = m_id.aValue
        '
        Try
            'Read record into datareader
            rd = cmd.ExecuteReader(CommandBehavior.Default)
            '
            'Store server values from data reader in properties
            i = 0
            Do While (rd.Read())
                If i = 0 Then
                    ' Is_DataServerChanged reads each property's sChanged flag right after these
                    ' assignments.
                    m_id.sValue = rd.Item("m_id")
                    m_name.sValue = rd.Item("m_name")
                    m_cr_date.sValue = rd.Item("m_cr_date")
                    m_md_date.sValue = rd.Item("m_md_date")
                    m_status.sValue = rd.Item("m_status")
                End If
                ' Counting continues past the first row, so any count above 0 is reported as
                ' found.
                i = i + 1
            Loop
            'Close reader and connection
            rd.Close()
            rd.Dispose()
            cmd.Dispose()
        Finally
            'close connection
            mConn.Close()
        End Try
        '
        ReadDataAgain = i
        '
    End Function
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' Sends the values to the update or insert procedure and returns True only when the
        ' procedure reports at least one affected row; errors while executing the command are
        ' shown to the user and end in False instead of being thrown.
        Dim cmd As SqlCommand
        Dim mRecordsAffected As Integer
        Dim prmObj As SqlParameter
        '
        'validera data
        If ValidateData() = False Then
            ' As ValidateData stands it returns True, so execution always goes on to the database.
            SaveData = False
            Exit Function
        End If
        '
        '*****************************************************************************************
        ' SAVE DATA
        '*****************************************************************************************
        'Create SQL Command (Using Stored Procedure)
        cmd = New SqlCommand()
        'Open Connection
        mConn.Open()
        '
        'UPDATE existing?----------------------------------------------------------------------------------
        If m_AddNew = False Then
            ' Update path: the existing key identifies the row to change.
            cmd.CommandText = mprcUpdate
            '
            'id is obligatory
            prmObj = cmd.Parameters.Add("@m_ID", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Input
            prmObj.Value = m_id.aValue
            '
            Call SetWrokParm(cmd)
            '
            'recordsaffected parameter
            prmObj = cmd.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Output
            ' If execution fails this output is never read and mRecordsAffected keeps its initial
            ' 0, which makes SaveData return False.
            prmObj.Value = 0
            '
            cmd.CommandType = Data.CommandType.StoredProcedure
            cmd.Connection = mConn
            ' Only SaveData sets a timeout from oUser; ReadData and ReadDataAgain keep the command
            ' default.
            cmd.CommandTimeout = oUser.ConnectionTimeout
            '
            Try
                cmd.ExecuteNonQuery()
                mRecordsAffected = CType(cmd.Parameters("@o_recordsAffected").Value, Integer)
            Catch e As SqlException
                Select Case e.Number
                    ' SQL Server error 2601 is a duplicate key in a unique index and gets a short
                    ' message; every other SQL error goes to the general error box.
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        MyErrorBox(e, 0)
                End Select
            Catch e As Exception
                MyErrorBox(e, 0)
            Finally
            End Try
        Else
            'INSERT new?----------------------------------------------------------------------------------
            cmd.CommandText = mprcInsert
            '
            'id is obligatory
            prmObj = cmd.Parameters.Add("@m_ID", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Input
            ' The insert path always sends 0 as the key; the real key comes back through @New_ID
            ' below.
            prmObj.Value = 0
            '
            Call SetWrokParm(cmd)
            '
            'recordsaffected parameter
            prmObj = cmd.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Output
            prmObj.Value = 0
            '
            'new paramet for new id
            prmObj = cmd.Parameters.Add("@New_ID", SqlDbType.Int)
            prmObj.Direction = ParameterDirection.Output
            prmObj.Value = 0
            '
            cmd.CommandType = Data.CommandType.StoredProcedure
            cmd.Connection = mConn
            cmd.CommandTimeout = oUser.ConnectionTimeout
            '
            Try
                cmd.ExecuteNonQuery()
                ' Copying the new key into m_id makes a later update or ReadData on this object
                ' address the inserted row; on failure m_id keeps its old value.
                mRecordsAffected = CType(cmd.Parameters("@o_recordsAffected").Value, Integer)
                'spara tillbaka nytt ID
                m_id.aValue = (cmd.Parameters("@New_ID").Value)
                '
            Catch e As SqlException
                Select Case e.Number
                    Case 2601
                        MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                    Case Else
                        MyErrorBox(e, 0)
                End Select
            Catch e As Exception
                MyErrorBox(e, 0)
            Finally
            End Try
        End If
        '
        'Clean UP
        cmd.Dispose()
        '
        'Close Connection
        mConn.Close()
        '
        If mRecordsAffected > 0 Then
            ' Only a positive count from the procedure counts as success; a count of 0 also yields
            ' False.
            SaveData = True
        Else
            ' SaveData never calls SetMarker, so the markers keep their earlier state after a
            ' save; only ReadData and EmptyRec reset them.
            SaveData = False
        End If
    End Function

    ''' <summary>
    ''' Adds the two input parameters shared by update and insert; any further column that must be
    ''' written needs its own parameter here.
    ''' </summary>
    Private Sub SetWrokParm(ByRef cmd1 As SqlCommand)
        '
        Dim prmObj2 As SqlParameter
        '
        prmObj2 = cmd1.Parameters.Add("@m_m_name", SqlDbType.NVarChar)
        prmObj2.Direction = ParameterDirection.Input
        ' NVarChar is added without a size, so the provider derives the size from the value being
        ' sent.
        prmObj2.Value = m_name.aValue
        '----------------------------------------------------------------------------------------
        prmObj2 = cmd1.Parameters.Add("@m_m_status", SqlDbType.Int)
        prmObj2.Direction = ParameterDirection.Input
        prmObj2.Value = m_status.aValue

    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SetMarker()
        ' Forwards SetMarker to every property in arGenProp; ReadData and EmptyRec call this right
        ' after they replace the values.
        Dim obj As GenProperty
        '
        For Each obj In arGenProp
            obj.SetMarker()
        Next
    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub EmptyRec()
        ' Resets every listed property through SetDefaVal and then calls SetMarker on the
        ' defaults.
        Dim obj As GenProperty
        '
        For Each obj In arGenProp
            obj.SetDefaVal()
        Next
        '
        SetMarker()
    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Public Function cmdSave(Optional ByVal m_AddNew As Boolean = False) As Boolean
        ' Handles a save request by comparing local and server state and asking the user when they
        ' conflict. It returns False only when the user stays on the record after a failed save,
        ' or after a reload that found the record; every other path returns True.
        Dim nSvRslt As Integer
        If m_AddNew = False Then

            Dim idxDataChanged As Integer
            Dim iRtn As MsgBoxResult

            ' Both checks run before any dialogue; the server check costs one query, and its 0, 1
            ' or 2 means unchanged, changed or gone.
            idxDataChanged = Me.IsDataChanged
            nSvRslt = Me.IsDataServerChanged
            cmdSave = True

            '// updating data and informing to parent to not close window
            RaiseEvent SetbForceExit(False)
            ' Starting values: the window stays open and nothing is saved yet; later branches may
            ' raise either event again.
            RaiseEvent SetbDataSaved(False)
            '
            If idxDataChanged = 0 Then
                ' No local edits: a server change still gets the overwrite question, and Yes
                ' writes the unchanged local values back over the other user's change.
                Select Case nSvRslt
                    Case 0
                        ' nothing has changed
                    Case 1
                        '// data changed in database
                        '// if yes overwrite the record in the database

                        iRtn = MyMsgBox("Data has been changed on server by somebody else !?" & vbCrLf & _
                                            "Overwrite?" & vbCrLf & vbCrLf & "(Cancel = refresh data from server)", _
                                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + _
                                            MsgBoxStyle.DefaultButton3)
                        ' Yes saves, Cancel reloads from the server, and No changes nothing and
                        ' returns True.
                        If iRtn = MsgBoxResult.Yes Then
                            mDataSaved = SaveData(m_AddNew)
                            '
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If mDataSaved = False Then
                                ' DefaultButton2 preselects No; Yes allows closing despite the
                                ' failed save, and No keeps the record open by returning False.
                                If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                            MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                            MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                    Exit Function
                                End If
                            End If
                        ElseIf iRtn = MsgBoxResult.Cancel Then
                            ' Reloading replaces the local values and calls SetMarker; zero rows
                            ' means the record was deleted meanwhile, so closing is allowed, while
                            ' a successful reload returns False so the user sees the fresh data.
                            If ReadData() = 0 Then
                                MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                RaiseEvent SetbForceExit(True)
                            Else
                                cmdSave = False
                                Exit Function
                            End If
                        End If
                    ' The record no longer exists on the server, so nothing is saved and closing
                    ' is allowed.
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            Else
                ' Local edits present: with an unchanged server the save goes ahead without a
                ' question.
                Select Case nSvRslt
                    Case 0
                        '// no body changed data on server so,write data to database
                        mDataSaved = SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If mDataSaved = False Then
                            If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                        MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                cmdSave = False
                                Exit Function
                            End If
                        End If
                    ' Both sides changed: the same three-way choice as above, where Yes overwrites
                    ' the server row with the local edits.
                    Case 1
                        '//  data changed by other user !?
                        iRtn = MyMsgBox("Data has been changed on server by somebody else !?" & vbCrLf & _
                                            "Overwrite?" & vbCrLf & vbCrLf & "(Cancel = refresh data from server)", _
                                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + _
                                            MsgBoxStyle.DefaultButton3)
                        If iRtn = MsgBoxResult.Yes Then
                            mDataSaved = SaveData(m_AddNew)
                            '
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If mDataSaved = False Then
                                If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                            MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                            MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                    Exit Function
                                End If
                            End If
                        ElseIf iRtn = MsgBoxResult.Cancel Then
                            If ReadData() = 0 Then
                                MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                RaiseEvent SetbForceExit(True)
                            Else
                                cmdSave = False
                                Exit Function
                            End If
                        End If
                    Case 2
                        '// record deleted by other user !?
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            End If
        Else  '// ADDNEW
            ' Insert path: no server check is made, and a save happens only when IsDataChanged
            ' reports 1; otherwise the call returns True without touching the database.
            Dim idxDataChanged As Integer

            idxDataChanged = Me.IsDataChanged
            cmdSave = True

            '// updating data and informing to parent to not close window
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)

            If idxDataChanged = 1 Then
                mDataSaved = SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                '
                If mDataSaved = False Then
                    If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        RaiseEvent SetbForceExit(True)
                    Else
                        cmdSave = False
                        Exit Function
                    End If
                End If
            End If
        End If
    End Function


    ''' <summary>
    ''' Handles a close request with the opposite starting point to cmdSave: SetbForceExit starts as
    ''' True and goes back to False, with a False result, only when the user reloads data or
    ''' declines to exit after a failed save. Unsaved local edits trigger a Save question first.
    ''' </summary>
    Public Function cmdExit(Optional ByVal m_AddNew As Boolean = False) As Boolean
        Dim nSvRslt As Integer
        If m_AddNew = False Then
            Dim idxDataChanged As Integer
            Dim iRtn As MsgBoxResult

            idxDataChanged = Me.IsDataChanged
            nSvRslt = Me.IsDataServerChanged
            cmdExit = True

            '// updating data and informing to parent to not close window
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            '
            If idxDataChanged = 0 Then
                ' No local edits: a server change offers a reload, and a reload that finds the
                ' record keeps the window open to show the new values.
                Select Case nSvRslt
                    Case 0
                        ' none has changed
                    Case 1
                        iRtn = MyMsgBox("Data has been changed on server by somebody else !?" & vbCrLf & _
                                            "Read data from server again?", _
                                            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                        If iRtn = MsgBoxResult.Yes Then
                            ' A reload that finds no row means the record was deleted, and the
                            ' function leaves with closing still allowed.
                            If ReadData() = 0 Then
                                MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                Exit Function
                            End If
                            RaiseEvent SetbForceExit(False)
                            cmdExit = False
                            '
                        End If
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        Exit Function
                End Select
            Else
                ' Yes saves according to the server state; No exits without saving the edits,
                ' though a server change still offers a reload.
                If MyMsgBox("Data has been changed!" & vbCrLf & "Save?", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Select Case nSvRslt
                        Case 0
                            '// no body changed data on server so,write data to database
                            mDataSaved = SaveData(m_AddNew)
                            RaiseEvent SetbDataSaved(mDataSaved)
                            '
                            If mDataSaved = False Then
                                ' The answer is tested for No, the preselected button, which
                                ' cancels the exit; Yes leaves the earlier exit permission in
                                ' place.
                                If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                            MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                            MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                    ' For example, edits with an unchanged server, Save answered
                                    ' Yes, SaveData returning False and No chosen here end with
                                    ' SetbDataSaved False, SetbForceExit False and a result of
                                    ' False.
                                    RaiseEvent SetbForceExit(False)
                                    cmdExit = False
                                End If
                            End If
                        Case 1
                            '//  data changed by other user !?
                            iRtn = MyMsgBox("Data has been changed on server by somebody else !?" & vbCrLf & _
                                                "Overwrite?" & vbCrLf & vbCrLf & "(Cancel = refresh data from server)", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + _
                                                MsgBoxStyle.DefaultButton3)
                            '
                            If iRtn = MsgBoxResult.Yes Then
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                '
                                If mDataSaved = False Then
                                    If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                                MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                                MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                        RaiseEvent SetbForceExit(False)
                                        cmdExit = False
                                    End If
                                End If
                            ElseIf iRtn = MsgBoxResult.Cancel Then
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Exit Function
                                End If
                                RaiseEvent SetbForceExit(False)
                                cmdExit = False
                                '
                            End If
                        ' Deleted on the server: the edits are not saved, and the exit proceeds
                        ' after the message.
                        Case 2
                            '// record deleted by other user !?
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Exit Function
                    End Select
                Else
                    Select Case nSvRslt
                        Case 0
                            ' none has changed on server
                        Case 1
                            iRtn = MyMsgBox("Data has been changed on server by somebody else !?" & vbCrLf & _
                                                "Read data from server again?", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                            If iRtn = MsgBoxResult.Yes Then
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Exit Function
                                End If
                                RaiseEvent SetbForceExit(False)
                                cmdExit = False
                                '
                            End If
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Exit Function
                    End Select
                End If
            End If
        Else  '// ADDNEW
            Dim idxDataChanged As Integer

            idxDataChanged = Me.IsDataChanged
            ' An unsaved new record has no server copy, so the server state is fixed at 0 and only
            ' the local check counts.
            nSvRslt = 0
            cmdExit = True

            '// updating data and informing to parent to not close window
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)

            ' Without local edits a new record is left unsaved and the exit goes ahead without a
            ' question.
            If idxDataChanged = 1 Then
                If MyMsgBox("Data has been changed!" & vbCrLf & "Save?", _
                                       MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    '
                    mDataSaved = SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    '
                    If mDataSaved = False Then
                        If MyMsgBox("Data not saved!" & vbCrLf & vbCrLf & "Continue exiting?", _
                                    MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                                    MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            RaiseEvent SetbForceExit(False)
                            cmdExit = False
                        End If
                    End If
                End If
            End If
        End If
    End Function
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Function Is_DataChanged() As Integer
        ' Returns 1 as soon as a property with ToCheck set reports aChanged, else 0; properties
        ' without ToCheck are skipped, so editing them never counts. Stopping at the first hit
        ' means cDataChanged holds at most one name.
        Dim [cObj] As GenProperty
        ' '// 1 If Data has been changed
        ' '// 0 Data has not been changed
        '
        Is_DataChanged = 0
        cDataChanged = ""
        '
        For Each [cObj] In arGenProp
            If [cObj].ToCheck = True Then
                If [cObj].aChanged = True Then
                    Is_DataChanged = 1
                    cDataChanged = cDataChanged & [cObj].Name
                    Exit Function
                End If
            End If
        Next
    End Function
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Function Is_DataServerChanged() As Integer
        ' Re-reads the row into the sValue parts and returns 2 when no row comes back, 1 when any
        ' property with ToCheck set reports sChanged, and 0 otherwise. Each call is a database
        ' round trip, and a query error reaches the caller.
        Dim [cObj] As GenProperty
        '
        If CInt(ReadDataAgain) > 0 Then
            Is_DataServerChanged = 0
            For Each [cObj] In arGenProp
                If [cObj].ToCheck = True Then
                    If [cObj].sChanged = True Then
                        Is_DataServerChanged = 1
                        Exit Function
                    End If
                End If
            Next
        Else
            ' No row for the key means the record was deleted, and both dialogue methods then
            ' allow the window to close.
            Is_DataServerChanged = 2
        End If
    End Function
    '////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Function ValidateData() As Boolean
        ' Returns True in every case; SaveData stops before touching the database whenever this
        ' returns False, so any rule added here blocks saving.
        Dim blnOKtoSave As Boolean = True
        '
        ValidateData = blnOKtoSave
    End Function
End Class
