' Fetches one record from a REST API through a clsMyTSpConnector proxy and returns it as a DataSet
' inside a clsActionResult, with plain data classes for day status, link IDs and schedule
' inventory or replacement payloads declared alongside. ReadData_API calls apiGET on the path
' mWhat/mID, normalises the reply with FormatJSONresponse and deserialises it with
' Newtonsoft.Json. Failures come back through hasError, ErrorNr and ErrorMessage; exceptions are
' caught, not rethrown.
Imports MyTSpAPInetFobjects
Imports myUtility = DBConnectorMsSQL.forIntegration.clsMyUtility
Imports dbUm = DBConnectorMsSQL.VBOB.clsGenericManager
Imports myDX = MyLibUtils.DXfunctions

Public Module forObData


    ''' <summary>
    ''' On success Result holds a DataSet. An empty payload gives Result Nothing with hasError
    ''' False, so the caller decides if that counts as an error. An API failure, an exception or a
    ''' missing apiRoot gives Result Nothing with hasError True.
    ''' </summary>
    Public Function ReadData_API(apiRoot As String, mWhat As String, mID As Long) As forIntegration.clsActionResult
        Dim mResult As New forIntegration.clsActionResult
        ' Used only to tag error messages: mWhat "x" gives "ReadData_API_x".
        Dim myMethodName As String = String.Format("ReadData_API_{0}", mWhat)
        If Not Functii.IsDBNullOrNothingOrEmpty(apiRoot) Then
            Try
                ' define the API proxy - which will hold and serve the API calls

                Dim apiProxy As New clsMyTSpConnector(apiRoot)
                Dim myParm = String.Format("mID={0}", mID)
                Dim mitem As String = ""
                Dim myDS As System.Data.DataSet

                ' read the data through the proxy, receiving in mResult our useful result
                mResult = apiProxy.apiGET(String.Format("{0}/{1}", mWhat, mID), "")
                If mResult.hasError = False Then
                    ' get the PAYLOAD

                    ' format the JSON response
                    mitem = Functii.IsNull(mResult.Result, "")

                    ' An empty string skips deserialisation and goes to the empty-result branch
                    ' below.
                    If mitem <> "" Then ' just make sure we got a legit response

                        mitem = apiProxy.FormatJSONresponse(mitem)

                        ' Guards the Substring(0, 5) call, which would throw on a string shorter
                        ' than five characters.
                        If mitem.Length >= 5 Then
                            ' An "empty" prefix marks a reply whose JSON still carries the table
                            ' layout.
                            If mitem.Substring(0, 5) = "empty" Then
                                ' The marker is stripped so the rest parses as plain DataSet JSON.
                                mitem = mitem.Remove(0, 5)
                                myDS = Newtonsoft.Json.JsonConvert.DeserializeObject(Of System.Data.DataSet)(mitem)
                                ' Removes the single placeholder row, leaving the table schema
                                ' with no data. Delete only marks the row as Deleted until
                                ' AcceptChanges is called. If there is no table or no row, this
                                ' throws and lands in the Catch.
                                myDS.Tables(0).Rows(0).Delete()
                            Else
                                ' we have DATA  - unpack it
                                myDS = Newtonsoft.Json.JsonConvert.DeserializeObject(Of System.Data.DataSet)(mitem)

                            End If
                        Else

                            ' format the JSON response
                            mitem = apiProxy.FormatJSONresponse(mitem)

                            ' unpack the result
                            myDS = Newtonsoft.Json.JsonConvert.DeserializeObject(Of System.Data.DataSet)(mitem)

                        End If
                        ' everything OK -  not hasError AND not nothing

                        ' repackage the result
                        mResult.Result = myDS

                        mResult.hasError = False ' should be no new error at this stage

                    Else ' empty result - propagate and decide inside calling function if considered error or OK
                        mResult.Result = Nothing
                        mResult.hasError = False ' should be no new error at this stage

                    End If

                Else ' an error has ocurred during API call

                    mResult.Result = Nothing
                    ' ErrorNr and ErrorMessage are left as apiGET set them on the returned object;
                    ' only Result and hasError are overwritten.
                    mResult.hasError = True

                End If


            Catch ex As Exception

                mResult.Result = Nothing
                mResult.hasError = True
                mResult.ErrorNr = -9
                ' Produces "E_" plus the method tag, then ": " and the full exception text. The
                ' same ErrorNr of -9 is used for a missing apiRoot.
                mResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, ex.ToString(), myMethodName)

            End Try

        Else ' error obtaining the API root
            mResult.Result = Nothing
            mResult.hasError = True
            mResult.ErrorNr = -9
            ' No request is attempted when apiRoot is Nothing, DBNull or empty.
            mResult.ErrorMessage = String.Format("E_{2}: {1}", vbCrLf, "apiRoot missing", myMethodName)


        End If

        Return mResult


    End Function

End Module


    Public Class clsDayStatus

        Public Status As Integer
        Public FreezeTill As Long
        Public isFreeze As Boolean
        Public isOK As Boolean

        ''' <summary>
        ''' A new instance reads as OK and not frozen, with Status and FreezeTill at zero.
        ''' </summary>
        Sub New()
            Status = 0
            FreezeTill = 0
            isFreeze = False
            isOK = True
        End Sub

    End Class

    ''' <summary>
    ''' Holds three id/name link pairs together with an error flag and message for reporting lookup
    ''' problems.
    ''' </summary>
    Public Class clsLinkIDs_ClAgPr

        Public hasError As Boolean
        Public message As String

        Public cyl_link_id As String
        Public cyl_link_name As String



        Public advl_link_id As String
        Public advl_link_name As String

        Public cmpl_link_id As String
        Public cmpl_link_name As String


        ''' <summary>
        ''' All strings start as "", so a fresh instance never exposes Nothing in its fields.
        ''' </summary>
        Sub New()
            hasError = False
            message = ""
            cyl_link_id = ""
            cyl_link_name = ""
            advl_link_id = ""
            advl_link_name = ""
            cmpl_link_id = ""
            cmpl_link_name = ""
        End Sub




    End Class


    Public Class clsLinkInfo

        Public m_id As Integer
        Public m_m_id As Integer
        Public m_name As String


        Public link_id As String
        Public link_name As String

        Public message As String

        ''' <summary>
        ''' Numeric fields start at zero and strings at "", so unfilled fields serialise as empty
        ''' values rather than null.
        ''' </summary>
        Sub New()
            m_id = 0
            m_m_id = 0
            m_name = ""
            link_id = ""
            link_name = ""
            message = ""
        End Sub

    End Class

    Public Class clsScheduleInventory

        ''' <summary>
        ''' Initialised inline so items can be added to a new instance without a Nothing check.
        ''' </summary>
        Public inventory_items As New List(Of clsScheduleInventory_item)


    End Class

    Public Class clsScheduleInventory_item

        Public what As String
        Public ID As String
        Public ParentID As String
        Public so_dpp_prog As String
        Public so_dpphmin As String
        Public so_dpphmax As String
        Public cm_istail As Integer
        Public inv_as_special_type As Integer

        Public pr_name As String
        Public cl_name As String
        Public ag_name As String

        Public inv_ct_nr As Integer

        Public so_status As Integer
        Public so_id As Long

        Public so_dpp_ID As String
        Public cm_tandem_ID As String
        Public inv_fromShedule As Boolean
        Public inv_cm_dp_ID As String

        Public inv_extracharge As Integer

        Public done As Integer

        ''' <summary>
        ''' Only the done_by and done_date fields get explicit defaults; the other fields keep the
        ''' language defaults of Nothing, 0 or False.
        ''' </summary>
        Public done_by As String = ""
        Public done_date As Long = 0
    End Class

    Public Class clsScheduleReplace

        Public replace_items As New List(Of clsScheduleReplace_item)


    End Class

    Public Class clsScheduleReplace_item

        ''' <summary>
        ''' The replace list and the replace_with list together describe one substitution; both
        ''' start as empty lists, never Nothing.
        ''' </summary>
        Public replace As New List(Of clsScheduleReplace_spot)
        Public replace_with As New List(Of clsScheduleReplace_spot)
        Public done As Integer
        Public done_by As String = ""
        Public done_date As Long = 0
    End Class

    ''' <summary>
    ''' Plain field container with no initialisation, so unset strings stay Nothing.
    ''' </summary>
    Public Class clsScheduleReplace_spot

        Public MPspname As String
        Public MPsplg As Integer
        Public cl_name As String
        Public pr_name As String
        Public as_code As String
        Public as_TVDID As String
        Public broadcast_id As String
        Public DPbreak As String
        Public DPbrhour As String
        Public DPprogramul As String
        Public DPtimeslot As String
        Public Timeslot As String
        Public Timeband As String

        Public cm_ct_nr As Integer
        Public cm_ID As String

    End Class
