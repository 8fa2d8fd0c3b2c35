Imports System.Threading

''' <summary>
''' Example of 010's session calls that MyTSp itself does not make. It logs in as MyTSp's
''' MainModule does (the login form; the seeded user is admin / Admin#2024) and offers the calls from
''' one menu. Run it with the stand-ins up (scripts/standins.sh) and MONO_IOMAP=all.
''' </summary>
Public Module Program
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim cs As String = ConfigurationManager.ConnectionStrings("mytspdatabase").ConnectionString
        ' The session is named after this program: the login form shows its version.
        Dim user As New MyTSpLibP.CUser(IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath))
        Thread.CurrentThread.CurrentCulture = user.CultureInfoToUse
        Thread.CurrentThread.CurrentUICulture = user.CultureInfoToUse
        user.mConnectString = cs
        user.mAPIroot = ApiRoot(cs)
        If Not user.LoggIn("", cs, False) Then Return
        ' The session's calls run on its connection, which the login leaves closed: the host opens it.
        user.Conn.Open()
        Application.Run(New frmSession(user))
        user.LoggOut()
    End Sub

    ''' <summary>The web API root of sys_dbInterfSettings (MyTSp / apiRoot), as MyTSp reads it.</summary>
    Private Function ApiRoot(ByVal cs As String) As String
        Using cn As New SqlConnection(cs),
              cmd As New SqlCommand("SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = @itf AND itfs_camp = @camp", cn)
            cmd.Parameters.Add("@itf", SqlDbType.VarChar).Value = "MyTSp"
            cmd.Parameters.Add("@camp", SqlDbType.VarChar).Value = "apiRoot"
            cn.Open()
            Return If(TryCast(cmd.ExecuteScalar(), String), "")
        End Using
    End Function
End Module
