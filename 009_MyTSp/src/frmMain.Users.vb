''' <summary>
''' The main form's Accounts menu: the user editor (ucUser) in add mode, or in edit mode and the status /
''' role dialog (frmUserSetStatusRole) for the user picked in the users' log (frmUsersLogLogInOut); the
''' release-notes mail to all active users (frmUserChangesNotification); the software version check.
''' </summary>
Partial Class frmMain
    Private Sub frmMain_AddAccountsMenu(sender As Object, e As EventArgs) Handles Me.Load
        Dim mnu As New ToolStripMenuItem("&Accounts")
        mnu.DropDownItems.Add("&New user", Nothing, Sub() OpenEditor("New user", New ucUser(True, 0, False)))
        mnu.DropDownItems.Add("&Edit user", Nothing, Sub()
                                                         Dim id As Integer = PickedUser()
                                                         If id > 0 Then OpenEditor("Edit user", New ucUser(False, id, False))
                                                     End Sub)
        mnu.DropDownItems.Add("&Status / role...", Nothing, Sub() SetStatusRole(PickedUser()))
        MenuMain.Items.Insert(MenuMain.Items.IndexOf(mnuScreens) + 1, mnu)
    End Sub

    ''' <summary>
    ''' The user of the focused row in the users' log; 0 (with the log opened and a hint) when none is
    ''' picked.
    ''' </summary>
    Friend Function PickedUser() As Integer
        Dim log As frmUsersLogLogInOut = If(TryCast(ActiveMdiChild, frmUsersLogLogInOut), MdiChildren.OfType(Of frmUsersLogLogInOut).FirstOrDefault())
        Dim row As DataRow = If(log Is Nothing, Nothing, log.GridView_users.GetFocusedDataRow())
        If row IsNot Nothing Then Return CInt(row("ulog_u_id"))
        If log Is Nothing Then OpenScreen(GetType(frmUsersLogLogInOut))
        MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Pick a user in the users' log first.", MsgBoxStyle.Information)
        Return 0
    End Function

    Private Sub SetStatusRole(ByVal id As Integer)
        If id <= 0 Then Return
        Dim u As New ob_sys_Users(oUser)
        u.u_id.aValue = id
        If u.ReadData() = 0 Then Return
        Using f As New frmUserSetStatusRole(id, CInt(u.u_status.aValue), CInt(u.u_role.aValue))
            f.ShowDialog(Me)
        End Using
    End Sub
End Class
