' Shows a user's messages from the sys_Messages table in a list view and lets the user delete,
' reply to, forward or write messages. The constructor takes the user's login, the user's ID, a
' SqlConnection and a flag that chooses between all messages and unread ones only. Loading the
' form fills the list, and that fill also marks every shown message as read. Toolbar buttons are
' routed by tag to the delete, reply, forward and new handlers. Reply, forward and new open
' frmMesaj modally on the same connection, while delete reloads the list afterwards.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Public Class frmMesaje
    Private UCookie As String
    Private UUser As String
    Private UID As String
    ''' <summary>
    ''' The connection comes from the caller and every command here reuses it. The direct
    ''' ExecuteNonQuery and ExecuteScalar calls need it already open, whereas the adapter's Fill
    ''' would open and close a closed connection by itself.
    ''' </summary>
    Private cn As SqlConnection
    Public Sub New(ByVal vUUser As String, ByVal vUID As String, vcn As SqlConnection, vbAllMsgs As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call	
        Me.UUser = vUUser
        Me.UID = vUID
        Me.cn = vcn
        bAllMsgs = vbAllMsgs
    End Sub

    ''' <summary>
    ''' True lists every message of type 'message' for the user, and False lists only those with
    ''' msg_read = 0. PopulateLV reads it on each reload.
    ''' </summary>
    Dim bAllMsgs As Boolean

    Private Sub frmMesaje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateLV()
    End Sub

    ''' <summary>
    ''' Ordering by msg_read puts unread rows (0) before read ones (1), newest first within each
    ''' group. Columns are sender, text preview, time and sender UID. The row's Tag holds the
    ''' message ID as a string, which delete and forward use as their key.
    ''' </summary>
    Private Sub PopulateLV()
        Dim itmP As ListViewItem
        Dim txt As String
        If bAllMsgs Then
            txt = "select * from sys_Messages where msg_toUser = @toUser and msg_type = 'message' order by msg_read, msg_when desc"
        Else
            txt = "select * from sys_Messages where msg_toUser = @toUser and msg_type = 'message' and msg_read = 0 order by msg_read, msg_when desc"
        End If
        Dim cmd As SqlCommand = New SqlCommand(txt, Cn)
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 60
        ' A null login is sent as an empty string, so the parameter never carries Nothing.
        cmd.Parameters.AddWithValue("@toUser", If(UUser, ""))

        Dim iPq As Integer
        Dim msgIDs(0) As Guid
        Dim iP As Integer
        Dim rez As Object = ""


        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Try

            da.SelectCommand = cmd
            da.Fill(ds)
            If Not ds Is Nothing Then
                Lv.Items.Clear()

                Lv.BeginUpdate()
                If ds.Tables.Count > 0 Then
                    For Each dRow As DataRow In ds.Tables(0).Rows
                        itmP = Lv.Items.Add(Trim(dRow("msg_fromUser")))
                        ' When the short msg_mesaj differs from the full msg_text, " ..." shows
                        ' that more text exists; Forward sends that full text.
                        If Trim(dRow("msg_mesaj")) = Trim(dRow("msg_text")) Then
                            itmP.SubItems.Add(Trim(dRow("msg_mesaj")))
                        Else
                            itmP.SubItems.Add(Trim(dRow("msg_mesaj")) & " ...")
                        End If
                        itmP.SubItems.Add(dRow("msg_when"))
                        itmP.SubItems.Add(dRow("msg_fromUID"))
                        If dRow("msg_urgent") Then itmP.ForeColor = Color.Red
                        ' Icon 1 marks a read message, 2 an unread urgent one and 0 an unread
                        ' normal one. Urgent rows are also drawn in red.
                        If dRow("msg_read") Then
                            itmP.ImageIndex = 1
                        ElseIf dRow("msg_urgent") Then
                            itmP.ImageIndex = 2
                        Else
                            itmP.ImageIndex = 0
                        End If
                        If dRow("msg_urgent") Then itmP.ForeColor = Color.Red
                        itmP.Tag = CType(dRow("msg_ID"), Guid).ToString
                        ' The array stays one slot ahead of the count. With 3 rows, the last ReDim
                        ' gives an upper bound of 3, so the marking loop to Length - 2 covers
                        ' indexes 0 to 2 and skips the empty trailing slot.
                        ReDim Preserve msgIDs(iPq + 1)
                        msgIDs(iPq) = dRow("msg_ID")
                        iPq += 1
                    Next
                End If
                Lv.EndUpdate()

                ' Every listed message is set to read with one UPDATE per ID. In unread-only mode,
                ' the next reload therefore no longer shows them.
                If iPq > 0 Then
                    For iP = 0 To msgIDs.Length - 2
                        Dim lSql As String = "update sys_Messages set msg_read = 1 where msg_ID = @id"
                        Dim lcmd As SqlCommand = New SqlCommand(lSql, Cn)
                        lcmd.CommandType = CommandType.Text
                        lcmd.CommandTimeout = 60
                        lcmd.Parameters.AddWithValue("@id", msgIDs(iP))
                        Dim rez1 = lcmd.ExecuteNonQuery
                    Next
                End If
            End If
        Catch ex As SqlException

            ' Only SqlException is caught here; the Finally block still disposes the data objects.
            MyErrorBox(ex)

        Finally
            ds.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        PopulateLV()
    End Sub

    Private oMyMsgBox As New LibMsg.MyMsgBox

    ''' <summary>
    ''' When no title is given, a fixed default is used; Timeout 0 is passed through unchanged.
    ''' </summary>
    Private Function MyMsgBox(ByVal Prompt As Object, Optional ByVal Buttons As VB.MsgBoxStyle = VB.MsgBoxStyle.OkOnly,
    Optional ByVal Title As Object = Nothing, Optional ByVal Timeout As Integer = 0) As VB.MsgBoxResult
        If Title Is Nothing Then Title = "EvsaLio"
        Return oMyMsgBox.MsgBox(Prompt, Buttons, Title, Timeout, Nothing)
    End Function
    Function MyErrorBox(ex As System.Data.SqlClient.SqlException) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function
    Function MyErrorBox(ex As Exception) As MsgBoxResult
        Return oMyMsgBox.MsgError(ex, 0)
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Any tag other than these four does nothing.
        Select Case e.Button.Tag
            Case "New"
                Msg_New("")
            Case "Reply"
                Msg_Reply()
            Case "Forward"
                Msg_Forward()
            Case "Delete"
                Msg_Delete()

        End Select

    End Sub

    Private Sub Msg_Delete()

        'tell the User before acting
        'confirmation of the deletion

        Dim ListViewItemCollection As ListView.SelectedListViewItemCollection = Lv.SelectedItems
        If ListViewItemCollection.Count > 0 Then

            If MyMsgBox("Delete selected message(s)?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim s As String = ""
                Dim sTmp As String = ""
                Dim rez As Object
                ' Each selected row is deleted by its own command, keyed on its Tag. If one delete
                ' fails, its error is shown and the loop goes on with the next row. The list is
                ' reloaded once, after all deletes.
                For i As Object = 0 To (ListViewItemCollection.Count - 1)
                    Try
                        s = "delete from sys_Messages where msg_ID = @id"

                        Dim cmd As SqlCommand = New SqlCommand(s, Cn)
                        cmd.CommandType = CommandType.Text
                        cmd.CommandTimeout = 60
                        cmd.Parameters.AddWithValue("@id", ListViewItemCollection.Item(i).Tag)
                        rez = cmd.ExecuteNonQuery

                    Catch ex As SqlException

                        MyErrorBox(ex)

                    End Try
                Next
                PopulateLV()
            End If
        Else
            MyMsgBox("Nothing Selected!")
        End If
    End Sub

    Private Sub Msg_Reply()
        Dim ListViewItemCollection As ListView.SelectedListViewItemCollection = Lv.SelectedItems
        If ListViewItemCollection.Count > 0 Then
            Dim toUsLoggin(1) As String
            Dim toUsCookie(1) As String
            Dim toUsUID(1) As String

            ' The reply goes to the sender of the first selected row, taking the login from column
            ' 0 and the UID from column 3 (msg_fromUID). Only index 0 of each array is filled.
            toUsLoggin(0) = ListViewItemCollection(0).SubItems(0).Text
            toUsCookie(0) = ""
            toUsUID(0) = ListViewItemCollection(0).SubItems(3).Text
            Dim oForm As New frmMesaj
            oForm.toUsLoggin = toUsLoggin
            oForm.toUsCookie = toUsCookie
            oForm.toUsUID = toUsUID
            oForm.fromULoggin = UUser
            oForm.fromUCookie = ""
            oForm.fromUID = UID
            oForm.MsgType = "message"

            oForm.cn = Cn
            oForm.ShowDialog()

        Else
            MyMsgBox("Nothing Selected!")
        End If
    End Sub

    ''' <summary>frmMesaj with no recipient (picked there) and the given text.</summary>
    Private Sub Msg_New(ByVal cText As String)
        Dim oForm As New frmMesaj
        oForm.toUsLoggin = {}
        oForm.fromULoggin = UUser
        oForm.fromUCookie = ""
        oForm.fromUID = UID
        oForm.MsgType = "message"
        oForm.cn = Cn
        ' Toolbar "New" passes an empty string here, while Forward passes the full text of the
        ' forwarded message.
        oForm.txtMesaj.Text = cText
        oForm.ShowDialog()
    End Sub

    ''' <summary>A new message holding the whole text (msg_text) of the first selected one.</summary>
    Private Sub Msg_Forward()
        If Lv.SelectedItems.Count > 0 Then
            ' The full msg_text is read from the database rather than taken from the list, whose
            ' preview may be shortened.
            Using cmd As New SqlCommand("select msg_text from sys_Messages where msg_ID = @id", Cn)
                cmd.Parameters.AddWithValue("@id", Lv.SelectedItems(0).Tag)
                Msg_New(Trim(cmd.ExecuteScalar()))
            End Using
        Else
            MyMsgBox("Nothing Selected!")
        End If
    End Sub
End Class
