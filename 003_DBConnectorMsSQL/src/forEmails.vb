''' <summary>
''' Calls the remote HTTP API for user email addresses and email templates. Each function builds a
''' clsMyTSpConnector from apiRoot and returns a forIntegration.clsActionResult rather than
''' throwing. The read calls (GetEmails_API and the two template getters) parse a non-empty reply
''' into a DataSet, and the template getters then turn stored markers back into "{{" and "}}" so
''' callers see template braces. The write and check calls return the connector's raw Result, with
''' Nothing replaced by 0. Every function rejects an empty apiRoot and turns exceptions into ErrorNr
''' -9 with an "E_"-prefixed message; nothing is kept between calls.
''' </summary>
Public Module forEmails
    ''' <summary>
    ''' Lists emails for a user id and an id by posting a clsEmails body with an empty address to
    ''' "Email/CheckEmail". This is the same route CheckEmail_API uses, but here the reply is parsed
    ''' into a DataSet instead of being returned raw.
    ''' </summary>
    Public Function GetEmails_API(ByVal apiRoot As String, ByVal email_u_id As Integer, ByVal email_m_id As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "GetEmails_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim mapiResult As String
                Dim ds As DataSet
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim mObj As New MyTSpAPInetFobjects.clsEmails With {.email_u_id = email_u_id, .email_m_id = email_m_id, .email_email = ""}
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(mObj)

                oActionResult = _api.apiPOST("Email/CheckEmail", ojMsg)

                If oActionResult.hasError = False Then
                    mapiResult = IsNull(oActionResult.Result, "")
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)

                        ' Reply handling matches the other DataSet readers. A leading "empty" is
                        ' cut off and the first parsed row is deleted, replies under five
                        ' characters are formatted again, and an empty reply is a success with
                        ' Result Nothing.
                        If mapiResult.Length >= 5 Then
                            If mapiResult.Substring(0, 5) = "empty" Then
                                mapiResult = mapiResult.Remove(0, 5)
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                                ds.Tables(0).Rows(0).Delete()
                            Else
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                            End If
                        Else
                            mapiResult = _api.FormatJSONresponse(mapiResult)
                            ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                        End If
                        oActionResult.Result = ds
                        oActionResult.hasError = False
                    Else
                        oActionResult.Result = Nothing
                        oActionResult.hasError = False
                    End If
                Else
                    oActionResult.Result = Nothing
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                ' The message reads "E_GetEmails_API: <exception text>"; the vbCrLf argument is
                ' not referenced by the pattern.
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Posts the user id, id and address to "Email/CheckEmail" and returns the reply in Result
    ''' without parsing it.
    ''' </summary>
    Public Function CheckEmail_API(ByVal apiRoot As String, ByVal email_u_id As Integer, ByVal email_m_id As Integer, ByVal email_email As String) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "CheckEmail_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim mObj As New MyTSpAPInetFobjects.clsEmails With {.email_u_id = email_u_id, .email_m_id = email_m_id, .email_email = email_email}
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(mObj)

                oActionResult = _api.apiPOST("Email/CheckEmail", ojMsg)

                If oActionResult.hasError = False Then
                    ' IsNull turns a Nothing reply into 0, so on success Result is either the
                    ' connector's value or 0.
                    oActionResult.Result = IsNull(oActionResult.Result, 0)
                    oActionResult.hasError = False
                Else
                    ' A connector failure leaves Result at 0. The exception and missing-apiRoot
                    ' branches below leave it Nothing, so a caller reading Result has to handle
                    ' both.
                    oActionResult.Result = 0
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Posts the same three clsEmails fields to "Email/SaveEmail". Result handling is the same as
    ''' in CheckEmail_API: raw reply on success, 0 for Nothing or for a connector failure.
    ''' </summary>
    Public Function SaveEmail_API(ByVal apiRoot As String, ByVal email_u_id As Integer, ByVal email_m_id As Integer, ByVal email_email As String) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "SaveEmail_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim mObj As New MyTSpAPInetFobjects.clsEmails With {.email_u_id = email_u_id, .email_m_id = email_m_id, .email_email = email_email}
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(mObj)

                oActionResult = _api.apiPOST("Email/SaveEmail", ojMsg)

                If oActionResult.hasError = False Then
                    oActionResult.Result = IsNull(oActionResult.Result, 0)
                    oActionResult.hasError = False
                Else
                    oActionResult.Result = 0
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function

    ''' <summary>
    ''' Fetches all email templates with a GET on "Email/Templates" and returns them as a DataSet
    ''' with their markers decoded. Error messages from this function carry the key "GetEmails_API".
    ''' </summary>
    Public Function GetEmailsTemplates_API(ByVal apiRoot As String) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "GetEmails_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)

                ' The GET sends an empty second argument; the route alone selects the template
                ' list.
                oActionResult = _api.apiGET("Email/Templates", "")
                If oActionResult.hasError = False Then
                    Dim mapiResult As String
                    Dim ds As DataSet

                    mapiResult = IsNull(oActionResult.Result, "")
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)

                        If mapiResult.Length >= 5 Then
                            If mapiResult.Substring(0, 5) = "empty" Then
                                mapiResult = mapiResult.Remove(0, 5)
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                                ds.Tables(0).Rows(0).Delete()
                            Else
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                            End If
                        Else
                            mapiResult = _api.FormatJSONresponse(mapiResult)
                            ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                        End If
                        ' Each row's stored markers are mapped back to template braces, e.g. "Dear
                        ' _paraOpen_name_paraClose_" becomes "Dear {{name}}". Every row must have
                        ' emt_subject, emt_variabiles and emt_body columns, or the indexer throws
                        ' and the Catch reports -9.
                        For Each row As DataRow In ds.Tables(0).Rows
                            row("emt_subject") = row("emt_subject").ToString.Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                            row("emt_variabiles") = row("emt_variabiles").ToString.Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                            ' Only the body also has "&quot;" turned back into a double quote.
                            ' Subject and variables keep any "&quot;" as it is.
                            row("emt_body") = row("emt_body").ToString.Replace("&quot;", Chr(34)).Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                        Next
                        oActionResult.Result = ds
                        oActionResult.hasError = False
                    Else
                        oActionResult.Result = Nothing
                        oActionResult.hasError = False
                    End If
                Else
                    oActionResult.Result = Nothing
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Fetches one template through a GET on "Email/Templates/{id}", e.g. id 7 requests
    ''' "Email/Templates/7". It applies the same DataSet parsing and marker decoding as
    ''' GetEmailsTemplates_API.
    ''' </summary>
    Public Function GetEmailTemplate_API(ByVal apiRoot As String, ByVal id As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "GetEmails_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim mapiResult As String
                Dim ds As DataSet
                Dim _api As New clsMyTSpConnector(apiRoot)

                ' The id is placed straight into the path by interpolation, so a negative id
                ' yields a path such as "Email/Templates/-3".
                oActionResult = _api.apiGET($"Email/Templates/{id}", "")
                If oActionResult.hasError = False Then
                    mapiResult = IsNull(oActionResult.Result, "")
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)

                        If mapiResult.Length >= 5 Then
                            If mapiResult.Substring(0, 5) = "empty" Then
                                mapiResult = mapiResult.Remove(0, 5)
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                                ds.Tables(0).Rows(0).Delete()
                            Else
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                            End If
                        Else
                            mapiResult = _api.FormatJSONresponse(mapiResult)
                            ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                        End If

                        ' As in the list call, the body has "&quot;" replaced before the brace
                        ' markers are decoded, while subject and variables get only the marker
                        ' decoding.
                        For Each row As DataRow In ds.Tables(0).Rows
                            row("emt_subject") = row("emt_subject").ToString.Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                            row("emt_variabiles") = row("emt_variabiles").ToString.Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                            row("emt_body") = row("emt_body").ToString.Replace("&quot;", Chr(34)).Replace("_paraOpen_", "{{").Replace("_paraClose_", "}}")
                        Next

                        oActionResult.Result = ds
                        oActionResult.hasError = False
                    Else
                        oActionResult.Result = Nothing
                        oActionResult.hasError = False
                    End If
                Else
                    oActionResult.Result = Nothing
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Serializes the whole clsEmail object and posts it to "Email/Templates/Update". The reply
    ''' comes back unparsed, with Nothing mapped to 0. No marker or "&amp;quot;" conversion happens
    ''' on this path, so obParams is sent exactly as given.
    ''' </summary>
    Public Function EmailTemplate_Update_API(ByVal apiRoot As String, ByVal obParams As MyTSpAPInetFobjects.clsEmail) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "EmailTemplate_Update_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(obParams)

                ' A connector failure sets Result to 0 but keeps the connector's ErrorNr and
                ' ErrorMessage.
                oActionResult = _api.apiPOST("Email/Templates/Update", ojMsg)

                If oActionResult.hasError = False Then
                    oActionResult.Result = IsNull(oActionResult.Result, 0)
                    oActionResult.hasError = False
                Else
                    oActionResult.Result = 0
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Works like EmailTemplate_Update_API but posts to "Email/Templates/Insert". The raw reply, or
    ''' 0 in place of Nothing, is returned in Result.
    ''' </summary>
    Public Function EmailTemplate_Insert_API(ByVal apiRoot As String, ByVal obParams As MyTSpAPInetFobjects.clsEmail) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "EmailTemplate_Insert_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(obParams)

                oActionResult = _api.apiPOST("Email/Templates/Insert", ojMsg)

                If oActionResult.hasError = False Then
                    oActionResult.Result = IsNull(oActionResult.Result, 0)
                    oActionResult.hasError = False
                Else
                    oActionResult.Result = 0
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
    ''' <summary>
    ''' Deletes template m_ID through a GET, not an HTTP DELETE, on "Email/Templates/Delete/{m_ID}",
    ''' e.g. m_ID 12 requests "Email/Templates/Delete/12". The reply is returned raw, with Nothing
    ''' mapped to 0.
    ''' </summary>
    Public Function DeleteEmailTemplate_API(ByVal apiRoot As String, ByVal m_ID As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "DeleteEmailTemplate_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)

                ' Unlike ConvertTemplatesSettings_Delete_API, this path checks apiRoot first, so
                ' an empty root is reported as "apiRoot missing" without building a connector.
                oActionResult = _api.apiGET($"Email/Templates/Delete/{m_ID}", "")

                If oActionResult.hasError = False Then
                    oActionResult.Result = IsNull(oActionResult.Result, 0)
                    oActionResult.hasError = False
                Else
                    oActionResult.Result = 0
                    oActionResult.hasError = True
                End If
            Catch ex As Exception
                oActionResult.Result = Nothing
                oActionResult.hasError = True
                oActionResult.ErrorNr = -9
                oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
            End Try
        Else
            oActionResult.Result = Nothing
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", _key)
        End If

        Return oActionResult
    End Function
End Module
