' Request/reply classes of the MyTSp web API (the project's own contract), written from the fields
' their callers in 003_DBConnectorMsSQL and 009_MyTSp set and read. Newtonsoft.Json serializes the
' public fields under these names.

#Region "Links and sync (forIntegration)"
''' <summary>
''' Plain classes of public fields with no behaviour: a caller fills the fields and hands the object
''' to the JSON serializer, and replies are read back into the same shapes. Wrapper classes such as
''' ScheduleTable, DealPremiumTable, ScheduleInventoryTable, clsMediaPlan_Insert_Items,
''' CompaniesForLink and DaysStatus create their list with the object, so a batch goes out as one
''' object holding one array. Fields left unset go out with their type's default: Nothing for
''' String, 0 for numbers, False for Boolean, and DateTime.MinValue for Date, which is sent as a
''' real date rather than null. Several dates and times travel as Long or String rather than Date,
''' so both sides must use the same conversion.
''' </summary>
Public Class MediaGroupSync
    Public m_name As String
    Public m_link_id As String
    Public m_ext_id As Integer
End Class

''' <summary>
''' Like MediaGroupSync, with one more text id, m_ch_cp_ID. The external id is spelled m_ext_ID here
''' and m_ext_id there, so code copying between the two classes must name each field separately.
''' </summary>
Public Class ChannelSync
    Public m_name As String
    Public m_link_id As String
    Public m_ch_cp_ID As String
    Public m_ext_ID As Integer
End Class

''' <summary>
''' Numeric fields left unset are sent as 0, not as null, so the receiver cannot tell an unset id
''' from a real 0.
''' </summary>
Public Class ACC_Link
    Public mMyTSpID As Integer
    Public mTable As String
    Public mXXX As Integer
    Public m_mediagroup_id As Integer
    Public m_link_id As String
    Public m_link_name As String
End Class

''' <summary>
''' arMyTSpIDs exists from construction, so callers can Add to it at once, and an instance with no
''' ids serializes as an empty array rather than null.
''' </summary>
Public Class CompaniesForLink
    Public mStatus As Integer
    Public arMyTSpIDs As New List(Of Integer)
End Class
#End Region

#Region "Schedule"
''' <summary>
''' cy_id and ch_id are Integer while the three ids beginning with c are strings, the same mix of
''' types Schedule uses for these names.
''' </summary>
Public Class ScheduleView
    Public cy_id As Integer
    Public ch_id As Integer
    Public cm_date As Long
    Public cln_ID As String
    Public ct_cl_ID As String
    Public ct_pr_ID As String
End Class

