' Polls a per-session SQL Server global temporary table for messages and passes them on through
' the OnMessage event, from a form that also owns a system-tray icon. Two timers drive it:
' TimerSystem, started on load, runs ReadSystemMessages for rows of type system, and TimerMessages
' runs ReadMessages for every other type and then fetches new, read and unread counts from a
' stored procedure. Each tick switches its own timer off and the read method switches it back on,
' so one poll finishes before the next starts. SQL errors go through MyErrorBox, which may
' reconnect, ask the user or raise the ForceLoggout system event, and turns the timers on or
' leaves them off accordingly.
Imports LibMsg
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient


Public Class frmMsgs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised for each message read, for the count summary ("message", the only case with non-zero
    ''' counts) and for forced logout ("system", "ForceLoggout"). For rows read by ReadMessages the
    ''' last argument carries the header text built there, not a sender name alone.
    ''' </summary>
    Event OnMessage(ByVal cMsgType As String, ByVal cMesaj As String, _
        ByVal nnrNew As Integer, ByVal nnrRead As Integer, ByVal nnrNotRead As Integer, ByVal cFrom As String)
    ''' <summary>
    ''' Supplies the connection, login name and cookie that name the message table, and the
    ''' reconnect and login calls used by MyErrorBox.
    ''' </summary>
    Private oCUser As CUser
    Private oMyMsgBox As New MyMsgBox

    Public Sub New(ByVal vCUser As CUser)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.oCUser = vCUser
        If Me.oCUser.cApplication = "AdTS" Then
            Me.NotifyIcon1.Text = "AdTS Messages"
        Else
            Me.NotifyIcon1.Text = "MyTS Messages"
        End If
    End Sub

    Private Sub frmMsgs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.oCUser.cApplication = "AdTS" Then
            Me.NotifyIcon1.Text = "AdTS Messages"
        Else
            Me.NotifyIcon1.Text = "MyTS Messages"
        End If
        ' Only system polling starts here; TimerMessages is switched on at the end of a
        ' ReadMessages run or by MyErrorBox.
        Me.TimerSystem.Enabled = True
    End Sub

    ''' <summary>
    ''' evenimentele mouse-ului
    ''' </summary>
    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
        'executata la click pe icon-ul din system tray
    End Sub


    ''' <summary>
    ''' hides NotifyIcon1
    ''' </summary>
    Public Sub HideIcon()
        Me.NotifyIcon1.Visible = False
    End Sub

    Sub ReadMessages()
        Dim cMesaj As String = ""
        Dim aMsg(4, 1) As String
        Dim nr As Integer
        Dim z As Object = ""
        Dim odaDate As New SqlDataAdapter
        Dim dstDate As New DataSet
        Dim drMsg As DataRow
        ' The table name is "##" + login + "-" + cookie, with any "]" doubled so the name stays
        ' valid inside the square brackets of the queries below.
        Dim ctrlMsg As String = ("##" & Me.oCUser.ULogginName & "-" & Me.oCUser.UserCookie).Replace("]", "]]")

        ' System rows are skipped here because ReadSystemMessages reads and deletes them on its
        ' own timer.
        Dim cmdMsg As New SqlCommand("select * from [" & ctrlMsg & "] where msg_type <> 'system'", Me.oCUser.Conn)
        cmdMsg.CommandType = CommandType.Text
        cmdMsg.CommandTimeout = 60

        Try
            odaDate.SelectCommand = cmdMsg
            odaDate.Fill(dstDate)
            Dim flgStergeri As Boolean = False
            nr = 0
            For Each drMsg In dstDate.Tables(0).Rows
                ' Alerts get an empty header; a quickmessage gets two blank lines, then "From:
                ' <sender>" and "Posted at: <time>" on their own lines.
                Select Case drMsg.Item("msg_type")
                    Case "alert"
                        cMesaj = ""

                    Case "quickmessage"
                        cMesaj = String.Format("{0}{0}From: {1}{0}Posted at: {2}", vbCrLf, drMsg.Item("msg_from"), CStr(drMsg.Item("msg_when")))
                    Case Else
                        cMesaj = ""
                End Select

                ' The second bound stays one past the last filled column: after 3 rows it is 3, so
                ' column 3 is empty and GetLength(1) is 4.
                ReDim Preserve aMsg(4, nr + 1)
                Dim msgId As Integer
                msgId = drMsg.Item("msg_id")
                aMsg(0, nr) = msgId.ToString
                aMsg(1, nr) = drMsg.Item("msg_type")
                aMsg(2, nr) = Trim(drMsg.Item("msg_mesaj"))
                aMsg(3, nr) = cMesaj
                nr += 1
            Next

            ' Without this check the loop below would run once on the empty starting array and
            ' delete with an empty id.
            If nr > 0 Then
                'sterg alerta si quickmessage din tabelul de alerte
                Dim dr As Object
                ' Every row is deleted before any event is raised. If a delete throws, events are
                ' raised for the rows already deleted and then the catch runs.
                Dim nDel As Integer = 0
                Try
                    ' Upper limit is GetLength(1) - 2, so with 3 rows (GetLength 4) it deletes
                    ' columns 0, 1 and 2, skipping the empty last one.
                    For z = 0 To aMsg.GetLength(1) - 2
                        Dim strDelAlr As String = String.Format("delete from [{0}] where msg_id = {1}", ctrlMsg, aMsg(0, CInt(z)))
                        Using cmdDelAlert As New SqlCommand(strDelAlr, Me.oCUser.Conn)
                            cmdDelAlert.CommandType = CommandType.Text
                            cmdDelAlert.CommandTimeout = 60
                            dr = cmdDelAlert.ExecuteNonQuery()
                        End Using
                        nDel += 1
                    Next
                Finally
                    For z = 0 To nDel - 1
                        RaiseEvent OnMessage(CType(aMsg(1, z), String), CType(aMsg(2, z), String), 0, 0, 0, CType(aMsg(3, z), String))
                    Next
                End Try
            End If
        Catch exc As SqlException
            If exc.Number = 6005 Or exc.Number = 232 Or exc.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Exit Sub
            Else
                ' MyErrorBox re-enables the timers itself. The count query below still runs
                ' afterwards, unless logout was forced.
                MyErrorBox(exc)
                ' After MyErrorBox, TimerMessages is off only when it has raised ForceLoggout
                ' (failed re-login or the user chose to exit), so nothing more is read.
                If Not Me.TimerMessages.Enabled Then Exit Sub
            End If
        Finally
            odaDate.Dispose()
            dstDate.Dispose()
        End Try

        ' If the count query fails with another error, the counts stay 0 and the event below still
        ' reports them, unless logout was forced.
        Dim retValue As Object
        Dim tmpNew, tmpRead, tmpNotRead As Integer
        ' The procedure takes the login name and returns the three counts through output
        ' parameters.
        Dim cmdMsgsNo As New SqlCommand("prcUsers_Cookies_Msg", Me.oCUser.Conn)
        Dim sparam As SqlParameter
        cmdMsgsNo.CommandType = CommandType.StoredProcedure
        sparam = cmdMsgsNo.Parameters.Add("@UUser", SqlDbType.VarChar)
        sparam.Direction = ParameterDirection.Input
        sparam.Value = Me.oCUser.ULogginName
        sparam = cmdMsgsNo.Parameters.Add("@nrNew", SqlDbType.Int)
        sparam.Direction = ParameterDirection.Output
        sparam = cmdMsgsNo.Parameters.Add("@nrRead", SqlDbType.Int)
        sparam.Direction = ParameterDirection.Output
        sparam = cmdMsgsNo.Parameters.Add("@nrNotRead", SqlDbType.Int)
        sparam.Direction = ParameterDirection.Output
        Try
            retValue = cmdMsgsNo.ExecuteNonQuery()
            ' If an output value comes back as DBNull, CType throws InvalidCastException, which is
            ' not caught here; it reaches the tick handler, and the summary event is not raised.
            tmpNew = CType(cmdMsgsNo.Parameters("@nrNew").Value, Integer)
            tmpRead = CType(cmdMsgsNo.Parameters("@nrRead").Value, Integer)
            tmpNotRead = CType(cmdMsgsNo.Parameters("@nrNotRead").Value, Integer)
        Catch exc As SqlException
            If exc.Number = 6005 Or exc.Number = 232 Or exc.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Exit Sub
            Else
                MyErrorBox(exc)
                If Not Me.TimerMessages.Enabled Then Exit Sub
            End If
        Finally
            cmdMsgsNo.Dispose()
        End Try

        ' The text quotes only the new count; all three counts go out as arguments.
        RaiseEvent OnMessage("message", _
            "You have " + tmpNew.ToString + " new mesages!" + vbCrLf + "DblClick on Messages Statusbar Panel!", _
            tmpNew, tmpRead, tmpNotRead, "")
        ' Turns polling back on only after a full run, so the next tick waits for this one to
        ' finish.
        Me.TimerMessages.Enabled = True
    End Sub

    Private Sub TimerMessages_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMessages.Tick
        Try
            ' An exception escaping ReadMessages lands in this catch, which turns polling on
            ' again.
            Me.TimerMessages.Enabled = False
            ' TimerMessages was switched off on the line above so no second tick can start while a
            ' message box from MyErrorBox is open.
            Me.ReadMessages()
        Catch exc As Exception
            Dim z As Object = 0
            Me.TimerMessages.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' citeste mesaje de tip system, apeleaza OnMessage, apoi sterge din db
    ''' </summary>
    Private Sub ReadSystemMessages()
        Dim aMsg(0) As Integer
        Dim nr As Integer
        Dim cMesaj As String = ""
        Dim odaDate As New SqlDataAdapter
        Dim dstDate As New DataSet
        Dim drMsg As DataRow
        Dim ctrlMsg As String = ("##" & Me.oCUser.ULogginName & "-" & Me.oCUser.UserCookie).Replace("]", "]]")

        Dim cmdMsg As New SqlCommand("select * from [" & ctrlMsg & "] where msg_type = 'system'", Me.oCUser.Conn)
        cmdMsg.CommandType = CommandType.Text

        Try
            odaDate.SelectCommand = cmdMsg
            odaDate.Fill(dstDate)
            Dim flgStergeri As Boolean = False
            nr = 0
            For Each drMsg In dstDate.Tables(0).Rows
                'citeste mesaj curent, apoi sterge din db

                RaiseEvent OnMessage(CStr(drMsg.Item("msg_type")), Trim(CStr(drMsg.Item("msg_mesaj"))), 0, 0, 0, "")
                ' Same sizing as in ReadMessages: after n rows the array has n + 1 slots and the
                ' last is empty, hence the loop to Length - 2.
                ReDim Preserve aMsg(nr + 1)
                aMsg(nr) = CInt(drMsg.Item("msg_id"))

                nr += 1
            Next

            ' Events are raised before any delete, so if a delete fails, the rows not yet deleted
            ' stay in the table and are read and raised again on the next tick.
            If nr > 0 Then
                'sterg mesajul system din db
                For nr = 0 To aMsg.Length - 2
                    Dim strDelAlr As String = String.Format("delete from [{0}] where msg_id = {1}", ctrlMsg, aMsg(nr))
                    Using cmdDelAlert As New SqlCommand(strDelAlr, Me.oCUser.Conn)
                        cmdDelAlert.CommandType = CommandType.Text

                        Dim dr As Object = cmdDelAlert.ExecuteNonQuery()
                    End Using
                Next
            End If
        Catch exc As SqlException
            ' After a forced logout, Exit Sub leaves TimerSystem disabled.
            If exc.Number = 6005 Or exc.Number = 232 Or exc.Number = 109 Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
                Exit Sub
            Else
                MyErrorBox(exc)
                If Not Me.TimerSystem.Enabled Then Exit Sub
            End If
        Finally
            odaDate.Dispose()
            dstDate.Dispose()
        End Try

        ' Reached after a normal run or after MyErrorBox left the timer on.
        Me.TimerSystem.Enabled = True
    End Sub


    Private Sub TimerSystem_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSystem.Tick
        Try
            ' Switched off before reading so a slow query or an open error dialog cannot let ticks
            ' overlap.
            Me.TimerSystem.Enabled = False
            ReadSystemMessages()
        Catch exc As Exception
            Dim z As Object = 0
            Me.TimerSystem.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Fills in "Message" when no title is given and hands the prompt, buttons and timeout to the
    ''' shared oMyMsgBox helper.
    ''' </summary>
    Private Function MyMsgBox(ByVal Prompt As Object, Optional ByVal _
Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing, _
Optional ByVal Timeout As Integer = 0) As MsgBoxResult
        If Title Is Nothing Then
            Title = "Message"
        End If
        MyMsgBox = oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, Nothing)
    End Function

    ''' <summary>
    ''' Chooses a recovery by error: the first branch reconnects and logs in again, the second asks
    ''' the user whether to exit, and any other error is shown as a message before both timers are
    ''' turned on.
    ''' </summary>
    Function MyErrorBox(ByVal ex As SqlException) As MsgBoxResult

        If ex.Number = 208 _
        Or ex.Message = "The connection is broken and recovery is not possible.  The connection is marked by the server as unrecoverable.  No attempt was made to restore the connection." _
        Or ex.Message.IndexOf("The connection is broken and recovery is not possible") <> -1 Then
            'intr-un timer pun true
            Me.TimerMessages.Enabled = False
            Me.TimerSystem.Enabled = False

            ' Both timers are already off, so no tick can use the connection while it is reset and
            ' the login is repeated.
            Me.oCUser.ResetConnection()
            If Me.oCUser.LoggIn(Me.oCUser.ULogginName, False, True) Then
                Me.TimerMessages.Enabled = True
                Me.TimerSystem.Enabled = True
            Else
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
            End If

        ElseIf ex.Number = 64 Or ex.Number = 1231 Then
            Me.TimerMessages.Enabled = False
            Me.TimerSystem.Enabled = False
            ' Yes ends the session through ForceLoggout with both timers left off; No turns
            ' polling back on.
            If MyMsgBox(String.Format("Connection lost!{0}{0}Exit Application", vbCrLf), MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                RaiseEvent OnMessage("system", "ForceLoggout", 0, 0, 0, "")
            Else
                Me.TimerMessages.Enabled = True
                Me.TimerSystem.Enabled = True
            End If

        Else
            MyErrorBox = CType(Me.oMyMsgBox.MsgError(ex, 0), MsgBoxResult)

            Me.TimerMessages.Enabled = True
            Me.TimerSystem.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' Only shows the error; unlike the SqlException overload it does not touch either timer.
    ''' </summary>
    Function MyErrorBox(ByVal ex As Exception) As MsgBoxResult
        MyErrorBox = CType(Me.oMyMsgBox.MsgError(ex, 0), MsgBoxResult)
    End Function

    Private Sub miReadMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using oFrmMsg As New frmMesaje(Me.oCUser.ULogginName, Me.oCUser.dbu_ID, Me.oCUser.Conn, True)
            oFrmMsg.ShowDialog()
        End Using

        ' Once the dialog closes, the form held by oCUser.mfrmMsgs reads pending messages and
        ' counts again, which also turns its TimerMessages on.
        Me.oCUser.mfrmMsgs.ReadMessages()
    End Sub

    Private Sub ReadMessagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadMessagesToolStripMenuItem.Click
        Using oFrmMsg As New frmMesaje(Me.oCUser.ULogginName, Me.oCUser.dbu_ID, Me.oCUser.Conn, True)
            oFrmMsg.ShowDialog()
        End Using

        ' Same steps as miReadMessages_Click: modal message dialog first, then a fresh
        ' ReadMessages so the counts reflect what was read.
        Me.oCUser.mfrmMsgs.ReadMessages()
    End Sub
End Class
