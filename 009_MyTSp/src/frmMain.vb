Imports DevExpress.XtraBars.Docking

''' <summary>
''' The main window: MDI parent with one menu that opens the program's screens, the dock panel of
''' channel-days, the session's messages (a quick message or alert shown as it comes, the list on a
''' double-click of the messages panel), change password, and log-out on close.
''' </summary>
Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Screens the menu opens (class name in MyTSp, caption); a screen not in the build has no item.</summary>
    Private Shared ReadOnly Screens As String(,) = {
        {"frmSchedule", "&Schedule"}, {"frmScheduleMediaPlans", "Schedule &media plans"},
        {"frmScheduleStatistics", "Schedule s&tatistics"}, {"frmMediaPlans", "Media &plans"},
        {"frmMediaPlanImport", "Media plan &import"}, {"frmMediaPlanImportFromExcel", "Media plan import from &Excel"},
        {"frmConvertTemplates_Grid", "&Convert templates"},
        {"frmChannelsImport", "C&hannels import"}, {"frmUsersProfile", "&Users"},
        {"frmUsersLogLogInOut", "Users &log in/out"}, {"frmUserChangesNotification", "Change &notification"},
        {"frmAbout", "&About"}}

    Private WithEvents mUser As MyTSpLibP.CUser
    Friend ReadOnly MenuMain As New MenuStrip()
    Friend ReadOnly mnuScreens As New ToolStripMenuItem("&Screens")
    Friend ReadOnly StatusMessages As New ToolStripStatusLabel()
    Friend ReadOnly DockManager1 As New DockManager()
    Friend ReadOnly DockPanel_ChannelsDates As New DockPanel()
    Friend WithEvents UcScheduleChannelsDates1 As New ucScheduleChannelsDates()
    Private mLoggedOut As Boolean
    Private mLogID As Long ' the session's row pair in sys_UsersLog (frmUsersLogLogInOut lists them)

    Public Sub New()
        IsMdiContainer = True
        Text = String.Format("MyTSp - {0}", oUser.ULogginName)
        Size = New Size(1200, 800)
        DockManager1.Form = Me
        DockPanel_ChannelsDates.Dock = DockingStyle.Left
        DockPanel_ChannelsDates.Text = "Channels / dates"
        DockPanel_ChannelsDates.Width = 360
        UcScheduleChannelsDates1.Dock = DockStyle.Fill
        DockPanel_ChannelsDates.Controls.Add(UcScheduleChannelsDates1)
        DockManager1.RootPanels.Add(DockPanel_ChannelsDates)

        Dim mnuFile As New ToolStripMenuItem("&File")
        mnuFile.DropDownItems.Add("&Channels / dates", Nothing, Sub() DockPanel_ChannelsDates.Visibility = If(DockPanel_ChannelsDates.Visibility = DockVisibility.Visible, DockVisibility.Hidden, DockVisibility.Visible))
        mnuFile.DropDownItems.Add("Change &password", Nothing, Sub() ChangePassword())
        mnuFile.DropDownItems.Add("&Log out", Nothing, Sub() Close())
        For i As Integer = 0 To Screens.GetUpperBound(0)
            Dim t As Type = GetType(frmMain).Assembly.GetType("MyTSp." & Screens(i, 0))
            If t IsNot Nothing Then mnuScreens.DropDownItems.Add(Screens(i, 1), Nothing, Sub() OpenScreen(t))
        Next
        mnuScreens.DropDownItems.Add("Import template: &grid", Nothing, Sub() OpenScreen(GetType(frmViewImportMediaPlanTemplate), FunctiiConvertMediaPlan.MpImportTemplate.Template1))
        mnuScreens.DropDownItems.Add("Import template: &list", Nothing, Sub() OpenScreen(GetType(frmViewImportMediaPlanTemplate), FunctiiConvertMediaPlan.MpImportTemplate.Template4))
        mnuScreens.DropDownItems.Add("Convert media plan: grid to lis&t", Nothing, Sub() OpenScreen(GetType(frmConvertMPGridToList), 0))
        mnuScreens.DropDownItems.Add("Convert media plan: list to list", Nothing, Sub() OpenScreen(GetType(frmConvertMPGridToList), 1))
        Dim mnuWindow As New ToolStripMenuItem("&Window")
        MenuMain.MdiWindowListItem = mnuWindow
        MenuMain.Items.AddRange(New ToolStripItem() {mnuFile, mnuScreens, mnuWindow})
        Dim status As New StatusStrip()
        status.Items.Add(StatusMessages)
        StatusMessages.DoubleClickEnabled = True
        AddHandler StatusMessages.DoubleClick, Sub() ShowMessages()
        Controls.AddRange(New Control() {DockPanel_ChannelsDates, MenuMain, status})
        MainMenuStrip = MenuMain

        mUser = oUser
        mLogID = oUser.UserLogInOutSave(oUser.u_ID, oUser.ULogginName, 1, 0)
        ' The session's calls (the message poll, locks, settings written) run on its connection,
        ' which the login leaves closed: the host opens it.
        If oUser.Conn.State <> ConnectionState.Open Then oUser.Conn.Open()
        oUser.InitiateMsgs()
    End Sub

    ''' <summary>Opens a screen as an MDI child of the main form, a fixed dialog (closed by its DialogResult) as a
    ''' modal dialog; a screen that fails shows the error box.</summary>
    Public Function OpenScreen(ByVal t As Type, ParamArray args() As Object) As Form
        Try
            Dim f As Form = CType(Activator.CreateInstance(t, args), Form)
            If f.FormBorderStyle = FormBorderStyle.FixedDialog Then
                f.ShowDialog(Me)
                f.Dispose()
                Return f
            End If
            f.MdiParent = Me
            f.Show()
            Return f
        Catch ex As Exception
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyErrorBox(If(TypeOf ex Is Reflection.TargetInvocationException, ex.InnerException, ex))
            Return Nothing
        End Try
    End Function

    ''' <summary>Sets the dock panel of channel-days to mVisibility and returns what it was before.</summary>
    Public Function ShowHide_DockPanel_ChannelsDates(ByVal mVisibility As DockVisibility) As DockVisibility
        Dim before As DockVisibility = DockPanel_ChannelsDates.Visibility
        DockPanel_ChannelsDates.Visibility = mVisibility
        Return before
    End Function

    Private Sub UcScheduleChannelsDates1_OnOpenChannelDate(mChannelID As Integer, mChannelName As String, mDate As Long, mMediaID As Integer, mMediaName As String, mStatus As Integer) Handles UcScheduleChannelsDates1.OnOpenChannelDate
        Dim t As Type = GetType(frmMain).Assembly.GetType("MyTSp.frmSchedule")
        If t Is Nothing Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("The schedule is not in this build.", MsgBoxStyle.Information)
            Return
        End If
        OpenScreen(t, mChannelID, mChannelName, mDate, mMediaID, mMediaName)
    End Sub

    Private Sub mUser_OnTimerMessage(cMsgType As String, cMesaj As String, nnrNew As Integer, nnrRead As Integer, nnrNotRead As Integer, cFrom As String) Handles mUser.OnTimerMessage
        If cMsgType = "system" AndAlso cMesaj = "ForceLoggout" Then
            LogOut("ForceLoggout")
            Close()
        ElseIf cMsgType = "message" Then
            StatusMessages.Text = cMesaj.Replace(vbCrLf, " ")
        ElseIf cMsgType = "quickmessage" OrElse cMsgType = "alert" Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox(cMesaj & cFrom, If(cMsgType = "alert", MsgBoxStyle.Exclamation, MsgBoxStyle.Information))
        End If
    End Sub

    ''' <summary>The user's messages, unread first (008's frmMesaje over sys_Messages, where 010's frmMesaj writes them).</summary>
    Public Sub ShowMessages()
        Using f As New LibP.frmMesaje(oUser.ULogginName, oUser.u_ID.ToString(), oUser.Conn, True)
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' 010's change-password page for the logged-in user. It runs on a session of its own: the login form
    ''' closes its session's connection, on which this session's message poll runs.
    ''' </summary>
    Private Sub ChangePassword()
        Dim u As New MyTSpLibP.CUser("MyTSp") With {.mConnectString = oUser.mConnectString, .mAPIroot = oUser.mAPIroot}
        u.LoggIn(oUser.ULogginName, oUser.mConnectString, True)
    End Sub

    Private Sub LogOut(ByVal action As String)
        If mLoggedOut Then Return
        mLoggedOut = True
        ' LoggOut runs its command on the session's connection, which the host opens.
        Try
            If oUser.Conn.State <> ConnectionState.Open Then oUser.Conn.Open()
        Catch ex As SqlClient.SqlException
            Return ' no database: nothing to log out of
        End Try
        oUser.UserLogInOutSave(oUser.u_ID, oUser.ULogginName, 2, mLogID)
        oUser.LoggOut(action)
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        UcScheduleChannelsDates1.PopulateAvailabeSchedule()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        LogOut("LoggOUT")
    End Sub
End Class
