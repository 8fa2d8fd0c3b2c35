' Polls a per-user SQL Server global temporary table for messages and reports each one through the
' OnMessage event, with the tray icon labelled by the application in use. Two timers drive
' separate reads: TimerMessages runs ReadMessages for non-system rows and then fetches message
' counts from a stored procedure, while TimerSystem runs ReadSystemMessages for system rows. Each
' tick turns its timer off, and the read method turns it back on at its end, so a read never
' overlaps itself. Rows are deleted from the table once handled. Three SQL error numbers instead
' raise a "ForceLoggout" system event and leave that timer stopped.
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox
Public Class frmMsgs
    ''' <summary>
    ''' Only the summary event fills the three counts. The last argument carries the sender and time
    ''' text of a quickmessage, and is empty otherwise.
    ''' </summary>
    Public Event OnMessage(cMsgType As String, cMesaj As String, nnrNew As Integer, nnrRead As Integer, nnrNotRead As Integer, cFrom As String)
    ''' <summary>
    ''' Supplies the connection, the login name and cookie that make up the table name, and the
    ''' application name for the tray text.
    ''' </summary>
    Dim oCUser As CUser
    Public Sub New(vCUser As CUser)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        oCUser = vCUser
        If oCUser.cApplication = "AdTS" Then
            NotifyIcon1.Text = "AdTS Messages"
        Else
            NotifyIcon1.Text = "MyTS Messages"
        End If

    End Sub

    Private Sub frmMsgs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reapplies the constructor's tooltip choice when the form loads.
        If oCUser.cApplication = "AdTS" Then
            NotifyIcon1.Text = "AdTS Messages"
        Else
            NotifyIcon1.Text = "MyTS Messages"
        End If

    End Sub


    Private Sub NotifyIcon1_MouseDown(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDown

    End Sub
    Public Sub HideIcon()

        NotifyIcon1.Visible = False

    End Sub

    Public Sub ReadMessages()
        Dim cMsgText As String = ""
        ' Slots 0 to 3 of the first dimension hold id, type, text and sender line; the second
        ' dimension holds one entry per message.
        Dim vIdMsgs(4, 1) As String
        Dim vIdMsgIndex As Integer = 0
        Dim iRows As Integer
        Dim oAd As New SqlClient.SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim oDRV As DataRow
        ' The table is named "##login-cookie", and any "]" is doubled so the name stays valid
        ' inside [ ] quoting. For example, login "ab" with cookie "c1" gives ##ab-c1.
        Dim cMsgsTbl As String = ("##" & oCUser.ULogginName & "-" & oCUser.UserCookie).Replace("]", "]]")
        Dim CmdSlct As New SqlClient.SqlCommand("select * from [" + cMsgsTbl + "] where msg_type <> 'system'", oCUser.Conn)
        CmdSlct.CommandType = CommandType.Text
        CmdSlct.CommandTimeout = 60
        Try
            oAd.SelectCommand = CmdSlct
            oAd.Fill(ds)
            vIdMsgIndex = 0
            For Each oDRV In ds.Tables(0).Rows
                ' Only quickmessage rows get the From/Posted text; alert and any other type carry
                ' an empty string.
                Select Case oDRV("msg_type")
                    Case "alert"
                        cMsgText = ""
                    Case "quickmessage"
                        cMsgText = String.Format(vbCrLf & vbCrLf & "From: {0}" & vbCrLf & "Posted at: {1}", oDRV("msg_from"), CStr(oDRV("msg_when")))
                    Case Else
                        cMsgText = ""
                End Select

                ' The array always keeps one spare column beyond the last filled entry, so after
                ' three rows it is (4,3).
                ReDim Preserve vIdMsgs(4, vIdMsgIndex + 1)
                ' CInt normalises the id to plain integer text, because it goes unquoted into the
                ' delete statement.
                vIdMsgs(0, vIdMsgIndex) = CInt(oDRV("msg_id")).ToString
                vIdMsgs(1, vIdMsgIndex) = oDRV("msg_type")
                vIdMsgs(2, vIdMsgIndex) = Trim(oDRV("msg_mesaj"))
                vIdMsgs(3, vIdMsgIndex) = cMsgText
                vIdMsgIndex += 1

            Next

            ' Every row is deleted before any event is raised. If a delete throws, events are
            ' raised for the rows already deleted and then the catch runs.
            If vIdMsgIndex > 0 Then
                Dim nDeleted As Integer = 0
                Try
                    ' GetLength(1) is one more than the number of rows read, so with three rows it
                    ' is 4 and the loop covers 0 to 2.
                    For iRows = 0 To vIdMsgs.GetLength(1) - 2
                        Dim sCommand As String
                        sCommand = String.Format("delete from [{0}] where msg_id = {1}", cMsgsTbl, vIdMsgs(0, iRows))
                        Using cmdUpd As New SqlClient.SqlCommand(sCommand, oCUser.Conn)
                            cmdUpd.CommandType = CommandType.Text
                            cmdUpd.CommandTimeout = 60
                            cmdUpd.ExecuteNonQuery()
                        End Using
                        nDeleted += 1
                    Next
                Finally
                    For iRows = 0 To nDeleted - 1
                        ' Counts are passed as 0 here; the sender line goes in the cFrom slot.
                        RaiseEvent OnMessage(vIdMsgs(1, iRows), vIdMsgs(2, iRows), 0, 0, 0, vIdMsgs(3, iRows))
                    Next
                End Try
            End If
        Catch ex As SqlClient.SqlException
            ' For these three numbers the method returns before the count query and without
            ' re-enabling TimerMessages. Other SQL errors show a box and still go on to the
            ' counts.
            If ex.Number = 6005 Or ex.Number = 232 Or ex.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Return
            End If
            MyErrorBox(ex, 0)
        Finally
            oAd.Dispose()
            ds.Dispose()
        End Try
        ' The procedure reports new, read and unread counts for the login through output
        ' parameters.
        Dim cmd As New SqlClient.SqlCommand("prcUsers_Cookies_Msg", oCUser.Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim oParam As SqlClient.SqlParameter = cmd.Parameters.Add("@UUser", SqlDbType.VarChar)
        oParam.Direction = ParameterDirection.Input
        oParam.Value = oCUser.ULogginName

        cmd.Parameters.Add("@nrNew", SqlDbType.Int).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@nrRead", SqlDbType.Int).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@nrNotRead", SqlDbType.Int).Direction = ParameterDirection.Output
        Dim nnew As Integer
        Dim nread As Integer
        Dim nnotread As Integer
        Try
            Dim irez = cmd.ExecuteNonQuery
            nnew = CInt(cmd.Parameters("@nrNew").Value)
            nread = CInt(cmd.Parameters("@nrRead").Value)
            nnotread = CInt(cmd.Parameters("@nrNotRead").Value)
        Catch ex As SqlClient.SqlException
            If ex.Number = 6005 Or ex.Number = 232 Or ex.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Return
            End If
            MyErrorBox(ex, 0)
        Finally
            cmd.Dispose()
        End Try
        ' If the procedure failed with a non-logout SQL error, the counts stay 0 and this event is
        ' still raised.
        RaiseEvent OnMessage("message", "You have " & nnew.ToString & " new mesages!" & vbCrLf & "DblClick on Messages Statusbar Panel!", nnew, nread, nnotread, "")
        ' Normal polling resumes only from here.
        TimerMessages.Enabled = True
    End Sub

    Private Sub TimerMessages_Tick(sender As Object, e As EventArgs) Handles TimerMessages.Tick
        Try
            ' Turning the timer off first means the next tick cannot re-enter a slow read. An
            ' exception escaping ReadMessages is swallowed and polling goes on.
            TimerMessages.Enabled = False
            ReadMessages()
        Catch ex As Exception
            TimerMessages.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Unlike ReadMessages, this raises each event before deleting that row, and it uses a
    ''' one-dimensional id array with the same spare slot.
    ''' </summary>
    Private Sub ReadSystemMessages()
        Dim vIdMsgs() As Integer = {0}
        Dim vIdMsgIndex As Integer = 0
        Dim iRows As Integer
        Dim oAd As New SqlClient.SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim oDRV As DataRow
        Dim cMsgsTbl As String = ("##" & oCUser.ULogginName & "-" & oCUser.UserCookie).Replace("]", "]]")
        Dim CmdSlct As New SqlClient.SqlCommand("select * from [" + cMsgsTbl + "] where msg_type = 'system'", oCUser.Conn)
        CmdSlct.CommandType = CommandType.Text
        Try
            oAd.SelectCommand = CmdSlct
            oAd.Fill(ds)
            vIdMsgIndex = 0
            For Each oDRV In ds.Tables(0).Rows
                RaiseEvent OnMessage(oDRV("msg_type"), Trim(oDRV("msg_mesaj")), 0, 0, 0, "")
                ' With two rows the array grows to length 3, so the delete loop runs over 0 to 1.
                ReDim Preserve vIdMsgs(vIdMsgIndex + 1)
                vIdMsgs(vIdMsgIndex) = CInt(oDRV("msg_id"))
                vIdMsgIndex += 1

            Next

            If vIdMsgIndex > 0 Then
                For iRows = 0 To vIdMsgs.Length - 2
                    Dim sCommand As String
                    sCommand = String.Format("delete from [{0}] where msg_id = {1}", cMsgsTbl, vIdMsgs(iRows))
                    Using cmdUpd As New SqlClient.SqlCommand(sCommand, oCUser.Conn)
                        cmdUpd.CommandType = CommandType.Text
                        cmdUpd.ExecuteNonQuery()
                    End Using
                Next
            End If

        Catch ex As SqlClient.SqlException
            ' A logout error returns before TimerSystem is re-enabled, which stops system polling.
            If ex.Number = 6005 Or ex.Number = 232 Or ex.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Return
            Else
                MyErrorBox(ex, 0)
            End If
        Finally
            oAd.Dispose()
            ds.Dispose()
        End Try
        ' System polling restarts 1001 ms later, except after the logout error numbers.
        TimerSystem.Enabled = True
    End Sub

    Private Sub TimerSystem_Tick(sender As Object, e As EventArgs) Handles TimerSystem.Tick
        Try
            TimerSystem.Enabled = False
            ReadSystemMessages()
        Catch ex As Exception
            TimerSystem.Enabled = True
        End Try
    End Sub

    Private Sub miReadMessages_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ReadMessagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadMessagesToolStripMenuItem.Click
    End Sub
End Class
