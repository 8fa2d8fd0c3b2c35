' Stand-in routes for 010's CUser (MyTSp's user session): the software-version report that
' UpdateVersionOnline posts (in the code to the vendor's support host; a setting,
' UpdateVersionOnlineURL, points it here). Registered from Routes.Register.

Public Module RoutesSession

    Public Sub Register()
        ' 010 CUser.UpdateVersionOnline: a JSON body, posted without a token.
        Add("POST", "api/updatesoftwareversion.aspx", AddressOf UpdateSoftwareVersion)
        Anonymous.Add("api/updatesoftwareversion.aspx")
    End Sub

    ''' <summary>Stores the reported licence serial, application and database versions; answers the rows stored.</summary>
    Private Function UpdateSoftwareVersion(r As ApiRequest) As String
        Dim o = Linq.JObject.Parse(r.Body)
        Return NumberReply(Exec(r.Db, "INSERT INTO sys_SoftwareVersionsOnline (sv_serial, sv_ver_app, sv_ver_db) VALUES (@serial, @app, @db)",
                                "@serial", CStr(o("LicenceSerial")), "@app", CStr(o("Ver_app")), "@db", CStr(o("Ver_db"))))
    End Function
End Module
