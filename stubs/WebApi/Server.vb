' Stand-in for the MyTSp web API, the token-secured HTTP service that 003_DBConnectorMsSQL's
' clsMyTSpConnector calls (the real service cannot be had). It serves HTTP on 127.0.0.1 and does the
' work on the SQLite database DATADIR/mytspdatabase.db that the SQL Server stand-in makes from db/.
'   dotnet WebApi.dll PORT DATADIR DBDIR [TOKEN_LIFETIME_SECONDS]
' Protocol, as the client reads it: GET /Token?username=..&password=.. answers a JSON string literal
' (any credentials are accepted); every other call (but the Anonymous paths) carries "Authorization: Bearer <token>", a
' missing, unknown or expired token answers 401. DataSet replies are Newtonsoft DataSet JSON sent as
' a JSON string literal; a reply with no rows is "empty" + the JSON of one placeholder row that
' carries the schema. Writes answer a bare number. The routes are listed in Routes.vb.
Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Net
Imports System.Text

Public Class ApiRequest
    Public Db As SqliteConnection
    Public Body As String
    ''' <summary>Route placeholders and query values, by name (case-insensitive).</summary>
    Public Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Function Value(name As String) As String
        Dim v As String = Nothing
        Return If(Values.TryGetValue(name, v), v, "")
    End Function

    Public Function Int(name As String) As Long
        Dim n As Long
        If Not Long.TryParse(Value(name), NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then Throw New ArgumentException($"{name} must be a number")
        Return n
    End Function
End Class

Public Class Route
    Public Method As String
    Public Segments As String()
    Public Handler As Func(Of ApiRequest, String)
End Class

Public Module Server
    Private DbPath As String
    Private TokenLifetime As TimeSpan = TimeSpan.FromHours(1)
    Private ReadOnly Tokens As New ConcurrentDictionary(Of String, DateTime)
    Private ReadOnly RouteTable As New List(Of Route)
    ''' <summary>Paths answered without a token (pages of other sites the stand-in also serves).</summary>
    Public ReadOnly Anonymous As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Function Main(args As String()) As Integer
        If args.Length < 2 Then Console.Error.WriteLine("usage: WebApi PORT DATADIR [DBDIR] [TOKEN_LIFETIME_SECONDS]") : Return 2
        DbPath = Path.Combine(args(1), "mytspdatabase.db")
        If args.Length > 3 Then TokenLifetime = TimeSpan.FromSeconds(CInt(args(3)))
        Routes.Register()
        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{args(0)}/")
        listener.Start()
        Console.WriteLine($"WebApi on 127.0.0.1:{args(0)}, database {DbPath}")
        Do
            Dim ctx = listener.GetContext()
            Threading.Tasks.Task.Run(Sub() Handle(ctx))
        Loop
    End Function

    ''' <summary>Adds a route; segments in braces take any value under that name. First match wins.</summary>
    Public Sub Add(method As String, pattern As String, handler As Func(Of ApiRequest, String))
        RouteTable.Add(New Route With {.Method = method, .Segments = pattern.Split("/"c), .Handler = handler})
    End Sub

    Private Function Match(method As String, segs As String(), values As Dictionary(Of String, String)) As Route
        For Each r In RouteTable
            If r.Method <> method OrElse r.Segments.Length <> segs.Length Then Continue For
            Dim ok = True
            For i = 0 To segs.Length - 1
                Dim p = r.Segments(i)
                If Not (p.StartsWith("{") AndAlso p.EndsWith("}")) AndAlso Not p.Equals(segs(i), StringComparison.OrdinalIgnoreCase) Then ok = False : Exit For
            Next
            If Not ok Then Continue For
            For i = 0 To segs.Length - 1
                If r.Segments(i).StartsWith("{") Then values(r.Segments(i).Trim("{"c, "}"c)) = segs(i)
            Next
            Return r
        Next
        Return Nothing
    End Function

    Private Sub Handle(ctx As HttpListenerContext)
        Dim status = 200, body = ""
        Dim raw = ctx.Request.RawUrl
        Try
            Dim q = raw.IndexOf("?"c)
            Dim urlPath = Uri.UnescapeDataString(If(q >= 0, raw.Substring(0, q), raw)).Trim("/"c)
            Dim req As New ApiRequest
            ' Query values arrive unencoded; whatever the client library escaped is unescaped.
            If q >= 0 Then
                For Each pair In raw.Substring(q + 1).Split("&"c)
                    Dim eq = pair.IndexOf("="c)
                    If eq > 0 Then req.Values(Uri.UnescapeDataString(pair.Substring(0, eq))) = Uri.UnescapeDataString(pair.Substring(eq + 1))
                Next
            End If
            If urlPath.Equals("Token", StringComparison.OrdinalIgnoreCase) Then
                body = JsonConvert.SerializeObject(NewToken())
            ElseIf Not Anonymous.Contains(urlPath) AndAlso Not TokenValid(ctx.Request.Headers("Authorization")) Then
                status = 401 : body = "Unauthorized"
            Else
                Dim r = Match(ctx.Request.HttpMethod, urlPath.Split("/"c), req.Values)
                If r Is Nothing Then
                    status = 404 : body = "No route " & urlPath
                Else
                    Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                        req.Body = reader.ReadToEnd()
                    End Using
                    Using db As New SqliteConnection($"Data Source={DbPath};Mode=ReadWrite;Default Timeout=30")
                        db.Open()
                        req.Db = db
                        body = r.Handler(req)
                    End Using
                End If
            End If
        Catch ex As ArgumentException
            status = 400 : body = ex.Message
        Catch ex As KeyNotFoundException
            status = 404 : body = ex.Message
        Catch ex As Exception
            status = 500 : body = ex.Message
            Console.Error.WriteLine(ex)
        End Try
        Console.WriteLine($"{ctx.Request.HttpMethod} {raw} -> {status}")
        Try
            Dim bytes = Encoding.UTF8.GetBytes(body)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function NewToken() As String
        Dim now = DateTime.UtcNow
        For Each k In Tokens.Where(Function(t) t.Value <= now).Select(Function(t) t.Key).ToList()
            Tokens.TryRemove(k, Nothing)
        Next
        Dim token = Guid.NewGuid().ToString("N")
        Tokens(token) = now.Add(TokenLifetime)
        Return token
    End Function

    Private Function TokenValid(header As String) As Boolean
        Dim expires As DateTime
        If header Is Nothing OrElse Not header.StartsWith("Bearer ") Then Return False
        Return Tokens.TryGetValue(header.Substring(7).Trim(), expires) AndAlso expires > DateTime.UtcNow
    End Function

    Private Function Command(db As SqliteConnection, sql As String, nameValues As Object()) As SqliteCommand
        Dim cmd = db.CreateCommand()
        cmd.CommandText = sql
        For i = 0 To nameValues.Length - 2 Step 2
            cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs a statement with parameters given as name, value, name, value...; returns the rows changed.</summary>
    Public Function Exec(db As SqliteConnection, sql As String, ParamArray nameValues As Object()) As Integer
        Using cmd = Command(db, sql, nameValues)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs a query into a table whose columns are typed from the declared (SQL Server) column types.</summary>
    Public Function Query(db As SqliteConnection, sql As String, ParamArray nameValues As Object()) As DataTable
        Using cmd = Command(db, sql, nameValues), rd = cmd.ExecuteReader()
            Dim t As New DataTable("Table")
            For i = 0 To rd.FieldCount - 1
                t.Columns.Add(rd.GetName(i), ClrType(rd, i))
            Next
            While rd.Read()
                Dim row = t.NewRow()
                For i = 0 To rd.FieldCount - 1
                    If rd.IsDBNull(i) Then Continue For
                    ' A varbinary value (a BLOB) goes out as base64 text, as JSON writes bytes.
                    Dim v = rd.GetValue(i)
                    If TypeOf v Is Byte() Then v = Convert.ToBase64String(CType(v, Byte()))
                    row(i) = Convert.ChangeType(v, t.Columns(i).DataType, CultureInfo.InvariantCulture)
                Next
                t.Rows.Add(row)
            End While
            Return t
        End Using
    End Function

    Private Function ClrType(rd As SqliteDataReader, i As Integer) As Type
        Dim decl = ""
        Try
            decl = rd.GetDataTypeName(i).ToLowerInvariant()
        Catch
        End Try
        If decl.Contains("("c) Then decl = decl.Substring(0, decl.IndexOf("("c))
        Select Case decl.Trim()
            Case "int", "smallint", "tinyint" : Return GetType(Integer)
            Case "bigint", "integer" : Return GetType(Long)
            Case "bit" : Return GetType(Boolean)
            Case "decimal", "numeric", "money", "smallmoney" : Return GetType(Decimal)
            Case "float", "real" : Return GetType(Double)
            Case "date", "datetime", "datetime2", "smalldatetime" : Return GetType(DateTime)
            Case Else : Return GetType(String)
        End Select
    End Function

    ''' <summary>
    ''' The DataSet reply: the table's JSON as a JSON string literal. A table without rows is sent
    ''' as "empty" + the JSON of one placeholder row (typed defaults), so the client keeps the schema.
    ''' </summary>
    Public Function DataSetReply(t As DataTable) As String
        Dim prefix = ""
        If t.Rows.Count = 0 Then
            prefix = "empty"
            Dim row = t.NewRow()
            For Each c As DataColumn In t.Columns
                row(c) = If(c.DataType Is GetType(String), "", Activator.CreateInstance(c.DataType))
            Next
            t.Rows.Add(row)
        End If
        Dim ds As New DataSet()
        ds.Tables.Add(t)
        Return JsonConvert.SerializeObject(prefix & JsonConvert.SerializeObject(ds))
    End Function

    ''' <summary>The reply of a write: a bare number.</summary>
    Public Function NumberReply(n As Long) As String
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function
End Module
