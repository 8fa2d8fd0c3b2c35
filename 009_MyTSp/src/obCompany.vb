' Keeps one company record in memory and moves it between an edit screen and SQL Server through
' three stored procedures: one to view, one to update and one to insert. Each column is a
' GenProperty kept in arGenProp, and the loops that reset and compare the record walk that list.
' ReadData loads the working values and ends with SetMarker. IsDataChanged reports local edits,
' and IsDataServerChanged re-reads the row to spot edits made by others. cmdSave and cmdExit
' combine both checks with prompts and SaveData, then report the outcome through the SetbForceExit
' and SetbDataSaved events.
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Repository
Imports MyLibUtils.MyMsgBox

''' <summary>
''' Each operation opens its own connection and closes it again, so an instance keeps no open
''' connection between calls.
''' </summary>
Public Class obCompany
    ''' <summary>
    ''' Supplies the connection string and the command timeout used by SaveData.
    ''' </summary>
    Public oUser As MyTSpLibP.CUser
    ''' <summary>
    ''' Stored procedure names. ReadData and ReadDataAgain both use the view procedure, and SaveData
    ''' picks update or insert from its m_AddNew flag.
    ''' </summary>
    Private mprcView As String = "prcCompany_ViewOne"
    Private mprcUpdate As String = "prcCompany_UpdateOne"
    Private mprcInsert As String = "prcCompany_Insert"
    ''' <summary>
    ''' Holds the result of the latest SaveData call made from cmdSave or cmdExit, and is passed on
    ''' through SetbDataSaved.
    ''' </summary>
    Private mDataSaved As Boolean
    ''' <summary>
    ''' Filled in the constructor in declaration order. SetMarker, EmptyRec and both change checks
    ''' iterate it, so a new column must be added here as well as declared below.
    ''' </summary>
    Private arGenProp As New ArrayList
    ''' <summary>
    ''' Gets its connection string from the user object in the constructor. It is opened just before
    ''' each query and closed in the same method.
    ''' </summary>
    Private mConn As New SqlClient.SqlConnection
    Public cy_id As GenProperty = New GenProperty("cy_id", 0, False)
    Public cy_name As GenProperty = New GenProperty("cy_name", "", True)
    Public cy_cr_date As GenProperty = New GenProperty("cy_cr_date", Now, False)
    Public cy_md_date As GenProperty = New GenProperty("cy_md_date", Now, False)
    Public cy_status As GenProperty = New GenProperty("cy_status", 0, True)
    Public cy_defa As GenProperty = New GenProperty("cy_defa", False, True)
    Public cy_shallow As GenProperty = New GenProperty("cy_shallow", 0, True)
    ''' <summary>
    ''' Raised to the caller. SetbForceExit tells whether the screen may close despite the current
    ''' state, and SetbDataSaved tells whether the last save succeeded.
    ''' </summary>
    Public Event SetbForceExit(ByVal value As Boolean)
    Public Event SetbDataSaved(ByVal value As Boolean)

    ''' <summary>
    ''' The user object supplies the connection string and timeout. The property list must be built
    ''' before any read, save or change check runs.
    ''' </summary>
    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)
        oUser = _oUser
        ' Copies only the connection string, so this object opens and closes its own SqlConnection
        ' rather than sharing the user's.
        mConn.ConnectionString = oUser.Conn.ConnectionString

        ' Clears the list before filling it, so the list holds exactly the seven properties below.
        arGenProp.Clear()

        arGenProp.Add(cy_id)
        arGenProp.Add(cy_name)
        arGenProp.Add(cy_cr_date)
        arGenProp.Add(cy_md_date)
        arGenProp.Add(cy_status)
        arGenProp.Add(cy_defa)
        arGenProp.Add(cy_shallow)

    End Sub

    ''' <summary>
    ''' Loads the record whose id is in cy_id.aValue into the working values and returns the number
    ''' of rows the view procedure produced. Zero means the record no longer exists, and cmdSave and
    ''' cmdExit treat it that way after a refresh.
    ''' </summary>
    Public Function ReadData() As Integer
        mConn.Open()
        Try

            Dim cm1 As New SqlClient.SqlCommand(mprcView, mConn)
            cm1.CommandType = CommandType.StoredProcedure


            Dim par As SqlClient.SqlParameter = cm1.Parameters.Add("@m_ID", SqlDbType.Int)
            par.Direction = ParameterDirection.Input
            ' The key is read before the loop overwrites cy_id, so the lookup uses the id the
            ' caller set.
            par.Value = cy_id.aValue

            Dim reader As SqlClient.SqlDataReader = cm1.ExecuteReader(CommandBehavior.Default)
            ' Counts every row but copies only the first. If the procedure returned two rows, n
            ' would be 2 and only the first row's values would remain.
            Dim n As Integer = 0
            While reader.Read()
                If n = 0 Then
                    cy_id.aValue = reader.Item("cy_id")
                    cy_name.aValue = reader.Item("cy_name")
                    cy_cr_date.aValue = reader.Item("cy_cr_date")
                    cy_md_date.aValue = reader.Item("cy_md_date")
                    cy_status.aValue = reader.Item("cy_status")
                    cy_defa.aValue = reader.Item("cy_defa")
                    cy_shallow.aValue = reader.Item("cy_shallow")

                End If
                n += 1
            End While
            reader.Close()
            reader.Dispose()
            cm1.Dispose()
            ' Assigning the function name sets the result without leaving the method, so the
            ' Finally block still closes the connection.
            ReadData = n
        Finally
            ' Runs even if the query throws, so the shared connection is never left open by a read
            ' error, and the exception still reaches the caller.
            mConn.Close()
        End Try

        ' Runs only after a successful read, because an exception skips this line. It applies the
        ' same per-property SetMarker step as EmptyRec, once the new values are in place.
        SetMarker()

    End Function
    ''' <summary>
    ''' Same query as ReadData, but the row goes into each property's sValue. The user's unsaved
    ''' working values stay untouched, and no SetMarker follows. Declared without a return type, so
    ''' it returns the row count as an Object.
    ''' </summary>
    Private Function ReadDataAgain()
        mConn.Open()
        Try

            Dim cm1 As New SqlClient.SqlCommand(mprcView, mConn)
            cm1.CommandType = CommandType.StoredProcedure


            Dim par As SqlClient.SqlParameter = cm1.Parameters.Add("@m_ID", SqlDbType.Int)
            par.Direction = ParameterDirection.Input
            par.Value = cy_id.aValue

            Dim reader As SqlClient.SqlDataReader = cm1.ExecuteReader(CommandBehavior.Default)
            Dim n As Integer = 0
            While reader.Read()
                If n = 0 Then
                    ' The server copy goes into sValue, which Is_DataServerChanged then inspects
                    ' through each property's sChanged flag.
                    cy_id.sValue = reader.Item("cy_id")
                    cy_name.sValue = reader.Item("cy_name")
                    cy_cr_date.sValue = reader.Item("cy_cr_date")
                    cy_md_date.sValue = reader.Item("cy_md_date")
                    cy_status.sValue = reader.Item("cy_status")
                    cy_defa.sValue = reader.Item("cy_defa")
                    cy_shallow.sValue = reader.Item("cy_shallow")

                End If
                n += 1
            End While
            reader.Close()
            reader.Dispose()
            cm1.Dispose()
            ' Returns the row count, so Is_DataServerChanged can tell a missing record (0) from an
            ' existing one.
            ReadDataAgain = n
        Finally
            mConn.Close()
        End Try

    End Function
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean

        ' ValidateData always returns True, so this branch is never taken at present.
        If Not ValidateData() Then
            SaveData = False
        Else
            Dim recAffected As Integer
            Dim cmd1 As New SqlClient.SqlCommand
            mConn.Open()
            ' The update path sends the current key. The insert path below sends 0 and reads the
            ' generated key from @New_ID instead.
            If Not m_AddNew Then
                cmd1.CommandText = mprcUpdate
                Dim par As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
                par.Direction = ParameterDirection.Input
                par.Value = cy_id.aValue

                ' Adds the four editable columns: name, status, default flag and shallow. The id
                ' and both dates are never sent, so whatever the procedures do with them is left
                ' to the server.
                SetWrokParm(cmd1)

                Dim par1 As SqlClient.SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
                par1.Direction = ParameterDirection.Output
                par1.Value = 0

                cmd1.CommandType = CommandType.StoredProcedure
                cmd1.Connection = mConn
                cmd1.CommandTimeout = oUser.ConnectionTimeout

                Try
                    cmd1.ExecuteNonQuery()
                    ' Read only after a successful ExecuteNonQuery. If an SqlException occurs,
                    ' recAffected keeps its default of 0 and SaveData returns False.
                    recAffected = cmd1.Parameters("@o_recordsAffected").Value
                Catch e As SqlClient.SqlException
                    ' SQL Server error 2601 is a duplicate key in a unique index. It gets a short
                    ' message, and every other SQL error goes to the general error box. Either way
                    ' the exception is handled here and is not thrown on.
                    Select Case e.Number
                        Case 2601 ' duplicate key
                            MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                        Case Else
                            MyErrorBox(e, 0)
                    End Select
                End Try
            Else
                cmd1.CommandText = mprcInsert

                Dim par As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
                par.Direction = ParameterDirection.Input
                ' An insert has no key yet, so 0 is sent as a placeholder for the same parameter
                ' name the update uses.
                par.Value = 0

                SetWrokParm(cmd1)

                Dim par1 As SqlClient.SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
                par1.Direction = ParameterDirection.Output
                par1.Value = 0

                Dim parNew_ID As SqlClient.SqlParameter = cmd1.Parameters.Add("@New_ID", SqlDbType.Int)
                parNew_ID.Direction = ParameterDirection.Output
                parNew_ID.Value = 0

                cmd1.CommandType = CommandType.StoredProcedure
                cmd1.Connection = mConn
                cmd1.CommandTimeout = oUser.ConnectionTimeout

                Try
                    cmd1.ExecuteNonQuery()
                    recAffected = cmd1.Parameters("@o_recordsAffected").Value
                    ' Stores the id the insert procedure generated, so a later update or re-read
                    ' through cy_id targets the new row.
                    cy_id.aValue = cmd1.Parameters("@New_ID").Value
                Catch e As SqlClient.SqlException
                    Select Case e.Number
                        Case 2601 ' duplicate key 
                            MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                        Case Else
                            MyErrorBox(e, 0)
                    End Select
                End Try

            End If

            ' Reached after either branch, including after a handled SQL error, so the connection
            ' is closed in all of those cases.
            cmd1.Dispose()
            mConn.Close()

            ' A procedure that runs without error but reports 0 rows counts as a failed save.
            If recAffected > 0 Then
                SaveData = True
            Else
                SaveData = False
            End If
        End If
    End Function
    Private Sub SetWrokParm(ByRef cmd1 As SqlClient.SqlCommand)

        Dim par2 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_cy_name", SqlDbType.NVarChar)
        par2.Direction = ParameterDirection.Input
        par2.Value = cy_name.aValue

        Dim par5 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_cy_status", SqlDbType.Int)
        par5.Direction = ParameterDirection.Input
        par5.Value = cy_status.aValue

        Dim par6 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_cy_defa", SqlDbType.Bit)
        par6.Direction = ParameterDirection.Input
        par6.Value = cy_defa.aValue

        Dim par7 As SqlClient.SqlParameter = cmd1.Parameters.Add("@m_cy_shallow", SqlDbType.Int)
        par7.Direction = ParameterDirection.Input
        par7.Value = cy_shallow.aValue

    End Sub
    ''' <summary>
    ''' Calls SetMarker on every property in arGenProp. ReadData and EmptyRec both finish with this
    ''' step.
    ''' </summary>
    Public Sub SetMarker()
        For Each oProp As GenProperty In arGenProp
            oProp.SetMarker()
        Next
    End Sub
    ''' <summary>
    ''' Resets every property to its default through SetDefaVal, then calls SetMarker, giving the
    ''' object a blank record to fill before an insert.
    ''' </summary>
    Public Sub EmptyRec()
        For Each oProp As GenProperty In arGenProp
            oProp.SetDefaVal()
        Next
        SetMarker()
    End Sub
    ''' <summary>
    ''' Handles a save request. It returns False when the user chose to stay on the screen, and True
    ''' otherwise. For an existing record it checks both local edits and server edits before saving.
    ''' For a new record it checks only local edits, because nothing exists on the server yet.
    ''' </summary>
    Public Function cmdSave(Optional ByVal m_AddNew As Boolean = False) As Boolean
        Dim i_serv As Integer
        Dim i_data As Integer

        ' Both checks run before any prompt. Note that IsDataServerChanged re-queries the database
        ' every time it is read.
        If m_AddNew = False Then
            i_data = IsDataChanged()
            i_serv = IsDataServerChanged()
            cmdSave = True
            ' Both flags are reset first, so the caller sees False unless a branch below raises
            ' them again.
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            ' i_data is 0 or 1, and the If treats any non-zero value as True.
            If i_data Then
                ' i_serv comes from Is_DataServerChanged: 0 means the server row matches, 1 means
                ' it differs, and 2 means it is gone.
                Select Case i_serv
                    Case 0 ' no changes on server
                        mDataSaved = SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If Not mDataSaved Then
                            If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                               MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                cmdSave = False
                            End If
                        End If
                    ' Yes saves over the server row, and No leaves without saving while still
                    ' returning True. Cancel calls ReadData, which replaces the local edits with
                    ' the server values and keeps the user on the screen, unless the row has
                    ' meanwhile disappeared.
                    Case 1 ' changes on server
                        Select Case MyMsgBox($"Data has been changed on server by somebody else !?{vbNewLine}Overwrite?{vbNewLine}{vbNewLine}(Cancel = refresh data from server)",
                               MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                                       MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        cmdSave = False
                                    End If
                                End If
                            ' Leaves with cmdSave already True and SetbForceExit still False, and
                            ' nothing is written.
                            Case MsgBoxResult.No
                                Exit Function
                            ' ReadData returns 0 when the record is gone. In that case the user is
                            ' told and a forced exit is signalled, because there is nothing left
                            ' to edit.
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                End If

                        End Select
                    ' The record was deleted elsewhere, so nothing is saved and the caller is told
                    ' to close. The result stays True.
                    Case 2 ' record deleted from server 
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                    Case Else
                End Select
            Else
                ' No local edits, but the server copy may still differ, so the user gets the same
                ' overwrite-or-refresh choice. Choosing Yes writes the unchanged local values
                ' back.
                Select Case i_serv
                    Case 0 ' no changes on server
                    Case 1 ' changes on server
                        Select Case MyMsgBox($"Data has been changed on server by somebody else !?{vbNewLine}Overwrite?{vbNewLine}{vbNewLine}(Cancel = refresh data from server)",
                               MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                            Case MsgBoxResult.Yes
                                mDataSaved = SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                                       MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        cmdSave = False
                                    End If
                                End If
                            Case MsgBoxResult.No
                                Exit Function
                            Case MsgBoxResult.Cancel
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    cmdSave = False
                                End If

                        End Select
                    Case 2 ' record deleted from server 
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)

                End Select

            End If
        Else
            ' For a new record only local edits matter. Here the test is i_data = 1, which matches
            ' the values Is_DataChanged can return.
            i_data = IsDataChanged()
            cmdSave = True
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)
            If i_data = 1 Then
                mDataSaved = SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                If Not mDataSaved Then
                    If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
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
    ''' Handles closing the screen. It starts from SetbForceExit(True) and a result of True, and
    ''' switches both to False only when the user chooses to stay. A failed save can still end in
    ''' exit if the user confirms. A refresh from the server keeps the screen open so the reloaded
    ''' data can be seen.
    ''' </summary>
    Public Function cmdExit(Optional ByVal m_AddNew As Boolean = False) As Boolean
        Dim i_serv As Integer
        Dim i_data As Integer

        If m_AddNew = False Then
            i_data = IsDataChanged()
            i_serv = IsDataServerChanged()
            cmdExit = True
            ' Unlike cmdSave, the default here is to allow the exit. Each branch below only ever
            ' clears it.
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            ' The user is first asked whether to save. Whatever they answer, the server state
            ' decides what comes next.
            If i_data Then
                If MyMsgBox($"Data has been changed!{vbNewLine}Save?",
                   MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The same three server states as in cmdSave. Here, though, a deleted record
                    ' or a No answer simply lets the exit go ahead, with the result still True.
                    Select Case i_serv
                        Case 0 ' no changes on server
                            mDataSaved = SaveData(m_AddNew)
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If Not mDataSaved Then
                                If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                                   MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                    RaiseEvent SetbForceExit(False)
                                    cmdExit = False
                                End If
                            End If
                        Case 1 ' changes on server
                            Select Case MyMsgBox($"Data has been changed on server by somebody else !?{vbNewLine}Overwrite?{vbNewLine}{vbNewLine}(Cancel = refresh data from server)",
                                   MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3)
                                Case MsgBoxResult.Yes
                                    mDataSaved = SaveData(m_AddNew)
                                    RaiseEvent SetbDataSaved(mDataSaved)
                                    If Not mDataSaved Then
                                        If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                                           MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                            RaiseEvent SetbForceExit(False)
                                            cmdExit = False
                                        End If
                                    End If
                                Case MsgBoxResult.No
                                    Exit Function
                                Case MsgBoxResult.Cancel
                                    ' Cancel reloads the record. If the row is gone the exit
                                    ' proceeds, and otherwise the screen stays open showing the
                                    ' server values, which discards the user's edits.
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Exit Function
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        cmdExit = False
                                        Exit Function
                                    End If

                            End Select
                        Case 2 ' record deleted from server 
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Exit Function
                    End Select
                Else
                    ' The user declined to save, but if the server copy changed they may reload
                    ' it. Yes with an existing row keeps the screen open, and No exits.
                    Select Case i_serv
                        Case 0 ' no changes on server
                        Case 1 ' changes on server
                            Select Case MyMsgBox($"Data has been changed on server by somebody else !?{vbNewLine}Read data from server again?",
                                   MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                                Case MsgBoxResult.No
                                    Exit Function
                                Case MsgBoxResult.Yes
                                    If ReadData() = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Exit Function
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        cmdExit = False
                                        Exit Function
                                    End If

                            End Select
                        Case 2 ' record deleted from server 
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Exit Function
                    End Select

                End If
            Else
                ' With no local edits, only a server-side change or deletion leads to a prompt or
                ' message. The loop returns True in every case except a successful reload.
                Select Case i_serv
                    Case 0 ' no changes on server
                    Case 1 ' changes on server
                        Select Case MyMsgBox($"Data has been changed on server by somebody else !?{vbNewLine}Read data from server again?",
                               MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
                            Case MsgBoxResult.No
                                Exit Function
                            Case MsgBoxResult.Yes
                                If ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Exit Function
                                Else
                                    RaiseEvent SetbForceExit(False)
                                    cmdExit = False
                                    Exit Function
                                End If

                        End Select
                    Case 2 ' record deleted from server 
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        Exit Function
                End Select

            End If
        Else
            ' i_serv is set to 0 but never read on this path, because a new record has no server
            ' copy to compare against.
            i_data = IsDataChanged()
            i_serv = 0
            cmdExit = True
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            If i_data = 1 Then
                If MyMsgBox($"Data has been changed!{vbNewLine}Save?",
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    mDataSaved = SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    If Not mDataSaved Then
                        If MyMsgBox($"Data not saved!{vbNewLine}{vbNewLine}Continue exiting?",
                           MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            RaiseEvent SetbForceExit(False)
                            cmdExit = False
                        End If
                    End If
                End If
            End If

        End If

    End Function

    ''' <summary>
    ''' Holds the name of the first changed property found by the latest local change check. It is
    ''' reset at the start of every check.
    ''' </summary>
    Dim cDataChanged As String
    ''' <summary>
    ''' Returns 1 as soon as one property is marked for checking and shows aChanged, and returns 0
    ''' otherwise. It stops at the first match, so if cy_name and cy_status both changed,
    ''' cDataChanged ends up as "cy_name", because cy_name comes earlier in arGenProp.
    ''' </summary>
    Private Function Is_DataChanged() As Integer
        Is_DataChanged = 0
        cDataChanged = ""
        Dim oProp As GenProperty
        For Each oProp In arGenProp
            ' Only properties whose ToCheck is set take part. The other properties never make the
            ' record count as changed.
            If oProp.ToCheck AndAlso oProp.aChanged Then
                Is_DataChanged = 1
                cDataChanged &= oProp.Name
                Exit Function
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns 0 when the server row matches, 1 when a checked property's server value differs, and
    ''' 2 when the row is gone. The re-read fills each sValue without disturbing the working values.
    ''' </summary>
    Private Function Is_DataServerChanged() As Integer
        ' ReadDataAgain returns an Object, so CInt converts the row count before it is compared.
        If CInt(ReadDataAgain()) > 0 Then
            Is_DataServerChanged = 0
            Dim oProp As GenProperty
            For Each oProp In arGenProp
                If oProp.ToCheck AndAlso oProp.sChanged Then
                    Is_DataServerChanged = 1
                    Exit Function
                End If
            Next
        Else
            ' No row came back for cy_id, so the record is treated as deleted elsewhere.
            Is_DataServerChanged = 2 ' record deleted from server 
        End If

    End Function
    ''' <summary>
    ''' Every read of this property runs a database query and overwrites each sValue, so callers
    ''' store the result in a local variable, as cmdSave and cmdExit do.
    ''' </summary>
    Public ReadOnly Property IsDataServerChanged() As Integer
        Get
            IsDataServerChanged = Is_DataServerChanged()
        End Get
    End Property
    ''' <summary>
    ''' Recomputed on each read, and each read also resets cDataChanged.
    ''' </summary>
    Public ReadOnly Property IsDataChanged() As Integer
        Get
            IsDataChanged = Is_DataChanged()
        End Get
    End Property
    ''' <summary>
    ''' The only gate before SaveData writes. Any validation rule added here would block both
    ''' updates and inserts.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = True
    End Function

End Class
