' Lets the user write a message and send it to one or more recipients over the SqlConnection cn,
' which the caller sets together with the public sender, recipient and MsgType fields before the
' form loads. On load the recipient box is filled from toUsLoggin and the active non-role users
' are read into arUsersList, which the picker button draws on. When MsgType is "message", sending
' matches the comma-separated names against arUsersList and inserts one sys_Messages row per
' match. Any other type inserts one row into a global temp table per toUsLoggin entry, and bResult
' reports whether the inserts succeeded.
Imports DevExpress.XtraEditors.Controls

Public Class frmMesaj

    ''' <summary>
    ''' Rebuilt for each recipient in the non-message send path as "##" &amp; login &amp; "-" &amp;
    ''' cookie.
    ''' </summary>
    Public UTable As String
    Public toULoggin As String
    Public toUCookie As String
    Public fromULoggin As String
    Public fromUCookie As String
    Public fromUID As String
    ''' <summary>
    ''' "message" selects the sys_Messages path; any other value, including Nothing, selects the
    ''' temp-table path.
    ''' </summary>
    Public MsgType As String

    ''' <summary>
    ''' Fill opens and closes a closed connection itself, but ExecuteNonQuery needs cn already open
    ''' when sending.
    ''' </summary>
    Public cn As SqlClient.SqlConnection

    ''' <summary>
    ''' toUsLoggin and toUsCookie are read by the same index, so toUsCookie must be at least as
    ''' long.
    ''' </summary>
    Public toUsLoggin() As String
    Public toUsCookie() As String
    Public toUsUID() As String
    ''' <summary>
    ''' Row 0 holds the login (or "-No LoginName-"), row 1 dbu_nume, row 2 dbu_ID; the last column
    ''' is always an empty spare, so loops stop at GetLength(1) - 2.
    ''' </summary>
    Private arUsersList(3, 1) As String 'lista de utilizatori dintr-un array
    ''' <summary>
    ''' Built by ParseText as parallel arrays of matched logins and IDs, each with one trailing
    ''' empty slot.
    ''' </summary>
    Private artoUsLoggin() As String
    Private artoUsUID() As String
    Private oMyMsgBox As New LibMsg.MyMsgBox


    Private mbResult As Boolean
    ''' <summary>
    ''' False after load; in tbbSend it becomes True only if the first insert succeeds and none
    ''' after it fails.
    ''' </summary>
    Public ReadOnly Property bResult As Boolean
        Get
            bResult = mbResult
        End Get
    End Property

    Private Sub cmdSend_Click(sender As Object, e As EventArgs)
        If MsgType = "message" Then
            ParseText(Me.txtTo.Text)
            ' Stops one short of the end because ParseText always leaves an empty trailing slot.
            For i As Object = 0 To artoUsLoggin.GetLength(0) - 2
                Dim cmd As New SqlClient.SqlCommand(
                    "insert into sys_Messages (msg_toUser, msg_toCookie, msg_toUID, msg_fromUser, msg_fromCookie, msg_fromUID," _
                                                    & " msg_mesaj, msg_text, msg_type, msg_urgent) values (@toUser, @toCookie, @toUID," _
                                                    & " @fromUser, @fromCookie, @fromUID, @mesaj, @text, @type, @urgent)", cn)
                cmd.Parameters.AddWithValue("@toUser", Trim(artoUsLoggin(i)))
                cmd.Parameters.AddWithValue("@toCookie", "")
                cmd.Parameters.AddWithValue("@toUID", Trim(artoUsUID(i)))
                cmd.Parameters.AddWithValue("@fromUser", fromULoggin)
                cmd.Parameters.AddWithValue("@fromCookie", fromUCookie)
                cmd.Parameters.AddWithValue("@fromUID", If(fromUID, ""))
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@text", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@type", MsgType)
                cmd.Parameters.AddWithValue("@urgent", IIf(tbbUrgent.Checked, 1, 0))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    mbResult = True
                Catch ex As SqlClient.SqlException
                    MyErrorBox(ex)
                End Try
            Next
        Else
            ' Here the upper bound also excludes the last toUsLoggin entry, unlike tbbSend.
            For i As Object = 0 To toUsLoggin.GetLength(0) - 2
                UTable = "##" & toUsLoggin(i) & "-" & toUsCookie(i)
                ' Doubling "]" keeps the composed name inside one bracketed identifier.
                Dim cmd As New SqlClient.SqlCommand("insert into [" & UTable.Replace("]", "]]") & "] (msg_mesaj, msg_from, msg_cookie, msg_type) values (@mesaj, @from, @cookie, @type)", cn)
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@from", fromULoggin)
                cmd.Parameters.AddWithValue("@cookie", fromUCookie)
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    mbResult = True
                Catch ex As SqlClient.SqlException
                    MyErrorBox(ex)
                End Try
            Next
        End If

        ' Shown whatever the outcome, even when nothing was inserted.
        MyMsgBox("Message send!", MsgBoxStyle.Information)
        Exit Sub
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Function MyMsgBox(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing, Optional Timeout As Integer = 0) As MsgBoxResult
        ' A default title is supplied when none is given; the timeout is passed through unchanged.
        If Title Is Nothing Then Title = "MyTS"
        Return oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, Nothing)
    End Function

    Public Function MyErrorBox(ex As SqlClient.SqlException) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function

    Public Function MyErrorBox(ex As Exception) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function


    Private Sub frmMesaj_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The box is read-only in both cases; only the picker button differs, so recipients change
        ' only through the picker.
        If MsgType <> "message" Then
            Me.txtTo.Properties.ReadOnly = True
            Me.txtTo.Properties.Buttons.Item(0).Enabled = False
        Else
            Me.txtTo.Properties.ReadOnly = True
            Me.txtTo.Properties.Buttons.Item(0).Enabled = True
        End If

        Me.txtTo.Text = ""
        ' Joins with "," and no space; ParseText trims each name, so both separators parse the
        ' same.
        For i As Object = 0 To toUsLoggin.GetLength(0) - 1
            Me.txtTo.Text = Me.txtTo.Text & IIf(Me.txtTo.Text <> "", ",", "") & toUsLoggin(i)
        Next

        GetUsersList()
    End Sub

    Private Sub GetUsersList()
        Dim uList As New DataSet
        Dim dbAdapter As New SqlClient.SqlDataAdapter
        Dim scmd = "SELECT dbo.sys_dbUsers.dbu_nume AS LoginName, dbo.sys_dbUsers.* FROM dbo.sys_dbUsers WHERE dbo.sys_dbUsers.dbu_isrole = 0 AND dbo.sys_dbUsers.dbu_status = 0 ORDER BY dbu_nume"
        Dim cmd As New SqlClient.SqlCommand(scmd, cn)
        cmd.CommandTimeout = 60

        Try
            With dbAdapter
                .SelectCommand = cmd
                .Fill(uList)
                ' Resets the send result so bResult stays False until a send succeeds.
                mbResult = False
                Dim i As Integer = 0 'user counter
                If Not uList Is Nothing Then
                    If uList.Tables.Count > 0 Then
                        For Each dr As DataRow In uList.Tables(0).Rows
                            ' Preserve may only grow the last dimension; sizing to i + 1 keeps one
                            ' spare column, so two rows give columns 0 to 2 with column 2 empty.
                            ReDim Preserve arUsersList(3, i + 1)

                            ' LoginName is an alias of dbu_nume, so rows 0 and 1 differ only when
                            ' the name is null.
                            If dr("LoginName") IsNot System.DBNull.Value Then
                                arUsersList(0, i) = dr("LoginName")
                            Else
                                arUsersList(0, i) = "-No LoginName-"
                            End If
                            arUsersList(1, i) = dr("dbu_nume").ToString()
                            arUsersList(2, i) = dr("dbu_ID")

                            i = i + 1
                        Next
                    End If
                End If
            End With

        Catch ex As SqlClient.SqlException
            MyErrorBox(ex)
            mbResult = False
        Finally
            ' The values were already copied into arUsersList, so the adapter, dataset and command
            ' can go.
            dbAdapter.Dispose()
            uList.Dispose()
            cmd.Dispose()
        End Try

    End Sub
    Private Sub ParseText(txt As String)
        ' The trailing comma ends the last name too, so each name is found the same way.
        txt = txt & ","
        ' Each call starts from a single empty slot; every match then grows the arrays by one,
        ' keeping that slot last.
        artoUsLoggin = {""}
        artoUsUID = {""}

        Dim crPos As Integer = 0, startPos = 0, nPos
        Dim uName As String

        startPos = 0

        Do
            ' Example: "ana, bob," finds commas at 3 and 8, giving "ana" and then "bob" trimmed
            ' from " bob"; the next search returns -1 and the sub exits.
            nPos = txt.IndexOf(",", startPos)

            If nPos >= 0 Then
                uName = Trim(txt.Substring(startPos, nPos - startPos))

                Dim rec As Boolean = False
                For i As Object = 0 To arUsersList.GetLength(1) - 2
                    ' Names not in the user list are dropped silently; a name that appears twice
                    ' in the list is added once per matching column.
                    If arUsersList(0, i) = uName Then
                        rec = True

                        ReDim Preserve artoUsLoggin(crPos + 1)
                        artoUsLoggin(crPos) = uName
                        ReDim Preserve artoUsUID(crPos + 1)
                        artoUsUID(crPos) = arUsersList(2, i)
                        crPos = crPos + 1
                    End If
                Next

                startPos = nPos + 1
            Else
                Exit Sub
            End If
        Loop

    End Sub

    Private Sub txtTo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTo.ButtonClick
        Dim frmsearch As frmUserSelect = New frmUserSelect
        frmsearch.arUL = arUsersList
        frmsearch.ShowDialog(Me)
        ' A negative selection leaves the box unchanged; otherwise it indexes a column of
        ' arUsersList.
        If frmsearch.nSel >= 0 Then
            Me.txtTo.Text = Trim(Me.txtTo.Text) & IIf(Trim(Me.txtTo.Text) = "", "", ", ") & arUsersList(0, frmsearch.nSel)
        End If
        frmsearch.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the recipient box from toUsLoggin with ", " separators; does nothing if the array
    ''' was never set.
    ''' </summary>
    Public Sub SetTextTo()
        If toUsLoggin Is Nothing Then Exit Sub
        Me.txtTo.Text = ""
        For i As Integer = 0 To toUsLoggin.GetLength(0) - 1
            Me.txtTo.Text = Trim(Me.txtTo.Text) & IIf(Trim(Me.txtTo.Text) = "", "", ", ") & toUsLoggin(i)
        Next
    End Sub
    Private Sub tbbSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSend.ItemClick
        If MsgType = "message" Then
            ParseText(Me.txtTo.Text)
            ' Only names that ParseText matched are sent; with none, no insert runs and bResult
            ' keeps its earlier value.
            For i As Object = 0 To artoUsLoggin.GetLength(0) - 2
                Dim cmd As New SqlClient.SqlCommand(
                    "insert into sys_Messages (msg_toUser, msg_toCookie, msg_toUID, msg_fromUser, msg_fromCookie, msg_fromUID," _
                                                    & " msg_mesaj, msg_text, msg_type, msg_urgent) values (@toUser, @toCookie, @toUID," _
                                                    & " @fromUser, @fromCookie, @fromUID, @mesaj, @text, @type, @urgent)", cn)
                cmd.Parameters.AddWithValue("@toUser", Trim(artoUsLoggin(i)))
                cmd.Parameters.AddWithValue("@toCookie", "")
                cmd.Parameters.AddWithValue("@toUID", Trim(artoUsUID(i)))
                cmd.Parameters.AddWithValue("@fromUser", fromULoggin)
                cmd.Parameters.AddWithValue("@fromCookie", If(fromUCookie, ""))
                cmd.Parameters.AddWithValue("@fromUID", If(fromUID, ""))
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@text", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@type", MsgType)
                cmd.Parameters.AddWithValue("@urgent", IIf(tbbUrgent.Checked, 1, 0))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    ' mbResult stays False after any failed insert; failures are shown in a box
                    ' but do not stop the loop.
                    mbResult = (i = 0 OrElse mbResult)
                Catch ex As SqlClient.SqlException
                    mbResult = False
                    MyErrorBox(ex)
                End Try
            Next
        Else
            ' Every toUsLoggin entry gets a row in its own "##login-cookie" table.
            For i As Object = 0 To toUsLoggin.GetLength(0) - 1
                UTable = "##" & toUsLoggin(i) & "-" & toUsCookie(i)
                Dim cmd As New SqlClient.SqlCommand("insert into [" & UTable.Replace("]", "]]") & "] (msg_mesaj, msg_from, msg_cookie, msg_type) values (@mesaj, @from, @cookie, @type)", cn)
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@from", fromULoggin)
                cmd.Parameters.AddWithValue("@cookie", If(fromUCookie, ""))
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    ' Same rule as above: the first success sets True and any failure after that
                    ' keeps it False.
                    mbResult = (i = 0 OrElse mbResult)
                Catch ex As SqlClient.SqlException
                    mbResult = False
                    MyErrorBox(ex)
                End Try
            Next
        End If

        MyMsgBox("Message send!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The urgent flag is read only from tbbUrgent.Checked at send time, so toggling it does
    ''' nothing here.
    ''' </summary>
    Private Sub tbbUrgent_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUrgent.CheckedChanged

    End Sub

    Private Sub tbbExit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbExit.ItemClick
        Me.Close()
    End Sub
End Class
