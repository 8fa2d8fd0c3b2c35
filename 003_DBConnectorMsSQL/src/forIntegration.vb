Imports MyTSpAPInetFobjects
Imports Newtonsoft.Json

''' <summary>
''' Apart from nrReTriesMax, these functions keep no state between calls. Each one builds its own
''' clsMyTSpConnector from the apiRoot it is given, so calls can be made in any order. Each returns
''' a new or connector-supplied clsActionResult, and the caller owns it.
''' </summary>
Public Module forIntegration

    ''' <summary>
    ''' Public and mutable at module level, so changing it in one place affects every caller in the
    ''' process.
    ''' </summary>
    Public nrReTriesMax = 20

#Region "Classes"
    ''' <summary>
    ''' The single return shape for every function in this module. Result depends on the call: a
    ''' DataSet, a clsLinkInfo, an Integer, a String, or Nothing. Nothing together with hasError
    ''' False means the service answered with an empty body. Nothing together with hasError True
    ''' means the call failed. Exceptions caught here always set ErrorNr to -9.
    ''' </summary>
    Public Class clsActionResult
        ''' <summary>
        ''' Result is typed Object, so callers must cast it to the type the function they called
        ''' produces. A cast to the wrong type throws InvalidCastException in the caller, not here.
        ''' </summary>
        Public Result As Object
        Public isEmptyData As Boolean = False
        Public hasError As Boolean = False
        ''' <summary>
        ''' This stays 0 unless the connector or one of this module's Catch blocks sets it. The
        ''' functions here only ever write -9 themselves.
        ''' </summary>
        Public ErrorNr As Integer = 0
        ''' <summary>
        ''' In this module it receives one of three texts: the formatted exception text, the text
        ''' "apiRoot missing", or, in two parsers, the raw response body.
        ''' </summary>
        Public ErrorMessage As String = ""
        ''' <summary>
        ''' Each instance starts with its own empty list, so callers can loop over Errors without
        ''' checking for Nothing.
        ''' </summary>
        Public Errors As New List(Of clsActionResultError)
    End Class
    ''' <summary>
    ''' One entry per failed attempt. NrRetry identifies the attempt the error belongs to.
    ''' </summary>
    Public Class clsActionResultError
        ''' <summary>
        ''' There is no initializer, so an entry created without setting this field reports attempt
        ''' 0.
        ''' </summary>
        Public NrRetry As Integer
        Public ErrorNr As Integer = 0
        Public ErrorMessage As String = ""
    End Class

