' Loads a database user's profile through stored procedures and works out the effective access
' rights and channel list that the rest of the class uses. GetUserData is the entry point. It
' reads the user row, builds two rights strings by walking the parent chain in GetActualRights,
' resolves the channel mode, fills arChannels through one of three loaders, and finally reads a
' global setting. Rights are stored as groups of four decimal digits, each turned into eight
' base-3 digits where 2 means "take the parent's value"; the helpers at the end convert between
' these forms. FillActualChannelsRights and GetActualChannelsWithRights iterate arChannels, so
' they depend on GetUserData having run first.
Imports System.Data.SqlClient

Partial Public Class CUser
    Inherits System.ComponentModel.Component

#Region " Public Methods "

    ''' <summary>
    ''' Returns 1 when the user row is found, 0 when it is not, and -1 on a SqlException. Only row 0
    ''' is read, so the count never exceeds 1. Channel resolution and the online-update lookup run
    ''' after the Try block, whatever the outcome.
    ''' </summary>
    Public Function GetUserData() As Integer

        Dim arR As Array
        Dim arRr2 As Array
        Dim cGRight As String
        Dim cGRr2 As String
        Dim cChannelsTMP As String
        Dim nChannelsTMP As Integer
        Dim cChTmp As String

        ' The rights list is read before anything else in this method.
        ReadRightsList()

        Dim dsUser As New DataSet
        Dim daUser As New SqlDataAdapter
        Dim cmdUser As New SqlCommand(mprcUsers_GetData, mConn)
        cmdUser.CommandType = CommandType.StoredProcedure
        cmdUser.CommandTimeout = ConnectionTimeout
        Dim parmUser As SqlParameter
        parmUser = cmdUser.Parameters.Add("@UID", SqlDbType.VarChar)
        parmUser.Direction = ParameterDirection.Input
        parmUser.Value = mdbu_ID

        ' Clears any earlier error text so that merrorMessages reflects only this call.
        merrorMessages = ""

        Try
            GetUserData = 0
            Dim nU As Integer
            nU = 0
            daUser.SelectCommand = cmdUser
            daUser.Fill(dsUser)

            If IsDatasetUsableAndTableIndexWithRecords(dsUser, 0) Then
                With dsUser.Tables(0).Rows(0)
                    mdbu_acc = .Item("dbu_acc").ToString.Trim
                    mdbu_isrole = .Item("dbu_isrole")
                    mdbu_isuser = .Item("dbu_isuser")
                    mdbu_nume = .Item("dbu_nume").ToString.Trim
                    mdbu_functie = .Item("dbu_functie").ToString.Trim
                    mdbu_pass = .Item("dbu_pass")
                    mdbu_change = .Item("dbu_change")
                    mdbu_cr_date = .Item("dbu_cr_date")
                    mdbu_md_date = .Item("dbu_md_date")
                    mdbu_Unume = .Item("dbu_Unume")
                    mdbu_status = .Item("dbu_status")
                    mdbu_channels = .Item("dbu_channels").ToString.Trim
                    mdbu_acc2 = .Item("dbu_acc2").ToString.Trim
                    mDefaultChannel = Trim(.Item("dbu_defach"))
                    mdbu_passw = .Item("dbu_passw").ToString.Trim
                    mdbu_badcount = .Item("dbu_badcount")
                    ' dbu_info1 holds a tick count for the birth date. Val takes the leading
                    ' numeric part, and any failure or non-positive value leaves Date.MinValue as
                    ' the "no date" marker.
                    Dim lVal As Long = 0
                    Try
                        lVal = Val(.Item("dbu_info1"))
                    Catch ex As Exception
                        lVal = 0
                    End Try

                    If lVal > 0 Then
                        mdbu_birthdate = New Date(lVal)
                    Else
                        mdbu_birthdate = Date.MinValue
                    End If

                    ' An isuser value of 2 marks a system administrator; any other value,
                    ' including 1, does not.
                    If .Item("dbu_isuser") = 2 Then
                        mUIsSysadmin = True
                    Else
                        mUIsSysadmin = False
                    End If
                    mAuthentication = .Item("dbu_auth")

                    _uUseSkins = .Item("dbu_useskin")

                    nU += 1
                End With
            End If

            ' LayoutRead reports whether a stored option exists. A stored "1" means on and any
            ' other stored value means off. When nothing is stored, showing the channel name
            ' defaults to on.
            Dim cOpt As String = ""
            If LayoutRead("MthCtrShowChannelName", "options", dbu_ID, cOpt) Then
                If cOpt = "1" Then
                    mMthCtrShowChannelName = True
                Else
                    mMthCtrShowChannelName = False
                End If
            Else
                mMthCtrShowChannelName = True
            End If


            cOpt = ""
            ' Unlike the previous option, this one defaults to off when no stored value exists.
            If LayoutRead("MthCtrAccExecUseDefa", "options", dbu_ID, cOpt) Then
                If cOpt = "1" Then
                    mMthCtrAccExecUseDefa = True
                Else
                    mMthCtrAccExecUseDefa = False
                End If
            Else
                mMthCtrAccExecUseDefa = False
            End If

            ' The sales account ID, name and email are copied from the sales person linked to this
            ' user.
            Dim sp As clsGetSalesPersonFromUser
            sp = GetSalesPersonFromUser()
            mSalesAccountID = sp.sp_ID
            mSalesAccountName = sp.sp_name
            mSalesAccountEmail = sp.sp_email


            ' Rights are computed only for a found user, because GetActualRights starts from
            ' dbu_acc/dbu_acc2, which were just loaded.
            If nU > 0 Then
                mURights = GetActualRights(1)
                mURights2 = GetActualRights(2)
                mUIsDBUser = True
            Else
                ' When no user row is found, the identity fields are reset. Because mdbu_channels
                ' becomes 0 here, the channel step below loads every channel.
                mdbu_ID = ""
                mdbu_uid = 0
                mdbu_acc = ""
                mdbu_acc2 = ""
                mdbu_isrole = 0
                mdbu_isuser = 0
                mdbu_nume = ""
                mdbu_functie = ""
                mdbu_channels = 0
                mUIsDBUser = False
                mURights = ""
                mURights2 = ""
                mDefaultChannel = ""
                mUIsSysadmin = False
            End If


            GetUserData = nU

        Catch sqlexc As SqlException
            merrorMessages = sqlexc.ToString
            MyErrorBox(sqlexc)
            GetUserData = -1
            RaiseEvent Eroare()
        Finally
            cmdUser.Dispose()
            daUser.Dispose()
            dsUser.Dispose()
        End Try

        ' The raw mode is kept because GetActualChannels chooses the inherited procedure when the
        ' original mode was 2, even after mode 2 has been resolved below.
        mdbu_channelsOriginal = mdbu_channels

        ' These are separate Ifs rather than ElseIf, so a mode of 2 first resolves to 0 or 1 and
        ' then falls into the matching loader. For example, 2 resolving to 1 loads the inherited
        ' channel list.
        If mdbu_channels = 2 Then
            mdbu_channels = GetActualChannelsAcc()
        End If

        If mdbu_channels = 1 Then
            GetActualChannels()
        End If

        If mdbu_channels = 0 Then
            GetAllChannels()
        End If

        _useOnlineUpdate = GetUseOnlineUpdate()

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Builds the effective rights string for set 1 (dbu_acc) or set 2 (dbu_acc2). Each decimal
    ''' group is expanded into eight base-3 digits. The loop then climbs parent by parent, replacing
    ''' every 2 (inherit) with the parent's digit, until the procedure returns a non-zero result or
    ''' a SqlException occurs. Remaining 2s become 0. Each group of eight digits is then read as
    ''' bits and emitted as two hex characters.
    ''' </summary>
    Private Function GetActualRights(ByVal nRights12 As Integer) As String
        Dim arR(500) As Char
        Dim arRc(125) As String
        Dim arRP(500) As Char
        Dim arRPc(125) As String

        Dim cAccGroup As String
        Dim cAccIni As String
        Dim cParentID As String
        Dim cGRight As String
        Dim nPhasP As Int16
        Dim nResult As Integer
        Dim nI As Int16
        Dim nD As Object
        Dim nE As Int16

        merrorMessages = ""
        cParentID = dbu_ID
        If nRights12 = 1 Then
            cAccIni = dbu_acc
        Else
            cAccIni = dbu_acc2
        End If
        ' FAccToArray allocates one slot more than the number of groups, and the last slot stays
        ' empty. That is why every loop here stops at Length - 2.
        arRPc = FAccToArray(cAccIni)
        While True
            Dim cmdAcc As New SqlCommand

            If nRights12 = 1 Then
                cmdAcc.CommandText = mprcUsers_ParentAcc
            Else
                cmdAcc.CommandText = mprcUsers_ParentAcc2
            End If
            cmdAcc.Connection = mConn
            cmdAcc.CommandType = CommandType.StoredProcedure
            cmdAcc.CommandTimeout = ConnectionTimeout

            Dim parmAcc As SqlParameter
            parmAcc = cmdAcc.Parameters.Add("@URid", SqlDbType.VarChar, 39)
            parmAcc.Direction = ParameterDirection.Input
            parmAcc.Value = cParentID
            parmAcc = cmdAcc.Parameters.Add("@URAcc", SqlDbType.VarChar, ACCLENGTH)
            parmAcc.Direction = ParameterDirection.Output
            parmAcc = cmdAcc.Parameters.Add("@URPid", SqlDbType.VarChar, 39)
            parmAcc.Direction = ParameterDirection.Output
            parmAcc = cmdAcc.Parameters.Add("@PhasP", SqlDbType.Int)
            parmAcc.Direction = ParameterDirection.Output
            parmAcc = cmdAcc.Parameters.Add("@Result", SqlDbType.Int)
            parmAcc.Direction = ParameterDirection.ReturnValue
            Try
                cmdAcc.ExecuteNonQuery()
                nResult = cmdAcc.Parameters("@Result").Value
                ' A return value of 0 means a parent was found; its rights, phased flag and own
                ' parent ID come back as output parameters.
                If nResult = 0 Then
                    'daca se gaseste tata, se trece in lucru
                    cAccGroup = cmdAcc.Parameters("@URAcc").Value
                    nPhasP = CInt(cmdAcc.Parameters("@PhasP").Value)
                    ' The next pass of the loop queries this parent's parent, so the walk climbs
                    ' one level per iteration.
                    cParentID = cmdAcc.Parameters("@URPid").Value
                    arRc = FAccToArray(cAccGroup)
                    arRPc = FAccToArray(cAccIni)

                    'daca tata nu e phased, atunci taiati dreptul
                    For nI = 0 To arRPc.Length - 2
                        ' If the parent is not phased, its "inherit" digits are cut to 0, so they
                        ' cannot pass on anything from further up.
                        If nPhasP = 0 Then
                            arRc(nI) = arRc(nI).Replace("2", "0")
                        End If


                        If nI = 8 Then
                            nI = nI
                        End If

                        arRPc(nI) = FAccAND(arRPc(nI), arRc(nI))
                    Next
                    ' The merged groups are packed back into four-digit decimal form, so the next
                    ' iteration can expand them again against the next parent.
                    cAccIni = ""
                    For nI = 0 To arRPc.Length - 2
                        cAccIni &= FB3ToDec(arRPc(nI))
                    Next
                Else
                    Exit While
                End If
            Catch sqlexc As SqlException
                merrorMessages = sqlexc.ToString
                MyErrorBox(sqlexc)
                RaiseEvent Eroare()
                Exit While
            End Try
        End While

        ' Any 2 left after the walk had no parent to inherit from, so it is treated as no right.
        For nI = 0 To arRPc.Length - 2
            arRPc(nI) = arRPc(nI).Replace("2", "0")
        Next
        cGRight = ""
        ' Digit position nE carries weight 2^nE, so the leftmost digit is the lowest bit. For
        ' example, "00000010" gives 2^6 = 64, which becomes hex "40". Single hex digits are
        ' zero-padded so that each group always yields two characters.
        For nI = 0 To arRPc.Length - 2
            nD = 0
            For nE = 0 To 7
                nD += 2 ^ nE * Val(arRPc(nI).Substring(nE, 1))
            Next nE

            Dim ccc As Object
            ccc = Hex(nD)
            cGRight &= IIf(ccc.length = 1, "0" & ccc, ccc)

        Next nI

        Return cGRight

    End Function

    ''' <summary>
    ''' Resolves channel mode 2 (inherit) by climbing the parent chain. A non-phased parent ends the
    ''' walk, and its own 2 counts as 0. A phased parent with mode 2 keeps the walk going upward,
    ''' while any other mode from a phased parent is adopted and ends the walk. For example, a
    ''' phased parent with 2 followed by a non-phased grandparent with 1 gives 1. Errors or a
    ''' missing parent stop the walk, and a final 2 becomes 0.
    ''' </summary>
    Private Function GetActualChannelsAcc() As Integer
        Dim nChannels As Integer

        nChannels = dbu_channels

        merrorMessages = ""
        Dim cParentID As String = dbu_ID

        While True
            Dim cmd As New SqlCommand
            cmd = New SqlCommand(mprcUsers_ParentChs, mConn)

            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = ConnectionTimeout

            Dim parm As SqlParameter
            parm = cmd.Parameters.Add("@URid", SqlDbType.VarChar, 39)
            parm.Direction = ParameterDirection.Input
            parm.Value = cParentID
            parm = cmd.Parameters.Add("@URCh", SqlDbType.Int)
            parm.Direction = ParameterDirection.Output
            parm = cmd.Parameters.Add("@URPid", SqlDbType.VarChar, 39)
            parm.Direction = ParameterDirection.Output
            parm = cmd.Parameters.Add("@PhasP", SqlDbType.Int)
            parm.Direction = ParameterDirection.Output
            parm = cmd.Parameters.Add("@Result", SqlDbType.Int)
            parm.Direction = ParameterDirection.ReturnValue
            Try
                cmd.ExecuteNonQuery()


                Dim nChP As Integer
                Dim nResult As Integer
                Dim nPhasP As Int16

                nResult = cmd.Parameters("@Result").Value
                If nResult = 0 Then
                    'daca se gaseste tata, se trece in lucru
                    nChP = cmd.Parameters("@URCh").Value
                    nPhasP = CInt(cmd.Parameters("@PhasP").Value)
                    cParentID = cmd.Parameters("@URPid").Value

                    'daca tata nu e phased, atunci taiati canalele
                    If nPhasP = 0 Then
                        If nChP = 2 Then
                            nChannels = 0
                        Else
                            nChannels = nChP
                        End If
                        Exit While

                    Else
                        If nChP = 2 Then
                            nChannels = 2
                        Else
                            nChannels = nChP
                            Exit While
                        End If
                    End If


                Else
                    Exit While
                End If
            Catch sqlexc As SqlException
                merrorMessages = sqlexc.ToString
                MyErrorBox(sqlexc)
                RaiseEvent Eroare()
                Exit While
            Catch ex As Exception
                merrorMessages = ex.ToString
                MyErrorBox(ex)
                RaiseEvent Eroare()
                Exit While
            End Try
        End While


        ' No ancestor settled the mode, so the result falls back to 0, which leads GetUserData to
        ' load all channels.
        If nChannels = 2 Then
            nChannels = 0
        End If
        Return nChannels
    End Function

    ''' <summary>
    ''' Fills arChannels from either the user's own channel rows or the inherited ones, depending on
    ''' the mode loaded from the user row. Each row supplies a channel ID and its uc_12 value. It
    ''' relies on GetUserData having set mdbu_channelsOriginal beforehand.
    ''' </summary>
    Private Sub GetActualChannels()
        Dim cmd As New SqlCommand
        Dim parm As SqlParameter
        Dim dsUser As New DataSet
        Dim daUser As New SqlDataAdapter


        Dim cChTmp As String = ""
        ' The list is cleared before the query, so an error leaves arChannels empty rather than
        ' stale.
        arChannels.Clear()

        If mdbu_channelsOriginal <> 2 Then
            cmd.CommandText = mprcUsers_ViewOne_Channels
        Else

            cmd.CommandText = mprcUsers_ViewOne_ChannelsInherited

        End If

        parm = cmd.Parameters.Add("@m_ID", SqlDbType.VarChar)
        parm.Direction = ParameterDirection.Input
        parm.Value = dbu_ID
        cmd.Connection = mConn
        cmd.CommandType = CommandType.StoredProcedure

        cmd.CommandTimeout = ConnectionTimeout

        Try

            daUser.SelectCommand = cmd
            daUser.Fill(dsUser)

            If IsDatasetUsableAndTableIndexWithRecords(dsUser, 0) Then
                For Each drw As DataRow In dsUser.Tables(0).Rows
                    Dim chlItm As New ChannelsList(drw("uc_ch_ID"), drw("uc_12"))
                    arChannels.Add(chlItm)
                Next

            End If

        Catch sqlexc As SqlException
            merrorMessages = sqlexc.ToString
            MyErrorBox(sqlexc)
            RaiseEvent Eroare()
        Catch ex As Exception
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
            daUser.Dispose()
            dsUser.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Used for mode 0: every channel in tblChannels is added with 1 as its second value.
    ''' </summary>
    Private Sub GetAllChannels()
        Dim cmd As New SqlCommand
        Dim dsUser As New DataSet
        Dim daUser As New SqlDataAdapter


        Dim cChTmp As String = ""
        arChannels.Clear()
        cmd.CommandText = "SELECT ch_ID FROM tblChannels"
        cmd.Connection = mConn
        cmd.CommandType = CommandType.Text

        cmd.CommandTimeout = ConnectionTimeout

        Try

            daUser.SelectCommand = cmd
            daUser.Fill(dsUser)

            If IsDatasetUsableAndTableIndexWithRecords(dsUser, 0) Then
                For Each drw As DataRow In dsUser.Tables(0).Rows
                    Dim chlItm As New ChannelsList(drw("ch_ID"), 1)
                    arChannels.Add(chlItm)
                Next
            End If
        Catch sqlexc As SqlException
            merrorMessages = sqlexc.ToString
            MyErrorBox(sqlexc)
            RaiseEvent Eroare()
        Catch ex As Exception
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
            daUser.Dispose()
            dsUser.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the channel-access procedure, then checks the given area and level against each channel
    ''' in arChannels. The verdict is written into the global temporary table named after dbu_ID.
    ''' Returns True and sets _AccessAllChanels only when every channel is granted, which includes
    ''' an empty arChannels (0 = 0). Non-SQL errors leave the initial False as the return value,
    ''' without explicitly resetting _AccessAllChanels.
    ''' </summary>
    Public Function FillActualChannelsRights(ByVal nArea As Integer, ByVal nLevel As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim parm As SqlParameter
        Dim bAccT As Boolean
        FillActualChannelsRights = False
        Dim recc As Integer


        cmd.CommandText = mprcUsers_ChannelsAcc
        cmd.CommandTimeout = ConnectionTimeout
        parm = cmd.Parameters.Add("@m_dbuID", SqlDbType.VarChar)
        parm.Direction = ParameterDirection.Input
        parm.Value = dbu_ID

        parm = cmd.Parameters.Add("@Recc", SqlDbType.Int)
        parm.Direction = ParameterDirection.Output
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = ConnectionTimeout

        Try
            cmd.ExecuteNonQuery()
            recc = parm.Value
            Dim numR As Integer = 0

            For Each chRItem As ChannelsList In arChannels
                bAccT = GetAreaAcc(nArea, nLevel, chRItem.ChID)

                If bAccT Then
                    numR += 1
                End If

                Using cmd2 As New SqlClient.SqlCommand
                    ' The user ID is embedded in a quoted identifier with its double quotes
                    ' doubled. The channel ID is passed as a parameter, with Nothing sent as an
                    ' empty string.
                    cmd2.CommandText = "UPDATE ""##C_" & Replace(dbu_ID, """", """""") & """ SET uch_acc = " & IIf(bAccT, "1", "0") & " WHERE uch_ch_ID = @chID"
                    cmd2.Parameters.AddWithValue("@chID", If(chRItem.ChID, String.Empty))
                    cmd2.CommandType = CommandType.Text
                    cmd2.Connection = mConn
                    cmd2.CommandTimeout = ConnectionTimeout
                    cmd2.ExecuteNonQuery()
                End Using
            Next

            If arChannels.Count = numR Then
                _AccessAllChanels = True
                FillActualChannelsRights = True
            Else
                FillActualChannelsRights = False
                _AccessAllChanels = False
            End If

        Catch sqlexc As SqlException
            FillActualChannelsRights = False
            merrorMessages = sqlexc.ToString
            MyErrorBox(sqlexc)
            RaiseEvent Eroare()
        Catch ex As Exception
            merrorMessages = ex.ToString
            MyErrorBox(ex)
            RaiseEvent Eroare()
        Finally
            cmd.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Read-only counterpart of FillActualChannelsRights: returns the IDs of the channels in
    ''' arChannels that GetAreaAcc grants for the area and level, without writing anything to the
    ''' database.
    ''' </summary>
    Public Function GetActualChannelsWithRights(ByVal nArea As Integer, ByVal nLevel As Integer) As ArrayList
        Dim rvArr As New ArrayList
        Dim bAccT As Boolean

        For Each chRItem As ChannelsList In arChannels
            bAccT = GetAreaAcc(nArea, nLevel, chRItem.ChID)
            If bAccT Then
                rvArr.Add(chRItem.ChID)
            End If
        Next
        Return rvArr
    End Function

    ''' <summary>
    ''' The first entry whose rghtOrd matches decides the answer: it is general unless marked
    ''' main/secondary. An area with no matching entry counts as general.
    ''' </summary>
    Private Function IsAreaGeneral(ByVal nArea As Integer) As Boolean

        For Each rItm As RightsList In arRights
            If rItm.rghtOrd = nArea Then
                If rItm.rghtMainSec Then
                    Return False
                Else
                    Return True
                End If
            End If

        Next
        Return True

    End Function

    ''' <summary>
    ''' Reads the global online-update flag on a separate connection opened from mConnectString,
    ''' rather than the shared mConn. An empty table or any exception yields 0.
    ''' </summary>
    Private Function GetUseOnlineUpdate()
        Dim nOnlineUpdate As Integer = 0
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        Try
            cn.ConnectionString = mConnectString
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = ConnectionTimeout

            cmd.CommandText = "SELECT set_useOnlineUpdate FROM sys_Setings"
            da.SelectCommand = cmd
            da.Fill(ds)

            cn.Close()

            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                nOnlineUpdate = ds.Tables(0).Rows(0).Item("set_useOnlineUpdate")
            Else
                nOnlineUpdate = 0
            End If

        Catch sqlexc As SqlException
            nOnlineUpdate = 0
        Catch ex As Exception
            nOnlineUpdate = 0
        Finally
            cmd.Dispose()
            cn.Dispose()
            cmd.Dispose()
            da.Dispose()
            ds.Dispose()
        End Try

        Return nOnlineUpdate

    End Function

    ''' <summary>
    ''' Converts a decimal string to base 3 by repeated division. Remainders are collected lowest
    ''' digit first and then reversed, and the result is left-padded to eight digits. For example, 5
    ''' gives remainder 2 and quotient 1, collected as "21" and reversed to "12", which pads to
    ''' "00000012". Eight digits hold values up to 6560.
    ''' </summary>
    Private Function FDecToB3(ByVal sDec As String) As String
        Dim cB3 As String
        Dim vDec As Integer
        Dim sDe As String
        Dim i As Int16
        Dim nQuotient As Integer
        Dim nRemainder As Integer

        cB3 = ""
        sDe = ""
        vDec = Val(sDec)

        If vDec < 3 Then
            sDe = vDec.ToString
        Else
            Dim vDecc As Integer
            vDecc = vDec
            While True
                nQuotient = Int(vDecc / 3)
                nRemainder = vDecc Mod 3

                cB3 &= nRemainder
                If nQuotient < 3 Then
                    cB3 &= nQuotient
                    Exit While
                Else
                    vDecc = nQuotient
                End If
            End While
            Dim arPpp() As Char

            arPpp = cB3.ToCharArray()
            For i = arPpp.GetLength(0) - 1 To 0 Step -1
                sDe &= arPpp(i)
            Next
        End If
        Return FFormatB3To8(sDe)
    End Function

    ''' <summary>
    ''' Inverse of FDecToB3: sums digit × 3^position from the right and pads to four decimal digits.
    ''' For example, "00000012" gives 1×3 + 2 = 5, which becomes "0005".
    ''' </summary>
    Private Function FB3ToDec(ByVal cB3 As String) As String
        Dim i As Int16

        Dim sre() As Char
        Dim vDec As Integer

        sre = cB3.ToCharArray()
        For i = 0 To sre.GetLength(0) - 1
            vDec += Val(sre(i)) * 3 ^ (sre.GetLength(0) - 1 - i)
        Next

        Return FFormatDecTo4(vDec)
    End Function

    Private Function FFormatB3To8(ByVal cB3 As String) As String
        Dim cBB3 As String

        cBB3 = cB3.PadLeft(8, "0")
        Return cBB3
    End Function

    Private Function FFormatDecTo4(ByVal vDec As Integer) As String
        Dim sreTmp As String

        sreTmp = vDec.ToString.PadLeft(4, "0")
        Return sreTmp
    End Function

    ''' <summary>
    ''' Merges a child's and a parent's eight-digit base-3 groups: a child 0 or 1 is kept, and
    ''' anything else (the inherit value 2) takes the parent's digit. For example, child "00000212"
    ''' with parent "00000100" gives "00000112".
    ''' </summary>
    Private Function FAccAND(ByVal cAccC As String, ByVal cAccP As String) As String
        Dim arCC() As Char
        Dim arPP() As Char

        Dim i As Int16
        Dim sre As String

        cAccC = cAccC.PadLeft(8, "0")
        cAccP = cAccP.PadLeft(8, "0")

        arCC = cAccC.ToCharArray()
        arPP = cAccP.ToCharArray()

        For i = 0 To 7
            arCC(i) = IIf(arCC(i) = "0", "0", IIf(arCC(i) = "1", "1", arPP(i)))
        Next

        sre = ""
        For i = 0 To 7
            sre &= arCC(i)
        Next

        Return sre
    End Function

    ''' <summary>
    ''' Splits a decimal rights string into four-character groups, right-padding with zeros to a
    ''' multiple of four. For example, "12345" becomes "12345000", which splits into "1234" and
    ''' "5000". Each group is expanded with FDecToB3. The returned array has one extra trailing slot
    ''' left unset.
    ''' </summary>
    Private Function FAccToArray(ByVal cAcc As String) As Array
        Dim nL As Int16
        Dim nI As Int16

        nL = cAcc.Length
        If nL Mod 4 <> 0 Then
            cAcc = cAcc.PadRight((Int(nL / 4) + 1) * 4, "0")
            nL = cAcc.Length
        End If
        Dim arAcc(nL) As Char
        Dim arRequ(Int(nL / 4)) As String

        arAcc = cAcc.ToCharArray()

        For nI = 0 To nL - 4 Step 4
            arRequ(nI / 4) = FDecToB3(CStr(arAcc(nI)) & CStr(arAcc(nI + 1)) & CStr(arAcc(nI + 2)) & CStr(arAcc(nI + 3)))
        Next
        Return arRequ
    End Function

#End Region

End Class
