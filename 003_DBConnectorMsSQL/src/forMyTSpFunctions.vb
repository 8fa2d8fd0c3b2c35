' Fetches role and user-status records from a web API and returns them as DataSets inside a
' forIntegration.clsActionResult. Each public function checks the API root, builds its own
' clsMyTSpConnector and issues a GET. It then passes the reply through FormatJSONresponse, strips
' a leading "empty" marker when present and deserializes the JSON with Json.NET. Failures are not
' thrown to the caller: they come back with hasError set and Result cleared, plus ErrorNr -9 and a
' message for local failures. No state is kept between calls, so the functions can be called in
' any order.
Imports MyTSpAPIaos
Imports LibEnms
Imports Newtonsoft.Json
Imports MyLibUtils

Public Module forMyTSpFunctions
    ''' <summary>
    ''' The request path is built from u_role_id, so 7 requests "Roles/7". On success Result holds a
    ''' DataSet; an empty reply gives Result Nothing with hasError False.
    ''' </summary>
    Public Function Get_Roles_API(apiRoot As String, u_role_id As Integer) As forIntegration.clsActionResult
        Dim res As New forIntegration.clsActionResult
        Dim myFunctionName As String = "Get_Roles_API"
        If Not IsDBNullOrNothingOrEmpty(apiRoot) Then
            Try
                Dim sJSON As String
                Dim myjsons As DataSet

                Dim TSpAPI As New clsMyTSpConnector(apiRoot)
                res = TSpAPI.apiGET(String.Format("Roles/{0}", u_role_id), "")
                If Not res.hasError Then
                    sJSON = IsNull(res.Result, "")
                    ' A null or empty reply skips parsing and falls through to the
                    ' success-with-no-data branch below.
                    If sJSON <> "" Then
                        sJSON = TSpAPI.FormatJSONresponse(sJSON)
                        ' Replies shorter than five characters skip the prefix test, because
                        ' Substring(0, 5) would throw on them; for example "[]" goes straight to
                        ' deserialization.
                        If sJSON.Length >= 5 Then
                            If sJSON.Substring(0, 5) = "empty" Then
                                ' A reply such as "empty{...}" becomes "{...}" before parsing.
                                sJSON = sJSON.Remove(0, 5)
                                Try

                                    myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                                    ' After the marker, the first row of the first table is
                                    ' deleted. If the JSON holds no table or no row, the index
                                    ' fails and the catch reports it as a parse error.
                                    myjsons.Tables(0).Rows(0).Delete()
                                Catch ex As Exception
                                    res.Result = Nothing
                                    res.hasError = True
                                    res.ErrorNr = -9
                                    ' Parse failures return the JSON text itself as the message,
                                    ' not the "E_"-prefixed form used for other exceptions.
                                    res.ErrorMessage = sJSON
                                    Return res
                                End Try
                            Else
                                Try
                                    myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                                Catch ex As Exception
                                    res.Result = Nothing
                                    res.hasError = True
                                    res.ErrorNr = -9
                                    res.ErrorMessage = sJSON
                                    Return res
                                End Try
                            End If
                        Else
                            Try
                                myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                            Catch ex As Exception
                                res.Result = Nothing
                                res.hasError = True
                                res.ErrorNr = -9
                                res.ErrorMessage = sJSON
                                Return res
                            End Try
                        End If
                        ' This is reached only when one of the three parse branches succeeded,
                        ' since every failing branch has already returned.
                        res.Result = myjsons
                        res.hasError = False

                    Else
                        ' Callers must check Result for Nothing as well as hasError, because an
                        ' empty reply counts as success.
                        res.Result = Nothing
                        res.hasError = False
                    End If
                Else
                    ' Result is cleared, but ErrorNr and ErrorMessage keep whatever the connector
                    ' set on the returned object.
                    res.Result = Nothing
                    res.hasError = True
                End If
            Catch ex As Exception
                res.Result = Nothing
                res.hasError = True
                res.ErrorNr = -9
                ' Only arguments 1 and 2 appear in the format, so the message reads
                ' "E_Get_Roles_API: " followed by the full exception text.
                res.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, myFunctionName)
            End Try
        Else
            res.Result = Nothing
            res.hasError = True
            res.ErrorNr = -9
            ' When the root check fails, no connector is created and no request is made.
            res.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", myFunctionName)
        End If
        Return res
    End Function
    ''' <summary>
    ''' Follows the same flow and result conventions as Get_Roles_API, but takes no id and reads
    ''' user statuses. Its messages carry "Get_UsersStatuses_API" in place of the other function
    ''' name.
    ''' </summary>
    Public Function Get_UsersStatuses_API(apiRoot As String) As forIntegration.clsActionResult
        Dim res As New forIntegration.clsActionResult
        Dim myFunctionName As String = "Get_UsersStatuses_API"
        If Not IsDBNullOrNothingOrEmpty(apiRoot) Then
            Try
                Dim sJSON As String
                Dim myjsons As DataSet

                Dim TSpAPI As New clsMyTSpConnector(apiRoot)
                res = TSpAPI.apiGET("UserStatuses/{0}", "")
                If Not res.hasError Then
                    sJSON = IsNull(res.Result, "")
                    If sJSON <> "" Then
                        sJSON = TSpAPI.FormatJSONresponse(sJSON)
                        If sJSON.Length >= 5 Then
                            ' The same marker handling applies here: the prefix is removed and the
                            ' first row of the first table is deleted.
                            If sJSON.Substring(0, 5) = "empty" Then
                                sJSON = sJSON.Remove(0, 5)
                                Try

                                    myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                                    myjsons.Tables(0).Rows(0).Delete()
                                Catch ex As Exception
                                    res.Result = Nothing
                                    res.hasError = True
                                    res.ErrorNr = -9
                                    res.ErrorMessage = sJSON
                                    Return res
                                End Try
                            Else
                                Try
                                    myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                                Catch ex As Exception
                                    res.Result = Nothing
                                    res.hasError = True
                                    res.ErrorNr = -9
                                    res.ErrorMessage = sJSON
                                    Return res
                                End Try
                            End If
                        Else
                            Try
                                myjsons = JsonConvert.DeserializeObject(Of DataSet)(sJSON)
                            Catch ex As Exception
                                res.Result = Nothing
                                res.hasError = True
                                res.ErrorNr = -9
                                res.ErrorMessage = sJSON
                                Return res
                            End Try
                        End If
                        res.Result = myjsons
                        res.hasError = False

                    Else
                        ' An empty reply again yields Result Nothing with hasError False.
                        res.Result = Nothing
                        res.hasError = False
                    End If
                Else
                    res.Result = Nothing
                    ' As in the roles lookup, the connector's own error details are kept.
                    res.hasError = True
                End If
            Catch ex As Exception
                res.Result = Nothing
                res.hasError = True
                res.ErrorNr = -9
                res.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, myFunctionName)
            End Try
        Else
            res.Result = Nothing
            res.hasError = True
            res.ErrorNr = -9
            res.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", myFunctionName)
        End If
        Return res
    End Function
End Module