#End Region

    ''' <summary>
    ''' Opens and closes a connection only to test the connection string. On success Result is 1. On
    ''' failure Result and ErrorNr are both -9 and ErrorMessage holds the full exception text.
    ''' hasError is never set here, so callers must test Result or ErrorNr.
    ''' </summary>
    Public Function CheckConnection(mConnectionString As String) As clsActionResult
        Dim ActionResult As New clsActionResult
        ' Result always ends as 1 or -9. The Try either reaches the success assignment or the
        ' Catch overwrites it, so this 0 is only a starting value and is never returned.
        ActionResult.Result = 0

        ' The connection is created before the Try, and the parameterless constructor does no
        ' network work. All the failure points therefore sit inside the Try.
        Dim myConn As New SqlClient.SqlConnection

        Try

            ' A malformed connection string is rejected already at this assignment with an
            ' ArgumentException. That exception reaches the same Catch as a failed Open, so
            ' callers cannot tell the two apart from ErrorNr alone.
            myConn.ConnectionString = mConnectionString
            ' Open is the actual test. It needs the server to be reachable and the login to be
            ' accepted. A timeout, a refused login or an unknown server all end in the Catch.
            myConn.Open()
            ActionResult.Result = 1
            ' Close runs only after a successful Open. If Close itself throws, the Catch replaces
            ' the 1 already written with -9.
            myConn.Close()

        Catch ex As Exception
            ActionResult.Result = -9
            ActionResult.ErrorNr = -9
            ' ex.ToString includes the exception type, the message and the stack trace. The text
            ' can therefore be long and suits a log better than a message box.
            ActionResult.ErrorMessage = ex.ToString
        End Try

        Return ActionResult
    End Function

    ''' <summary>
    ''' Builds the composite ID "&lt;source&gt;|&lt;id&gt;", which keeps IDs from different sources
    ''' distinct. Example: FormatID(7, "123") returns "7|123". mID is taken as a String, so callers
    ''' that pass row values rely on implicit conversion. A DBNull value throws.
    ''' </summary>
    Public Function FormatID(mMyTSpID As Integer, mID As String) As String
        ' The Integer is written in its default form. A negative source such as -3 gives "-3|123",
        ' so a minus sign becomes part of the prefix.
        Return String.Format("{0}|{1}", mMyTSpID, mID)
    End Function
    ''' <summary>
    ''' Pushes one media group record to Sync/MediaGroup as a JSON POST. On success the connector's
    ''' result is returned untouched. On a service error Result becomes Nothing, and on an exception
    ''' Result is Nothing with ErrorNr -9.
    ''' </summary>
    Public Function Sync_MediaGroup_API(apiRoot As String, m_name As String, m_link_id As String, m_ext_id As Integer) As clsActionResult

        Dim rValue As New clsActionResult
        ' This 0 never reaches the caller. Either apiPOST replaces rValue entirely, or the Catch
        ' sets Result to Nothing.
        rValue.Result = 0

        ' sf is used only to label error messages, so it has to be changed by hand if the function
        ' is renamed.
        Dim sf As String = "Sync_MediaGroup_API"
        Try

            ' A new connector is built for every call and nothing is cached between calls. Each
            ' call therefore depends only on the apiRoot passed in.
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' The payload is the MediaGroupSync object serialized to JSON. Property names sent to
            ' the service are the ones that class declares.
            Dim jsonObject As String = JsonConvert.SerializeObject(New MediaGroupSync With {.m_name = m_name, .m_link_id = m_link_id, .m_ext_id = m_ext_id})
            ' rValue is replaced by the connector's own result object. Its ErrorNr and
            ' ErrorMessage therefore survive the failure branch below, which only clears Result.
            rValue = MyConnector.apiPOST("Sync/MediaGroup", jsonObject)
            ' Both branches only normalise hasError. On success Result is exactly what apiPOST put
            ' there, so its meaning is defined by the connector.
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                ' On a service error Result is cleared, so callers cannot mistake a partial
                ' response for data.
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            ' -9 marks failures caught inside this module. Any other non-zero ErrorNr can only
            ' have come from the connector.
            rValue.ErrorNr = -9
            ' The format uses only {1} and {2}, so vbCrLf is never inserted. The message reads
            ' "E_<function name>: <exception text>", for example "E_Sync_MediaGroup_API:
            ' System.Exception: ...".
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Pushes one channel record to Sync/Channel. It follows the same success, service-error and
    ''' exception rules as Sync_MediaGroup_API. m_ext_ID is an Integer, while the other identifiers
    ''' travel as strings.
    ''' </summary>
    Public Function Sync_Channel_API(apiRoot As String, m_name As String, m_link_id As String, m_ch_cp_ID As String, m_ext_ID As Integer) As clsActionResult

        Dim rValue As New clsActionResult
        ' As in the media group sync, this starting 0 is always replaced before the function
        ' returns.
        rValue.Result = 0

        Dim sf As String = "Sync_Channel_API"
        Try

            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Same pattern as Sync_MediaGroup_API, with the channel's ch_cp_ID added to the
            ' payload.
            Dim jsonObject As String = JsonConvert.SerializeObject(New ChannelSync With {.m_name = m_name, .m_link_id = m_link_id, .m_ch_cp_ID = m_ch_cp_ID, .m_ext_ID = m_ext_ID})
            ' The caller receives the connector's own result object, including any ErrorNr and
            ' ErrorMessage the connector filled in.
            rValue = MyConnector.apiPOST("Sync/Channel", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                ' Result is cleared while the connector's ErrorNr and ErrorMessage are kept, so
                ' the caller can still read why the service refused the channel.
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Asks the ChannelsLink endpoint which channel is linked to m_link_id for source mMyTSpID.
    ''' Unlike the IDfromLink lookups below, nothing here parses the answer, so the type of Result
    ''' is whatever apiGET stored.
    ''' </summary>
    Public Function Get_ChannelsLink_API(apiRoot As String, mMyTSpID As Integer, m_link_id As String) As clsActionResult

        Dim rValue As New clsActionResult
        rValue.Result = 0

        Dim sf As String = "Get_ChannelsLink_API"

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Values go into the query string exactly as given. This function does not escape an
            ' "&" or "=" inside m_link_id.
            Dim par As String = String.Format("MyTSpID={0}&link_id={1}", mMyTSpID, m_link_id)

            ' On success Result is left as the raw response from apiGET, not parsed.
            rValue = MyConnector.apiGET("ChannelsLink", par)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            ' The message starts with "E_Get_ChannelsLink_API: " followed by the exception text,
            ' so log searches can match on the function name.
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
#Region "AdvertiserLinks"
    ''' <summary>
    ''' Looks up the local record linked to m_link_id. A non-empty body is parsed into clsLinkInfo.
    ''' An empty body gives Nothing without an error, meaning no link was found.
    ''' </summary>
    Public Function Company_Get_IDfromLink_API(apiRoot As String, mMyTSpID As Integer, m_link_id As String) As clsActionResult

        Dim rValue As New clsActionResult
        ' This instance is only a placeholder. A successful parse replaces it, and an empty body
        ' returns Nothing, so this object itself is never handed back.
        Dim mResult As New clsLinkInfo
        Dim sf As String = "Company_Get_IDfromLink_API"

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' The query has the same shape as in Get_ChannelsLink_API. For example, 7 and "ab12"
            ' give "MyTSpID=7&link_id=ab12".
            Dim par As String = String.Format("MyTSpID={0}&link_id={1}", mMyTSpID, m_link_id)

            rValue = MyConnector.apiGET("Company/IDfromLink", par)
            If rValue.hasError = False Then
                ' The body is read as text through Functii.IsNull with "" as the fallback. The
                ' test below therefore treats a missing Result and an empty body the same way.
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    ' FormatJSONresponse runs before parsing because the raw body is not handed
                    ' straight to the deserializer.
                    mString = MyConnector.FormatJSONresponse(mString)
                    ' DeserializeObject returns Object and the Type argument selects clsLinkInfo.
                    ' If the cleaned text is a JSON null, Result ends as Nothing with hasError
                    ' False, which looks the same as an empty body.
                    mResult = JsonConvert.DeserializeObject(mString, GetType(clsLinkInfo))
                    rValue.Result = mResult
                    rValue.hasError = False
                Else
                    ' Nothing with hasError False is the "no link found" answer. Callers must
                    ' check Result, not just hasError, before using it as a clsLinkInfo.
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Returns the link table for one media group as a DataSet.
    ''' </summary>
    Public Function Companies_Get_Links_API(apiRoot As String, m_m_id As Integer) As clsActionResult

        ' No starting Result is set here. Every path below assigns Result before the function
        ' returns, including the guard failure.
        Dim rValue As New clsActionResult

        Dim sf As String = "Companies_Get_Links_API"
        ' This check returns "apiRoot missing" before any connector is built. Functions without
        ' this check pass an empty apiRoot straight to clsMyTSpConnector.
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' Example: m_m_id 4 gives "m_id=4".
                Dim par As String = String.Format("m_id={0}", m_m_id)

                ' GET Company/Links. The body is expected to be a serialized DataSet, optionally
                ' carrying the empty marker in front.
                rValue = MyConnector.apiGET("Company/Links", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        ' This cleaning step runs before the marker test, so the marker has to be
                        ' at the very start of the text that FormatJSONresponse returns.
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                ' This assumes the placeholder is the first row of the first
                                ' table. If the marked payload has no tables, or table 0 has no
                                ' rows, the indexer throws and the outer Catch reports error -9.
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' The empty-body branch below also reports success with Result Nothing.
                        ' Callers should therefore check for Nothing before casting Result to
                        ' DataSet.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        ' An empty body is reported as "no data", which is different from a
                        ' failure.
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            ' This produces "E_Companies_Get_Links_API: apiRoot missing". On this branch no
            ' connector is created and no request is sent.
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

    ''' <summary>
    ''' Same DataSet handling as Companies_Get_Links_API, but without the apiRoot check.
    ''' </summary>
    Public Function Companies_Get_NotLinked_API(apiRoot As String, m_m_id As Integer) As clsActionResult

        Dim rValue As New clsActionResult

        Dim sf As String = "Companies_Get_NotLinked_API"

        Try
            ' There is no apiRoot guard here. A bad root fails inside the connector or during the
            ' request, and the Catch reports it as -9 with the exception text instead of "apiRoot
            ' missing".
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = String.Format("m_id={0}", m_m_id)
            ' GET Company/NotLinked, with the same m_id filter as Company/Links.
            rValue = MyConnector.apiGET("Company/NotLinked", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            ' If the marker is present but table 0 has no rows, this indexer
                            ' throws. The call then fails with -9 instead of returning an empty
                            ' table.
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' On success Result holds a DataSet. The caller reads the tables it needs from
                    ' it, and table 0 is the one the marker handling touches.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

#End Region
#Region "AdvertiserLinks"
    ''' <summary>
    ''' Same as Company_Get_IDfromLink_API, against the advertiser endpoint.
    ''' </summary>
    Public Function Advertiser_Get_IDfromLink_API(apiRoot As String, mMyTSpID As Integer, m_link_id As String) As clsActionResult

        Dim rValue As New clsActionResult
        ' This is a placeholder that is replaced on a successful parse. It is never returned when
        ' the body is empty.
        Dim mResult As New clsLinkInfo
        Dim sf As String = "Advertiser_Get_IDfromLink_API"

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: mMyTSpID 7 and m_link_id "x9" give "MyTSpID=7&link_id=x9".
            Dim par As String = String.Format("MyTSpID={0}&link_id={1}", mMyTSpID, m_link_id)

            ' Only the endpoint differs from the company lookup. Cleaning, parsing and the meaning
            ' of a Nothing result are the same.
            rValue = MyConnector.apiGET("Advertiser/IDfromLink", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    ' The parsed object must match clsLinkInfo. By default Newtonsoft ignores JSON
                    ' members with no matching property and leaves unmatched properties at their
                    ' defaults.
                    mResult = JsonConvert.DeserializeObject(mString, GetType(clsLinkInfo))
                    rValue.Result = mResult
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Same as Companies_Get_Links_API, against the advertiser endpoint.
    ''' </summary>
    Public Function Advertisers_Get_Links_API(apiRoot As String, m_m_id As Integer) As clsActionResult

        Dim rValue As New clsActionResult

        Dim sf As String = "Advertisers_Get_Links_API"
        ' The guard is the same as in Companies_Get_Links_API, but the message carries this
        ' function's own name.
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' Example: m_m_id 4 gives "m_id=4", the same filter name as the company link list.
                Dim par As String = String.Format("m_id={0}", m_m_id)

                ' GET Advertiser/Links. The result is a DataSet, with the same empty-marker
                ' handling as the company version.
                rValue = MyConnector.apiGET("Advertiser/Links", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                ' A marked payload whose table 0 has no rows throws at this
                                ' indexer and is reported as -9.
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region
#Region "AdvertisersGroups (start)"
    ''' <summary>
    ''' cm_date is passed as a Long and written into the query string as digits.
    ''' </summary>
    Public Function Advertisers_Get_AdvertisersGroups_API(apiRoot As String, cy_id As Integer, ch_ID As Integer, cm_date As Long) As clsActionResult
        ' No starting Result is set. The guard, the Catch and the parsing branches each assign
        ' one.
        Dim rValue As New clsActionResult

        Dim sf As String = "Advertisers_Get_AdvertisersGroups_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Example: cy_id 3, ch_ID 10 and cm_date 500 give "cy_id=3&ch_ID=10&cm_date=500".
                Dim par As String = String.Format("cy_id={0}&ch_ID={1}&cm_date={2}", cy_id, ch_ID, cm_date)
                ' GET Advertiser/AdvertisersGroups. A successful non-empty answer becomes a
                ' DataSet in Result.
                rValue = MyConnector.apiGET("Advertiser/AdvertisersGroups", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' Result is the parsed DataSet. The empty-body branch below returns
                        ' Nothing with hasError False instead.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region
#Region "Advertisers"
    ''' <summary>
    ''' Lists advertisers for one company, channel and cm_date, narrowed by cln_ID, and returns them
    ''' as a DataSet. It uses the same apiRoot guard and empty-marker handling as the link lists.
    ''' </summary>
    Public Function Advertisers_Get_Advertisers_API(apiRoot As String, cy_id As Integer, ch_ID As Integer, cm_date As Long, cln_ID As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Advertisers_Get_Advertisers_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' cln_ID is a String and is written into the query string without escaping.
                Dim par As String = String.Format("cy_id={0}&ch_ID={1}&cm_date={2}&cln_ID={3}", cy_id, ch_ID, cm_date, cln_ID)
                ' Example query: cy_id 3, ch_ID 10, cm_date 500 and cln_ID "7|12" give
                ' "cy_id=3&ch_ID=10&cm_date=500&cln_ID=7|12". The pipe from a FormatID value is
                ' sent as it is.
                rValue = MyConnector.apiGET("Advertiser/Advertisers", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' On success Result is the DataSet. An empty body yields Nothing without
                        ' an error.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region
#Region "Campaigns"
    ''' <summary>
    ''' Same as Company_Get_IDfromLink_API, against the campaign endpoint.
    ''' </summary>
    Public Function Campaign_Get_IDfromLink_API(apiRoot As String, mMyTSpID As Integer, m_link_id As String) As clsActionResult

        Dim rValue As New clsActionResult
        ' This is a placeholder, replaced by the parsed clsLinkInfo when the body is not empty.
        Dim mResult As New clsLinkInfo
        Dim sf As String = "Advertiser_Get_IDfromLink_API"

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: mMyTSpID 7 and m_link_id "c5" give "MyTSpID=7&link_id=c5".
            Dim par As String = String.Format("MyTSpID={0}&link_id={1}", mMyTSpID, m_link_id)

            ' GET Campaign/IDfromLink. The flow after this matches the company lookup, including
            ' Nothing for "no link".
            rValue = MyConnector.apiGET("Campaign/IDfromLink", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    mResult = JsonConvert.DeserializeObject(mString, GetType(clsLinkInfo))
                    rValue.Result = mResult
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Returns the campaigns that match a company, channel and date plus two text filters, as a
    ''' DataSet. It is guarded against a missing apiRoot.
    ''' </summary>
    Public Function Campaigns_Get_API(apiRoot As String, cy_id As Integer, ch_ID As Integer, cm_date As Long, cln_ID As String, ct_cl_ID As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Campaign_Get_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Five filters go into one query string, in the order the service reads them by
                ' name.
                Dim par As String = String.Format("cy_id={0}&ch_ID={1}&cm_date={2}&cln_ID={3}&ct_cl_ID={4}", cy_id, ch_ID, cm_date, cln_ID, ct_cl_ID)
                ' Example: cy_id 3, ch_ID 10, cm_date 500, cln_ID "7|12" and ct_cl_ID "7|40" give
                ' "cy_id=3&ch_ID=10&cm_date=500&cln_ID=7|12&ct_cl_ID=7|40".
                rValue = MyConnector.apiGET("Campaigns", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' Result is the campaign DataSet. Callers must cast it only when it is not
                        ' Nothing.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region
#Region "ACClinks"
    ''' <summary>
    ''' Resolves client, agency and product link IDs in one call and parses them into
    ''' clsLinkIDs_ClAgPr.
    ''' </summary>
    Public Function Get_LinkIDs_ClAgPr_API(apiRoot As String, m_m_id As Integer, m_cy_id As Integer, m_adv_id As Integer, m_cmp_id As Integer) As clsActionResult
        ' This starting instance is replaced by the parsed response. When the body is empty,
        ' Nothing is returned rather than this object.
        Dim mResult As New clsLinkIDs_ClAgPr
        Dim rValue As New clsActionResult

        Dim sf As String = "Get_LinkIDs_ClAgPr_API"

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: m_m_id 4, m_cy_id 3, m_adv_id 21 and m_cmp_id 55 give
            ' "m_id=4&cy_id=3&adv_id=21&cmp_id=55". The query names drop the m_ prefix the
            ' parameters carry.
            Dim par As String = String.Format("m_id={0}&cy_id={1}&adv_id={2}&cmp_id={3}", m_m_id, m_cy_id, m_adv_id, m_cmp_id)
            ' GET ACClink/LinkIDs returns the client, agency and product links together, so one
            ' request replaces three separate lookups.
            rValue = MyConnector.apiGET("ACClink/LinkIDs", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    ' The JSON property names must match the clsLinkIDs_ClAgPr members. Missing
                    ' members keep their defaults instead of causing an error.
                    mResult = JsonConvert.DeserializeObject(mString, GetType(clsLinkIDs_ClAgPr))
                    rValue.Result = mResult
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Creates or updates one link record. mTable selects which kind of entity the link belongs to
    ''' on the service side.
    ''' </summary>
    Public Function ACC_Link_Update_API(apiRoot As String, mMyTSpID As Integer, mTable As String, mXXX As Integer, m_mediagroup_id As Integer, m_link_id As String, m_link_name As String) As clsActionResult
        ' Result starts as Nothing here. It is then replaced by the connector's result, or set to
        ' Nothing on failure.
        Dim rValue As New clsActionResult
        Dim sf As String = "ACC_Link_Update_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' mXXX is passed through without change. The delete call below sends 0 in the same
            ' slot.
            Dim jsonObject As String = JsonConvert.SerializeObject(New ACC_Link With {.mMyTSpID = mMyTSpID, .mTable = mTable, .mXXX = mXXX, .m_mediagroup_id = m_mediagroup_id, .m_link_id = m_link_id, .m_link_name = m_link_name})

            ' POST ACClink/Update. On success Result holds whatever the connector stored.
            rValue = MyConnector.apiPOST("ACClink/Update", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Removes one link record by posting the ACC_Link shape to ACClink/Delete. A service error or
    ''' an exception leaves Result as Nothing.
    ''' </summary>
    Public Function ACC_Link_Delete_API(apiRoot As String, mMyTSpID As Integer, mTable As String, m_mediagroup_id As Integer, m_link_id As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ACC_Link_Delete_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' Delete reuses the ACC_Link shape. mXXX is 0 and m_link_name is empty because only
            ' the table, media group and link ID identify the record.
            Dim jsonObject As String = JsonConvert.SerializeObject(New ACC_Link With {.mMyTSpID = mMyTSpID, .mTable = mTable, .mXXX = 0, .m_mediagroup_id = m_mediagroup_id, .m_link_id = m_link_id, .m_link_name = ""})

            ' The connector's result replaces rValue. A service-side refusal therefore arrives
            ' with the connector's own ErrorNr and ErrorMessage.
            rValue = MyConnector.apiPOST("ACClink/Delete", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

#End Region
#Region "CompaniesForLink"
    ''' <summary>
    ''' Single-ID overload. The ID is wrapped in a one-element list so the service receives the same
    ''' shape as the list overload.
    ''' </summary>
    Public Function Companies_Get_ForLink_API(apiRoot As String, mMyTSpID As Integer, Optional mStatus As Integer = 0) As clsActionResult

        Dim rValue As New clsActionResult

        Dim sf As String = "Companies_Get_ForLink_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' mStatus is sent inside the JSON body, next to the ID list, not in the query string.
            Dim mObj As New CompaniesForLink With {.mStatus = mStatus, .arMyTSpIDs = New List(Of Integer)}
            ' mMyTSpID is already an Integer, so Convert.ToInt32 returns it unchanged. The list
            ' ends up holding exactly that one ID.
            mObj.arMyTSpIDs.Add(Convert.ToInt32(mMyTSpID))
            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
            ' The lookup is a POST, with the ID list in the JSON body. The answer is parsed into a
            ' DataSet like the GET readers.
            rValue = MyConnector.apiPOST("Company/ForLink", jsonObject)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            ' A marked payload whose table 0 has no rows throws here and is
                            ' reported as -9.
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the DataSet of companies for the requested source. An empty body
                    ' gives Nothing without an error.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Each ArrayList item is read as a String and must parse as Int32. A non-numeric item throws
    ''' and the whole call returns error -9 without sending anything.
    ''' </summary>
    Public Function Companies_Get_ForLink_API(apiRoot As String, arMyTSpID As ArrayList, Optional mStatus As Integer = 0) As clsActionResult

        Dim rValue As New clsActionResult

        Dim sf As String = "Companies_Get_ForLink_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' Example: an ArrayList holding "7" and "9" with mStatus 1 gives a body with the IDs 7
            ' and 9 and status 1.
            Dim mObj As New CompaniesForLink With {.mStatus = mStatus, .arMyTSpIDs = New List(Of Integer)}
            For Each mItm As String In arMyTSpID
                ' Convert.ToInt32 on a String allows surrounding white space, so " 12 " becomes
                ' 12, while "12a" throws before any request is made.
                mObj.arMyTSpIDs.Add(Convert.ToInt32(mItm))
            Next

            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
            ' An empty ArrayList still sends a request, with an empty ID list in the body.
            rValue = MyConnector.apiPOST("Company/ForLink", jsonObject)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' The result shape is the same as in the single-ID overload: a DataSet, or
                    ' Nothing for an empty body.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
#End Region

    ''' <summary>
    ''' mStatus is sent in the path's query part, and the second argument is empty, so apiGET adds
    ''' no further parameters.
    ''' </summary>
    Public Function Companies_Get_ForCombo_API(apiRoot As String, mStatus As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Companies_Get_ForCombo_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' Example: mStatus 1 gives the path "Company/CompaniesForCombo?status=1". The
                ' empty second argument adds no extra parameters.
                rValue = MyConnector.apiGET($"Company/CompaniesForCombo?status={mStatus}", "")
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then

                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                ' Here a parse failure returns the formatted body itself as
                                ' ErrorMessage, not an "E_" message. This lets non-JSON text from
                                ' the service reach the caller.
                                Try
                                    mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                    ' Delete sits inside the inner Try. A marked payload without a
                                    ' row therefore also returns the body text as ErrorMessage,
                                    ' not an "E_" message.
                                    mDS.Tables(0).Rows(0).Delete()
                                Catch ex As Exception
                                    rValue.Result = Nothing
                                    rValue.hasError = True
                                    rValue.ErrorNr = -9
                                    rValue.ErrorMessage = mString
                                    Return rValue
                                End Try
                            Else
                                Try
                                    ' This parse has its own Try, so invalid JSON returns the
                                    ' cleaned body text and never reaches the outer Catch.
                                    mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                Catch ex As Exception
                                    rValue.Result = Nothing
                                    rValue.hasError = True
                                    rValue.ErrorNr = -9
                                    rValue.ErrorMessage = mString
                                    Return rValue
                                End Try
                            End If
                        Else
                            Try
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            Catch ex As Exception
                                rValue.Result = Nothing
                                rValue.hasError = True
                                rValue.ErrorNr = -9
                                rValue.ErrorMessage = mString
                                Return rValue
                            End Try
                        End If

                        ' mDS is set on every path that reaches this point, because each inner
                        ' Catch returns early.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function
#Region "MediaPlan/ItemMarker"
    ''' <summary>
    ''' mFilter is inserted into the query string unchanged.
    ''' </summary>
    Public Function Get_MPindex_API(apiRoot As String, mFilter As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Get_MPindex_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Example: mFilter "abc" gives "filter=abc". Whatever syntax mFilter uses is
                ' interpreted by the service.
                Dim par As String = String.Format("filter={0}", mFilter)
                ' GET MediaPlan/Index. A non-empty answer is cleaned and parsed into a DataSet.
                rValue = MyConnector.apiGET("MediaPlan/Index", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' Result is the index DataSet. An empty body returns Nothing with hasError
                        ' False.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function
    ''' <summary>
    ''' Result is the raw body as a String. No FormatJSONresponse step and no parsing happen here.
    ''' </summary>
    Public Function Get_MPitemMarker_API(apiRoot As String, mp_ID As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Get_MPitemMarker_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Example: mp_ID "88" gives "mp_ID=88".
                Dim par As String = String.Format("mp_ID={0}", mp_ID)
                rValue = MyConnector.apiGET("MediaPlan/ItemMarker", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        ' The body text is passed on as it was received. Any quoting or escaping
                        ' in it is left for the caller to handle.
                        rValue.Result = mString
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

    ''' <summary>
    ''' mp_IDs is one string holding all IDs. How it is split is decided by the service.
    ''' </summary>
    Public Function Get_MPitemMarkerMany_API(apiRoot As String, mp_IDs As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "MediaPlan_ItemsGet_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Example: mp_IDs "1,2,3" gives "mp_IDs=1,2,3". The separator inside the text is
                ' passed on unchanged.
                Dim par As String = String.Format("mp_IDs={0}", mp_IDs)
                rValue = MyConnector.apiGET("MediaPlan/ItemMarkerMany", par)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        ' Unlike the single-ID call, the many-ID answer is cleaned and parsed into
                        ' a DataSet.
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region

    ''' <summary>
    ''' Sent as a POST body rather than a query string, although it only reads data.
    ''' </summary>
    Public Function Schedule_View_API(apiRoot As String, cy_id As Integer, ch_id As Integer, cm_date As Long, cln_ID As String, ct_cl_ID As String, ct_pr_ID As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Schedule_View_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' The three ID filters are Strings, so composite values such as "7|12" fit.
                ' cm_date travels as a plain number.
                Dim jsonObject As String = JsonConvert.SerializeObject(New ScheduleView With {.cy_id = cy_id, .ch_id = ch_id, .cm_date = cm_date, .cln_ID = cln_ID, .ct_cl_ID = ct_cl_ID, .ct_pr_ID = ct_pr_ID})

                ' POST Schedule/View. A non-empty answer is parsed into a DataSet like the GET
                ' readers.
                rValue = MyConnector.apiPOST("Schedule/View", jsonObject)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If

                        ' Result is the schedule DataSet for the filters. An empty body gives
                        ' Nothing without an error.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#Region "Schedule"
    ''' <summary>
    ''' Sends one schedule row. Check_md_date and sch_md_date travel with the row so the service can
    ''' compare modification dates.
    ''' </summary>
    Public Function Schedule_InsetUpdate_API(apiRoot As String, mMyTSpID As Integer, row As DataRow, sch_md_date As DateTime, Check_md_date As Boolean) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Schedule_InsetUpdate_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' GetScheduleObject swallows mapping errors. A row with a missing column or a bad
            ' value is still sent, with every field after the failing column left at its default.
            Dim jsonObject As String = JsonConvert.SerializeObject(GetScheduleObject(mMyTSpID, row, sch_md_date, Check_md_date))
            ' POST Schedule sends a single row. The table version posts the whole list to
            ' Schedule/PostSchedule instead.
            rValue = MyConnector.apiPOST("Schedule", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                ' Write calls clear Result to 0, not Nothing, on failure. Callers of schedule
                ' writes see 0.
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            ' The Catch also uses 0, so every failure of this write reports Result 0 with hasError
            ' True.
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' All rows are sent in one POST. An empty table still sends a request with an empty list.
    ''' </summary>
    Public Function Schedule_InsetUpdateTable_API(apiRoot As String, mMyTSpID As Integer, mDT As DataTable, sch_md_date As DateTime, Check_md_date As Boolean) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Schedule_InsetUpdateTable_API"
        Try

            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' This relies on ScheduleTable creating its schedules list. If the list were Nothing,
            ' Add would throw and the Catch would report -9.
            Dim mObj As New ScheduleTable
            ' Each row goes through the same GetScheduleObject mapping as the single-row call, so
            ' both paths send identical field values.
            For Each row As DataRow In mDT.Rows
                Dim mSchObj As Schedule = GetScheduleObject(mMyTSpID, row, sch_md_date, Check_md_date)
                mObj.schedules.Add(mSchObj)
            Next

            ' All rows are serialized into one body. A large table becomes one large request, and
            ' one failure rejects the whole batch.
            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)

            ' A connector error here leaves the connector's ErrorNr and ErrorMessage in place,
            ' because only Result and hasError are reset below.
            rValue = MyConnector.apiPOST("Schedule/PostSchedule", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If
        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Copies one DataRow into a Schedule. Every column name read here must exist in the row. All
    ''' assignments share one Try, so a failing column stops the copy at that line and the partly
    ''' filled object is still returned. Moving lines changes which fields get filled before such a
    ''' stop.
    ''' </summary>
    Private Function GetScheduleObject(mMyTSpID As Integer, row As DataRow, m_md_date As DateTime, Check_md_date As Boolean) As Schedule
        Dim rValue As New Schedule
        Try

            ' These are set before any row access, so they are filled even when the very first
            ' column read fails.
            rValue.mMyTSpID = mMyTSpID
            rValue.Check_md_date = Check_md_date

            ' ClientAlias is read twice: here as the whole text, and again further down, where it
            ' is split into cln_ID and cln_name.
            rValue.ClientAlias = Functii.IsNull(row("ClientAlias"), "")
            ' ID columns get the source prefix from FormatID. Example: mMyTSpID 7 and cm_ID 123
            ' give "7|123". Plain columns such as cy_MyTSp_link_id are copied without a prefix.
            rValue.cm_ID = FormatID(mMyTSpID, row("cm_ID"))
            ' Columns without an IsNull wrapper are assigned directly. A DBNull value works only
            ' if the Schedule property can hold it; otherwise the conversion throws and the copy
            ' stops at this column.
            rValue.webTSstatus = row("webTSstatus")
            rValue.dpi_webTSstatus = row("dpi_webTSstatus")
            rValue.cm_ct_nr = row("cm_ct_nr")
            rValue.ag_name = row("ag_name")
            rValue.cl_name = row("cl_name")
            rValue.pr_name = row("pr_name")
            rValue.MPspname = row("MPspname")
            rValue.MPsplg = row("MPsplg")
            ' cm_date, MPdate and DPdate are copied as the row holds them. Any conversion to the
            ' property type happens implicitly at assignment.
            rValue.cm_date = row("cm_date")
            rValue.MPdate = row("MPdate")
            rValue.DPtimeslot = row("DPtimeslot")
            rValue.DPprogramul = row("DPprogramul")
            rValue.DPbreak = row("DPbreak")
            rValue.DPbrhour = row("DPbrhour")
            rValue.cmasrunhe = row("cmasrunhe")
            rValue.cm_asrunhe = row("cm_asrunhe")
            rValue.cmasrunh = row("cmasrunh")
            rValue.cm_asrunh = row("cm_asrunh")
            rValue.MPtimeslot = row("MPtimeslot")
            rValue.MPprogramul = row("MPprogramul")
            rValue.MPbreak = row("MPbreak")
            rValue.cm_rtg = row("cm_rtg")
            rValue.cm_grp = row("cm_grp")
            rValue.cm_rtgest = row("cm_rtgest")
            rValue.cm_grpest = row("cm_grpest")
            rValue.cm_notes1 = row("cm_notes1")
            rValue.cm_notes2 = row("cm_notes2")
            rValue.typ_name = row("typ_name")
            rValue.typ_short = row("typ_short")
            rValue.ch_name = row("ch_name")
            rValue.DPdate = row("DPdate")
            rValue.ch_ptstart = row("ch_ptstart")
            rValue.ch_ptend = row("ch_ptend")
            rValue.dpb_offair = row("dpb_offair")
            rValue.cm_tape = row("cm_tape")
            rValue.InOut = row("InOut")
            rValue.Timeband = row("Timeband")
            ' Price, PriceEstimat and PriceActEst are assigned with no fallback. The Cor30 price
            ' fields further down default to 0 instead.
            rValue.Price = row("Price")
            rValue.PriceEstimat = row("PriceEstimat")
            rValue.PriceActEst = row("PriceActEst")
            ' Currency and tg_name fall back to "" when the column holds no value, so they never
            ' stop the copy.
            rValue.Currency = Functii.IsNull(row("Currency"), "")
            rValue.Timeslot = row("Timeslot")
            rValue.mpMonthYear = row("mpMonthYear")
            rValue.tg_name = Functii.IsNull(row("tg_name"), "")

            rValue.ct_grpbuget1 = row("ct_grpbuget1")
            ' cm_ext_ID is copied without the FormatID prefix, unlike cm_ID above.
            rValue.cm_ext_ID = row("cm_ext_ID")
            rValue.as_code = Functii.IsNull(row("as_code"), "")
            rValue.as_TVDID = Functii.IsNull(row("as_TVDID"), "")
            rValue.broadcast_id = Functii.IsNull(row("broadcast_id"), "")

            ' cm_ch_ID and cm_ct_ID get the same source prefix. For example, source 7 and channel
            ' 10 give "7|10", the form Schedule_DeleteChDate_API takes for its cm_ch_ID.
            rValue.cm_ch_ID = FormatID(mMyTSpID, row("cm_ch_ID"))
            rValue.cm_ct_ID = FormatID(mMyTSpID, row("cm_ct_ID"))
            ' The server marks a result set with no data by putting the literal prefix "empty" in
            ' front of the JSON. That JSON still holds one placeholder row so the columns can be
            ' rebuilt. Example: "empty{"Table":[{"id":0}]}" becomes "{"Table":[{"id":0}]}" after
            ' Remove(0, 5). The placeholder row is then deleted, so the caller gets table 0 with
            ' its columns but not that row as data. The Length >= 5 check comes first because
            ' Substring(0, 5) throws on shorter bodies such as "[]".
            rValue.cm_dp_ID = FormatID(mMyTSpID, row("cm_dp_ID"))
            ' Each of the four cm_dp IDs is prefixed separately. A DBNull in any of them stops the
            ' copy before the later ones are set.
            rValue.cm_dp_pID = FormatID(mMyTSpID, row("cm_dp_pID"))
            rValue.cm_dp_IDa = FormatID(mMyTSpID, row("cm_dp_IDa"))
            rValue.cm_dp_pIDa = FormatID(mMyTSpID, row("cm_dp_pIDa"))

            ' ct_cl_ID, ct_ag_ID and ct_pr_ID get the prefix. Only ct_ag_ID is trimmed afterwards.
            rValue.ct_cl_ID = FormatID(mMyTSpID, row("ct_cl_ID"))
            ' Trim only affects the end that comes from the row value, because the numeric prefix
            ' has no spaces. Example: "7|45   " becomes "7|45".
            rValue.ct_ag_ID = FormatID(mMyTSpID, row("ct_ag_ID")).Trim
            rValue.ct_pr_ID = FormatID(mMyTSpID, row("ct_pr_ID"))
            ' Both link IDs are copied as they are, without a source prefix.
            rValue.cy_MyTSp_link_id = row("cy_MyTSp_link_id")
            rValue.ch_MyTSp_link_id = row("ch_MyTSp_link_id")
            rValue.ar_advertiser = Functii.IsNull(row("ar_advertiser"), "")
            rValue.ar_brand = Functii.IsNull(row("ar_brand"), "")
            rValue.ar_broadcast = Functii.IsNull(row("ar_broadcast"), "")
            rValue.ar_campaign = Functii.IsNull(row("ar_campaign"), "")
            rValue.ar_model = Functii.IsNull(row("ar_model"), "")
            ' Numeric fallbacks: a DBNull in ar_length, ar_pib or ar_spib becomes 0 and does not
            ' stop the copy.
            rValue.ar_length = Functii.IsNull(row("ar_length"), 0)
            rValue.ar_pib = Functii.IsNull(row("ar_pib"), 0)
            rValue.ar_spib = Functii.IsNull(row("ar_spib"), 0)
            ' cm_md_date comes from the row, while sch_md_date on the next line comes from the
            ' caller. Both travel with Check_md_date.
            rValue.cm_md_date = row("cm_md_date")
            rValue.sch_md_date = m_md_date
            rValue.DealCPPCor30 = Functii.IsNull(row("DealCPPCor30"), 0)
            rValue.PriceCor30 = Functii.IsNull(row("PriceCor30"), 0)
            rValue.DealCPPCor30woPremium = Functii.IsNull(row("DealCPPCor30woPremium"), 0)
            ' dpb_ispremium and dpb_ispremiumvalue have no fallback. The later fields are filled
            ' only if these reads succeed.
            rValue.dpb_ispremium = row("dpb_ispremium")
            rValue.dpb_ispremiumvalue = row("dpb_ispremiumvalue")


            ' An absent ct_de_ID becomes an empty string rather than a bare prefix such as "7|".
            If IsDBNullOrNothingOrEmpty(row("ct_de_ID")) = False Then
                rValue.ct_de_ID = FormatID(mMyTSpID, row("ct_de_ID"))
            Else
                rValue.ct_de_ID = ""
            End If


            ' Both values start empty, so a missing or unsplittable alias leaves cln_ID and
            ' cln_name empty.
            Dim mC1 As String = ""
            Dim mC2 As String = ""
            ' ClientAlias is expected as "<id>|<name>". Example: "12|Name" with mMyTSpID 7 gives
            ' cln_ID "7|12" and cln_name "Name". Pieces after the second are ignored.
            If IsDBNullOrNothing(row("ClientAlias")) = False Then
                Try
                    ' Example: "12|Name|extra" splits into three pieces, and only the first two
                    ' are used.
                    Dim mPieces As String() = CStr(row("ClientAlias")).Split("|"c)
                    mC1 = mPieces(0)
                    mC2 = mPieces(1)
                Catch ex As Exception
                    ' If there is no "|", mPieces(1) throws after mC1 was set. Resetting mC1 makes
                    ' both cln_ID and cln_name empty instead of leaving a half-parsed alias.
                    mC1 = ""
                End Try
            End If
            ' cln_ID stays "" when no client part was found, matching how ct_de_ID handles a
            ' missing value.
            If mC1 <> "" Then
                rValue.cln_ID = FormatID(mMyTSpID, mC1)
            Else
                rValue.cln_ID = ""
            End If
            ' cln_name is the text after the first pipe, taken as it is without trimming. For
            ' example, "12| Name" gives " Name".
            rValue.cln_name = mC2


            rValue.as_special_type = row("as_special_type")
            rValue.cm_istail = row("cm_istail")
            ' cm_tandem_ID always gets the prefix, with no empty-value branch like ct_de_ID has.
            ' An empty string gives "7|" for source 7, and a DBNull stops the copy.
            rValue.cm_tandem_ID = FormatID(mMyTSpID, row("cm_tandem_ID"))
            rValue.cm_tdord = row("cm_tdord")


            ' The last three fields are filled only if every earlier column read succeeded.
            rValue.dpb_cod = row("dpb_cod")
            rValue.cm_ignlg = row("cm_ignlg")
            rValue.cm_tcl = row("cm_tcl")

        Catch ex As Exception

        End Try
        Return rValue
    End Function

    ''' <summary>
    ''' Deletes by service-side ID through apiDELETE.
    ''' </summary>
    Public Function Schedule_Delete_API(apiRoot As String, sch_ID As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_Delete_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' apiDELETE takes the endpoint and the numeric ID. How the ID is put into the request
            ' is decided by the connector.
            rValue = MyConnector.apiDELETE("Schedule", sch_ID)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                ' Like the schedule writes, this delete reports 0 as Result on a service error.
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' cm_ch_ID is a String, so a composite ID built by FormatID fits here.
    ''' </summary>
    Public Function Schedule_DeleteChDate_API(apiRoot As String, cm_ch_ID As String, cm_date As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_DeleteChDate_API"
        Try
            ' Example: cm_ch_ID "7|10" and cm_date 500 are posted together in one body.
            Dim mObj As New ScheduleDeleteChDate With {.cm_ch_ID = cm_ch_ID, .cm_date = cm_date}
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
            ' POST Schedule/DeleteChDate. The delete is sent as a POST with a body, not through
            ' apiDELETE.
            rValue = MyConnector.apiPOST("Schedule/DeleteChDate", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                ' Unlike Schedule_Delete_API, this delete sets Result to Nothing on failure, not
                ' 0.
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Returns the price-index data for one company, channel and date as a DataSet.
    ''' </summary>
    Public Function Schedule_ReadDataPriceIndex_API(apiRoot As String, cy_id As Integer, ch_id As Integer, cm_date As Long) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Schedule_ReadDataPriceIndex"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: cy_id 3, ch_id 10 and cm_date 500 give "cy_id=3&ch_id=10&cm_date=500". The
            ' name here is lower-case ch_id, while the advertiser queries use ch_ID.
            Dim par As String = String.Format("cy_id={0}&ch_id={1}&cm_date={2}", cy_id, ch_id, cm_date)
            ' GET Schedule/ReadDataPriceIndex. There is no apiRoot guard, so a bad root surfaces
            ' as an exception with -9.
            rValue = MyConnector.apiGET("Schedule/ReadDataPriceIndex", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the price-index DataSet. An empty body gives Nothing without an
                    ' error.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Removes records for m_id that are older than m_date. The comparison itself happens on the
    ''' service.
    ''' </summary>
    Public Function Schedule_DeleteOldRecords_API(apiRoot As String, m_id As Integer, m_date As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_DeleteOldRecords_API"
        Try
            ' Both values go into the POST body. m_date is sent as a plain number, with no
            ' conversion here.
            Dim mObj As New ScheduleDeleteOldRecords With {.m_id = m_id, .m_date = m_date}
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
            ' POST Schedule/DeleteOldRecords. On failure Result is Nothing, not 0.
            rValue = MyConnector.apiPOST("Schedule/DeleteOldRecords", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' DateStart and DateEnd are Long values placed in the query string as digits.
    ''' </summary>
    Public Function Schedule_Get_API(apiRoot As String, mDateStart As Long, mDateEnd As Long, mChID As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_Get_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: mDateStart 100, mDateEnd 200 and mChID "7|10" give
            ' "DateStart=100&DateEnd=200&ChID=7|10".
            rValue = MyConnector.apiGET("Schedule", $"DateStart={mDateStart}&DateEnd={mDateEnd}&ChID={mChID}")
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mData As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mData.Tables(0).Rows(0).Delete()
                        Else
                            mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the schedule DataSet for the range. An empty body gives Nothing
                    ' without an error.
                    rValue.Result = mData
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
#End Region

#Region "DaysStatus"
    ''' <summary>
    ''' di_freezedateticks is read back by DaysStatus_GetOne_API as DateTime ticks, so store ticks
    ''' here.
    ''' </summary>
    Public Function DaysStatus_Set_API(apiRoot As String, di_ch_id As Integer, di_dateticks As Long, di_status As Integer, di_freezedateticks As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "DaysStatus_Set_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' All four values travel in one body. di_status 2 together with a freeze tick value is
            ' what DaysStatus_GetOne_API later treats as a frozen day.
            Dim jsonObject As String = JsonConvert.SerializeObject(New DaysStatusInsUpd With {.di_ch_id = di_ch_id, .di_dateticks = di_dateticks, .di_freezedateticks = di_freezedateticks, .di_status = di_status})
            ' POST DaysStatus. Failure sets Result to 0, the same way as the schedule writes.
            rValue = MyConnector.apiPOST("DaysStatus", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Removes the status record for one channel and day. Afterwards DaysStatus_GetOne_API reports
    ''' that day as open (Status 0, isOK True).
    ''' </summary>
    Public Function DaysStatus_DeleteChDate_API(apiRoot As String, di_ch_id As Integer, di_dateticks As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "DaysStatus_DeleteChDate_API"
        Try
            ' The record is identified by channel and day ticks alone, with no status or freeze
            ' value.
            Dim mObj As New DaysStatusDel With {.di_ch_id = di_ch_id, .di_dateticks = di_dateticks}
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
            ' POST DaysStatus/DeleteChDate. On failure Result is Nothing.
            rValue = MyConnector.apiPOST("DaysStatus/DeleteChDate", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

#End Region

#Region "scheduleREPLACE"
    ''' <summary>
    ''' m_schr_json is encoded by the connector and then serialized again as part of the request
    ''' object. Passing raw JSON here is expected.
    ''' </summary>
    Public Function ScheduleReplace_Update_API(apiRoot As String, m_schr_cy_id As Integer, m_schr_u_id As Integer, m_schr_date As Long, m_schr_ch_id As Integer, m_schr_json As String, m_schr_what As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleReplace_Update"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' The company, user, date and channel keys are set first. The encoded JSON and
                ' m_schr_what are added on the next lines.
                Dim mObj As New clsScheduleReplace_Update With {.m_schr_cy_id = m_schr_cy_id, .m_schr_u_id = m_schr_u_id, .m_schr_date = m_schr_date, .m_schr_ch_id = m_schr_ch_id}
                Dim mString As String = MyConnector.EncodeJSON(m_schr_json)
                mObj.m_schr_json = mString
                mObj.m_schr_what = m_schr_what

                Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
                ' POST ScheduleRequests/Update. The service answers with a number, which is parsed
                ' below.
                rValue = MyConnector.apiPOST("ScheduleRequests/Update", jsonObject)
                If rValue.hasError = False Then
                    Dim mResult As String = Functii.IsNull(rValue.Result, "")
                    If mResult <> "" Then
                        ' FormatJSONresponse cleans the answer before conversion.
                        ' ScheduleReplace_UpdateOne_API leaves this step out.
                        mResult = MyConnector.FormatJSONresponse(mResult)
                        ' The service answers with a number. Text that does not convert throws
                        ' FormatException, which the Catch reports as error -9.
                        rValue.Result = Convert.ToInt32(mResult)
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If
                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If
            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

    ''' <summary>
    ''' The number is converted as received, with no FormatJSONresponse step, so the body must
    ''' already be a bare integer.
    ''' </summary>
    Public Function ScheduleReplace_UpdateOne_API(apiRoot As String, schr_id As Integer, m_schr_json As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleReplace_Update"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' Only the request ID and the new JSON are sent. The other keys are not needed to
                ' find the record.
                Dim mObj As New clsScheduleReplace_UpdateOne With {.m_schr_id = schr_id}
                Dim mString As String = MyConnector.EncodeJSON(m_schr_json)
                mObj.m_schr_json = mString

                Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
                rValue = MyConnector.apiPOST("ScheduleRequests/UpdateOne", jsonObject)
                If rValue.hasError = False Then
                    Dim mResult As String = Functii.IsNull(rValue.Result, "")
                    If mResult <> "" Then
                        ' Convert.ToInt32 uses the current culture and accepts surrounding white
                        ' space. A body such as "5" with its quote characters throws and becomes
                        ' -9.
                        rValue.Result = Convert.ToInt32(mResult)
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If
                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If
            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function
    ''' <summary>
    ''' Deletes one schedule replace request, found by company, user, date, channel and kind. On
    ''' success Result is the number the service reports, converted to Integer.
    ''' </summary>
    Public Function ScheduleReplace_Delete_API(apiRoot As String, m_schr_cy_id As Integer, m_schr_u_id As Integer, m_schr_date As Long, m_schr_ch_id As Integer, m_schr_what As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleReplace_Delete_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' Delete reuses the Update request shape. m_schr_json is not set, so it keeps the
                ' class default.
                Dim jsonObject As String = JsonConvert.SerializeObject(New clsScheduleReplace_Update With {.m_schr_cy_id = m_schr_cy_id, .m_schr_u_id = m_schr_u_id, .m_schr_date = m_schr_date, .m_schr_ch_id = m_schr_ch_id, .m_schr_what = m_schr_what})
                rValue = MyConnector.apiPOST("ScheduleRequests/Delete", jsonObject)
                If rValue.hasError = False Then
                    Dim mResult As String = Functii.IsNull(rValue.Result, "")
                    If mResult <> "" Then
                        mResult = MyConnector.FormatJSONresponse(mResult)
                        ' Conversion happens after cleaning, as in the Update call. Non-numeric
                        ' text throws and is reported as -9.
                        rValue.Result = Convert.ToInt32(mResult)
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If
                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If
            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

    ''' <summary>
    ''' Finds the request by company, user, date, channel and kind. Result is a cleaned JSON string,
    ''' not a parsed object.
    ''' </summary>
    Public Function ScheduleReplace_GetOne_API(apiRoot As String, m_schr_cy_id As Integer, m_schr_u_id As Integer, m_schr_date As Long, m_schr_ch_id As Integer, m_schr_what As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleReplace_GetOne_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' The lookup keys are the same five values that ScheduleReplace_Delete_API sends.
                Dim jsonObject As String = JsonConvert.SerializeObject(New clsScheduleReplace_GetOne With {.m_schr_cy_id = m_schr_cy_id, .m_schr_u_id = m_schr_u_id, .m_schr_date = m_schr_date, .m_schr_ch_id = m_schr_ch_id, .m_schr_what = m_schr_what})

                rValue = MyConnector.apiPOST("ScheduleRequests/GetOne", jsonObject)
                If rValue.hasError = False Then
                    Dim mResult As String = Functii.IsNull(rValue.Result, "")
                    If mResult <> "" Then
                        ' Chr(34) is the double quote. When the whole body arrives as a JSON
                        ' string literal, the first and last characters are dropped. Example: a
                        ' 12-character body becomes 10 characters. A body of just one quote makes
                        ' Substring(1, -1) throw, and the Catch turns that into error -9.
                        If mResult.Substring(0, 1) = Chr(34) Then
                            ' Only the first character is tested. The last character is dropped
                            ' without checking that it is a quote.
                            mResult = mResult.Substring(1, mResult.Length - 2)
                        End If
                        ' VB string literals have no backslash escapes, so "\r" and "\n" here are
                        ' the two-character texts backslash-r and backslash-n, not line breaks.
                        ' The replacements run in order on the whole string. Example: {\"a\":1}
                        ' becomes {"a":1}. The "{ and }" pairs unwrap nested objects that were
                        ' sent as quoted strings. Reordering the Replace calls changes the result.
                        ' Result stays a String; it is never deserialized here.
                        mResult = mResult.Replace("\r", "").Replace("\n", "").Replace("""{", "{").Replace("}""", "}").Replace("\""", """").Replace("\\""", "\""")

                        ' Result is the cleaned JSON text. Callers parse it themselves.
                        rValue.Result = mResult
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If
                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If
            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function
    ''' <summary>
    ''' Lists schedule replace requests of one kind for one channel and date, as a DataSet. There is
    ''' no apiRoot guard.
    ''' </summary>
    Public Function ScheduleRequests_GetForChannel_API(apiRoot As String, m_schr_what As Integer, m_schr_date As Long, m_schr_ch_id As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleRequests_GetForChannel_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Query names are the service's own (schr_what, schr_date, schr_ch_id) and must match
            ' the service exactly.
            Dim par As String = $"schr_what={m_schr_what}&schr_date={m_schr_date}&schr_ch_id={m_schr_ch_id}"
            rValue = MyConnector.apiGET("ScheduleRequests/GetForChannel", par)
            If rValue.hasError = False Then
                ' hasError is already False here, so this assignment does not change the state.
                rValue.hasError = False
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the DataSet of requests for the channel. An empty body gives
                    ' Nothing without an error.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Like ScheduleRequests_GetForChannel_API, but also filtered by the user's company and user
    ''' ID, and returned as a DataSet.
    ''' </summary>
    Public Function ScheduleRequests_GetForUser_API(apiRoot As String, m_schr_what As Integer, m_schr_cy_id As Integer, m_schr_u_id As Integer, m_schr_date As Long, m_schr_ch_id As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleRequests_GetForChannel_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' The user filter goes out as schr_u_cy_id and schr_u_ID in addition to the channel
            ' filters.
            Dim par As String = $"schr_what={m_schr_what}&schr_date={m_schr_date}&schr_ch_id={m_schr_ch_id}&schr_u_cy_id={m_schr_cy_id}&schr_u_ID={m_schr_u_id}"
            rValue = MyConnector.apiGET("ScheduleRequests/GetForUser", par)
            If rValue.hasError = False Then
                rValue.hasError = False
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

#End Region

#Region "DaysStatus"
    ''' <summary>
    ''' Each ArrayList item must convert to Integer. A non-numeric item throws before the request is
    ''' sent.
    ''' </summary>
    Public Function DaysStatus_Get_API(apiRoot As String, ar_di_ch_id As ArrayList, di_dateticks_start As Long, di_dateticks_end As Long) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "DaysStatus_Get_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' The start and end ticks bound the day range, and the channel list limits which
                ' channels are returned.
                Dim mObj As New DaysStatus With {.di_dateticks_start = di_dateticks_start, .di_dateticks_end = di_dateticks_end, .ar_ch_IDs = New List(Of Integer)}
                ' The loop converts each item to Integer. A String item such as "10" converts, and
                ' a non-numeric one throws before the POST.
                For Each mItm As Integer In ar_di_ch_id
                    mObj.ar_ch_IDs.Add(mItm)
                Next
                Dim jsonObject As String = JsonConvert.SerializeObject(mObj)
                ' POST DaysStatus/Get. The request is a POST because the channel list is sent in
                ' the body.
                rValue = MyConnector.apiPOST("DaysStatus/Get", jsonObject)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    ' The body is formatted and parsed without first checking that it is
                    ' non-empty.
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the parsed DataSet. If the parse yields Nothing, Result is Nothing
                    ' with hasError False.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    ' Here the connector reported an error, so its ErrorNr and ErrorMessage stay
                    ' in place.
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function
    ''' <summary>
    ''' Turns the stored day record into a clsDayStatus. Result is Nothing (without an error) only
    ''' when the body is empty. Otherwise it is always a clsDayStatus, including when no record
    ''' exists.
    ''' </summary>
    Public Function DaysStatus_GetOne_API(apiRoot As String, mChID As Integer, mDate As Long) As clsActionResult
        ' rObj starts with the clsDayStatus defaults. Only the fields set below differ from them.
        Dim rObj As New clsDayStatus
        Dim rValue As New clsActionResult

        Dim sf As String = "DaysStatus_GetOne_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' The channel and the day ticks are sent in the body of a POST to
                ' DaysStatus/GetOne.
                Dim jsonObject As String = JsonConvert.SerializeObject(New clsDaysStatusOne With {.mDate = mDate, .mChID = mChID})

                rValue = MyConnector.apiPOST("DaysStatus/GetOne", jsonObject)
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                mDS.Tables(0).Rows(0).Delete()
                            Else
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            End If
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                        ' No record and a stored status 0 lead to different outcomes. No record
                        ' gives Status 0 with isOK True. A record with status 0 gives isOK False.
                        If mDS.IsDatasetUsableAndTableIndexWithRecords(0) = True Then
                            ' Only the first row is read. Any further rows in table 0 are ignored.
                            rObj.Status = mDS.Tables(0).Rows(0)("di_status")
                            ' For status 0 this gives the same outcome as the Select Case below,
                            ' so the two agree.
                            If rObj.Status = 0 Then
                                rObj.isOK = False
                            End If

                            ' Status codes: 0 means not OK, 1 means OK, 2 means frozen. Any other
                            ' code keeps whatever isOK value clsDayStatus starts with.
                            Select Case rObj.Status

                                Case 0
                                    rObj.isOK = False
                                Case 1
                                    rObj.isOK = True
                                Case 2
                                    ' A status 2 with no freeze limit counts as an open day, not a
                                    ' frozen one.
                                    If IsDBNullOrNothing(mDS.Tables(0).Rows(0)("di_freezedateticks")) = False Then
                                        ' The raw ticks are stored as they are. New Date(ticks) on
                                        ' the next test needs them inside the DateTime range,
                                        ' otherwise it throws and the call returns -9.
                                        rObj.FreezeTill = mDS.Tables(0).Rows(0)("di_freezedateticks")
                                        ' FreezeTill holds DateTime ticks: 100 ns each,
                                        ' 864,000,000,000 per day. It is compared with local Now.
                                        ' A freeze that ends in the future keeps the day usable.
                                        ' One that has already ended leaves isFreeze True but isOK
                                        ' False.
                                        If New Date(rObj.FreezeTill) > Now Then
                                            rObj.isFreeze = True
                                            rObj.isOK = True
                                        Else
                                            rObj.isFreeze = True
                                            rObj.isOK = False
                                        End If
                                    Else
                                        rObj.FreezeTill = 0
                                        rObj.isFreeze = False
                                        rObj.isOK = True
                                    End If
                            End Select

                        Else
                            ' A missing record means the day has never been restricted, so it is
                            ' treated as open.
                            rObj.Status = 0
                            rObj.isOK = True
                        End If


                        ' Result is a clsDayStatus whenever the body was non-empty, including the
                        ' "no record" case handled above.
                        rValue.Result = rObj
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function

#End Region
#Region "Dealpremium"

    ''' <summary>
    ''' Sends one deal-premium row using the same Check_md_date rule as schedules.
    ''' </summary>
    Public Function ScheduleDealPremium_InsetUpdate_API(apiRoot As String, mMyTSpID As Integer, row As DataRow, premium_md_date As DateTime, Check_md_date As Boolean) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleDealPremium_InsetUpdate_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' The deal premium mapping also swallows column errors, so a partly filled object can
            ' still be posted.
            Dim jsonObject As String = JsonConvert.SerializeObject(GetDealPremiumObject(mMyTSpID, row, premium_md_date, Check_md_date))
            ' POST DealPremium for a single row. On failure Result is 0.
            rValue = MyConnector.apiPOST("DealPremium", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' All rows are sent in one POST to PostDealPremium.
    ''' </summary>
    Public Function ScheduleDealPremium_InsetUpdateTable_API(apiRoot As String, mMyTSpID As Integer, mDT As DataTable, premium_md_date As DateTime, Check_md_date As Boolean) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleDealPremium_InsetUpdate_API"
        Try

            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' This relies on DealPremiumTable creating dealPremiums before Add is called. A
            ' missing list throws here and the Catch reports -9.
            Dim mObj As New DealPremiumTable
            For Each row As DataRow In mDT.Rows
                Dim mSchObj As DealPremiumInsUpd = GetDealPremiumObject(mMyTSpID, row, premium_md_date, Check_md_date)
                mObj.dealPremiums.Add(mSchObj)
            Next

            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)

            ' POST DealPremium/PostDealPremium with every row in one body. One rejected request
            ' covers all rows.
            rValue = MyConnector.apiPOST("DealPremium/PostDealPremium", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Copies one DataRow into DealPremiumInsUpd. Missing numeric columns default to 0, and ID
    ''' columns get the FormatID prefix. A failing column stops the copy at that line and the partly
    ''' filled object is returned.
    ''' </summary>
    Private Function GetDealPremiumObject(mMyTSpID As Integer, row As DataRow, premium_md_date As DateTime, Check_md_date As Boolean) As DealPremiumInsUpd
        Dim rValue As New DealPremiumInsUpd
        Try

            ' The four ID columns are prefixed first. A DBNull in any of them stops the copy
            ' before the numeric fields and the modification dates are set.
            rValue.dv_ID = FormatID(mMyTSpID, row("dv_ID"))
            rValue.dv_de_ID = FormatID(mMyTSpID, row("dv_de_ID"))
            rValue.de_ch_ID = FormatID(mMyTSpID, row("de_ch_ID"))
            rValue.de_cy_ID = FormatID(mMyTSpID, row("de_cy_ID"))
            ' cy_MyTSp_link_id defaults to 0 here, while the schedule and inventory mappings copy
            ' it with no fallback.
            rValue.cy_MyTSp_link_id = Functii.IsNull(row("cy_MyTSp_link_id"), 0)
            rValue.dv_v1 = Functii.IsNull(row("dv_v1"), 0)
            rValue.dv_value1 = Functii.IsNull(row("dv_value1"), 0)
            ' dv_md_date has no fallback. The two caller values after it are set only if this read
            ' succeeds.
            rValue.dv_md_date = row("dv_md_date")
            rValue.premium_md_date = premium_md_date
            rValue.Check_md_date = Check_md_date

        Catch ex As Exception

        End Try
        Return rValue
    End Function

    ''' <summary>
    ''' Deletes one deal premium by ID through apiDELETE. On failure Result is 0.
    ''' </summary>
    Public Function ScheduleDealPremium_Delete_API(apiRoot As String, premium_id As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleDealPremium_Delete_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' The connector's result replaces rValue, so a service-side refusal keeps the
            ' connector's own ErrorNr.
            rValue = MyConnector.apiDELETE("DealPremium", premium_id)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' The list is sent as a JSON array, for example [5,9]. An empty list is sent as [].
    ''' </summary>
    Public Function ScheduleDealPremium_DeleteMany_API(apiRoot As String, toDel As List(Of Long)) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleDealPremium_Delete_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' The List(Of Long) is serialized as it is, with no wrapper object around it.
            Dim jsonObject As String = JsonConvert.SerializeObject(toDel)
            ' POST DealPremium/DeleteMany. On failure Result is 0, like the single delete.
            rValue = MyConnector.apiPOST("DealPremium/DeleteMany", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' mChID and mCyID are Strings placed in the query string unchanged.
    ''' </summary>
    Public Function Schedule_GetDealPremium_API(apiRoot As String, mChID As String, mCyID As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetDealPremium_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: mChID "7|10" and mCyID "7|3" give "ChID=7|10&CyID=7|3".
            rValue = MyConnector.apiGET("DealPremium", $"ChID={mChID}&CyID={mCyID}")
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mData As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mData.Tables(0).Rows(0).Delete()
                        Else
                            mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mData = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the deal premium DataSet. An empty body gives Nothing without an
                    ' error.
                    rValue.Result = mData
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
#End Region
#Region "ScheduleInventory"
    ''' <summary>
    ''' Returns the sold-out programme blocks for one channel, date and company.
    ''' </summary>
    Public Function ScheduleInventory_ProgSoldOut_API(apiRoot As String, m_ch_id As Integer, m_date As Long, m_cy_id As Integer) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleInventory_ProgSoldOut_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: m_ch_id 10, m_date 500 and m_cy_id 3 give
            ' "so_ch_id=10&so_date=500&so_cy_id=3". The query names carry an so_ prefix that the
            ' parameters do not.
            Dim par As String = $"so_ch_id={m_ch_id}&so_date={m_date}&so_cy_id={m_cy_id}"
            rValue = MyConnector.apiGET("ScheduleInventory/ProgSoldOut", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    ' Result is the sold-out DataSet. An empty body gives Nothing without an
                    ' error.
                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Single-row counterpart of ScheduleInventory_InsetUpdateTable_API, using the same mapping.
    ''' </summary>
    Public Function ScheduleInventory_InsetUpdate_API(apiRoot As String, mMyTSpID As Integer, row As DataRow) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleInventory_InsetUpdate_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Unlike the schedule mapping, this mapping takes no modification date and no
            ' Check_md_date flag.
            Dim jsonObject As String = JsonConvert.SerializeObject(GetScheduleInventoryInsUpdObject(mMyTSpID, row))
            ' POST ScheduleInventory for a single row. On failure Result is 0.
            rValue = MyConnector.apiPOST("ScheduleInventory", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' All rows are sent in one POST to PostInventory. An empty table sends an empty list.
    ''' </summary>
    Public Function ScheduleInventory_InsetUpdateTable_API(apiRoot As String, mMyTSpID As Integer, mDT As DataTable) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "ScheduleInventory_InsetUpdateTable_API"
        Try

            Dim MyConnector As New clsMyTSpConnector(apiRoot)

            ' This relies on ScheduleInventoryTable creating its inventory list before Add is
            ' called.
            Dim mObj As New ScheduleInventoryTable
            For Each row As DataRow In mDT.Rows
                Dim mSchObj As ScheduleInventoryInsUpd = GetScheduleInventoryInsUpdObject(mMyTSpID, row)
                mObj.inventory.Add(mSchObj)
            Next

            Dim jsonObject As String = JsonConvert.SerializeObject(mObj)

            ' POST ScheduleInventory/PostInventory with all rows in one body.
            rValue = MyConnector.apiPOST("ScheduleInventory/PostInventory", jsonObject)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If
        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' cy_ID, ch_ID and dpp_ID get the FormatID prefix. Link IDs and dpp_date are copied as they
    ''' are. Optional text columns default to "" and numeric ones to 0. A failing column stops the
    ''' copy at that line and the partly filled object is returned.
    ''' </summary>
    Private Function GetScheduleInventoryInsUpdObject(mMyTSpID As Integer, row As DataRow) As ScheduleInventoryInsUpd
        Dim rValue As New ScheduleInventoryInsUpd
        Try

            ' The two link IDs and dpp_date are read with no fallback, so a DBNull in them can
            ' stop the copy. Later fields with IsNull fallbacks cannot.
            rValue.cy_MyTSp_link_id = row("cy_MyTSp_link_id")
            rValue.cy_ID = FormatID(mMyTSpID, row("cy_ID"))
            rValue.ch_MyTSp_link_id = row("ch_MyTSp_link_id")
            rValue.ch_ID = FormatID(mMyTSpID, row("ch_ID"))
            rValue.dpp_date = row("dpp_date")
            rValue.dpp_prog = Functii.IsNull(row("dpp_prog"), "")
            ' dpphmin and dpphmax fall back to "", while dpp_hmin and dpp_hmax fall back to 0.
            ' Each pair therefore carries a text form and a numeric form.
            rValue.dpphmin = Functii.IsNull(row("dpphmin"), "")
            rValue.dpp_hmin = Functii.IsNull(row("dpp_hmin"), 0)
            rValue.dpphmax = Functii.IsNull(row("dpphmax"), "")
            rValue.dpp_hmax = Functii.IsNull(row("dpp_hmax"), 0)
            ' dpp_ID gets the prefix with no fallback. A DBNull here leaves ch_name and every
            ' later field at its default.
            rValue.dpp_ID = FormatID(mMyTSpID, row("dpp_ID"))
            rValue.ch_name = Functii.IsNull(row("ch_name"), "")
            rValue.dpp_ispremium = Functii.IsNull(row("dpp_ispremium"), 0)
            rValue.dpp_ispremiumvalue = Functii.IsNull(row("dpp_ispremiumvalue"), 0)
            rValue.dpb_timelimit = Functii.IsNull(row("dpb_timelimit"), 0)
            rValue.cm_splg = Functii.IsNull(row("cm_splg"), 0)
            rValue.delta = Functii.IsNull(row("delta"), 0)

            ' The three timeband fields fall back to "", so they never stop the copy.
            rValue.TimebandS = Functii.IsNull(row("TimebandS"), "")
            rValue.TimebandE = Functii.IsNull(row("TimebandE"), "")
            rValue.Timeband = Functii.IsNull(row("Timeband"), "")

        Catch ex As Exception

        End Try
        Return rValue
    End Function

    ''' <summary>
    ''' Marks one sold-out record as deleted through a GET, with the ID in the query string. On
    ''' failure Result is Nothing.
    ''' </summary>
    Public Function ScheduleInventory_MarkAsDel_API(apiRoot As String, so_ID As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleInventory_MarkAsDel_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            rValue = MyConnector.apiGET("ScheduleInventory/MarkAsDel", $"ID={so_ID}") 'ID=0 needed when rec doesn't exist
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' apiDELETE needs an ID argument. 0 is passed because this call removes old records in bulk.
    ''' </summary>
    Public Function ScheduleInventory_DeleteOld_API(apiRoot As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleInventory_DeleteOld_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' DELETE on ScheduleInventory/ScheduleInventory_DeleteOld. On failure Result is
            ' Nothing, not 0.
            rValue = MyConnector.apiDELETE("ScheduleInventory/ScheduleInventory_DeleteOld", 0)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Same query shape as Schedule_Get_API, against the ScheduleInventory endpoint. Returns a
    ''' DataSet or Nothing.
    ''' </summary>
    Public Function Schedule_GetInventory_API(apiRoot As String, mDateStart As Long, mDateEnd As Long, mChID As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetInventory_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: mDateStart 100, mDateEnd 200 and mChID "7|10" give
            ' "DateStart=100&DateEnd=200&ChID=7|10".
            rValue = MyConnector.apiGET("ScheduleInventory", $"DateStart={mDateStart}&DateEnd={mDateEnd}&ChID={mChID}")
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If


        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Every argument goes into a single ScheduleInventoryInsSpot body. inv_fromShedule tells the
    ''' service where the spot came from.
    ''' </summary>
    Public Function ScheduleInventory_InsertSpot_API(apiRoot As String, inv_fromShedule As Boolean, inv_cy_ID As Integer, inv_date As Long, inv_ch_ID As Integer, inv_cm_ID As String, inv_so_id As Long, inv_so_dpp_ID As String, cm_splg As Integer, cm_istail As Boolean, cm_splg_tandem As Integer, cm_tandem_ID As String, cm_ignlg As Integer, cm_spname As String, cl_name As String, pr_name As String, as_code As String, as_TVDID As String, broadcast_id As String, ct_cl_ID As String, ct_pr_ID As String, as_special_type As Integer, inv_cm_dp_ID As String, inv_ct_nr As Integer, inv_u_id As Integer) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleInventory_InsertSpot_API"
        Try

            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Every argument is copied one to one into a property of the same name. Adding a field
            ' therefore means changing both the signature and this initializer.
            Dim jsonObject As String = JsonConvert.SerializeObject(New ScheduleInventoryInsSpot With {.inv_fromShedule = inv_fromShedule, .inv_cy_ID = inv_cy_ID, .inv_date = inv_date, .inv_ch_ID = inv_ch_ID, .inv_cm_ID = inv_cm_ID, .inv_so_id = inv_so_id, .inv_so_dpp_ID = inv_so_dpp_ID, .cm_splg = cm_splg, .cm_istail = cm_istail, .cm_splg_tandem = cm_splg_tandem, .cm_tandem_ID = cm_tandem_ID, .cm_ignlg = cm_ignlg, .cm_spname = cm_spname, .cl_name = cl_name, .pr_name = pr_name, .as_code = as_code, .as_TVDID = as_TVDID, .broadcast_id = broadcast_id, .ct_cl_ID = ct_cl_ID, .ct_pr_ID = ct_pr_ID, .as_special_type = as_special_type, .inv_cm_dp_ID = inv_cm_dp_ID, .inv_ct_nr = inv_ct_nr, .inv_u_id = inv_u_id})
            ' POST ScheduleInventory/InsertSpot. The answer is converted to an Integer below.
            rValue = MyConnector.apiPOST("ScheduleInventory/InsertSpot", jsonObject)
            If rValue.hasError = False Then
                ' The returned text is converted to Int32. Nothing becomes 0, and empty or
                ' non-numeric text throws and is reported as error -9.
                rValue.Result = Convert.ToInt32(rValue.Result)
                rValue.hasError = False
            Else
                rValue.Result = 0
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = 0
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    Public Function ScheduleInventory_DeleteSpot_API(apiRoot As String, inv_id As Long) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "ScheduleInventory_DeleteSpot_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: inv_id 42 gives "inv_id=42".
            Dim par As String = $"inv_id={inv_id}"
            ' Deletes through a GET with inv_id in the query string rather than through apiDELETE.
            rValue = MyConnector.apiGET("ScheduleInventory/DeleteSpot", par)
            If rValue.hasError = False Then
                rValue.hasError = False
            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
#End Region

    ''' <summary>
    ''' Returns the missing-day rows for m_ID as a DataSet.
    ''' </summary>
    Public Function Schedule_GetDataForMissingDays_API(apiRoot As String, m_ID As Integer) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetDataForMissingDays_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: m_ID 4 gives "m_ID=4".
            Dim par As String = $"m_ID={m_ID}"

            ' GET Schedule/ForMissingDays/GetData. The answer becomes a DataSet, with the same
            ' empty-marker handling as the other readers.
            rValue = MyConnector.apiGET("Schedule/ForMissingDays/GetData", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Parses the body into one clsMyTSp_MissingDays object, not a DataSet.
    ''' </summary>
    Public Function Schedule_GetDaysForMissingDays_API(apiRoot As String, m_ID As Integer) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetDaysForMissingDays_API"
        ' This is a placeholder. The empty-body path returns Nothing rather than this instance.
        Dim mObj As New clsMyTSp_MissingDays

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = $"m_ID={m_ID}"

            rValue = MyConnector.apiGET("Schedule/ForMissingDays/GetDays", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    ' The JSON must match clsMyTSp_MissingDays. Unmatched members keep their
                    ' defaults.
                    mObj = JsonConvert.DeserializeObject(mString, GetType(clsMyTSp_MissingDays))

                    rValue.Result = mObj
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function
    ''' <summary>
    ''' Parses the body into a list with one clsMyTSp_MissingDaysByChannel per channel.
    ''' </summary>
    Public Function Schedule_GetDaysForMissingDaysByChannel_API(apiRoot As String, m_ID As Integer) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetDaysForMissingDaysByChannel_API"
        ' The list starts empty, but the empty-body path returns Nothing, not this list.
        Dim mObj As New List(Of clsMyTSp_MissingDaysByChannel)

        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = $"m_ID={m_ID}"

            rValue = MyConnector.apiGET("Schedule/ForMissingDays/GetDaysByChannel", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    ' The body must be a JSON array. A JSON object here throws a serialization
                    ' exception, which is reported as -9.
                    mObj = JsonConvert.DeserializeObject(mString, GetType(List(Of clsMyTSp_MissingDaysByChannel)))

                    rValue.Result = mObj
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Builds an empty table with 15 typed columns and no rows. Each date column is followed by its
    ''' ticks (Int64) twin. Code that reads columns by index depends on this order.
    ''' </summary>
    Private Function Init_mDT() As DataTable
        Dim rValue As New DataTable
        ' System.Type.GetType with these full names finds the core types, so each column gets a
        ' real type instead of Object.
        rValue.Columns.Add("what", System.Type.GetType("System.String"))
        rValue.Columns.Add("ID", System.Type.GetType("System.Int32"))
        rValue.Columns.Add("ParentID", System.Type.GetType("System.Int32"))
        rValue.Columns.Add("ImageIndex", System.Type.GetType("System.Int32"))
        rValue.Columns.Add("miss_ID", System.Type.GetType("System.String"))
        rValue.Columns.Add("miss_name", System.Type.GetType("System.String"))
        rValue.Columns.Add("miss_m_ID", System.Type.GetType("System.Int32"))
        ' miss_date is column 7 and miss_date_ticks is column 8. The min and max pairs follow at
        ' 11 and 12, and at 13 and 14.
        rValue.Columns.Add("miss_date", System.Type.GetType("System.DateTime"))
        rValue.Columns.Add("miss_date_ticks", System.Type.GetType("System.Int64"))
        rValue.Columns.Add("miss_daysCount", System.Type.GetType("System.Int32"))
        rValue.Columns.Add("miss_missingdaysCount", System.Type.GetType("System.Int32"))
        rValue.Columns.Add("miss_missingdaysMin", System.Type.GetType("System.DateTime"))
        rValue.Columns.Add("miss_missingdaysMinTicks", System.Type.GetType("System.Int64"))
        rValue.Columns.Add("miss_missingdaysMax", System.Type.GetType("System.DateTime"))

        rValue.Columns.Add("miss_missingdaysMaxTicks", System.Type.GetType("System.Int64"))


        Return rValue
    End Function

    ''' <summary>
    ''' Takes no filters, so an empty parameter string is passed.
    ''' </summary>
    Public Function Schedule_GetMonthYear_API(apiRoot As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_GetMonthYear_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = ""

            ' GET Schedule/GetMonthYear. The answer becomes a DataSet.
            rValue = MyConnector.apiGET("Schedule/GetMonthYear", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' mYM is passed as text unchanged. Its format is whatever the service expects.
    ''' </summary>
    Public Function Schedule_Statistics_GetMediaPlans_API(apiRoot As String, cy_ID As Integer, mYM As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_Statistics_GetMediaPlans_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            ' Example: cy_ID 3 and mYM "X1" give "cy_ID=3&YM=X1".
            Dim par As String = $"cy_ID={cy_ID}&YM={mYM}"

            ' GET Schedule/Statistics/GetMediaPlans. A non-empty answer becomes a DataSet.
            rValue = MyConnector.apiGET("Schedule/Statistics/GetMediaPlans", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Same parameters as GetMediaPlans, against the spots endpoint.
    ''' </summary>
    Public Function Schedule_Statistics_GetSpots_API(apiRoot As String, cy_ID As Integer, mYM As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_Statistics_GetMediaPlans_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = $"cy_ID={cy_ID}&YM={mYM}"

            ' GET Schedule/Statistics/GetSpots, with the same query as GetMediaPlans.
            rValue = MyConnector.apiGET("Schedule/Statistics/GetSpots", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Same parameters as GetMediaPlans, against the base statistics endpoint.
    ''' </summary>
    Public Function Schedule_Statistics_GetStatistics_API(apiRoot As String, cy_ID As Integer, mYM As String) As clsActionResult
        Dim rValue As New clsActionResult
        Dim sf As String = "Schedule_Statistics_GetStatistics_API"
        Try
            Dim MyConnector As New clsMyTSpConnector(apiRoot)
            Dim par As String = $"cy_ID={cy_ID}&YM={mYM}"

            ' GET Schedule/Statistics, the base path the two calls above extend.
            rValue = MyConnector.apiGET("Schedule/Statistics", par)
            If rValue.hasError = False Then
                Dim mString As String = Functii.IsNull(rValue.Result, "")
                If mString <> "" Then
                    mString = MyConnector.FormatJSONresponse(mString)
                    Dim mDS As DataSet
                    If mString.Length >= 5 Then
                        If mString.Substring(0, 5) = "empty" Then
                            mString = mString.Remove(0, 5)
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            mDS.Tables(0).Rows(0).Delete()
                        Else
                            mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                        End If
                    Else
                        mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                    End If

                    rValue.Result = mDS
                    rValue.hasError = False
                Else
                    rValue.Result = Nothing
                    rValue.hasError = False
                End If

            Else
                rValue.Result = Nothing
                rValue.hasError = True
            End If

        Catch ex As Exception
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Reads the password policy from the PasswordPolicy endpoint as a DataSet. It is guarded by
    ''' the apiRoot check and takes no parameters.
    ''' </summary>
    Public Function Get_PasswordPolicy_API(apiRoot As String) As clsActionResult

        Dim rValue As New clsActionResult

        Dim sf As String = "Get_PasswordPolicy_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)
                ' The empty second argument means apiGET adds no query parameters.
                rValue = MyConnector.apiGET("PasswordPolicy", "")
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        mString = MyConnector.FormatJSONresponse(mString)
                        Dim mDS As DataSet
                        If mString.Length >= 5 Then
                            If mString.Substring(0, 5) = "empty" Then
                                mString = mString.Remove(0, 5)
                                ' As in Companies_Get_ForCombo_API, a parse failure returns the
                                ' body text itself as ErrorMessage.
                                Try
                                    mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                    mDS.Tables(0).Rows(0).Delete()
                                Catch ex As Exception
                                    rValue.Result = Nothing
                                    rValue.hasError = True
                                    rValue.ErrorNr = -9
                                    rValue.ErrorMessage = mString
                                    Return rValue
                                End Try
                            Else
                                Try
                                    mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                                Catch ex As Exception
                                    rValue.Result = Nothing
                                    rValue.hasError = True
                                    rValue.ErrorNr = -9
                                    rValue.ErrorMessage = mString
                                    Return rValue
                                End Try
                            End If
                        Else
                            Try
                                mDS = JsonConvert.DeserializeObject(mString, GetType(DataSet))
                            Catch ex As Exception
                                rValue.Result = Nothing
                                rValue.hasError = True
                                rValue.ErrorNr = -9
                                rValue.ErrorMessage = mString
                                Return rValue
                            End Try
                        End If

                        ' mDS is set on every path that reaches this point, because each inner
                        ' Catch returns early.
                        rValue.Result = mDS
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function


    ''' <summary>
    ''' Asks the service to write the default policy values and returns the number it reports.
    ''' </summary>
    Public Function Get_PasswordPolicy_InsertDefaultValues_API(apiRoot As String) As clsActionResult
        Dim rValue As New clsActionResult

        Dim sf As String = "Get_PasswordPolicy_InsertDefaultValues_API"
        If Functii.IsDBNullOrNothingOrEmpty(apiRoot) = False Then

            Try
                Dim MyConnector As New clsMyTSpConnector(apiRoot)

                ' A GET triggers the write here. The path segment is spelled InsetDefaultValues
                ' and must match the service route exactly.
                rValue = MyConnector.apiGET("PasswordPolicy/InsetDefaultValues", "")
                If rValue.hasError = False Then
                    Dim mString As String = Functii.IsNull(rValue.Result, "")
                    If mString <> "" Then
                        ' All double quotes are removed before conversion, so a quoted number
                        ' works. Example: "1" becomes 1.
                        rValue.Result = Convert.ToInt32(mString.Replace("""", ""))
                        rValue.hasError = False
                    Else
                        rValue.Result = Nothing
                        rValue.hasError = False
                    End If

                Else
                    rValue.Result = Nothing
                    rValue.hasError = True
                End If

            Catch ex As Exception
                rValue.Result = Nothing
                rValue.hasError = True
                rValue.ErrorNr = -9
                rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, sf)
            End Try
        Else
            rValue.Result = Nothing
            rValue.hasError = True
            rValue.ErrorNr = -9
            rValue.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", sf)
        End If

        Return rValue
    End Function


End Module
