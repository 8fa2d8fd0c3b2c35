Imports System.Net
Imports DBConnectorMsSQL
Imports Xunit

''' <summary>003's API calls as the program makes them, against the web API stand-in (scripts/standins.sh).</summary>
Public Class ApiTests
    ' The API root seeded in sys_dbInterfSettings.
    Private Const ApiRoot As String = "http://127.0.0.1:18080"

    ''' <summary>
    ''' Fails the test with the call's own ErrorMessage when hasError is set. Otherwise it returns
    ''' the first table of the DataSet held in Result, which the read tests here index by row and
    ''' column.
    ''' </summary>
    Private Shared Function Table0(res As forIntegration.clsActionResult) As DataTable
        Assert.False(res.hasError, res.ErrorMessage)
        Return CType(res.Result, DataSet).Tables(0)
    End Function

    <Fact>
    Public Sub Get_PasswordPolicy_API_returns_the_policy()
        Dim t = Table0(forIntegration.Get_PasswordPolicy_API(ApiRoot))
        ' The seeded policy is expected in row 0, with a minimum password length of 8.
        Assert.Equal(8, CInt(t.Rows(0)("pp_minlength")))
    End Sub

    <Fact>
    Public Sub Get_Roles_API_returns_roles_with_id_and_title()
        Dim t = Table0(forMyTSpFunctions.Get_Roles_API(ApiRoot, 2))
        Assert.Contains("Administrator", t.Rows.Cast(Of DataRow).Select(Function(r) r("title").ToString))
        ' Each role row is expected to carry an ID column next to the title column checked above.
        Assert.True(t.Columns.Contains("ID"))
    End Sub

    <Fact>
    Public Sub Companies_Get_ForCombo_API_returns_companies_with_id_and_title()
        Dim t = Table0(forIntegration.Companies_Get_ForCombo_API(ApiRoot, 1))
        Assert.True(t.Rows.Count > 0)
        Assert.True(t.Columns.Contains("ID") AndAlso t.Columns.Contains("title"))
    End Sub

    <Fact>
    Public Sub A_refused_token_is_reported_as_too_many_tries()
        ' A server that hands out a token and then refuses it on every call.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ' Binding to port 0 lets the system pick a free loopback port. The probe is stopped at
        ' once so that HttpListener can take that port for the test server.
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        ' Serves requests until the listener is closed. A request to /Token gets 200 and a JSON
        ' string body; every other path gets 401 with an empty body. Closing the listener makes
        ' GetContext throw, and the empty Catch turns that into the end of the task.
        Dim serve = Task.Run(Sub()
                                 Try
                                     Do
                                         Dim ctx = listener.GetContext()
                                         Dim isToken = ctx.Request.Url.AbsolutePath = "/Token"
                                         ctx.Response.StatusCode = If(isToken, 200, 401)
                                         Dim body = Text.Encoding.UTF8.GetBytes(If(isToken, """refused""", ""))
                                         ctx.Response.OutputStream.Write(body, 0, body.Length)
                                         ctx.Response.Close()
                                     Loop
                                 Catch ex As Exception
                                 End Try
                             End Sub)
        Try
            ' Each data call after a token is refused with 401, so however often the client
            ' fetches a token, Get_Roles_API cannot succeed. The test expects error number -92.
            Dim res = forMyTSpFunctions.Get_Roles_API($"http://127.0.0.1:{port}", 2)
            Assert.True(res.hasError)
            Assert.Equal(-92, res.ErrorNr)
        Finally
            ' Closing in Finally also ends the serving loop when an assertion above fails.
            listener.Close()
        End Try
    End Sub
End Class