''' <summary>One spot of the schedule as posted to Schedule and Schedule/PostSchedule.</summary>
Public Class Schedule
    Public mMyTSpID As Integer
    ''' <summary>
    ''' Sent together with cm_md_date and sch_md_date. When those Date fields are left unset they go
    ''' out as DateTime.MinValue.
    ''' </summary>
    Public Check_md_date As Boolean
    Public ClientAlias As String
    Public cm_ID As String
    Public webTSstatus As Integer
    Public dpi_webTSstatus As Integer
    Public cm_ct_nr As Integer
    Public ag_name As String
    Public cl_name As String
    Public pr_name As String
    Public MPspname As String
    Public MPsplg As Integer
    ''' <summary>
    ''' The spot's day is held three times, as cm_date (Long) and as MPdate and DPdate (Date).
    ''' Nothing here keeps them in step, so the receiver gets whatever each one was given.
    ''' </summary>
    Public cm_date As Long
    Public MPdate As Date
    Public DPtimeslot As String
    Public DPprogramul As String
    Public DPbreak As String
    Public DPbrhour As String
    ''' <summary>
    ''' Each as-run value exists twice, as a String (cmasrunhe, cmasrunh) and as a Long (cm_asrunhe,
    ''' cm_asrunh). Both are serialized as set, so filling only one form sends the other as null or
    ''' 0.
    ''' </summary>
    Public cmasrunhe As String
    Public cm_asrunhe As Long
    Public cmasrunh As String
    Public cm_asrunh As Long
    Public MPtimeslot As String
    Public MPprogramul As String
    Public MPbreak As String
    ''' <summary>
    ''' Decimal keeps rating and GRP values exact through JSON, where a Double could round them.
    ''' </summary>
    Public cm_rtg As Decimal
    Public cm_grp As Decimal
    Public cm_rtgest As Decimal
    Public cm_grpest As Decimal
    Public cm_notes1 As String
    Public cm_notes2 As String
    Public typ_name As String
    Public typ_short As String
    Public ch_name As String
    Public DPdate As Date
    Public ch_ptstart As Long
    Public ch_ptend As Long
    Public dpb_offair As Boolean
    Public cm_tape As String
    Public InOut As String
    Public Timeband As String
    Public Price As Decimal
    Public PriceEstimat As Decimal
    Public PriceActEst As Decimal
    Public Currency As String
    Public Timeslot As String
    Public mpMonthYear As String
    Public tg_name As String
    Public ct_grpbuget1 As Decimal
    Public cm_ext_ID As String
    Public as_code As String
    Public as_TVDID As String
    Public broadcast_id As String
    Public cm_ch_ID As String
    Public cm_ct_ID As String
    Public cm_dp_ID As String
    Public cm_dp_pID As String
    Public cm_dp_IDa As String
    Public cm_dp_pIDa As String
    Public ct_cl_ID As String
    Public ct_ag_ID As String
    Public ct_pr_ID As String
    Public ct_de_ID As String
    ''' <summary>
    ''' The two link ids are Integer while the other ids of the spot are strings, so an unset link
    ''' id is sent as 0.
    ''' </summary>
    Public cy_MyTSp_link_id As Integer
    Public ch_MyTSp_link_id As Integer
    Public ar_advertiser As String
    Public ar_brand As String
    Public ar_broadcast As String
    Public ar_campaign As String
    Public ar_model As String
    Public ar_length As Integer
    Public ar_pib As Integer
    Public ar_spib As Integer
    Public cm_md_date As Date
    Public sch_md_date As Date
    Public DealCPPCor30 As Decimal
    Public PriceCor30 As Decimal
    Public DealCPPCor30woPremium As Decimal
    Public dpb_ispremium As Boolean
    Public dpb_ispremiumvalue As Decimal
    Public cln_ID As String
    Public cln_name As String
    Public as_special_type As Integer
    ''' <summary>
    ''' cm_istail is Integer here but Boolean in ScheduleInventoryInsSpot, so copying between the
    ''' two needs a conversion.
    ''' </summary>
    Public cm_istail As Integer
    Public cm_tandem_ID As String
    Public cm_tdord As Integer
    Public dpb_cod As String
    Public cm_ignlg As Integer
    Public cm_tcl As Integer
End Class

''' <summary>
''' Wraps the spots so a batch posts as one object with a schedules array. The list exists from
''' construction, so an empty batch is sent as [].
''' </summary>
Public Class ScheduleTable
    Public schedules As New List(Of Schedule)
End Class

''' <summary>
''' Identifies a channel by its text id and a day by a Long, the same pair of types as
''' Schedule.cm_ch_ID and cm_date.
''' </summary>
Public Class ScheduleDeleteChDate
    Public cm_ch_ID As String
    Public cm_date As Long
End Class

Public Class ScheduleDeleteOldRecords
    Public m_id As Integer
    Public m_date As Long
End Class

''' <summary>
''' The day and the freeze point are Long, like the other date fields of this region, rather than
''' Date.
''' </summary>
Public Class DaysStatusInsUpd
    Public di_ch_id As Integer
    Public di_dateticks As Long
    Public di_freezedateticks As Long
    Public di_status As Integer
End Class

Public Class DaysStatusDel
    Public di_ch_id As Integer
    Public di_dateticks As Long
End Class

''' <summary>
''' A start and end pair plus a channel id list that is created empty, so a request with no channels
''' sends [] and not null.
''' </summary>
Public Class DaysStatus
    Public di_dateticks_start As Long
    Public di_dateticks_end As Long
    Public ar_ch_IDs As New List(Of Integer)
End Class

Public Class clsDaysStatusOne
    Public mDate As Long
    Public mChID As Integer
End Class

''' <summary>
''' m_schr_json carries a JSON document as a plain string inside the body, so it is serialized as
''' one escaped string and not as nested objects.
''' </summary>
Public Class clsScheduleReplace_Update
    Public m_schr_cy_id As Integer
    Public m_schr_u_id As Integer
    Public m_schr_date As Long
    Public m_schr_ch_id As Integer
    Public m_schr_json As String
    Public m_schr_what As Integer
End Class

''' <summary>
''' Addresses a stored entry by its own id alone, with the same string payload as
''' clsScheduleReplace_Update.
''' </summary>
Public Class clsScheduleReplace_UpdateOne
    Public m_schr_id As Integer
    Public m_schr_json As String
End Class

''' <summary>
''' The same five key fields as clsScheduleReplace_Update, without the JSON payload.
''' </summary>
Public Class clsScheduleReplace_GetOne
    Public m_schr_cy_id As Integer
    Public m_schr_u_id As Integer
    Public m_schr_date As Long
    Public m_schr_ch_id As Integer
    Public m_schr_what As Integer
