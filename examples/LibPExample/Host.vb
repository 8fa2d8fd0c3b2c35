Imports System.IO
Imports LibP

''' <summary>
''' The host's part of LibP's jobs: settings read through LibINI into CUser.Sections, LibP's login, and
''' one call per menu item of frmHost. Each job takes the session it works for.
''' </summary>
Public Module Host
    Public Const AppName As String = "LibPExample"
    ''' <summary>The rights areas of this program (sys_dbRights.dbr_ord and its name).</summary>
    Public ReadOnly Areas As String() = {"", "Users", "Schedule", "Reports"}

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Dim u As CUser = NewSession()
        If Not u.LoggIn(Environment.UserName) Then Return
        u.InitiateMsgs()
        Application.Run(New frmHost(u))
        u.LoggOut()
    End Sub

    ''' <summary>A session with the database entries of LibPExample.xml (next to the program); "DB" is the default one.</summary>
    Public Function NewSession() As CUser
        Dim ini As New LibINI.LibINIxml(Path.Combine(Application.StartupPath, AppName & ".xml"))
        Dim u As New CUser(AppName, False)
        u.Sections = ini.Sections
        u.mDB = "DB"
        u.Server = ini.Server
        u.defdb = ini.DataBase
        Return u
    End Function

    ''' <summary>frmPassword with the policy of txtPassword; the session keeps the new password.</summary>
    Public Function ChangePassword(ByVal u As CUser) As Boolean
        Using f As New frmPassword(AppName)
            f.cLogin = u.ULogginName
            f.cID = u.dbu_ID
            f.coUser = u
            If f.ShowDialog() <> DialogResult.OK Then Return False
            u.UPassword = f.cResult
            Return True
        End Using
    End Function

    ''' <summary>frmMesaj: the user picks the recipients (frmUserSelect) and writes the message.</summary>
    Public Function SendMessage(ByVal u As CUser, ParamArray toUsers() As String) As Boolean
        Return u.SendMessageToUser(toUsers, toUsers.Select(Function(x) "").ToArray(), toUsers.Select(Function(x) "").ToArray(),
                                   u.ULogginName, u.UserCookie, u.dbu_ID)
    End Function

    ''' <summary>frmMesaje: the session's messages, unread first; opening marks them read.</summary>
    Public Sub ReadMessages(ByVal u As CUser)
        Using f As New frmMesaje(u.ULogginName, u.dbu_ID, u.Conn, True)
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>Locks the record for editing; frmLock tells who holds it when another session does.</summary>
    Public Function LockRecord(ByVal u As CUser, ByVal recId As String) As CUser.enumLock
        Return u.LockRecord(recId, "edit", True)
    End Function

    Public Function UnLockRecord(ByVal u As CUser, ByVal recId As String) As Integer
        Return u.UnLockRecord(recId)
    End Function

    ''' <summary>frmSetUserDefaChannel; the channel the session keeps afterwards.</summary>
    Public Function DefaultChannel(ByVal u As CUser) As String
        u.SetDefaChannel()
        Return u.DefaultChannel
    End Function

    ''' <summary>The rights of each area, in general and per channel, as text.</summary>
    Public Function Rights(ByVal u As CUser) As String
        Dim levels As String() = {"select", "insert", "update", "delete", "print", "r1", "r2", "r3"}
        Dim sb As New Text.StringBuilder
        sb.AppendLine(String.Format("{0} ({1}), channels: {2}", u.ULogginName, u.dbu_functie, If(u.dbu_channels = 0, "all", "own list")))
        For area As Integer = 1 To Areas.Length - 1
            Dim general = Enumerable.Range(0, levels.Length).Where(Function(l) u.GetAreaAcc(area, l, "")).Select(Function(l) levels(l))
            sb.AppendLine(String.Format("{0}: {1}", Areas(area), If(general.Any(), String.Join(", ", general), "-")))
            For l As Integer = 0 To levels.Length - 1
                Dim chs As ArrayList = u.GetActualChannelsWithRights(area, l)
                If chs.Count > 0 Then sb.AppendLine(String.Format("    {0} on channels {1}", levels(l), String.Join(", ", chs.ToArray())))
            Next
        Next
        Return sb.ToString()
    End Function

    Public Sub UserInfo(ByVal u As CUser)
        Using f As New frmUserInfo(u)
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>007's WaitDialogFormB over a counted piece of work: its bar, and above its chart the count and the time left.</summary>
    Public Function WaitWithTimeLeft(ByVal parent As Form, ByVal steps As Integer) As String
        Dim dlg As New LibMsg.Utils.WaitDialogFormB(parent, "Counting...", AppName, True, True)
        For i As Integer = 1 To steps
            Threading.Thread.Sleep(200) ' one piece of the work
            dlg.Caption = String.Format("Item {0} of {1}", i, steps)
            dlg.ShowProgress(i, steps)
            Application.DoEvents() ' the work runs on the UI thread: the windows repaint between pieces
        Next
        dlg.Close()
        Return String.Format("WaitDialogFormB: {0} items counted.", steps)
    End Function

    ''' <summary>007's WaitDialogFormProgress over a counted piece of work: its caption and bar.</summary>
    Public Function WaitWithProgress(ByVal parent As Form, ByVal steps As Integer) As String
        Dim dlg As New LibMsg.WaitDialogFormProgress("Counting...", AppName, New Size(300, 100), parent)
        For i As Integer = 1 To steps
            Threading.Thread.Sleep(200) ' one piece of the work
            dlg.Caption = String.Format("Item {0} of {1}", i, steps)
            dlg.Progress = i * 100 / steps
            Application.DoEvents() ' the work runs on the UI thread: the windows repaint between pieces
        Next
        dlg.Close()
        Return String.Format("WaitDialogFormProgress: {0} items counted.", steps)
    End Function

    ''' <summary>The licence status: GetLdata reads and checks the stored licence; IsLdata warns (frmHalt) near its end.</summary>
    Public Function Licence(ByVal u As CUser) As String
        If Not u.GetLdata() Then Return String.Format("No valid licence for ""{0}"" (serial ""{1}"").", u.Lname, u.Lserial)
        u.IsLdata(True)
        Return String.Format("Licence of ""{0}"" valid until {1:d}.", u.Lname, u.EDate)
    End Function

    ''' <summary>The newsletter service of the web API (appNewsletter.aspx): "check", "add" or "delete".</summary>
    Public Function Newsletter(ByVal u As CUser, ByVal action As String, Optional ByVal email As String = "") As CUser.clsResponse
        If u.MyTS_apiRoot = "" Then u.MyTS_apiRoot = u.MyTS_apiRoot_Get()
        Dim url As String = u.MyTS_apiRoot & "/api/appNewsletter.aspx"
        Dim company As String = u.appNewsletter_Company() & "|" & u.dbu_ID
        Select Case action
            Case "add" : Return u.RunappNewsletterSubscription_Add(url, AppName, email, company)
            Case "delete" : Return u.RunappNewsletterSubscription_Delete(url, AppName, company)
            Case Else : Return u.RunappNewsletterSubscription_Check(url, AppName, company)
        End Select
    End Function

    ''' <summary>Reports the program's and the database's versions (updatesoftwareversion.aspx) and keeps the client's in the user row.</summary>
    Public Function ReportVersion(ByVal u As CUser) As String
        If u.MyTS_apiRoot = "" Then u.MyTS_apiRoot = u.MyTS_apiRoot_Get()
        Dim dbVersion As String
        Using cmd As New SqlClient.SqlCommand("SELECT dbinf_ver FROM sys_dbVersion", u.Conn)
            dbVersion = CStr(cmd.ExecuteScalar())
        End Using
        u.SaveAppVersion(Application.ProductVersion, "Client")
        u.UpdateVersionOnline(u.GetLserial(), Application.ProductVersion, dbVersion, u.ULogginName)
        Return String.Format("Reported: program {0}, database {1}.", Application.ProductVersion, dbVersion)
    End Function
End Module
