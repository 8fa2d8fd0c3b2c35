' Stand-in for the newsletter service of the web API root that 008_LibP calls without a token:
'   GET  api/appNewsletter.aspx?s=APP&c=COMPANY|USER_ID[&e=EMAIL]&a=check|add|delete
'        the newsletter subscription of a user of an application; answers {"Result":n,"Response":"..."}
'        (check: 1 and the e-mail when subscribed, else 0; add: 1; delete: 1, or 0 when there was none).
' Table: db/mytspdatabase/tables/webapi_libp.sql. LibP's version report (api/updatesoftwareversion.aspx)
' is the one of 010, in Routes.Session.vb.
Public Module RoutesLibP

    Public Sub Register()
        Add("GET", "api/appNewsletter.aspx", AddressOf AppNewsletter)
        Anonymous.Add("api/appNewsletter.aspx")
    End Sub

    Private Function AppNewsletter(r As ApiRequest) As String
        Dim app = r.Value("s"), company = r.Value("c")
        If String.IsNullOrEmpty(app) OrElse String.IsNullOrEmpty(company) Then Throw New ArgumentException("s and c are needed")
        Dim res As Integer, text As String = ""
        Select Case r.Value("a")
            Case "check"
                Dim t = Query(r.Db, "SELECT nl_email FROM sys_appNewsletter WHERE nl_app = @app AND nl_company = @c", "@app", app, "@c", company)
                res = t.Rows.Count
                If res > 0 Then text = t.Rows(0)(0).ToString()
            Case "add"
                If String.IsNullOrEmpty(r.Value("e")) Then Throw New ArgumentException("e is needed")
                Exec(r.Db, "INSERT OR REPLACE INTO sys_appNewsletter (nl_app, nl_company, nl_email) VALUES (@app, @c, @e)", "@app", app, "@c", company, "@e", r.Value("e"))
                res = 1 : text = "subscribed"
            Case "delete"
                res = Exec(r.Db, "DELETE FROM sys_appNewsletter WHERE nl_app = @app AND nl_company = @c", "@app", app, "@c", company)
                text = If(res > 0, "unsubscribed", "not subscribed")
            Case Else
                Throw New ArgumentException("a must be check, add or delete")
        End Select
        Return JsonConvert.SerializeObject(New With {.Result = res, .Response = text})
    End Function

End Module