End Class

''' <summary>
''' The ids are strings except cy_MyTSp_link_id. The flag and the two Date fields repeat Schedule's
''' pattern, and unset dates go out as DateTime.MinValue.
''' </summary>
Public Class DealPremiumInsUpd
    Public dv_ID As String
    Public dv_de_ID As String
    Public de_ch_ID As String
    Public de_cy_ID As String
    Public cy_MyTSp_link_id As Integer
    Public dv_v1 As Decimal
    Public dv_value1 As Decimal
    Public dv_md_date As Date
    Public premium_md_date As Date
    Public Check_md_date As Boolean
End Class

Public Class DealPremiumTable
    ''' <summary>
    ''' Created with the object, so a batch with no premiums serializes as an empty array.
    ''' </summary>
    Public dealPremiums As New List(Of DealPremiumInsUpd)
End Class

''' <summary>
''' dpphmin and dpphmax are strings and dpp_hmin and dpp_hmax are Longs, held side by side like
''' Schedule's as-run pairs. Nothing here keeps each pair in step.
''' </summary>
Public Class ScheduleInventoryInsUpd
    Public cy_MyTSp_link_id As Integer
    Public cy_ID As String
    Public ch_MyTSp_link_id As Integer
    Public ch_ID As String
    Public dpp_date As Date
    Public dpp_prog As String
    Public dpphmin As String
    Public dpp_hmin As Long
    Public dpphmax As String
    Public dpp_hmax As Long
    Public dpp_ID As String
    Public ch_name As String
    ''' <summary>
    ''' Premium is an Integer here but a Boolean (dpb_ispremium) in Schedule, so values moved
    ''' between them need a conversion.
    ''' </summary>
    Public dpp_ispremium As Integer
    Public dpp_ispremiumvalue As Decimal
    Public dpb_timelimit As Integer
    Public cm_splg As Integer
    Public delta As Integer
    Public TimebandS As String
    Public TimebandE As String
    Public Timeband As String
End Class

Public Class ScheduleInventoryTable
    Public inventory As New List(Of ScheduleInventoryInsUpd)
End Class

''' <summary>
''' cm_istail is Boolean here but Integer in Schedule. inv_so_id is a Long, unlike the Integer ids
''' beside it.
''' </summary>
Public Class ScheduleInventoryInsSpot
    Public inv_fromShedule As Boolean
    Public inv_cy_ID As Integer
    Public inv_date As Long
    Public inv_ch_ID As Integer
    Public inv_cm_ID As String
    Public inv_so_id As Long
    Public inv_so_dpp_ID As String
    Public cm_splg As Integer
    Public cm_istail As Boolean
    Public cm_splg_tandem As Integer
    Public cm_tandem_ID As String
    Public cm_ignlg As Integer
    Public cm_spname As String
    Public cl_name As String
    Public pr_name As String
    Public as_code As String
    Public as_TVDID As String
    Public broadcast_id As String
    Public ct_cl_ID As String
    Public ct_pr_ID As String
    Public as_special_type As Integer
    Public inv_cm_dp_ID As String
    Public inv_ct_nr As Integer
    Public inv_u_id As Integer
End Class
#End Region

#Region "Media plans (forMediaPlan)"
''' <summary>
''' Every id is a Long here, while the schedule classes use Integer or String for ids.
''' </summary>
Public Class clsMediaPlan_Insert
    Public cy_id As Long
    Public cmp_id As Long
    Public adv_id As Long
    Public user_id As Long
End Class

