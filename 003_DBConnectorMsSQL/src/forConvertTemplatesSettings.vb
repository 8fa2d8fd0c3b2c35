''' <summary>
''' Wraps calls to a remote HTTP API for convert-template settings. Each function builds a
''' clsMyTSpConnector from apiRoot, sends a JSON body or a URL, and folds the outcome into a
''' forIntegration.clsActionResult instead of throwing. The view, field-update and name-check
''' functions share one response path: a non-empty reply is passed through FormatJSONresponse,
''' parsed into a DataSet and returned in Result, while an empty reply is a success with Result
''' Nothing. Insert/update instead unwraps a nested clsActionResult whose Result holds a settings
''' object. Exceptions become ErrorNr -9 with an "E_" message, and no state is kept between calls.
''' </summary>
Public Module forConvertTemplatesSettings

    ''' <summary>
    ''' Sends the user id, public flag and status as a clsConvertTemplatesSettings_get JSON body to
    ''' the "ConvertTemplatesSettings" route and returns the reply rows as a DataSet.
    ''' </summary>
    Public Function ConvertTemplatesSettings_View_API(ByVal apiRoot As String, ByVal m_u_id As Integer, ByVal m_ctgl_public As Integer, ByVal mStatus As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "ConvertTemplatesSettings_view_API"

        ' An empty or Nothing apiRoot is rejected before any connector is built; the Else branch
        ' reports "apiRoot missing" with the same -9 code used for exceptions.
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim mapiResult As String
                Dim ds As DataSet
                Dim _api As New clsMyTSpConnector(apiRoot)

                Dim myObj As New MyTSpAPInetFobjects.clsConvertTemplatesSettings_get With {.m_u_id = m_u_id,
                                    .m_ctgl_public = m_ctgl_public,
                                    .mStatus = mStatus}
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(myObj)

                ' If apiPOST reports a failure, its own ErrorNr and ErrorMessage are kept in the
                ' returned object; only Result is reset to Nothing further down.
                oActionResult = _api.apiPOST("ConvertTemplatesSettings", ojMsg)

                If oActionResult.hasError = False Then
                    ' IsNull maps a Nothing Result to an empty string, so a reply with no body
                    ' ends in the success-with-Nothing branch.
                    mapiResult = IsNull(oActionResult.Result, "")
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)

                        ' The length check keeps Substring(0, 5) from running on a reply shorter
                        ' than five characters.
                        If mapiResult.Length >= 5 Then
                            ' A reply that starts with "empty" has the marker cut off, e.g.
                            ' "empty{...}" becomes "{...}" after Remove(0, 5). After parsing, the
                            ' first row of the first table is deleted, while the table and its
                            ' columns remain.
                            If mapiResult.Substring(0, 5) = "empty" Then
                                mapiResult = mapiResult.Remove(0, 5)
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                                ds.Tables(0).Rows(0).Delete()
                            Else
                                ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                            End If
                        Else
                            ' A reply under five characters goes through FormatJSONresponse a
                            ' second time before it is parsed.
                            mapiResult = _api.FormatJSONresponse(mapiResult)
                            ds = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(mapiResult)
                        End If
                        oActionResult.Result = ds
                        oActionResult.hasError = False
                    Else
                        ' An empty reply counts as success: hasError is False and Result is
                        ' Nothing, so callers must check Result before casting it to DataSet.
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
                ' Format index 0 (vbCrLf) is not used in the pattern, so the text reads "E_<key>:
                ' <exception text>", e.g. "E_ConvertTemplatesSettings_view_API: System.Exception:
                ' ...".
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
    ''' Issues an HTTP DELETE for record mID on "ConvertTemplatesSettings" and passes the
    ''' connector's result through. There is no apiRoot pre-check here; anything thrown while
    ''' building the connector or calling apiDELETE is caught and reported with ErrorNr -9.
    ''' </summary>
    Public Function ConvertTemplatesSettings_Delete_API(ByVal apiRoot As String, ByVal mID As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "ConvertTemplatesSettings_Delete_API"

        Try
            Dim _api As New clsMyTSpConnector(apiRoot)

            oActionResult = _api.apiDELETE("ConvertTemplatesSettings", mID)

            ' On success the connector's Result is returned untouched. On failure Result is forced
            ' to 0 while the connector's error fields stay.
            If oActionResult.hasError = False Then
                oActionResult.hasError = False
            Else
                oActionResult.Result = 0
                oActionResult.hasError = True
            End If
        Catch ex As Exception
            oActionResult.Result = 0
            oActionResult.hasError = True
            oActionResult.ErrorNr = -9
            oActionResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, _key)
        End Try

        Return oActionResult
    End Function

    ''' <summary>
    ''' Posts a single-field change (record mID, field identifier mFieldID, field mField, integer
    ''' mValue) to "ConvertTemplatesSettings/UpdateField". Any reply is parsed with the same DataSet
    ''' handling as the view call, including the "empty" prefix and the short-reply case.
    ''' </summary>
    Public Function ConvertTemplatesSettings_UpdateFiled_API(ByVal apiRoot As String, ByVal mID As Integer, ByVal mFieldID As String, ByVal mField As String, ByVal mValue As Integer) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "ConvertTemplatesSettings_UpdateFiled_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim mapiResult As String
                Dim ds As DataSet
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim myObj As New MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings_updatefield With {.mID = mID,
                                    .mFieldID = mFieldID,
                                    .mField = mField,
                                    .mValue = mValue}
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(myObj)

                oActionResult = _api.apiPOST("ConvertTemplatesSettings/UpdateField", ojMsg)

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
    ''' Inserts or updates a settings record on a route chosen by the caller. mWhat is the route
    ''' prefix and mAddNew picks the suffix: mWhat "ConvertTemplatesSettings" with mAddNew True
    ''' posts to "ConvertTemplatesSettings/Insert", and with False to
    ''' "ConvertTemplatesSettings/Update". obParams is serialized whole as the body.
    ''' </summary>
    Public Function ConvertTemplates_Settings_InsertUpdate_API(ByVal apiRoot As String, ByVal mWhat As String, ByVal mAddNew As Boolean, ByVal obParams As MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "ConvertTemplates_Settings_InsertUpdate_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim _api As New clsMyTSpConnector(apiRoot)
                Dim mapiResult As String
                Dim ojMsg As String = Newtonsoft.Json.JsonConvert.SerializeObject(obParams)
                Dim _actionResult As forIntegration.clsActionResult

                If mAddNew = True Then
                    oActionResult = _api.apiPOST($"{mWhat}/Insert", ojMsg)
                Else
                    oActionResult = _api.apiPOST($"{mWhat}/Update", ojMsg)
                End If

                ' A transport failure returns Result Nothing, hasError True and the connector's
                ' own error fields.
                If oActionResult.hasError = False Then
                    mapiResult = IsNull(oActionResult.Result, "")
                    ' Unlike the DataSet readers, an empty reply here is treated as an error
                    ' rather than a success.
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)
                        ' The reply is itself a serialized clsActionResult. Its hasError decides
                        ' whether the caller gets a settings object or the server's error details.
                        _actionResult = Newtonsoft.Json.JsonConvert.DeserializeObject(Of forIntegration.clsActionResult)(mapiResult)

                        Try
                            If _actionResult.hasError = False Then
                                Dim obj As MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings
                                ' The inner Result is turned back into text with ToString and
                                ' parsed a second time as clsConvertTemplatesSettings. On success
                                ' the outer hasError stays False from the transport call.
                                obj = Newtonsoft.Json.JsonConvert.DeserializeObject(Of MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings)(_actionResult.Result.ToString)
                                oActionResult.Result = obj
                            Else
                                ' A server-side error is copied field by field into the returned
                                ' object, replacing the transport's values.
                                oActionResult.Result = _actionResult.Result
                                oActionResult.hasError = _actionResult.hasError
                                oActionResult.ErrorNr = _actionResult.ErrorNr
                                oActionResult.ErrorMessage = _actionResult.ErrorMessage
                            End If
                        Catch ex1 As Exception
                            ' If the inner parse or copy fails, ErrorMessage carries the formatted
                            ' reply text instead of the exception text, and the function returns
                            ' at once.
                            oActionResult.Result = Nothing
                            oActionResult.hasError = True
                            oActionResult.ErrorNr = -9
                            oActionResult.ErrorMessage = mapiResult
                            Return oActionResult
                        End Try
                    Else
                        oActionResult.Result = Nothing
                        oActionResult.hasError = True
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
    ''' Asks the API about the settings name m_ctgl_name and returns the reply as a DataSet, using
    ''' the same parsing as the view call. A Nothing name is sent as an empty string, and
    ''' EscapeDataString keeps characters such as "&amp;" or spaces from breaking the query string.
    ''' </summary>
    Public Function ConvertTemplatesSettings_CheckName_API(ByVal apiRoot As String, ByVal m_ctgl_name As String) As forIntegration.clsActionResult
        Dim oActionResult As New forIntegration.clsActionResult
        Dim _key As String = "ConvertTemplatesSettings_view_API"

        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim mapiResult As String
                Dim ds As DataSet
                Dim _api As New clsMyTSpConnector(apiRoot)

                ' The name travels URL-encoded in the query string, and the request body is empty.
                oActionResult = _api.apiPOST($"ConvertTemplatesSettings/CheckName?mParams={System.Uri.EscapeDataString(If(m_ctgl_name, ""))}", "")

                If oActionResult.hasError = False Then
                    mapiResult = IsNull(oActionResult.Result, "")
                    If mapiResult <> "" Then
                        mapiResult = _api.FormatJSONresponse(mapiResult)

                        ' From here on, reply handling matches the view function: the "empty"
                        ' prefix is stripped and the first row is deleted, short replies are
                        ' formatted again, and an empty reply is a success with Result Nothing.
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
