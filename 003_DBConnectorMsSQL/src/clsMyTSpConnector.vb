' Wraps a token-protected HTTP JSON API for the rest of the program and cleans up the text that
' travels through it. Each call to apiGET, apiPOST or apiDELETE first fetches a fresh bearer token
' through GETtoken, using the stored credentials, and then sends the real request to apiUrl joined
' with the endpoint name. A 401 answer makes the call fetch a new token and try once more; every
' outcome is reported in a clsActionResult with hasError, ErrorNr, ErrorMessage and Result. The
' string helpers unwrap JSON that arrives as a quoted string, swap JSON punctuation for
' placeholder words and back, and expand markers in strings or in every string column of a
' DataTable.
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports forIntegration

Public Class clsMyTSpConnector
    Public nrReTriesMax = 20
    ''' <summary>
    ''' Base address for every request; the endpoint name is appended after a slash, so it should
    ''' not end with one.
    ''' </summary>
    Public apiUrl As String = ""
    ''' <summary>
    ''' The username and password are sent in the query string of each token request, not in the
    ''' calls made to other endpoints.
    ''' </summary>
    Private username = "YOUR_API_USERNAME"
    Private password = "YOUR_API_PASSWORD"

    Public Sub New(ByVal _apiUrl As String)
        apiUrl = _apiUrl
    End Sub

    ''' <summary>
    ''' Use this overload when the API needs credentials other than the built-in defaults.
    ''' </summary>
    Public Sub New(ByVal _apiUrl As String, ByVal _username As String, _password As String)
        apiUrl = _apiUrl
        username = _username
        password = _password
    End Sub


    ''' <summary>
    ''' Turns a JSON payload that came back serialized as a string into plain JSON, for example
    ''' "{\"a\":\"b\"}" with its outer quotes becomes {"a":"b"}. Null or empty input returns "".
    ''' </summary>
    Public Function FormatJSONresponse(ByVal jsonResponse As String) As String
        If Not IsDBNullOrNothingOrEmpty(jsonResponse) Then
            FormatJSONresponse = jsonResponse
            ' Only a leading quote is checked, and then the first and last characters are both
            ' dropped, on the assumption that the string is wrapped in a matching pair.
            If FormatJSONresponse.Substring(0, 1) = Chr(34) Then
                FormatJSONresponse = FormatJSONresponse.Substring(1, FormatJSONresponse.Length - 2)
            End If
            ' The order matters. \\\" and \\" become '' before the shorter \" is turned into a
            ' plain quote, so they are not split. Literal \r and \n sequences are dropped, and "{
            ' and }" lose their quote so that nested objects sent as strings become real objects.
            FormatJSONresponse = FormatJSONresponse.Replace("\\\""", "''").Replace("\\""", "''").Replace("\""", Chr(34)).Replace("\r", "").Replace("\n", "").Replace("""{", "{").Replace("}""", "}")
        Else
            FormatJSONresponse = ""
        End If
    End Function

    ''' <summary>
    ''' Replaces braces, brackets, quotes and colons with *curlyo*, *curlyc*, *braketo*, *braketc*,
    ''' *quot* and *points*, so JSON can be carried where those characters would be read as syntax;
    ''' null or empty input yields "". DecodeJSON reverses it.
    ''' </summary>
    Public Function EncodeJSON(ByVal mJson As String)
        Dim retjson As String = ""
        If Not IsDBNullOrNothingOrEmpty(mJson) Then
            retjson = mJson.Replace("{", "*curlyo*").Replace("}", "*curlyc*").Replace("[", "*braketo*").Replace("]", "*braketc*").Replace("""", "*quot*").Replace(":", "*points*")
        End If
        Return retjson
    End Function

    Public Function DecodeJSON(ByVal schr_json As String)
        ' Besides undoing every EncodeJSON token, this also maps *ghi* to an escaped quote \".
        Return schr_json.Replace("*curlyo*", "{").Replace("*curlyc*", "}").Replace("*braketo*", "[").Replace("*braketc*", "]").Replace("*quot*", """").Replace("*ghi*", "\""").Replace("*points*", ":")
    End Function

    ''' <summary>
    ''' Expands markers into real characters: &amp;quot; becomes a quote, &amp;backslash; a
    ''' backslash, _paraOpen_/_paraClose_ double braces and _para1Open_/_para1Close_ single braces.
    ''' Null or empty input yields "".
    ''' </summary>
    Public Function ReplaceSpecials(ByVal mValue As String)
        ReplaceSpecials = mValue
        If Not IsDBNullOrNothingOrEmpty(mValue) Then
            ReplaceSpecials = ReplaceSpecials.Replace("&quot;", Chr(34)).Replace("&backslash;", "\")
            Return ReplaceSpecials.Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}").Replace("_para1Open_", "{").Replace("_para1Close_", "}")
        Else
            ReplaceSpecials = ""
        End If
    End Function

    ''' <summary>
    ''' Applies the string ReplaceSpecials to every cell of every String column, changing the table
    ''' in place; a table that is Nothing or has no rows is left as it is.
    ''' </summary>
    Public Sub ReplaceSpecials(ByRef mDTtmp As DataTable)
        If Not mDTtmp Is Nothing Then
            If mDTtmp.Rows.Count > 0 Then
                ' Column names are collected once before the row loop, so the column type is not
                ' tested again for each cell.
                Dim arrStringColumns As New ArrayList
                For Each column As DataColumn In mDTtmp.Columns
                    If column.DataType Is GetType(System.String) Then
                        arrStringColumns.Add(column.ColumnName)
                    End If
                Next

                For Each row As DataRow In mDTtmp.Rows
                    For Each scolumn As String In arrStringColumns
                        ' Null cells go through IsNull with an empty default before conversion, so
                        ' the string overload always receives text.
                        row(scolumn) = ReplaceSpecials(IsNull(row(scolumn), "").ToString)
                    Next
                Next
            End If
        End If
    End Sub



    ''' <summary>
    ''' Requests a token from the given endpoint and puts the raw body in Result. Only WebException
    ''' is caught here, with ErrorNr -9; any other exception reaches the caller.
    ''' </summary>
    Private Function GETtoken(ByVal api As String) As clsActionResult
        GETtoken = New clsActionResult

        'Declare a request object.
        Dim request As HttpWebRequest = CType(WebRequest.Create(String.Format("{0}/{1}", apiUrl, api) & String.Format("?username={0}&password={1}", Uri.EscapeDataString(username), Uri.EscapeDataString(password))), HttpWebRequest)

        'Define request validation method.
        request.Method = "GET"
        ' 24 * 60 * 60 * 1000 = 86,400,000 ms, a 24-hour limit for both the connection and the
        ' stream reads.
        request.Timeout = 24 * 60 * 60 * 1000
        request.ReadWriteTimeout = 24 * 60 * 60 * 1000

        Try
            'Get response  
            Using response As Stream = CType(request.GetResponse(), HttpWebResponse).GetResponseStream()
                'Open data stream.
                Using reader As StreamReader = New StreamReader(response)

                    Dim result As String = reader.ReadToEnd()
                    GETtoken.Result = result
                End Using
            End Using
        Catch webEx As WebException
            GETtoken.hasError = True
            GETtoken.ErrorNr = -9
            GETtoken.ErrorMessage = webEx.ToString
            ' The error response is closed so its connection is released before the failure is
            ' returned.
            If webEx.Response IsNot Nothing Then webEx.Response.Close()
        End Try
    End Function


    ''' <summary>
    ''' Sends an authorized GET to apiUrl/api with an optional query string. Codes: 0 success, -9
    ''' web failure, -91 no token, -92 two 401 answers in a row.
    ''' </summary>
    Public Function apiGET(ByVal api As String, ByVal params As String) As clsActionResult
        apiGET = New clsActionResult
        ' Counts 401 answers. The loop runs while it is below 2, so there are at most two
        ' attempts, each with a newly fetched token.
        Dim nrReTries = 0
        Dim jwtToken As String = ""
        Dim token As clsActionResult = New clsActionResult

        Do
            token = GETtoken("Token")
            If (Not token.hasError And Not IsDBNullOrNothing(token.Result)) Then
                jwtToken = token.Result

                ' The token body is expected as a JSON string, so its surrounding quotes are
                ' removed. For example, "abc" with length 5 gives Substring(1, 3) = abc.
                jwtToken = jwtToken.Substring(1, jwtToken.Length - 2)
                Dim theURL As String = String.Format("{0}/{1}", apiUrl, api)
                If Not IsDBNullOrNothingOrEmpty(params) Then
                    ' params is appended exactly as given after "?", so the caller must supply it
                    ' already URL-encoded, e.g. "id=5&x=a%20b".
                    theURL = theURL & String.Format("?{0}", params)
                End If

                'Declare a request object.
                Dim request As HttpWebRequest = CType(WebRequest.Create(theURL), HttpWebRequest)
                request.Headers.Add("Authorization", "Bearer " & jwtToken)

                'Define request validation method.
                request.Method = "GET"
                request.Timeout = 24 * 60 * 60 * 1000
                request.ReadWriteTimeout = 24 * 60 * 60 * 1000

                Try
                    'Get response  
                    Using response As Stream = CType(request.GetResponse(), HttpWebResponse).GetResponseStream()
                        'Open data stream.
                        Using reader As StreamReader = New StreamReader(response)
                            Dim result As String = reader.ReadToEnd()
                            apiGET.Result = result
                            apiGET.hasError = False
                            apiGET.ErrorNr = 0
                            apiGET.ErrorMessage = ""
                            ' A successful read leaves the function at once, which skips the "Too
                            ' many tries" result set after the loop.
                            Exit Function
                        End Using
                    End Using
                Catch webEx As WebException
                    ' Only a 401 leads to another attempt; the response is closed before looping
                    ' so the next request can get a connection. Any other HTTP or network error
                    ' ends the call with -9.
                    If webEx.Response IsNot Nothing AndAlso CType(webEx.Response, HttpWebResponse).StatusCode = HttpStatusCode.Unauthorized Then
                        nrReTries += 1
                        webEx.Response.Close()
                    Else
                        apiGET.hasError = True
                        apiGET.ErrorNr = -9
                        apiGET.ErrorMessage = webEx.ToString
                        If webEx.Response IsNot Nothing Then webEx.Response.Close()
                        Exit Function
                    End If
                End Try
            Else
                apiGET.hasError = True
                apiGET.ErrorNr = -91
                apiGET.ErrorMessage = "No token"
                Exit Function
            End If
        Loop While nrReTries < 2

        ' Reached only after the second 401, once nrReTries has reached 2.
        apiGET.hasError = True
        apiGET.ErrorNr = -92
        apiGET.ErrorMessage = "Too many tries"
    End Function


    ''' <summary>
    ''' Posts jsonData as a UTF-8 JSON body to apiUrl/api, with the same token and retry rules as
    ''' apiGET. Adds -99 for non-web exceptions while reading the response.
    ''' </summary>
    Public Function apiPOST(ByVal api As String, ByVal jsonData As String) As clsActionResult
        apiPOST = New clsActionResult
        Dim nrReTries = 0
        Dim jwtToken As String = ""
        Dim token As clsActionResult = New clsActionResult

        ' This outer Try catches failures outside the inner one, such as GetRequestStream failing
        ' to connect, and reports them as -9 without another attempt.
        Try

            Do
                token = GETtoken("Token")
                If (Not token.hasError And Not IsDBNullOrNothing(token.Result)) Then
                    jwtToken = token.Result

                    jwtToken = jwtToken.Substring(1, jwtToken.Length - 2)
                    'Declare a request object.
                    Dim request As HttpWebRequest = CType(WebRequest.Create(String.Format("{0}/{1}", apiUrl, api)), HttpWebRequest)
                    request.Headers.Add("Authorization", "Bearer " & jwtToken)

                    'Define request validation method.
                    request.Method = "POST"
                    request.Timeout = 24 * 60 * 60 * 1000
                    request.ReadWriteTimeout = 24 * 60 * 60 * 1000

                    'Define posted content type in request header
                    Dim toSend() As Byte = System.Text.Encoding.UTF8.GetBytes(jsonData)
                    request.ContentType = "application/json"
                    ' ContentLength is the UTF-8 byte count, not the character count, and must be
                    ' set before the request stream is opened.
                    request.ContentLength = toSend.Length
                    ' The body is written again on each attempt, because every attempt builds a
                    ' new request.
                    Using requestStream As Stream = request.GetRequestStream()
                        requestStream.Write(toSend, 0, toSend.Length)
                    End Using

                    Try
                        'Get response  
                        Using response As Stream = CType(request.GetResponse(), HttpWebResponse).GetResponseStream()
                            'Open data stream.
                            Using reader As StreamReader = New StreamReader(response)
                                Dim result As String = reader.ReadToEnd()
                                apiPOST.Result = result
                                apiPOST.hasError = False
                                apiPOST.ErrorNr = 0
                                apiPOST.ErrorMessage = ""
                                Exit Function
                            End Using
                        End Using
                    Catch webEx As WebException
                        If webEx.Response IsNot Nothing AndAlso CType(webEx.Response, HttpWebResponse).StatusCode = HttpStatusCode.Unauthorized Then
                            nrReTries += 1
                            webEx.Response.Close()
                        Else
                            apiPOST.hasError = True
                            apiPOST.ErrorNr = -9
                            apiPOST.ErrorMessage = webEx.ToString
                            If webEx.Response IsNot Nothing Then webEx.Response.Close()
                            Exit Function
                        End If

                    Catch ex As Exception
                        ' Exceptions other than WebException while reading the response end the
                        ' call with -99 instead of retrying.
                        apiPOST.hasError = True
                        apiPOST.ErrorNr = -99
                        apiPOST.ErrorMessage = ex.ToString
                        Exit Function
                    End Try

                Else
                    apiPOST.hasError = True
                    apiPOST.ErrorNr = -91
                    apiPOST.ErrorMessage = "No token"
                    Exit Function
                End If
            Loop While nrReTries < 2

            ' Set after the second 401, inside the outer Try so it cannot be overwritten by its
            ' Catch.
            apiPOST.hasError = True
            apiPOST.ErrorNr = -92
            apiPOST.ErrorMessage = "Too many tries"

        Catch ex As Exception
            apiPOST.hasError = True
            apiPOST.ErrorNr = -9
            apiPOST.ErrorMessage = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Sends an authorized DELETE, using the same token, retry and error-code rules as apiGET.
    ''' </summary>
    Public Function apiDELETE(ByVal api As String, ByVal ID As Long) As clsActionResult
        apiDELETE = New clsActionResult
        Dim nrReTries = 0
        Dim jwtToken As String = ""
        Dim token As clsActionResult = New clsActionResult

        Do
            token = GETtoken("Token")
            If (Not token.hasError And Not IsDBNullOrNothing(token.Result)) Then
                jwtToken = token.Result

                jwtToken = jwtToken.Substring(1, jwtToken.Length - 2)
                Dim theURL As String = String.Format("{0}/{1}", apiUrl, api)
                ' An ID of 0 means no ID segment. For example, api "Orders" with ID 42 targets
                ' apiUrl/Orders/42, while ID 0 targets apiUrl/Orders.
                If ID <> 0 Then
                    theURL = theURL & String.Format("/{0}", ID)
                End If

                'Declare a request object.
                Dim request As HttpWebRequest = CType(WebRequest.Create(theURL), HttpWebRequest)
                request.Headers.Add("Authorization", "Bearer " & jwtToken)

                'Define request validation method.
                request.Method = "DELETE"
                request.Timeout = 24 * 60 * 60 * 1000
                request.ReadWriteTimeout = 24 * 60 * 60 * 1000

                Try
                    'Get response  
                    Using response As Stream = CType(request.GetResponse(), HttpWebResponse).GetResponseStream()
                        'Open data stream.
                        Using reader As StreamReader = New StreamReader(response)
                            Dim result As String = reader.ReadToEnd()
                            apiDELETE.Result = result
                            apiDELETE.hasError = False
                            apiDELETE.ErrorNr = 0
                            apiDELETE.ErrorMessage = ""
                            Exit Function
                        End Using
                    End Using
                Catch webEx As WebException
                    ' As in apiGET, a 401 closes the response and tries again with a new token,
                    ' while other failures end the call with -9.
                    If webEx.Response IsNot Nothing AndAlso CType(webEx.Response, HttpWebResponse).StatusCode = HttpStatusCode.Unauthorized Then
                        nrReTries += 1
                        webEx.Response.Close()
                    Else
                        apiDELETE.hasError = True
                        apiDELETE.ErrorNr = -9
                        apiDELETE.ErrorMessage = webEx.ToString
                        If webEx.Response IsNot Nothing Then webEx.Response.Close()
                        Exit Function
                    End If
                End Try
            Else
                apiDELETE.hasError = True
                apiDELETE.ErrorNr = -91
                apiDELETE.ErrorMessage = "No token"
                Exit Function
            End If
        Loop While nrReTries < 2

        ' Reached after two 401 answers, when neither token was accepted.
        apiDELETE.hasError = True
        apiDELETE.ErrorNr = -92
        apiDELETE.ErrorMessage = "Too many tries"
    End Function



End Class