Public Class clsMediaPlan_Insert_Channel
    Public mp_id As Long
    Public ch_id As Long
    Public user_id As Long
End Class

''' <summary>One media plan line; InsertItems answers with the same list, each item's rowID and status set.</summary>
Public Class clsMediaPlan_Insert_Item
    Public id As Long
    Public rowID As Integer
    Public status As String
    Public mpi_id As Long
    Public ch_id As Long
    Public mpc_id As Long
    Public mp_source_id As String
    Public mp_link_to_past As String
    Public mp_year As Integer
    Public mp_month As Integer
    Public created_by_u_id As Long
    Public created_by As String
    Public mp_date As Date
    ''' <summary>
    ''' The start and end times are Double here, Decimal in MediaPlanItemFromMedia and String in the
    ''' import JSON, so each transfer between these classes needs its own conversion.
    ''' </summary>
    Public mp_starttime As Double
    Public mp_endtime As Double
    Public mp_program As String
    Public mp_spotname As String
    Public mp_spotduration As Integer
    Public mp_spotcode As String
    Public mp_broadcast_id As String
    Public mp_notes As String
    Public mp_buying_rtg As Decimal
    Public mp_buying_grp As Decimal
    Public mp_rtg As Decimal
    Public mp_trp As Decimal
    ''' <summary>
    ''' mp_pib is text here, while the import JSON carries it as the Integer mpPositionInBreak.
    ''' </summary>
    Public mp_pib As String
    Public mp_tail As Integer
    Public mp_tail_notes As String
    Public mp_choose_break As Integer
    Public mp_solospot As Integer
    Public mp_splitscreen As Integer
    Public mp_graphicinsertion As Integer
    Public mp_nonpremiumprog As Integer
    Public mp_marker As String
End Class

''' <summary>
''' Created with the object, so items can be added at once and an empty request sends [].
''' </summary>
Public Class clsMediaPlan_Insert_Items
    Public items As New List(Of clsMediaPlan_Insert_Item)
End Class

Public Class MediaPlanItemUpdate
    Public mp_id As Long
    Public mp_imported As Integer
    Public mp_import_link As String
    Public mp_import_link_ct As String
    Public withUpdateInfo As Boolean
    Public user_email As String
End Class

''' <summary>
''' The key is spelled mp_ID here but mp_id in MediaPlanItemUpdate, so the two serialize under names
''' that differ in case.
''' </summary>
Public Class MediaPlanItemFromMedia
    Public mp_ID As Long
    Public mp_import_link As String
    Public mp_import_link_ct As String
    Public mp_date As Date
    Public mp_starttime As Decimal
    Public mp_endtime As Decimal
    Public mp_program As String
    Public mp_spotname As String
    Public mp_spotduration As Integer
    Public mp_spotcode As String
    Public mp_broadcast_id As String
    Public mp_notes As String
    Public mp_pib As String
    Public mp_tail As Integer
    Public mp_tail_notes As String
    Public mp_choose_break As Integer
    Public mp_solospot As Integer
    Public mp_splitscreen As Integer
    Public mp_graphicinsertion As Integer
    Public mp_nonpremiumprog As Integer
    Public mp_marker As String
    Public withUpdateInfo As Boolean
    Public user_email As String
End Class

Public Class MediaPlanActions_Insert
    Public mp_id As Long
    Public mpc_id As Long
    Public user_id As Long
    Public user_email As String
    Public action As String
    Public file As String
    Public notes As String
End Class

Public Class clsMediaPlan_Items_DeleteOrMarkAsDeleted
    Public mpc_id As Long
    Public fromDate As Date
    Public user_id As Long
    Public user_email As String
End Class

''' <summary>
''' Adds toDate to the fields of clsMediaPlan_Items_DeleteOrMarkAsDeleted. Both bounds are Date, so
''' an unset one is sent as DateTime.MinValue.
''' </summary>
Public Class clsMediaPlan_Items_DeleteOrMarkAsDeletedBetween
    Public mpc_id As Long
    Public fromDate As Date
    Public toDate As Date
    Public user_id As Long
    Public user_email As String
End Class

Public Class clsMediaPlan_Items_DeleteOne
    Public mp_id As Long
    Public user_id As Long
    Public user_email As String
End Class

Public Class clsMediaPlan_Items_Update_broadcast_id
    Public mpc_id As Long
    Public mp_spotname As String
    Public mp_spotduration As Integer
    Public mp_spotcode As String
    Public mp_broadcast_id As String
    Public user_id As Long
    Public user_email As String
End Class

Public Class clsMediaPlan_Channels_UpdateStatus_broadcastready
    Public mpc_id As Long
    Public status As Integer
    Public user_id As Long
End Class

Public Class clsMediaPlan_Channels_Delete
    Public mpi_id As Long
    Public mpc_id As Long
End Class

''' <summary>
''' Both the field name and its value are strings, so any value goes as text whatever the type of
''' the column.
''' </summary>
Public Class clsMediaPlan_Items_Update_Field
    Public mp_id As Long
    Public mField As String
    Public mFieldValue As String
End Class
#End Region

#Region "E-mail and convert templates"
Public Class clsEmails
    Public email_u_id As Integer
    Public email_m_id As Integer
    Public email_email As String
End Class

''' <summary>An e-mail template as posted to Email/Templates/Insert and Update: the columns the template reads give back.</summary>
Public Class clsEmail
    Public emt_id As Integer
    Public emt_name As String
    Public emt_subject As String
    Public emt_variabiles As String
    Public emt_body As String
