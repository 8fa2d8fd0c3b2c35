' Lets the user write a text message and save it in SQL Server for one or more recipients, in one
' of two modes chosen by MsgType. On load the form fills the recipient box from the caller's login
' array and loads active non-role users from sys_dbUsers into arUsersList. In "message" mode,
' sending splits the recipient box on commas, keeps only names found in arUsersList and inserts
' one sys_Messages row per match. In any other mode it inserts one row per caller-supplied login
' into a ##login-cookie temporary table. The caller must set cn, MsgType, the sender fields and
' toUsLoggin before the form loads, because Load reads toUsLoggin without a Nothing check.
Imports DevExpress.XtraEditors.Controls
Imports MyLibUtils.MyMsgBox
Imports System.Data.SqlClient
Imports DevExpress.XtraBars

Public Class frmMesaj
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Set by the caller before the form is shown; UTable is overwritten with each recipient's
    ''' table name while sending outside message mode.
    ''' </summary>
    Public UTable, toULoggin, toUCookie, fromULoggin, fromUCookie, fromUID, MsgType As String
    ''' <summary>
    ''' Must be open before sending, since ExecuteNonQuery needs an open connection, whereas the
    ''' adapter's Fill opens and closes a closed one itself.
    ''' </summary>
    Public cn As SqlConnection
    ''' <summary>
    ''' Recipient logins from the caller, indexed in step with toUsCookie; the two together name
    ''' each recipient's temporary table.
    ''' </summary>
    Public toUsLoggin() As String
    Public toUsCookie() As String
    Public toUsUID() As String

    ''' <summary>
    ''' Each column is one user: row 0 the login name, row 1 dbu_nume, row 2 dbu_ID; row 3 is never
    ''' filled. Users sit in the last dimension because ReDim Preserve can only grow that one.
    ''' </summary>
    Private arUsersList(3, 1) As String

    ''' <summary>
    ''' Filled by ParseText in step with artoUsUID, each with one empty slot after the last match.
    ''' </summary>
    Private artoUsLoggin() As String
    Private artoUsUID() As String

    Private mbResult As Boolean

    ''' <summary>
    ''' GetUsersList clears this after a successful user load, so it reads False until
    ''' something is sent.
    ''' </summary>
    ReadOnly Property bResult As Boolean
        Get
            Return mbResult
        End Get
    End Property
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only "message" mode resolves typed names against the loaded user list; other modes trust
        ' the caller's login and cookie arrays.
        If MsgType = "message" Then
            ParseText(txtTo.Text)
            ' The upper bound is length minus 2 because ParseText leaves an empty trailing slot.
            For u As Int32 = 0 To artoUsLoggin.GetLength(0) - 2
                Dim cmd As SqlCommand
                cmd = New SqlCommand("insert into sys_Messages (msg_toUser, msg_toCookie, msg_toUID, msg_fromUser, msg_fromCookie, msg_fromUID, msg_mesaj, msg_text, msg_type, msg_urgent)" +
                                     " values (@toUser, @toCookie, @toUID, @fromUser, @fromCookie, @fromUID, @mesaj, @text, @type, @urgent)", cn)
                cmd.Parameters.AddWithValue("@toUser", Trim(artoUsLoggin(u)))
                cmd.Parameters.AddWithValue("@toCookie", "")
                cmd.Parameters.AddWithValue("@toUID", Trim(artoUsUID(u)))
                cmd.Parameters.AddWithValue("@fromUser", fromULoggin)
                cmd.Parameters.AddWithValue("@fromCookie", fromUCookie)
                ' Coalescing Nothing to an empty string keeps the parameter from going out with no
                ' value.
                cmd.Parameters.AddWithValue("@fromUID", If(fromUID, ""))
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@text", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                ' The urgent flag is stored as 1 or 0 from the toolbar check item.
                cmd.Parameters.AddWithValue("@urgent", IIf(tbbUrgent.Checked, 1, 0))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    mbResult = True
                Catch ex As SqlException
                    MyErrorBox(ex, 0)
                End Try
            Next
        Else
            For u As Int32 = 0 To toUsLoggin.GetLength(0) - 2
                ' Each recipient's table is a global temporary table named from its login and
                ' cookie, e.g. login "ana" with cookie "7" gives ##ana-7.
                UTable = "##" + toUsLoggin(u) + "-" + toUsCookie(u)
                Dim cmd As SqlCommand
                ' Doubling any ] keeps the name inside the square brackets; the message values
                ' themselves go in as parameters.
                cmd = New SqlCommand("insert into [" + UTable.Replace("]", "]]") + "] (msg_mesaj, msg_from, msg_cookie, msg_type)" +
                                     " values (@mesaj, @from, @cookie, @type)", cn)
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@from", fromULoggin)
                cmd.Parameters.AddWithValue("@cookie", fromUCookie)
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    mbResult = True
                Catch ex As SqlException
                    MyErrorBox(ex, 0)
                End Try
            Next
        End If

        ' Shown after the loop whether or not any insert failed; failures have already raised
        ' their own error box.
        MyMsgBox("Message send!", MsgBoxStyle.Information)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub frmMesaj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The box is read-only in both modes, so recipients are added only through the button,
        ' which is enabled only in message mode.
        If MsgType <> "message" Then
            txtTo.Properties.ReadOnly = True
            txtTo.Properties.Buttons(0).Enabled = False
        Else
            txtTo.Properties.ReadOnly = True
            txtTo.Properties.Buttons(0).Enabled = True
        End If

        txtTo.Text = ""
        For u As Int32 = 0 To toUsLoggin.GetLength(0) - 1
            ' Joins logins with a bare comma; ParseText trims each piece, so this and the ", "
            ' used elsewhere both parse.
            txtTo.Text = txtTo.Text + IIf(txtTo.Text <> "", ",", "") + toUsLoggin(u)
        Next

        GetUsersList()

    End Sub
    Private Sub GetUsersList()
        Dim ds As DataSet = New DataSet()
        Dim da As SqlDataAdapter = New SqlDataAdapter()
        ' LoginName is only an alias of dbu_nume, so rows 0 and 1 of arUsersList get the same name
        ' unless it is null.
        Dim SQL As String = "SELECT dbo.sys_dbUsers.dbu_nume AS LoginName, dbo.sys_dbUsers.* " +
                                "FROM dbo.sys_dbUsers " +
                                "WHERE dbo.sys_dbUsers.dbu_isrole = 0 " +
                                "AND dbo.sys_dbUsers.dbu_status = 0 " +
                                "ORDER BY dbu_nume"

        Dim cmd As SqlCommand = New SqlCommand(SQL, cn)
        cmd.CommandTimeout = 60
        Try
            da.SelectCommand = cmd
            da.Fill(ds)
            ' Reset only once Fill succeeds, so a failed load leaves the earlier value.
            mbResult = False
            Dim n As Int32 = 0
            If Not ds Is Nothing Then
                If ds.Tables.Count > 0 Then
                    For Each dr As DataRow In ds.Tables(0).Rows
                        ' Always keeps one spare empty column: after the first row the array is
                        ' (3,1), after three rows (3,3), which is why readers stop at GetLength(1)
                        ' - 2.
                        ReDim Preserve arUsersList(3, n + 1)
                        If dr("LoginName") IsNot DBNull.Value Then
                            arUsersList(0, n) = CType(dr("loginName"), String)
                        Else
                            ' A null name gets a placeholder in row 0, while row 1 gets the empty
                            ' string from DBNull.ToString.
                            arUsersList(0, n) = "-No LoginName-"
                        End If
                        arUsersList(1, n) = dr("dbu_nume").ToString()
                        arUsersList(2, n) = CType(dr("dbu_ID"), String)
                        n = n + 1
                    Next
                End If
            End If
        Catch myerror As SqlException
            MyErrorBox(myerror, 0)
        Finally
            da.Dispose()
            ds.Dispose()
            cmd.Dispose()
        End Try

    End Sub

    Private Sub ParseText(txt As String)
        ' The added comma lets the last name end with a separator like the others, so the loop
        ' finds it too.
        txt = txt + ","
        ' Declared as Object, so the IndexOf and Substring calls below are late bound.
        Dim cPos1, cPos2 As Object
        Dim sTo As String
        Dim i As Int32 = 0
        cPos1 = 0
        Do
            cPos2 = txt.IndexOf(",", cPos1)
            If cPos2 >= 0 Then
                ' For "ana, bob," the first pass takes "ana" between 0 and 3, then resumes at 4
                ' and takes " bob", trimmed to "bob".
                sTo = Trim(txt.Substring(cPos1, cPos2 - cPos1))
                ' Every matching column is added, so a name typed twice, or shared by two users,
                ' yields one recipient entry per match.
                For u As Int32 = 0 To arUsersList.GetLength(1) - 2
                    If arUsersList(0, u) = sTo Then
                        ' Each match grows the arrays to i + 2 elements, leaving the empty
                        ' trailing slot the send loops skip.
                        ReDim Preserve artoUsLoggin(i + 1)
                        artoUsLoggin(i) = sTo

                        ReDim Preserve artoUsUID(i + 1)
                        artoUsUID(i) = arUsersList(2, u)

                        i = i + 1
                    End If
                Next
                cPos1 = cPos2 + 1
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub txtTo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTo.ButtonClick
        Dim oUsers As New frmUserSelect

        ' Hands the selector the same array reference; nSel comes back as a column index into it,
        ' or below 0 when nothing was picked.
        oUsers.arUL = arUsersList
        oUsers.ShowDialog(Me)

        If oUsers.nSel >= 0 Then
            ' Appends the picked login with ", " unless the box is empty.
            txtTo.Text = Trim(txtTo.Text) + IIf(Trim(txtTo.Text) = "", "", ", ") & arUsersList(0, oUsers.nSel)
        End If
        oUsers.Dispose()
    End Sub
    ''' <summary>
    ''' Lets the caller refill the recipient box after changing toUsLoggin; unlike Load it does
    ''' nothing when the array is Nothing.
    ''' </summary>
    Public Sub SetTextTo()
        If Not toUsLoggin Is Nothing Then
            txtTo.Text = ""
            For u As Int32 = 0 To toUsLoggin.GetLength(0) - 1
                txtTo.Text = Trim(txtTo.Text) + IIf(Trim(txtTo.Text) = "", "", ", ") & toUsLoggin(u)
            Next
        End If
    End Sub

    Private Sub tbbSend_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tbbSend.ItemClick
        If MsgType = "message" Then
            ParseText(txtTo.Text)
            ' A -1 bound skips the loop when ParseText matched nothing and the array was never
            ' created.
            For u As Int32 = 0 To If(artoUsLoggin Is Nothing, -1, artoUsLoggin.GetLength(0) - 2)
                Dim cmd As SqlCommand
                cmd = New SqlCommand("insert into sys_Messages (msg_toUser, msg_toCookie, msg_toUID, msg_fromUser, msg_fromCookie, msg_fromUID, msg_mesaj, msg_text, msg_type, msg_urgent)" +
                                     " values (@toUser, @toCookie, @toUID, @fromUser, @fromCookie, @fromUID, @mesaj, @text, @type, @urgent)", cn)
                cmd.Parameters.AddWithValue("@toUser", Trim(artoUsLoggin(u)))
                cmd.Parameters.AddWithValue("@toCookie", "")
                cmd.Parameters.AddWithValue("@toUID", Trim(artoUsUID(u)))
                cmd.Parameters.AddWithValue("@fromUser", fromULoggin)
                ' Coalesces a missing cookie to an empty string, as for the other optional sender
                ' fields.
                cmd.Parameters.AddWithValue("@fromCookie", If(fromUCookie, ""))
                cmd.Parameters.AddWithValue("@fromUID", If(fromUID, ""))
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@text", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                cmd.Parameters.AddWithValue("@urgent", IIf(tbbUrgent.Checked, 1, 0))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    ' mbResult stays False after any failed insert, so after the loop it is True
                    ' only if every insert succeeded.
                    mbResult = (u = 0 OrElse mbResult)
                Catch ex As SqlException
                    ' Clearing on failure keeps later successes from restoring True, since they
                    ' only keep the current value.
                    mbResult = False
                    MyErrorBox(ex, 0)
                End Try
            Next
        Else
            ' Unlike the message branch, this loop runs to the last element, as toUsLoggin carries
            ' no trailing empty slot from ParseText.
            For u As Int32 = 0 To toUsLoggin.GetLength(0) - 1
                UTable = "##" + toUsLoggin(u) + "-" + toUsCookie(u)
                Dim cmd As SqlCommand
                cmd = New SqlCommand("insert into [" + UTable.Replace("]", "]]") + "] (msg_mesaj, msg_from, msg_cookie, msg_type)" +
                                     " values (@mesaj, @from, @cookie, @type)", cn)
                cmd.Parameters.AddWithValue("@mesaj", Trim(txtMesaj.Text))
                cmd.Parameters.AddWithValue("@from", fromULoggin)
                cmd.Parameters.AddWithValue("@cookie", If(fromUCookie, ""))
                cmd.Parameters.AddWithValue("@type", If(MsgType, ""))
                cmd.CommandTimeout = 60
                Try
                    cmd.ExecuteNonQuery()
                    ' Same result rule as the message branch: True only when every insert
                    ' succeeded.
                    mbResult = (u = 0 OrElse mbResult)
                Catch ex As SqlException
                    mbResult = False
                    MyErrorBox(ex, 0)
                End Try
            Next
        End If

        MyMsgBox("Message send!", MsgBoxStyle.Information)

    End Sub

    Private Sub tbbUrgent_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tbbUrgent.CheckedChanged

    End Sub

    Private Sub tbbExit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tbbExit.ItemClick
        ' Closing here discards the text without sending; bResult keeps whatever the last send
        ' left.
        Me.Close()

    End Sub
End Class
