Imports System.Data.SqlClient
Imports DBConnectorMsSQL.clsMSSQL
Imports Newtonsoft.Json
Imports MyTSpAPInetFobjects

''' <summary>
''' Each API function builds a new clsMyTSpConnector for apiRoot, makes one synchronous call and
''' returns a clsActionResult. Exceptions raised during the call are caught and reported with
''' ErrorNr -9. Write calls set Result to 0 on failure, but to Nothing when apiRoot is missing.
''' </summary>
Public Module forMediaPlan


#Region "API"


    ''' <summary>
    ''' Reads the items of one plan channel as a DataSet. On success Result is a DataSet. If the API
    ''' returned no text, Result is Nothing and hasError is False. If the API reported a failure,
    ''' Result is Nothing and hasError is True, and the API's ErrorNr and ErrorMessage are kept
    ''' because oRez is the connector's own result object. On an exception or a missing apiRoot,
    ''' Result is Nothing and ErrorNr is -9.
    ''' </summary>
    Public Function MediaPlan_ItemsGet_API(ByVal apiRoot As String, ByVal mp_ID As Long, ByVal mpc_id As Long) As forIntegration.clsActionResult

        ' oRez starts as a fresh result object, but once apiGET returns, the connector's own
        ' object replaces it. From then on, every later assignment, including those in the Catch
        ' block, writes into the connector's object. Only the missing-apiRoot branch, or an
        ' exception thrown before apiGET returns, fills this first instance.
        Dim oRez As New forIntegration.clsActionResult

        ' FuncName appears only in the ErrorMessage text of the two failure branches below. It
        ' does not reach the request or the returned data.
        Dim FuncName As String = "MediaPlan_ItemsGet_API"
        ' An empty or missing apiRoot is rejected before any connector is created.
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                ' A new connector is built inside each call, and the module keeps no connector
                ' between calls. Calling these functions one after another therefore needs no
                ' set-up order beyond a usable apiRoot.
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)
                ' Both ids are Long values, so they go into the query string as plain digits and
                ' need no escaping. With mp_ID 12 and mpc_id 7 the text is "mp_ID=12&mpc_id=7".
                Dim strvalsGET As String = String.Format("mp_ID={0}&mpc_id={1}", mp_ID, mpc_id)

                ' The connector's result is taken over whole by the next assignment, so the
                ' ErrorNr and ErrorMessage it sets on an API failure reach the caller unchanged.
                ' The failure branch below changes only Result and hasError.
                tmpRezApi = MyTSpComm.apiGET("MediaPlan/Items", strvalsGET)
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    ' A null Result is treated as empty text here, so it lands in the "no data"
                    ' branch below and not in the deserializer.
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    ' Empty text is a valid "no data" answer, so callers must test Result for
                    ' Nothing even when hasError is False.
                    If strDatain <> "" Then
                        ' The formatting step runs before the prefix test, so the "empty" check
                        ' and the deserializer both see the connector's formatted text, not the
                        ' raw response.
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        ' Text shorter than five characters cannot carry the "empty" prefix, and
                        ' Substring(0, 5) would throw on it.
                        If strDatain.Length >= 5 Then
                            ' A response that starts with "empty" holds a data set whose first row
                            ' is not real data. The prefix is cut off, the JSON is read, and the
                            ' first row of the first table is deleted, leaving that table's
                            ' columns in place. If the table has no rows, Rows(0) throws and the
                            ' call reports ErrorNr -9.
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                ' Json.NET reads a DataSet from a JSON object whose property names
                                ' become table names and whose arrays of objects become the rows
                                ' of those tables.
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            ' Text of one to four characters still reaches the deserializer. If it
                            ' is not a valid JSON data set, the throw is caught and the call
                            ' reports ErrorNr -9.
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        ' Result now holds a DataSet instead of the response text, so callers must
                        ' cast Result before they use it.
                        oRez.Result = TmpDTa
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    ' This branch is reached only when the connector already reported hasError
                    ' True. Setting Result to Nothing keeps the raw response text from reaching
                    ' the caller.
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                ' The message reads "E_", then the function name, a colon and the full exception
                ' text including the stack trace.
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            ' No request is made in this branch. Unlike the Catch block, the message text here is
            ' the fixed phrase "apiRoot missing" and not an exception dump.
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' The response handling and Result conventions are the same as in MediaPlan_ItemsGet_API.
    ''' </summary>
    Public Function MediaPlan_Items_SpotsIndex_API(ByVal apiRoot As String, ByVal mpc_id As Long) As forIntegration.clsActionResult

        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_SpotsIndex_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)
                ' Only the channel id is sent. With mpc_id 7 the query text is "mpc_id=7".
                Dim strvalsGET As String = String.Format("mpc_id={0}", mpc_id)

                ' The connector returns its own result object, and it replaces oRez on the next
                ' line, as in MediaPlan_ItemsGet_API.
                tmpRezApi = MyTSpComm.apiGET("MediaPlan/SpotsIndex", strvalsGET)
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    If strDatain <> "" Then
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        If strDatain.Length >= 5 Then
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        oRez.Result = TmpDTa
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' Makes one GET to the UpdateInfo endpoint for item mpi_id and builds no DataSet. With mpi_id
    ''' 42 the path is "MediaPlan/UpdateInfo/42".
    ''' </summary>
    Public Function MediaPlan_UpdateInfo_API(ByVal apiRoot As String, ByVal mpi_id As Long) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_UpdateInfo_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' mpi_id is part of the request path, and no query parameters are sent.
                tmpRezApi = MyTSpComm.apiGET(String.Format("MediaPlan/UpdateInfo/{0}", mpi_id), "")
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    ' Write and status calls return the API's Result unchanged, or 0 when it is
                    ' null.
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    ' On an API failure Result becomes 0, while the ErrorNr and ErrorMessage that
                    ' the connector set stay as they were.
                    oRez.Result = 0
                    oRez.hasError = True
                End If
            Catch ex As Exception
                ' An exception gives Result 0 here. The missing-apiRoot branch below gives Nothing
                ' instead, so callers that test Result need to handle both values.
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' Sends the "received" status for a plan channel with a GET whose query carries the item id,
    ''' the channel id and received_by.
    ''' </summary>
    Public Function MediaPlan_Channels_UpdateStatus_received_API(ByVal apiRoot As String, ByVal mpi_id As Long, ByVal mpc_id As Long, ByVal received_by As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Channels_UpdateStatus_received_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)
                ' The parameters go into the query string of a GET request.
                Dim strvalsGET As String = String.Format("mpi_id={0}&mpc_id={1}&received_by={2}", mpi_id, mpc_id, Uri.EscapeDataString(If(received_by, "")))
                tmpRezApi = MyTSpComm.apiGET("MediaPlan/UpdateStatus_received", strvalsGET)
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' Posts one action entry for a plan channel.
    ''' MediaPlan_Channels_UpdateStatus_broadcastready_API calls this function to log a "broadcast
    ''' ready" entry once its status change succeeds.
    ''' </summary>
    Public Function MediaPlan_Actions_Insert_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal mpc_id As Long, ByVal user_id As Long, ByVal user_email As String, ByVal _action As String, ByVal _file As String, ByVal _notes As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Actions_Insert_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)


                ' The string arguments are copied into the payload as given, with no replacement
                ' of Nothing by empty text. MediaPlan_Item_UpdateImported_API does make that
                ' replacement for its links and email.
                Dim tmpObj As New MyTSpAPInetFobjects.MediaPlanActions_Insert
                tmpObj.mp_id = mp_id
                tmpObj.mpc_id = mpc_id
                tmpObj.user_id = user_id
                tmpObj.user_email = user_email
                tmpObj.action = _action
                tmpObj.file = _file
                tmpObj.notes = _notes

                ' The action entry is posted as a JSON body.
                Dim strObj As String = Newtonsoft.Json.JsonConvert.SerializeObject(tmpObj)
                ' The POST returns the connector's result object, which becomes oRez on the next
                ' line. Its Result is passed on as is, or as 0 when it is null.
                tmpRezApi = MyTSpComm.apiPOST("MediaPlan/Actions_Insert", strObj)
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' The channel id is the last path segment. The response handling is the same as in
    ''' MediaPlan_ItemsGet_API.
    ''' </summary>
    Public Function MediaPlan_GetOne_API(ByVal apiRoot As String, ByVal mpc_id As Long) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_GetOne_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The channel id is the whole last path segment. With mpc_id 7 the request goes to
                ' "MediaPlan/7" with no query text.
                tmpRezApi = MyTSpComm.apiGET(String.Format("MediaPlan/{0}", mpc_id), "")
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    If strDatain <> "" Then
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        If strDatain.Length >= 5 Then
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        oRez.Result = TmpDTa
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Reads the view data of channel mpc_ID with a GET to "MediaPlan/View/{id}". The response
    ''' handling and the Result conventions are the same as in MediaPlan_ItemsGet_API.
    ''' </summary>
    Public Function MediaPlan_View_API(ByVal apiRoot As String, ByVal mpc_ID As Long) As forIntegration.clsActionResult

        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_View_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' With mpc_ID 7 the path is "MediaPlan/View/7", and no query parameters are sent.
                tmpRezApi = MyTSpComm.apiGET(String.Format("MediaPlan/View/{0}", mpc_ID), "")
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    If strDatain <> "" Then
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        If strDatain.Length >= 5 Then
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        oRez.Result = TmpDTa
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function
    ''' <summary>
    ''' Reads the channel items and turns them into a day-by-slot grid. The "empty" prefix handling
    ''' is the same as in MediaPlan_ItemsGet_API.
    ''' </summary>
    Public Function MediaPlan_Items_GridView_API(ByVal apiRoot As String, ByVal mpc_id As Long) As forIntegration.clsActionResult

        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_GridView_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The source rows come from a GET to "MediaPlan/Items_GridView/{id}". With mpc_id
                ' 7 the path is "MediaPlan/Items_GridView/7".
                tmpRezApi = MyTSpComm.apiGET(String.Format("MediaPlan/Items_GridView/{0}", mpc_id), "")
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    If strDatain <> "" Then
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        If strDatain.Length >= 5 Then
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        ' Builds a grid with one row per distinct time slot and program. The
                        ' columns are timeslot, program, then for each calendar day from the first
                        ' to the last mp_date a "dd.MM.yyyy" count column followed by its
                        ' "dd.MM.yyyy_sp" spot-code column, and finally id.
                        Dim tmpDT As New DataSet
                        ' Only the first table is used. It must hold mp_date, mp_starttime,
                        ' mp_endtime, mp_program and mp_spotcode.
                        If IsDatasetUsableAndTableIndexWithRecords(TmpDTa, 0) = True Then
                            ' Compute returns an object that is converted to Date here. If every
                            ' mp_date is null it yields DBNull, the conversion throws and the
                            ' catch reports ErrorNr -9.
                            Dim datafrom As Date = TmpDTa.Tables(0).Compute("MIN(mp_date)", "")
                            ' MIN and MAX both ignore null dates. When only some rows lack
                            ' mp_date, the range is still found, but such a row later throws when
                            ' its date is read in the row loop.
                            Dim datato As Date = TmpDTa.Tables(0).Compute("MAX(mp_date)", "")
                            ' The span is the gap between the earliest and the latest date. For a
                            ' plan that covers a single day it is zero, and the loop below still
                            ' adds one column pair for that day.
                            Dim dateDif As TimeSpan = datato.Subtract(datafrom)
                            ' Convert.ToInt32 rounds the span to the nearest whole day, so dates
                            ' that carry a time of day can shift the number of columns. For 01.03
                            ' to 05.03 the span is 4, the loop below runs from 0 to 4 and adds
                            ' five column pairs.
                            Dim days As Integer = Convert.ToInt32(dateDif.TotalDays)

                            ' The grid is built in its own DataSet, separate from the deserialized
                            ' one, which is used only as input to the loops below.
                            tmpDT.Tables.Add(New DataTable)

                            ' timeslot and program together form the key of a grid row. The loop
                            ' below uses them in the row filter to find an existing row.
                            tmpDT.Tables(0).Columns.Add("timeslot", Type.GetType("System.String"))
                            tmpDT.Tables(0).Columns.Add("program", Type.GetType("System.String"))

                            ' Every day in the range gets a column pair, including days without
                            ' spots, so the date columns stay continuous even when the source has
                            ' gaps.
                            For i As Integer = 0 To days
                                ' Day i is counted from the earliest date, so with datafrom 01.03
                                ' the value i 2 gives the column "03.03.yyyy" and its "_sp"
                                ' partner.
                                Dim colDate As Date = datafrom.AddDays(i)
                                Dim colDateVal As String = colDate.ToString("dd.MM.yyyy")
                                ' The column name is the date text alone. The cell holds the day's
                                ' spot count as a string, such as "3".
                                tmpDT.Tables(0).Columns.Add(String.Format("{0}", colDateVal, Type.GetType("System.String")))

                                ' The same date is formed again for the code column, so each count
                                ' column and its "_sp" column always refer to the same day.
                                colDate = datafrom.AddDays(i)
                                colDateVal = colDate.ToString("dd.MM.yyyy") & "_sp"
                                tmpDT.Tables(0).Columns.Add(String.Format("{0}", colDateVal, Type.GetType("System.String")))
                            Next

                            ' id is added after the date columns, so its position moves with the
                            ' number of days. Look it up by name.
                            tmpDT.Tables(0).Columns.Add("id", Type.GetType("System.Int32"))

                            ' Grid row ids start at 1 and follow the order in which each slot and
                            ' program pair first appears in the source rows.
                            Dim nextID As Integer = 0

                            ' Each source row adds one spot to exactly one day cell of one grid
                            ' row. The first row that has a given slot and program creates that
                            ' grid row.
                            For Each rowDt As DataRow In TmpDTa.Tables(0).Rows
                                ' mp_date must hold a date. A null here cannot convert to Date,
                                ' throws, and the whole call reports ErrorNr -9.
                                Dim spDateDT As Date = rowDt.Item("mp_date")
                                Dim spDateDT_String As String = spDateDT.ToString("dd.MM.yyyy")

                                ' The date is read again only to build the name of the matching
                                ' "_sp" column, and it gives the same day as the count column
                                ' name.
                                spDateDT = rowDt.Item("mp_date")
                                Dim spDateDT_Stringsp As String = spDateDT.ToString("dd.MM.yyyy") & "_sp"

                                ' The slot key is the two parsed times joined by "-". Source rows
                                ' share a grid row only when both times parse to the same text and
                                ' the program matches.
                                Dim spSlot As String = String.Format("{0}-{1}", FunctiiGen.ParseTime(CDbl(rowDt.Item("mp_starttime"))), FunctiiGen.ParseTime(CDbl(rowDt.Item("mp_endtime"))))
                                ' A null mp_program cannot convert to String and throws, which
                                ' ends the whole grid build with ErrorNr -9.
                                Dim spProgram As String = rowDt.Item("mp_program")

                                ' Apostrophes in the program are doubled inside the filter
                                ' because the value sits between single quotes in the filter
                                ' expression. The stored program cell keeps the original text.
                                tmpDT.Tables(0).DefaultView.RowFilter = String.Format("timeslot = '{0}' and program = '{1}'", spSlot, spProgram.Replace("'", "''"))
                                ' No grid row exists yet for this slot and program, so one is
                                ' started with a count of 1 for the spot's day.
                                If tmpDT.Tables(0).DefaultView.Count = 0 Then
                                    Dim newrw As DataRow
                                    newrw = tmpDT.Tables(0).NewRow

                                    ' The counter rises only when a new grid row is made, so ids
                                    ' run 1, 2, 3 with no gaps across the grid.
                                    nextID = nextID + 1
                                    newrw.Item("id") = nextID
                                    newrw.Item("timeslot") = spSlot
                                    newrw.Item("program") = spProgram

                                    ' Every other day cell of the new row stays empty. The branch
                                    ' below tests exactly that emptiness to tell a first spot on a
                                    ' day from a later one.
                                    newrw.Item(spDateDT_String) = "1"
                                    ' A missing spot code is recorded as "*", so the code list
                                    ' keeps one entry per spot.
                                    newrw.Item(spDateDT_Stringsp) = IsNull(rowDt.Item("mp_spotcode"), "*")

                                    ' The new row matches the active filter, so the next source
                                    ' row with the same slot and program finds it through
                                    ' DefaultView and adds to it instead of creating a second row.
                                    tmpDT.Tables(0).Rows.Add(newrw)
                                Else
                                    ' The pair already has a row but no spot on this day yet, so
                                    ' the day's cells are started rather than incremented.
                                    If IsDBNullOrNothingOrEmpty(tmpDT.Tables(0).DefaultView(0).Item(spDateDT_String)) = True Then
                                        ' The day's count cell was empty, so it is set to "1" and
                                        ' not incremented. Its code cell starts fresh with this
                                        ' spot's code, or "*" when the code is missing.
                                        tmpDT.Tables(0).DefaultView(0).Item(spDateDT_String) = "1"
                                        tmpDT.Tables(0).DefaultView(0).Item(spDateDT_Stringsp) = IsNull(rowDt.Item("mp_spotcode"), "*")
                                    Else
                                        ' The count cell holds text. It is parsed, incremented and
                                        ' written back, so "2" becomes "3", and the code cell
                                        ' gains "+" and the new code.
                                        Dim cNRX As Integer = Convert.ToInt32(tmpDT.Tables(0).DefaultView(0).Item(spDateDT_String)) + 1
                                        tmpDT.Tables(0).DefaultView(0).Item(spDateDT_String) = cNRX.ToString
                                        Dim cspcde As String = ""
                                        cspcde = tmpDT.Tables(0).DefaultView(0).Item(spDateDT_Stringsp)
                                        ' The code cell keeps one entry per spot in the order the
                                        ' source rows arrive. Three spots with codes A, B and A
                                        ' give "A+B+A" before the compression pass below.
                                        cspcde += "+" & IsNull(rowDt.Item("mp_spotcode"), "*")
                                        tmpDT.Tables(0).DefaultView(0).Item(spDateDT_Stringsp) = cspcde
                                    End If
                                End If

                            Next
                            ' Clears the filter so that the returned table's DefaultView shows
                            ' every grid row again.
                            tmpDT.Tables(0).DefaultView.RowFilter = ""

                            ' This second pass compresses each spot-code cell by counting repeated
                            ' codes.
                            For Each rowDt As DataRow In tmpDT.Tables(0).Rows
                                For Each fildDT As DataColumn In tmpDT.Tables(0).Columns
                                    ' Only the per-day code columns have "_sp" in their name. The
                                    ' count, timeslot, program and id columns are left as they
                                    ' are.
                                    If fildDT.ColumnName.IndexOf("_sp") <> -1 Then
                                        ' Days without any spot leave their code cells empty.
                                        ' Those cells are skipped, so they stay empty in the
                                        ' returned grid instead of becoming an empty string.
                                        If IsDBNullOrNothingOrEmpty(rowDt.Item(fildDT.ColumnName)) = False Then
                                            Dim spsp As String = ""
                                            spsp = rowDt.Item(fildDT.ColumnName)

                                            ' For example, "A+B+A" splits into A twice and B once
                                            ' and is rebuilt as "2*A+B". A code seen once is
                                            ' written bare; a repeated code is written as its
                                            ' count, then "*", then the code.
                                            Dim splsp() As String = spsp.Split("+"c)
                                            ' The dictionary counts how often each code appears in
                                            ' one cell. Equal codes are merged wherever they stand
                                            ' in the "+" list, so "A+B+A" counts A twice and B
                                            ' once.
                                            Dim dictCH As New Dictionary(Of String, Integer)
                                            For Each chcstr As String In splsp
                                                If dictCH.ContainsKey(chcstr) = False Then
                                                    dictCH.Add(chcstr, 1)
                                                Else
                                                    dictCH(chcstr) += 1
                                                End If
                                            Next

                                            spsp = ""
                                            For Each kvp As KeyValuePair(Of String, Integer) In dictCH
                                                ' A code with a count of 1 keeps its plain form, so
                                                ' a cell with a single spot such as "A" comes out
                                                ' unchanged after compression.
                                                If kvp.Value = 1 Then
                                                    If spsp = "" Then
                                                        spsp = kvp.Key
                                                    Else
                                                        spsp += String.Format("+{0}", kvp.Key)
                                                    End If
                                                Else
                                                    If spsp = "" Then
                                                        ' A repeated missing code comes out as, for example,
                                                        ' "2**", because the placeholder itself is "*".
                                                        spsp = String.Format("{1}*{0}", kvp.Key, kvp.Value)
                                                    Else
                                                        spsp += String.Format("+{1}*{0}", kvp.Key, kvp.Value)
                                                    End If
                                                End If
                                            Next

                                            ' The compressed text replaces the original code list
                                            ' in place. The count column for the same day still
                                            ' holds the total number of spots, such as "3" for
                                            ' "2*A+B".
                                            rowDt.Item(fildDT.ColumnName) = spsp
                                        End If
                                    End If
                                Next

                            Next

                        Else
                            ' No source rows means no grid: Result is Nothing while hasError stays
                            ' False.
                            tmpDT = Nothing
                        End If

                        ' On this path Result holds the grid DataSet, whose single table has no
                        ' name, or Nothing when the source had no rows.
                        oRez.Result = tmpDT
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Reads channel data for comparison with a GET to "MediaPlan/ViewForCompare/{id}". The
    ''' response handling and the Result conventions are the same as in MediaPlan_ItemsGet_API.
    ''' </summary>
    Public Function MediaPlan_ViewForCompare_API(ByVal apiRoot As String, ByVal mpc_ID As Long) As forIntegration.clsActionResult

        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_ViewForCompare_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim tmpRezApi As forIntegration.clsActionResult
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' With mpc_ID 7 the path is "MediaPlan/ViewForCompare/7", and no query parameters
                ' are sent.
                tmpRezApi = MyTSpComm.apiGET(String.Format("MediaPlan/ViewForCompare/{0}", mpc_ID), "")
                oRez = tmpRezApi

                If oRez.hasError = False Then
                    Dim strDatain As String = IsNull(oRez.Result, "")
                    If strDatain <> "" Then
                        strDatain = MyTSpComm.FormatJSONresponse(strDatain)
                        Dim TmpDTa As DataSet
                        If strDatain.Length >= 5 Then
                            If strDatain.Substring(0, 5) = "empty" Then
                                strDatain = strDatain.Remove(0, 5)
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                                TmpDTa.Tables(0).Rows(0).Delete()
                            Else
                                TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                            End If
                        Else
                            TmpDTa = JsonConvert.DeserializeObject(Of DataSet)(strDatain)
                        End If

                        oRez.Result = TmpDTa
                        oRez.hasError = False
                    Else
                        oRez.Result = Nothing
                        oRez.hasError = False
                    End If
                Else
                    oRez.Result = Nothing
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = Nothing
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If

        Return oRez
    End Function

    ''' <summary>
    ''' Posts the import state of one plan item, mp_id, together with its two import links, which
    ''' both get the mMyTSpID prefix. withUpdateInfo and user_email are passed on to the API
    ''' unchanged.
    ''' </summary>
    Public Function MediaPlan_Item_UpdateImported_API(ByVal apiRoot As String, ByVal mMyTSpID As Integer, ByVal mp_id As Long, ByVal mp_imported As Integer, ByVal mp_import_link As String,
                                        ByVal mp_import_link_ct As String, ByVal withUpdateInfo As Boolean, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_SpotsIndex"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The payload is a MediaPlanItemUpdate object, serialized to JSON below and sent
                ' as the POST body.
                Dim mdpitem As New MediaPlanItemUpdate
                mdpitem.mp_id = mp_id
                mdpitem.mp_imported = mp_imported
                ' Each import link is stored as mMyTSpID, then "|", then the link text. With
                ' mMyTSpID 3 and link "abc" the value is "3|abc"; a null link gives "3|".
                mdpitem.mp_import_link = String.Format("{0}|{1}", mMyTSpID, IsNull(mp_import_link, ""))
                ' The second link gets the same "mMyTSpID|" prefix as the first. With mMyTSpID 3
                ' and a null mp_import_link_ct the value is "3|".
                mdpitem.mp_import_link_ct = String.Format("{0}|{1}", mMyTSpID, IsNull(mp_import_link_ct, ""))
                mdpitem.withUpdateInfo = withUpdateInfo
                ' A Nothing user_email is sent as empty text, so the payload never carries a null
                ' email.
                mdpitem.user_email = IsNull(user_email, "")

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' The connector's result object is assigned straight to oRez, with no temporary
                ' variable, so its ErrorNr and ErrorMessage reach the caller unchanged.
                oRez = MyTSpComm.apiPOST("MediaPlan/Item/UpdateImported", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Creates one plan item from media data by posting every given field once to
    ''' "MediaPlan/Item/InsertFromMedia". The payload's mp_ID is not set here.
    ''' </summary>
    Public Function MediaPlan_Item_InsertFromMedia_API(ByVal apiRoot As String, ByVal mp_import_link As String, ByVal mp_import_link_ct As String,
                                       ByVal mp_date As Date, ByVal mp_starttime As Decimal, ByVal mp_endtime As Decimal,
                                       ByVal mp_program As String, ByVal mp_spotname As String, ByVal mp_spotduration As Integer, ByVal mp_spotcode As String, ByVal mp_broadcast_id As String, ByVal mp_notes As String,
                                       ByVal mp_pib As String, ByVal mp_tail As Integer, ByVal mp_tail_notes As String,
                                       ByVal mp_choose_break As Integer, ByVal mp_solospot As Integer, ByVal mp_splitscreen As Integer, ByVal mp_graphicinsertion As Integer, ByVal mp_nonpremiumprog As Integer,
                                       ByVal mp_marker As String, ByVal withUpdateInfo As Boolean, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_SpotsIndex"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' MediaPlanItemFromMedia is the payload type shared with
                ' MediaPlan_Item_UpdateFromMedia_API. Only that update variant fills mp_ID.
                Dim mdpitem As New MediaPlanItemFromMedia
                ' Unlike MediaPlan_Item_UpdateImported_API, the links are sent as given, without
                ' the mMyTSpID prefix.
                mdpitem.mp_import_link = mp_import_link
                mdpitem.mp_import_link_ct = mp_import_link_ct


                ' mp_date is passed as a Date, and both times are passed as Decimal values
                ' straight from the caller, with no conversion from text as in
                ' MediaPlan_Insert_item_API.
                mdpitem.mp_date = mp_date
                mdpitem.mp_starttime = mp_starttime
                mdpitem.mp_endtime = mp_endtime
                mdpitem.mp_program = mp_program
                mdpitem.mp_spotname = mp_spotname
                mdpitem.mp_spotduration = mp_spotduration
                mdpitem.mp_spotcode = mp_spotcode
                mdpitem.mp_broadcast_id = mp_broadcast_id

                mdpitem.mp_notes = mp_notes
                mdpitem.mp_pib = mp_pib
                mdpitem.mp_tail = mp_tail
                mdpitem.mp_tail_notes = mp_tail_notes
                mdpitem.mp_choose_break = mp_choose_break
                mdpitem.mp_solospot = mp_solospot
                mdpitem.mp_splitscreen = mp_splitscreen
                mdpitem.mp_graphicinsertion = mp_graphicinsertion
                mdpitem.mp_nonpremiumprog = mp_nonpremiumprog
                mdpitem.mp_marker = mp_marker

                mdpitem.withUpdateInfo = withUpdateInfo
                ' user_email is copied without the null replacement that
                ' MediaPlan_Item_UpdateImported_API applies.
                mdpitem.user_email = user_email

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' As in the other write calls, the API's Result is returned unchanged on success,
                ' or 0 when it is null.
                oRez = MyTSpComm.apiPOST("MediaPlan/Item/InsertFromMedia", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Updates the plan item mp_ID from media data. The fields are the same as in
    ''' MediaPlan_Item_InsertFromMedia_API, and the endpoint is "MediaPlan/Item/UpdateFromMedia".
    ''' </summary>
    Public Function MediaPlan_Item_UpdateFromMedia_API(ByVal apiRoot As String, ByVal mp_ID As Long, ByVal mp_import_link As String, ByVal mp_import_link_ct As String,
                                       ByVal mp_date As Date, ByVal mp_starttime As Decimal, ByVal mp_endtime As Decimal,
                                       ByVal mp_program As String, ByVal mp_spotname As String, ByVal mp_spotduration As Integer, ByVal mp_spotcode As String, ByVal mp_broadcast_id As String, ByVal mp_notes As String,
                                       ByVal mp_pib As String, ByVal mp_tail As Integer, ByVal mp_tail_notes As String,
                                       ByVal mp_choose_break As Integer, ByVal mp_solospot As Integer, ByVal mp_splitscreen As Integer, ByVal mp_graphicinsertion As Integer, ByVal mp_nonpremiumprog As Integer,
                                       ByVal mp_marker As String, ByVal withUpdateInfo As Boolean, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_SpotsIndex"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                Dim mdpitem As New MediaPlanItemFromMedia
                ' This payload carries mp_ID, which the insert variant leaves at its default.
                mdpitem.mp_ID = mp_ID
                mdpitem.mp_import_link = mp_import_link
                mdpitem.mp_import_link_ct = mp_import_link_ct


                mdpitem.mp_date = mp_date
                mdpitem.mp_starttime = mp_starttime
                mdpitem.mp_endtime = mp_endtime
                mdpitem.mp_program = mp_program
                mdpitem.mp_spotname = mp_spotname
                mdpitem.mp_spotduration = mp_spotduration
                mdpitem.mp_spotcode = mp_spotcode
                mdpitem.mp_broadcast_id = mp_broadcast_id

                mdpitem.mp_notes = mp_notes
                mdpitem.mp_pib = mp_pib
                mdpitem.mp_tail = mp_tail
                mdpitem.mp_tail_notes = mp_tail_notes
                mdpitem.mp_choose_break = mp_choose_break
                mdpitem.mp_solospot = mp_solospot
                mdpitem.mp_splitscreen = mp_splitscreen
                mdpitem.mp_graphicinsertion = mp_graphicinsertion
                mdpitem.mp_nonpremiumprog = mp_nonpremiumprog
                mdpitem.mp_marker = mp_marker

                mdpitem.withUpdateInfo = withUpdateInfo
                mdpitem.user_email = user_email

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' The same field set as the insert variant goes to the update endpoint, and it is
                ' told apart from an insert only by the endpoint and the mp_ID field.
                oRez = MyTSpComm.apiPOST("MediaPlan/Item/UpdateFromMedia", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function

    ''' <summary>
    ''' Creates a plan header from cy_id, cmp_id, adv_id and user_id with one POST. The returned
    ''' Result is the API's Result, or 0 when it is null.
    ''' </summary>
    Public Function MediaPlan_Insert_API(ByVal apiRoot As String, ByVal cy_id As Long, ByVal cmp_id As Long, ByVal adv_id As Long, ByVal user_id As Long) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Insert_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                Dim mdpitem As New clsMediaPlan_Insert
                mdpitem.cy_id = cy_id
                mdpitem.cmp_id = cmp_id
                mdpitem.adv_id = adv_id
                mdpitem.user_id = user_id

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' The four ids are serialized as one JSON object from clsMediaPlan_Insert and
                ' posted to "MediaPlan/Insert".
                oRez = MyTSpComm.apiPOST("MediaPlan/Insert", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Adds channel ch_id to plan mp_id with one POST to "MediaPlan/InsertChannel". The Result
    ''' conventions are those of the other write calls.
    ''' </summary>
    Public Function MediaPlan_Channels_Insert_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal ch_id As Long, ByVal user_id As Long) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Channels_Insert_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                Dim mdpitem As New clsMediaPlan_Insert_Channel
                mdpitem.mp_id = mp_id
                mdpitem.ch_id = ch_id
                mdpitem.user_id = user_id

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' The payload is a clsMediaPlan_Insert_Channel object holding mp_id, ch_id and
                ' user_id, serialized to JSON.
                oRez = MyTSpComm.apiPOST("MediaPlan/InsertChannel", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Posts one row and, on success, writes the new id and "saved" back into that same row, so the
    ''' caller's table changes in place. The row needs date, starttime, endtime and the other
    ''' columns read below, plus id and status. A missing column throws and is reported as ErrorNr
    ''' -9.
    ''' </summary>
    Public Function MediaPlan_Insert_item_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal ch_id As Long, ByVal mpc_id As Long, ByVal link_to_past As Long, ByRef row As DataRow, ByVal marker As String, ByVal user_id As Long, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Insert_item_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The payload fields are filled in the same way as each entry of the batch in
                ' MediaPlan_Insert_items_API, except that this payload carries no rowID.
                Dim mdpitem As New clsMediaPlan_Insert_Item
                ' The plan id parameter goes into the payload's mpi_id field.
                mdpitem.mpi_id = mp_id
                mdpitem.ch_id = ch_id

                ' sourceid may be null and is then sent as empty text. A table without a sourceid
                ' column throws, and the call reports ErrorNr -9.
                mdpitem.mp_source_id = IsNull(row("sourceid"), "")

                mdpitem.mpc_id = mpc_id
                mdpitem.mp_link_to_past = IsNull(link_to_past, "")

                ' Year and month come from the same date that fills mp_date, so the three values
                ' always agree.
                mdpitem.mp_year = CDate(row.Item("date")).Year
                mdpitem.mp_month = CDate(row.Item("date")).Month

                mdpitem.created_by_u_id = user_id
                mdpitem.created_by = user_email

                ' CDate converts the date cell. A null or non-date value throws, and the error is
                ' reported as ErrorNr -9.
                mdpitem.mp_date = CDate(row.Item("date"))
                ' The time text has its colon replaced by a dot and is then parsed with the
                ' current culture. Where "." is the decimal separator, "08:30" becomes 8.3 and
                ' "08:05" becomes 8.05, so minutes turn into hundredths. A null cell throws in
                ' CStr.
                mdpitem.mp_starttime = Convert.ToDouble(CStr(row.Item("starttime")).Replace(":"c, "."c))
                mdpitem.mp_endtime = Convert.ToDouble(CStr(row.Item("endtime")).Replace(":"c, "."c))
                mdpitem.mp_program = IsNull(row.Item("program"), "")
                mdpitem.mp_spotname = IsNull(row.Item("spotname"), "")
                ' Numeric columns fall back to 0 and text columns fall back to empty text when a
                ' cell is null, so no payload field is left unset because of a null cell.
                mdpitem.mp_spotduration = IsNull(row.Item("spotduration"), 0)
                mdpitem.mp_spotcode = IsNull(row.Item("spotcode"), "")
                mdpitem.mp_broadcast_id = IsNull(row.Item("broadcast_id"), "")
                mdpitem.mp_notes = IsNull(row.Item("notes"), "")
                mdpitem.mp_buying_rtg = IsNull(row.Item("buyingrtg"), 0)
                mdpitem.mp_buying_grp = IsNull(row.Item("buyinggrp"), 0)
                mdpitem.mp_rtg = IsNull(row.Item("rtg"), 0)
                mdpitem.mp_trp = IsNull(row.Item("trp"), 0)
                mdpitem.mp_pib = IsNull(row.Item("positioninbreak"), "")
                mdpitem.mp_tail = IsNull(row.Item("tail"), 0)
                mdpitem.mp_tail_notes = IsNull(row.Item("tailnotes"), "")
                mdpitem.mp_choose_break = IsNull(row.Item("choosebreak"), 0)
                mdpitem.mp_solospot = IsNull(row.Item("solospot"), 0)
                mdpitem.mp_splitscreen = IsNull(row.Item("splitscreen"), 0)
                mdpitem.mp_graphicinsertion = IsNull(row.Item("graphicinsertion"), 0)
                mdpitem.mp_nonpremiumprog = IsNull(row.Item("nonpremiumprog"), 0)
                mdpitem.mp_marker = IsNull(marker, "")

                Dim strData As String = JsonConvert.SerializeObject(mdpitem)
                ' The POST is made only after every field has been read. A missing column or a bad
                ' value therefore throws before any request is sent.
                oRez = MyTSpComm.apiPOST("MediaPlan/InsertItem", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                    ' row("id") receives whatever the API returned as Result, or 0 if it returned
                    ' nothing.
                    row("id") = oRez.Result
                    ' id and status are written only on success. On an API failure or an exception
                    ' the row keeps its earlier values.
                    row("status") = "saved"
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Sends every row of mDTmediaplan in one POST and writes each item's returned status back into
    ''' the table. The table needs the columns read below plus a status column.
    ''' </summary>
    Public Function MediaPlan_Insert_items_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal ch_id As Long, ByVal mpc_id As Long, ByVal link_to_past As Long, ByRef mDTmediaplan As DataTable, ByVal marker As String, ByVal user_id As Long, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Insert_items_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)
                ' All rows are collected into this one object and sent together, so the whole
                ' table costs a single POST.
                Dim MyTSitem As New clsMediaPlan_Insert_Items
                Dim tmpo As New clsMediaPlan_Insert_Item
                ' With an empty table the loop adds nothing, and an empty items list is still
                ' posted.
                For i As Integer = 0 To mDTmediaplan.Rows.Count - 1
                    Dim row As DataRow = mDTmediaplan.Rows(i)
                    ' A new item object is made on each pass, so every list entry holds its own
                    ' row's values and not a shared instance.
                    tmpo = New clsMediaPlan_Insert_Item
                    ' id is sent as 0 for every entry, and the response handling below reads back
                    ' only rowID and status.
                    tmpo.id = 0
                    ' rowID carries the row's index so the response can be matched back to its
                    ' row. The table must keep its row order until the response has been applied.
                    tmpo.rowID = i
                    tmpo.mpi_id = mp_id
                    tmpo.ch_id = ch_id

                    tmpo.mp_source_id = IsNull(row("sourceid"), "")

                    tmpo.mpc_id = mpc_id
                    ' link_to_past is a Long and is sent for every row with the same value.
                    tmpo.mp_link_to_past = IsNull(link_to_past, "")

                    tmpo.mp_year = CDate(row.Item("date")).Year
                    tmpo.mp_month = CDate(row.Item("date")).Month

                    tmpo.created_by_u_id = user_id
                    tmpo.created_by = user_email

                    tmpo.mp_date = CDate(row.Item("date"))
                    tmpo.mp_starttime = Convert.ToDouble(CStr(row.Item("starttime")).Replace(":"c, "."c))
                    tmpo.mp_endtime = Convert.ToDouble(CStr(row.Item("endtime")).Replace(":"c, "."c))
                    tmpo.mp_program = IsNull(row.Item("program"), "")
                    tmpo.mp_spotname = IsNull(row.Item("spotname"), "")
                    tmpo.mp_spotduration = IsNull(row.Item("spotduration"), 0)
                    tmpo.mp_spotcode = IsNull(row.Item("spotcode"), "")
                    tmpo.mp_broadcast_id = IsNull(row.Item("broadcast_id"), "")
                    tmpo.mp_notes = IsNull(row.Item("notes"), "")
                    tmpo.mp_buying_rtg = IsNull(row.Item("buyingrtg"), 0)
                    tmpo.mp_buying_grp = IsNull(row.Item("buyinggrp"), 0)
                    tmpo.mp_rtg = IsNull(row.Item("rtg"), 0)
                    tmpo.mp_trp = IsNull(row.Item("trp"), 0)
                    tmpo.mp_pib = IsNull(row.Item("positioninbreak"), "")
                    tmpo.mp_tail = IsNull(row.Item("tail"), 0)
                    tmpo.mp_tail_notes = IsNull(row.Item("tailnotes"), "")
                    tmpo.mp_choose_break = IsNull(row.Item("choosebreak"), 0)
                    tmpo.mp_solospot = IsNull(row.Item("solospot"), 0)
                    tmpo.mp_splitscreen = IsNull(row.Item("splitscreen"), 0)
                    tmpo.mp_graphicinsertion = IsNull(row.Item("graphicinsertion"), 0)
                    tmpo.mp_nonpremiumprog = IsNull(row.Item("nonpremiumprog"), 0)
                    tmpo.mp_marker = IsNull(marker, "")

                    ' The items are added in table order, so the rowID of entry n is n.
                    MyTSitem.items.Add(tmpo)
                Next


                Dim strData As String = JsonConvert.SerializeObject(MyTSitem)
                ' The entire table is serialized into the POST body at once. A large table
                ' therefore becomes one large request.
                oRez = MyTSpComm.apiPOST("MediaPlan/InsertItems", strData)

                If oRez.hasError = False Then
                    ' The response text is kept as Object and converted with CStr in the steps
                    ' below.
                    Dim strDatain As Object = oRez.Result
                    ' The response text goes through the connector's formatting and is read back
                    ' as the same item-list type that was sent.
                    strDatain = MyTSpComm.FormatJSONresponse(CStr(strDatain))
                    ' The response is read as the same container type that was sent. Only items
                    ' that appear in the reply have their status written back.
                    Dim tmpTSARic As clsMediaPlan_Insert_Items = JsonConvert.DeserializeObject(Of clsMediaPlan_Insert_Items)(CStr(strDatain))
                    ' Each returned rowID is used as an index into mDTmediaplan.Rows. A rowID
                    ' outside the table throws after the POST has already succeeded, and the call
                    ' then reports ErrorNr -9.
                    For Each rico As clsMediaPlan_Insert_Item In tmpTSARic.items
                        ' Rows whose rowID does not come back in the reply keep their old status.
                        ' A missing status column throws, and the call reports ErrorNr -9.
                        mDTmediaplan.Rows(CInt(rico.rowID))("status") = rico.status
                    Next

                    ' Result is 1 whenever the call succeeds, whatever the per-item statuses are.
                    ' Failures of single items show only in the status column. Unlike the
                    ' single-item insert, the id column is not written here.
                    oRez.Result = 1
                    oRez.hasError = False

                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Posts channel mpc_id and fromDate, with the user id and email, to
    ''' "MediaPlan/Items/DeleteOrMarkAsDeleted". The returned Result is the API's Result, or 0 when
    ''' it is null.
    ''' </summary>
    Public Function MediaPlan_Items_DeleteOrMarkAsDeleted_API(ByVal apiRoot As String, ByVal mpc_id As Long, ByVal user_id As Long, ByVal user_email As String, ByVal fromDate As Date) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_DeleteOrMarkAsDeleted_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The payload is built from a clsMediaPlan_Items_DeleteOrMarkAsDeleted object.
                ' fromDate is sent as a Date value and turned into text by Json.NET during
                ' serialization.
                Dim tmpItem As New clsMediaPlan_Items_DeleteOrMarkAsDeleted()
                tmpItem.mpc_id = mpc_id
                tmpItem.fromDate = fromDate
                tmpItem.user_id = user_id
                tmpItem.user_email = user_email

                Dim strData As String = JsonConvert.SerializeObject(tmpItem)
                oRez = MyTSpComm.apiPOST("MediaPlan/Items/DeleteOrMarkAsDeleted", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Works like MediaPlan_Items_DeleteOrMarkAsDeleted_API, with an upper date bound added.
    ''' </summary>
    Public Function MediaPlan_Items_DeleteOrMarkAsDeletedBetween_API(ByVal apiRoot As String, ByVal mpc_id As Long, ByVal user_id As Long, ByVal user_email As String, ByVal fromDate As Date, ByVal toDate As Date) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_DeleteOrMarkAsDeletedBetween_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The Between payload type adds toDate to the fields of the single-bound version.
                ' Both bounds are sent as given.
                Dim tmpItem As New clsMediaPlan_Items_DeleteOrMarkAsDeletedBetween()
                tmpItem.mpc_id = mpc_id
                tmpItem.fromDate = fromDate
                tmpItem.toDate = toDate
                tmpItem.user_id = user_id
                tmpItem.user_email = user_email

                Dim strData As String = JsonConvert.SerializeObject(tmpItem)
                ' This endpoint joins Items and the action name with "_" and not "/" as the
                ' single-bound version does.
                oRez = MyTSpComm.apiPOST("MediaPlan/Items_DeleteOrMarkAsDeletedBetween", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Posts the item id mp_id, with the user id and email, to "MediaPlan/Items/DeleteOne". Only
    ''' that one item id goes into the payload.
    ''' </summary>
    Public Function MediaPlan_Items_DeleteOne_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal user_id As Long, ByVal user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_DeleteOne_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                Dim tmpitem As New clsMediaPlan_Items_DeleteOne()
                tmpitem.mp_id = mp_id
                tmpitem.user_id = user_id
                tmpitem.user_email = user_email

                ' The payload from clsMediaPlan_Items_DeleteOne carries only mp_id and the user
                ' fields, so the channel is not part of this request.
                Dim strData As String = JsonConvert.SerializeObject(tmpitem)
                oRez = MyTSpComm.apiPOST("MediaPlan/Items/DeleteOne", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function

    ''' <summary>
    ''' Posts spot name, duration, code and broadcast id for channel mpc_id to
    ''' "MediaPlan/Update_broadcast_id". The arguments are passed without any null replacement.
    ''' </summary>
    Public Function MediaPlan_Items_Update_broadcast_id_API(ByVal apiRoot As String, ByVal mpc_id As Long, ByVal _mp_spotname As String, ByVal _mp_spotduration As Integer, ByVal _mp_spotcode As String, ByVal _mp_broadcast_id As String, ByVal _user_id As Long, ByVal _user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_Update_broadcast_id_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' Every field is copied straight from the arguments. A Nothing string goes into
                ' the serialized payload as it is.
                Dim tmpobj As New clsMediaPlan_Items_Update_broadcast_id
                tmpobj.mpc_id = mpc_id
                tmpobj.mp_spotname = _mp_spotname
                tmpobj.mp_spotduration = _mp_spotduration
                tmpobj.mp_spotcode = _mp_spotcode
                tmpobj.mp_broadcast_id = _mp_broadcast_id
                tmpobj.user_id = _user_id
                tmpobj.user_email = _user_email

                Dim strData As String = JsonConvert.SerializeObject(tmpobj)
                oRez = MyTSpComm.apiPOST("MediaPlan/Update_broadcast_id", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Sends the same payload type and fields as MediaPlan_Items_Update_broadcast_id_API. Only the
    ''' endpoint differs.
    ''' </summary>
    Public Function MediaPlan_Items_Update_spots_by_code_API(ByVal apiRoot As String, ByVal mpc_id As Long, ByVal _mp_spotname As String, ByVal _mp_spotduration As Integer, ByVal _mp_spotcode As String, ByVal _mp_broadcast_id As String, ByVal _user_id As Long, ByVal _user_email As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Items_Update_spots_by_code_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The payload object type is the one used by
                ' MediaPlan_Items_Update_broadcast_id_API, so both endpoints receive JSON of the
                ' same shape.
                Dim tmpobj As New clsMediaPlan_Items_Update_broadcast_id
                tmpobj.mpc_id = mpc_id
                tmpobj.mp_spotname = _mp_spotname
                tmpobj.mp_spotduration = _mp_spotduration
                tmpobj.mp_spotcode = _mp_spotcode
                tmpobj.mp_broadcast_id = _mp_broadcast_id
                tmpobj.user_id = _user_id
                tmpobj.user_email = _user_email

                Dim strData As String = JsonConvert.SerializeObject(tmpobj)
                ' The endpoint path is the only part of the request that differs from the
                ' broadcast-id update.
                oRez = MyTSpComm.apiPOST("MediaPlan/Update_spots_by_code", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Sets channel mpc_id to broadcast ready and then logs that change. mpi_id and user_email do
    ''' not go into the status payload and are used only for the log call.
    ''' </summary>
    Public Function MediaPlan_Channels_UpdateStatus_broadcastready_API(ByVal apiRoot As String, ByVal mpi_id As Long, ByVal mpc_id As Long, ByVal user_id As Long, ByVal user_email As String) As forIntegration.clsActionResult
        ' The status sent is always 1.
        Dim status As Integer = 1
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Channels_UpdateStatus_broadcastready_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' The payload holds mpc_id, the fixed status and user_id.
                Dim tmpObj As New clsMediaPlan_Channels_UpdateStatus_broadcastready
                tmpObj.mpc_id = mpc_id
                tmpObj.status = status
                tmpObj.user_id = user_id

                Dim strData As String = JsonConvert.SerializeObject(tmpObj)
                oRez = MyTSpComm.apiPOST("MediaPlan/Channels/UpdateStatus_broadcastready", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False

                    ' Once the status change succeeds, a "broadcast ready" action is logged
                    ' through MediaPlan_Actions_Insert_API. Its outcome does not change the
                    ' returned result. user_email is used only for that log entry.
                    Dim Result2 As Integer
                    ' mpi_id is passed as the mp_id of the action entry. The Result of the log
                    ' call is converted to Integer here, so a Result that does not convert throws
                    ' inside this Try. The call then reports ErrorNr -9, although the status
                    ' change has already been made.
                    Result2 = MediaPlan_Actions_Insert_API(apiRoot, mpi_id, mpc_id, user_id, user_email, "broadcast ready", "", "").Result


                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' Posts mpi_id and mpc_id to "MediaPlan/Channels/Delete". The Result conventions are those of
    ''' the other write calls.
    ''' </summary>
    Public Function MediaPlan_Channels_Delete_API(ByVal apiRoot As String, ByVal mpi_id As Long, ByVal mpc_id As Long) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_Channels_Delete_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                Dim tmpObj As New clsMediaPlan_Channels_Delete
                tmpObj.mpi_id = mpi_id
                tmpObj.mpc_id = mpc_id

                ' The payload is a clsMediaPlan_Channels_Delete object carrying the two ids,
                ' serialized to JSON.
                Dim strData As String = JsonConvert.SerializeObject(tmpObj)
                oRez = MyTSpComm.apiPOST("MediaPlan/Channels/Delete", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If
            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function
    ''' <summary>
    ''' The field name and the value are both sent as text, and any conversion is left to the API.
    ''' </summary>
    Public Function MediaPlan_items_update_field_API(ByVal apiRoot As String, ByVal mp_id As Long, ByVal mField As String, ByVal mFieldValue As String) As forIntegration.clsActionResult
        Dim oRez As New forIntegration.clsActionResult

        Dim FuncName As String = "MediaPlan_items_update_field_API"
        If IsDBNullOrNothingOrEmpty(apiRoot) = False Then
            Try
                Dim MyTSpComm As New clsMyTSpConnector(apiRoot)

                ' mField names the column to change and mFieldValue carries the new text. Both are
                ' copied into the payload without checks here.
                Dim tmpObj As New clsMediaPlan_Items_Update_Field
                tmpObj.mp_id = mp_id
                tmpObj.mField = mField
                tmpObj.mFieldValue = mFieldValue

                Dim strData As String = JsonConvert.SerializeObject(tmpObj)
                oRez = MyTSpComm.apiPOST("MediaPlan/Items/Update_Field", strData)

                If oRez.hasError = False Then
                    oRez.Result = IsNull(oRez.Result, 0)
                    oRez.hasError = False
                Else
                    oRez.Result = 0
                    oRez.hasError = True
                End If

            Catch ex As Exception
                oRez.Result = 0
                oRez.hasError = True
                oRez.ErrorNr = -9
                oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString, FuncName)
            End Try
        Else
            oRez.Result = Nothing
            oRez.hasError = True
            oRez.ErrorNr = -9
            oRez.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", FuncName)
        End If
        Return oRez
    End Function