End Class

Public Class clsConvertTemplatesSettings_get
    Public m_u_id As Integer
    Public m_ctgl_public As Integer
    Public mStatus As Integer
End Class

Namespace ConvertTemplatesSettings
    ''' <summary>A convert template as posted to {what}/Insert and {what}/Update and read back from their reply.</summary>
    Public Class clsConvertTemplatesSettings
        Public ctgl_ID As Integer
        Public ctgl_name As String
        Public ctgl_description As String
        Public ctgl_type As Integer
        Public ctgl_public As Integer
        Public ctgl_status As Integer
        Public ctgl_defa As Integer
        Public ctgl_image As String
        Public ctgl_settings As String
        Public ctgl_created_u_id As Integer
        Public ctgl_updated_u_id As Integer
    End Class

    ''' <summary>
    ''' mValue is an Integer, so this class can only carry whole-number values, unlike the string
    ''' value of clsMediaPlan_Items_Update_Field.
    ''' </summary>
    Public Class clsConvertTemplatesSettings_updatefield
        Public mID As Integer
        Public mFieldID As String
        Public mField As String
        Public mValue As Integer
    End Class
End Namespace
#End Region

Namespace MediaPlanImport
    ''' <summary>The media plan import as JSON (009 ucMediaPlanImportFromExcel shows it).</summary>
    Public Class clsMediaPlanImport
        ''' <summary>
        ''' The ids are typed Object, so they take whatever JSON value arrives, number or string,
        ''' and each caller has to convert them.
        ''' </summary>
        Public agency_id As Object
        Public agency_name As String
        Public client_id As Object
        Public client_name As String
        Public campaign_id As Object
        Public campaign_name As String
        Public channel_id As Object
        Public channel_name As String
        ''' <summary>
        ''' Not created with the object. It stays Nothing until assigned, or when the JSON has no
        ''' mediaplan member, so code looping over it must check for Nothing first.
        ''' </summary>
        Public mediaplan As List(Of clsJSON_mediaplan)
    End Class

    Public Class clsJSON_mediaplan
        ''' <summary>
        ''' The date and both times arrive as text, so any parsing into dates or numbers falls to
        ''' the code that reads this object.
        ''' </summary>
        Public mpDate As String
        Public mpBroadcast_id As String
        Public mpStartTime As String
        Public mpEndTime As String
        Public mpSpotName As String
        Public mpSpotDuration As Integer
        Public mpSpotCode As String
        Public mpBuyingRtg As Decimal
        Public mpBuyingGRP As Decimal
        Public mpRtg As Decimal
        Public mpTRP As Decimal
        Public mpPositionInBreak As Integer
        Public mpTail As Integer
        Public mpTailNotes As String
        Public mpChooseBreak As Integer
        Public mpSoloSpot As Integer
        Public mpSplitScreen As Integer
        Public mpGraphicInsertion As Integer
        Public mpNonPremiumProg As Integer
        Public mpSourceID As String
        Public mpNotes As String
    End Class
End Namespace
