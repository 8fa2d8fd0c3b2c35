Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading

''' <summary>
''' The program's start and the session the screens share: the logged-in user (oUser), the web API
''' root and the main form.
''' </summary>
Public Module MainModule
    Public oUser As MyTSpLibP.CUser
    Public MyTSpAPIroot As String = ""
    Public ObdeRoConnectionString As String = ""
    Public fMainForm As frmMain

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        NewSession(My.Settings.Default.mytspdatabaseConnectionString)
        If Not oUser.LoggIn("", My.Settings.Default.mytspdatabaseConnectionString, False) Then Return
        If New ObdeRo.clsSoftwareVersion(Configuration.ConfigurationManager.AppSettings("SoftwareUpdateRoot")).CheckSoftwareVersion(IO.Path.GetFileName(Application.ExecutablePath)) Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("A newer version of MyTSp is published.", MsgBoxStyle.Information)
        End If
        fMainForm = New frmMain()
        Application.Run(fMainForm)
    End Sub

    ''' <summary>
    ''' Culture, the session of the application "MyTSp" on the given database, and the API root read
    ''' from sys_dbInterfSettings (MyTSp / apiRoot). The user is not logged in yet.
    ''' </summary>
    Public Function NewSession(ByVal connectionString As String) As MyTSpLibP.CUser
        oUser = New MyTSpLibP.CUser("MyTSp")
        Thread.CurrentThread.CurrentCulture = oUser.CultureInfoToUse
        Thread.CurrentThread.CurrentUICulture = oUser.CultureInfoToUse
        oUser.mConnectString = connectionString
        ObdeRoConnectionString = If(Configuration.ConfigurationManager.ConnectionStrings("ConnectionStrings_mytspdatabase")?.ConnectionString, connectionString)
        MyTSpAPIroot = ApiRoot_Get(oUser.mConnectString)
        oUser.mAPIroot = MyTSpAPIroot
        Return oUser
    End Function

    ''' <summary>The value of sys_dbInterfSettings itfs_itf_name / itfs_camp; "" when missing or unreachable.</summary>
    Public Function ApiRoot_Get(ByVal connectionString As String, Optional ByVal itfName As String = "MyTSp", Optional ByVal camp As String = "apiRoot") As String
        Using cn As New SqlConnection(connectionString),
              cmd As New SqlCommand("SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = @itf AND itfs_camp = @camp", cn)
            cmd.Parameters.Add("@itf", SqlDbType.VarChar).Value = itfName
            cmd.Parameters.Add("@camp", SqlDbType.VarChar).Value = camp
            Try
                cn.Open()
                Dim res As Object = cmd.ExecuteScalar()
                If res Is Nothing OrElse res Is DBNull.Value Then Return ""
                Return CStr(res)
            Catch ex As SqlException
                Return "" ' the login that follows reports the connection error
            End Try
        End Using
    End Function
End Module