#End Region


    Public Function MediaPlan_Update(ByVal mConnectionString As String,
                           ByVal mp_id As Long, ByVal cy_id As Long, ByVal cmp_id As Long, ByVal adv_id As Long,
                           ByVal ch_id As Long, ByVal mpc_id As Long, ByVal mpc_notes As String, ByVal user_id As Long) As Integer

        Dim tmpValue As Integer = 0
        ' The command and the connection are created before the Try, so the Finally block can
        ' dispose of them on every path, even when Open fails.
        Dim mCommand As New SqlCommand
        Dim myConnection As New SqlConnection

        Try
            ' A bad connection string or an unreachable server throws here. The Catch then makes
            ' the function return -9.
            myConnection.ConnectionString = mConnectionString
            myConnection.Open()

            mCommand.CommandText = "prc_mediaplan_update"
            mCommand.CommandType = CommandType.StoredProcedure
            mCommand.Connection = myConnection
            ' A timeout of 0 lets the command run without a time limit.
            mCommand.CommandTimeout = 0

            Dim oParam00 As SqlParameter
            ' The item and channel ids and the user id are sent as BigInt, which matches the Long
            ' arguments.
            oParam00 = mCommand.Parameters.Add("@_mpi_ID", SqlDbType.BigInt)
            oParam00.Direction = ParameterDirection.Input
            oParam00.Value = mp_id

            Dim oParam01 As SqlParameter
            ' cy_id, cmp_id, adv_id and ch_id are Long here but sent as Int. Values outside the
            ' Int32 range fail when the command runs, and the function then returns -9.
            oParam01 = mCommand.Parameters.Add("@_mpi_cy_id", SqlDbType.Int)
            oParam01.Direction = ParameterDirection.Input
            oParam01.Value = cy_id

            Dim oParam02 As SqlParameter
            oParam02 = mCommand.Parameters.Add("@_mpi_cmp_id", SqlDbType.Int)
            oParam02.Direction = ParameterDirection.Input
            oParam02.Value = cmp_id

            Dim oParam03 As SqlParameter
            oParam03 = mCommand.Parameters.Add("@_mpi_adv_ID", SqlDbType.Int)
            oParam03.Direction = ParameterDirection.Input
            oParam03.Value = adv_id

            Dim oParam04 As SqlParameter
            oParam04 = mCommand.Parameters.Add("@_mpc_id", SqlDbType.BigInt)
            oParam04.Direction = ParameterDirection.Input
            oParam04.Value = mpc_id

            Dim oParam05 As SqlParameter
            oParam05 = mCommand.Parameters.Add("@_mpc_ch_ID", SqlDbType.Int)
            oParam05.Direction = ParameterDirection.Input
            oParam05.Value = ch_id

            Dim oParam06 As SqlParameter
            ' No size is given, so SqlClient takes the size from the value. A Nothing mpc_notes
            ' leaves Value as null and not DBNull.Value, and SqlClient then sends no value for the
            ' argument.
            oParam06 = mCommand.Parameters.Add("@_mpc_notes", SqlDbType.VarChar)
            oParam06.Direction = ParameterDirection.Input
            oParam06.Value = mpc_notes

            Dim oParam07 As SqlParameter
            oParam07 = mCommand.Parameters.Add("@_mpi_updated_by_u_id", SqlDbType.BigInt)
            oParam07.Direction = ParameterDirection.Input
            oParam07.Value = user_id

            ' Both output parameters are declared before ExecuteNonQuery and can be read only
            ' after it returns.
            mCommand.Parameters.Add("@_Result", SqlDbType.Int).Direction = ParameterDirection.Output
            mCommand.Parameters.Add("@_Result2", SqlDbType.Int).Direction = ParameterDirection.Output
            mCommand.ExecuteNonQuery()

            ' Result2 is converted before @_Result is, so a null @_Result2 also throws and makes
            ' the function return -9.
            Dim Result2 As Integer = Convert.ToInt32(mCommand.Parameters.Item("@_Result2").Value)
            ' If the procedure leaves @_Result null, Convert.ToInt32 throws on DBNull and the
            ' function returns -9.
            tmpValue = Convert.ToInt32(mCommand.Parameters.Item("@_Result").Value)
            ' The connection is closed on success only. On failure the Finally block still
            ' disposes of it.
            myConnection.Close()
        Catch ex As Exception
            ' Any exception, whether on open, on the parameters, during execution or on reading
            ' the outputs, gives -9, and the exception itself is not kept.
            tmpValue = -9
        Finally
            ' Disposal runs on every path, so the connection is released even when Open or the
            ' command fails.
            mCommand.Dispose()
            myConnection.Dispose()
        End Try
        Return tmpValue
    End Function
    ''' <summary>
    ''' Counts the items of channel mpc_id that have mp_imported = 1. It returns 0 when the query
    ''' gives no row and -999 on any exception, a different code from the -9 used elsewhere in this
    ''' module.
    ''' </summary>
    Public Function MediaPlan_items_CountImported(ByVal mConnectionString As String, ByVal mpc_id As Long) As Integer

        Dim tmpValue As Integer = 0
        Dim oDs As New DataSet
        Dim oDa As New SqlDataAdapter
        Dim mCommand As New SqlCommand
        Dim myConnection As New SqlConnection

        Try
            myConnection.ConnectionString = mConnectionString
            myConnection.Open()
            ' The channel id is bound as a parameter and not joined into the SQL text. With mpc_id
            ' 7 the query counts the rows of channel 7 whose mp_imported is 1.
            mCommand.CommandText = "SELECT COUNT(tbl_mediaplan_items.id) AS howmany FROM tbl_mediaplan_items WHERE tbl_mediaplan_items.mpc_id = @mpc_id AND tbl_mediaplan_items.mp_imported = 1"
            mCommand.CommandType = CommandType.Text
            mCommand.Connection = myConnection
            mCommand.CommandTimeout = 0

            Dim oParam00 As SqlParameter
            ' mpc_id is bound as BigInt, which matches the Long argument.
            oParam00 = mCommand.Parameters.Add("mpc_id", SqlDbType.BigInt)
            oParam00.Direction = ParameterDirection.Input
            oParam00.Value = mpc_id

            oDa.SelectCommand = mCommand
            ' Fill opens no second connection. It uses the one opened above and loads the single
            ' count row into oDs.
            oDa.Fill(oDs)

            ' The result is already held in oDs, so the connection can be closed before the count
            ' is read.
            myConnection.Close()
            If IsDatasetUsableAndTableIndexWithRecords(oDs, 0) = True Then
                ' COUNT returns a single row, so the count is read from its first cell.
                tmpValue = CInt(oDs.Tables(0).Rows(0).Item(0))
            End If
        Catch ex As Exception
            ' -999 is returned for any failure in opening, querying or converting. Callers can
            ' tell it apart from a real count, because a count is never negative.
            tmpValue = -999
        Finally
            ' The command, adapter, data set and connection are disposed on every path, including
            ' after the early close on success.
            mCommand.Dispose()
            oDa.Dispose()
            oDs.Dispose()
            myConnection.Dispose()
        End Try

        Return tmpValue

    End Function

End Module
