' Synchronizes one or more channels' schedule, premium and inventory data from a SQL Server
' database to a remote service reached through forIntegration, and records each action in
' tblMyTSpActions. Public entry methods set TaskIsRunning, start a Task and return at once. The
' Run method inside the task reads channels, day statuses and data through stored procedures,
' deletes remote rows that no longer exist locally, pushes new or changed rows in batches and
' sends per-day statuses; its Finally clears TaskIsRunning and raises OnEnd_PushToMyTSp. IDs sent
' to the remote side carry a "uniqueID|" prefix read from sys_dbInterfSettings, and that prefix is
' stripped again when remote rows are matched against local ones. Progress, errors and completion
' reach callers only through the three events, and failures are appended to a tab-separated log
' file through LogInfo.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Threading.Tasks
Imports MyTSpAPInetFobjects
Imports Newtonsoft.Json

''' <summary>
''' Holds no database connection or fetched data between calls; each run works on its own DataSets.
''' TaskIsRunning is a single flag per instance, so tasks started on the same instance set and clear
''' the same flag, and they also share mMsgLogInfo and m_ch_id_date.
''' </summary>
Public Class clsMyTSP_push

    ''' <summary>
    ''' Scratch text for the log message most recently built by any method of this instance,
    ''' background tasks included. Each writer reads it back right after setting it, so no method
    ''' depends on a value left by another.
    ''' </summary>
    Dim mMsgLogInfo As String = ""

    ''' <summary>
    ''' Denominator for step-based progress, reported as StartStep*100/nrStepsforPush: StartStep 1
    ''' gives about 14.29 and StartStep 7 gives 100. The figure is not capped. Day-by-day fetching
    ''' raises StartStep by 2 for each fetched day, so four fetched days give StartStep 9 and about
    ''' 128.57.
    ''' </summary>
    Dim nrStepsforPush As Int32 = 7

    ''' <summary>
    ''' Set to "&lt;channel ID&gt;|&lt;Int64 date&gt;" by the single-channel push, day-status and
    ''' delete entry methods before their task starts, and readable by handlers while that task
    ''' runs. The multi-channel PushToMyTSp overload leaves it as it was.
    ''' </summary>
    Public m_ch_id_date As String = ""

    ''' <summary>
    ''' Raised only from the Catch of RunPushToMyTSp, with the formatted exception text. The
    ''' day-status and delete runs have no Catch and never raise it.
    ''' </summary>
    Public Event OnError(sender As clsMyTSP_push, mSubject As String, mMessage As String)
    ''' <summary>
    ''' Raised once from the Finally of each Run method, after TaskIsRunning has been cleared. For
    ''' the push, mResult is res: 0, -1 when any channel had no local schedule, or -99 after an
    ''' exception. For the day-status run it is the last DaysStatus_Set_API result, and for the
    ''' delete run it is the combined delete result.
    ''' </summary>
    Public Event OnEnd_PushToMyTSp(sender As clsMyTSP_push, mResult As Int32)
    ''' <summary>
    ''' The progress value is either step-based (StartStep*100/nrStepsforPush) or a per-row
    ''' percentage ch*100/Total within the current loop. It therefore jumps back and forth during a
    ''' run, and the message text tells which phase and channel it belongs to.
    ''' </summary>
    Public Event OnUpdate_PushToMyTSp(sender As clsMyTSP_push, mMessage As String, mProgress As Double)

    ''' <summary>
    ''' Set before the task starts and cleared by the task when it ends.
    ''' </summary>
    Public TaskIsRunning As Boolean = False

    ''' <summary>
    ''' Queues MyTSpLogActionRun on a new Task and returns without waiting for it. RunPushToMyTSp
    ''' calls this once per channel, and the other runs call it once per successful action, so each
    ''' call becomes its own insert-and-cleanup task whose failures only reach the log.
    ''' </summary>
    Public Sub MyTSpLogAction(mConnectString As String, mytsp_action As Int32,
                            mytsp_opentill As Int64,
                            mytsp_date_start As Int64,
                            mytsp_date_end As Int64,
                            mytsp_ch_ID As String,
                            mytsp_parameters As String,
                            mytsp_dbuID As String,
                            mProcedureRun As String,
                            mTimestamp As String,
                            mainPathLog As String)
        Dim Task As Task = New Task(Sub()
                                        MyTSpLogActionRun(mConnectString, mytsp_action, mytsp_opentill, mytsp_date_start, mytsp_date_end, mytsp_ch_ID, mytsp_parameters, mytsp_dbuID, mProcedureRun, mTimestamp, mainPathLog)
                                    End Sub)
        Task.Start()
    End Sub

    ''' <summary>
    ''' Inserts one action row and then deletes old rows, both on one open connection. The insert
    ''' does not supply mytsp_cr_date, which is the column the delete compares. Any exception skips
    ''' the remaining steps and is logged only when mTimestamp is non-empty; an error while logging
    ''' is swallowed.
    ''' </summary>
    Public Sub MyTSpLogActionRun(mConnectString As String,
                            mytsp_action As Int32,
                            mytsp_opentill As Int64,
                            mytsp_date_start As Int64,
                            mytsp_date_end As Int64,
                            mytsp_ch_ID As String,
                            mytsp_parameters As String,
                            mytsp_dbuID As String,
                            mProcedureRun As String,
                            mTimestamp As String,
                            mainPathLog As String)
        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand

        mySQLconn.ConnectionString = mConnectString
        Try
            mySQLconn.Open()

            mySQLcomm = New SqlCommand
            mySQLcomm.CommandText = "INSERT INTO tblMyTSpActions (mytsp_action, mytsp_opentill, mytsp_date_start, mytsp_date_end, mytsp_ch_ID, mytsp_parameters, mytsp_dbuID) VALUES (" &
                                                    "@mytsp_action, @mytsp_opentill, @mytsp_date_start, @mytsp_date_end, @mytsp_ch_ID, @mytsp_parameters, @mytsp_dbuID)"
            mySQLcomm.CommandType = CommandType.Text
            mySQLcomm.Connection = mySQLconn
            ' A CommandTimeout of 0 lets the command wait without limit, so a blocked table holds
            ' the task instead of raising a timeout. The same setting is used by every command in
            ' this class.
            mySQLcomm.CommandTimeout = 0

            Dim myParam As SqlParameter
            ' Parameters are typed explicitly. The VarChar ones get no size, so the provider sizes
            ' them from the values given.
            myParam = New SqlParameter("@mytsp_action", SqlDbType.Int)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_action
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@mytsp_opentill", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_opentill
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@mytsp_date_start", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_date_start
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@mytsp_date_end", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_date_end
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@mytsp_ch_ID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_ch_ID
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@mytsp_parameters", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_parameters
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@mytsp_dbuID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mytsp_dbuID
            mySQLcomm.Parameters.Add(myParam)

            mySQLcomm.ExecuteNonQuery()

            mySQLcomm = New SqlCommand
            ' Runs only after the insert succeeded on the same connection, so a failed insert also
            ' skips the cleanup.
            mySQLcomm.CommandText = "DELETE FROM tblMyTSpActions WHERE mytsp_cr_date < @mytsp_cr_date"
            mySQLcomm.CommandType = CommandType.Text
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0
            myParam = New SqlParameter("@mytsp_cr_date", SqlDbType.DateTime)
            myParam.Direction = ParameterDirection.Input
            ' Today is midnight of the local date, so the cutoff is midnight 30 days earlier. A
            ' row created at any time on that cutoff day is kept, and one created the day before
            ' is removed.
            myParam.Value = Today.AddDays(-30)
            mySQLcomm.Parameters.Add(myParam)
            mySQLcomm.ExecuteNonQuery()

            mySQLconn.Close()
        Catch myExSQL As Exception
            Try
                If mTimestamp <> "" Then
                    ' Produces "<now>: APP.ERROR: <message>". Argument 3 is the single space
                    ' placed after each colon.
                    Dim mLogMsg As String = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                    LogInfo(mTimestamp, "ERROR", mProcedureRun, "MyTSp_UniqueID", mLogMsg, mainPathLog)
                End If
            Catch ex As Exception

            End Try
        Finally
            ' Runs on both success and failure, so the connection is disposed even when Close was
            ' never reached.
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Entry point for one channel and one day. It resolves the unique ID and the channel's link id
    ''' on the caller's thread, wraps the channel in a one-item list, and starts RunPushToMyTSp with
    ''' mDate as both start and end. Because the list is not empty, the run does not fall back to
    ''' all linked channels.
    ''' </summary>
    Public Sub PushToMyTSp(mConnectString As String,
                           apiRoot As String,
                           PushWhat As Int32,
                           mWithPrice As Boolean,
                           mWithPriceIndex As Boolean,
                           mWithIgnLg As Boolean,
                           mDate As Int64,
                           mChID As String,
                           mChName As String,
                           Check_md_date As Boolean,
                           _dpi_webTSstatus As Int32,
                           _dpi_webTSfreezedDateTime As Int64,
                           _withInventory As Boolean,
                           dbuID As String,
                           mProcedureRun As String,
                           mTimestamp As String,
                           mainPathLog As String)

        ' Returns 0 when the setting is missing or unreadable. In that case every formatted ID
        ' becomes "0|<id>", and remote matching uses that prefix.
        Dim mUniqueID As Int32 = MyTSp_UniqueID(mConnectString, mProcedureRun, mTimestamp, mainPathLog)

        Dim _ChIDs As New ArrayList
        Dim _ChID As New LibEnms.obChIdName(mChID, mChName)
        ' Stored on the channel object. The lookup gives -1 as the IsNull fallback and -999 on
        ' error, and the push is started either way.
        _ChID.ch_MyTSp_link_id = GetChannel_MyTSp_link_id(mConnectString, _ChID.chID, mProcedureRun, mTimestamp, mainPathLog)
        _ChIDs.Add(_ChID)

        ' Set before the task starts, so the value is already in place when the first progress
        ' event is raised.
        m_ch_id_date = String.Format("{0}|{1}", mChID, mDate)

        Dim Task As Task = New Task(Sub()
                                        RunPushToMyTSp(mConnectString, apiRoot, mUniqueID, mWithPrice, mWithPriceIndex, mWithIgnLg, mDate, mDate, _ChIDs, Check_md_date, _dpi_webTSstatus, _dpi_webTSfreezedDateTime, _withInventory, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                                    End Sub)
        ' Set before Start, so a caller polling the flag right after this method returns sees
        ' True. RunPushToMyTSp clears it in its Finally.
        TaskIsRunning = True
        Task.Start()

    End Sub

    ''' <summary>
    ''' Entry point for several channels over a date range. ChIDs may be Nothing or empty, in which
    ''' case RunPushToMyTSp substitutes every linked active channel from tblChannels. Only the
    ''' unique ID is resolved here, and m_ch_id_date is left unchanged.
    ''' </summary>
    Public Sub PushToMyTSp(mConnectString As String,
                           apiRoot As String,
                           PushWhat As Int32,
                           mWithPrice As Boolean,
                           mWithPriceIndex As Boolean,
                           mWithIgnLg As Boolean,
                           DateStart As Int64,
                           DateEnd As Int64,
                           ChIDs As ArrayList,
                           Check_md_date As Boolean,
                           _dpi_webTSstatus As Int32,
                           _dpi_webTSfreezedDateTime As Int64,
                           withInventory As Boolean,
                           dbuID As String,
                           mProcedureRun As String,
                           mTimestamp As String,
                           mainPathLog As String)

        ' Resolved once per run, so every channel in the run uses the same prefix.
        Dim mUniqueID As Int32 = MyTSp_UniqueID(mConnectString, mProcedureRun, mTimestamp, mainPathLog)

        Dim Task As Task = New Task(Sub()
                                        RunPushToMyTSp(mConnectString, apiRoot, mUniqueID, mWithPrice, mWithPriceIndex, mWithIgnLg, DateStart, DateEnd, ChIDs, Check_md_date, _dpi_webTSstatus, _dpi_webTSfreezedDateTime, withInventory, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                                    End Sub)
        TaskIsRunning = True
        Task.Start()

    End Sub

    ''' <summary>
    ''' Does the whole push, one channel after another. Status rows decide whether data is fetched
    ''' day by day or for the full range. Remote schedule rows with no local match are deleted, and
    ''' new or changed local rows are pushed in one batch. Every status row of the channel is then
    ''' sent as a day status, and premiums and inventory follow with the same delete-then-push
    ''' pattern. An exception anywhere stops the loop at that channel, sets res to -99 and raises
    ''' OnError. The Finally always clears TaskIsRunning and raises OnEnd_PushToMyTSp.
    ''' </summary>
    Public Sub RunPushToMyTSp(mConnectString As String,
                              apiRoot As String,
                              mUniqueID As Int32,
                              mWithPrice As Boolean,
                              mWithPriceIndex As Boolean,
                              mWithIgnLg As Boolean,
                              ByRef DateStart As Int64,
                              ByRef DateEnd As Int64,
                              ChIDs As ArrayList,
                              Check_md_date As Boolean,
                              _dpi_webTSstatus As Int32,
                              _dpi_webTSfreezedDateTime As Int64,
                              _withInventory As Boolean,
                              dbuID As String,
                              mProcedureRun As String,
                              mTimestamp As String,
                              mainPathLog As String)

        ' res ends as 0, as -1 once any channel had no local schedule, or as -99 after an
        ' exception. The counters are declared outside the channel loop, so values such as resDel
        ' carry over from one channel to the next.
        Dim res As Int32 = 0
        Dim resUpd As Int32 = 0
        Dim resInsPrice As Int32 = 0
        Dim resUpdPrice As Int32 = 0
        Dim resSkpPrice As Int32 = 0
        Dim StartStep As Int32 = 0

        RaiseEvent OnUpdate_PushToMyTSp(Me, "push to MyTSp...", 0)
        ' Time the run started. It is passed to each batch insert-update call, so every channel's
        ' push in this run sends the same value.
        Dim StartLocal As Date = Now
        Dim mStart As Date
        Dim mEnd As Date
        ' DateStart and DateEnd are tick counts. mStart and mEnd bound the day-by-day loop.
        mStart = New Date(DateStart)
        mEnd = New Date(DateEnd)
        Dim mDSschedule As New DataSet
        Dim mDSscheduleDealPremium As New DataSet
        Dim mDSscheduleProgSoldOut As New DataSet
        Dim DSdpindexstatus As New DataSet
        Dim ChannelsTable As New DataSet
        Dim mDSmyTSpsch As New DataSet
        Dim mDSmyTSpDealPremium As New DataSet
        Dim mDSmyTSpInventory As New DataSet
        Dim resApi As Int64 = 0
        Dim resDel As Int32 = 0
        Dim resSkp As Int32 = 0
        Dim resDelPrice As Int32 = 0
        Dim resDelInventory As Int32 = 0

        Dim Dict_dpindexstatus As New Dictionary(Of String, cls_dpindexstatus)

        Dim cls_dpis As cls_dpindexstatus
        Dim _ChID As LibEnms.obChIdName
        Dim StartLocal1 As Date
        Dim rowOK As Boolean
        Dim _status As Int32
        Dim _freezedDateTime As Int64
        Dim EndLocal As Date

        Try
            Dim cc_i As Int32 = 0
            Dim cc_j As Int32 = 0
            Dim ch As Int32
            Dim Total As Int32

            ' cc_j stays 0 when no channels were passed, and that value selects the fallback list
            ' below.
            If ChIDs IsNot Nothing Then
                cc_j = ChIDs.Count
            End If

            ' Queried even when channels were passed in. An empty or failed result skips every
            ' channel and only logs a warning.
            ChannelsTable = PushToMyTSp_GetChannels(mConnectString, mProcedureRun, mTimestamp, mainPathLog)

            If IsDatasetUsableAndTableIndexWithRows(ChannelsTable, 0) Then

                ' Fallback list: every active linked channel, with its link id copied from the
                ' query row.
                If cc_j = 0 Then
                    ChIDs = New ArrayList
                    For Each dr As DataRow In ChannelsTable.Tables(0).Rows
                        _ChID = New LibEnms.obChIdName(dr("ch_ID"), dr("ch_name"))
                        _ChID.ch_MyTSp_link_id = dr("ch_MyTSp_link_id")
                        ChIDs.Add(_ChID)
                    Next
                End If

                cc_i = 0
                ' cc_j is the channel count after any fallback. When it is above 1, progress texts
                ' include the channel's position.
                cc_j = ChIDs.Count

                For Each _ChID In ChIDs

                    cc_i = cc_i + 1

                    ' Rebuilt for each channel, keyed "<channel ID>|<day ticks>". The skip flag
                    ' starts True and turns False as soon as one normalized status is not 1. No
                    ' status rows at all also leave it True, which sends the channel down the
                    ' whole-range branch.
                    Dict_dpindexstatus = New Dictionary(Of String, cls_dpindexstatus)
                    Dim _skip_dpindexstatus As Boolean = True

                    ' Returns Nothing when the procedure fails. That case only skips the
                    ' dictionary here.
                    DSdpindexstatus = PushToMyTSp_GetDpIndexStatus(mConnectString, _ChID.chID, DateStart, DateEnd, mProcedureRun, mTimestamp, mainPathLog)
                    If IsDatasetUsableAndTableIndexWithRows(DSdpindexstatus, 0) Then
                        For Each dr_dpis As DataRow In DSdpindexstatus.Tables(0).Rows
                            cls_dpis = New cls_dpindexstatus()
                            cls_dpis.m_ch_ID = dr_dpis("cm_ch_ID")
                            ' dpi_date is a tick count and is used unchanged in the dictionary key
                            ' below.
                            cls_dpis.m_date = dr_dpis("dpi_date")
                            cls_dpis.m_dateDateTime = New Date(dr_dpis("dpi_date"))
                            cls_dpis.m_status = dr_dpis("dpi_webTSstatus")
                            ' No freeze time gives m_tilltiks 0, which keeps a status 2 day at 2
                            ' without marking it frozen.
                            If Not IsDBNullOrNothing(dr_dpis("dpi_webTSfreezedDateTime")) Then
                                cls_dpis.m_till = dr_dpis("dpi_webTSfreezedDateTime")
                                cls_dpis.m_tilltiks = cls_dpis.m_till.Ticks
                            Else
                                cls_dpis.m_tilltiks = 0
                            End If
                            cls_dpis.m_freeze = False
                            ' Normalizes the stored status. A past day becomes 1. A current or
                            ' future day with status 2 and a freeze time stays 2 and is marked
                            ' frozen while that time lies ahead, and drops to 0 once it has
                            ' passed. Example: status 2 frozen until an hour ago becomes 0, while
                            ' status 2 with no freeze time stays 2 and unfrozen.
                            If New Date(cls_dpis.m_date) < Today Then
                                cls_dpis.m_status = 1
                            Else
                                If cls_dpis.m_status = 2 AndAlso cls_dpis.m_tilltiks > 0 Then
                                    ' Compared with the clock when the rows are loaded, so a
                                    ' freeze that expires during the run keeps the outcome it had
                                    ' here.
                                    If cls_dpis.m_till > Now Then
                                        cls_dpis.m_freeze = True
                                    Else
                                        cls_dpis.m_status = 0
                                        cls_dpis.m_freeze = False
                                    End If
                                End If
                            End If
                            ' Add throws on a second row with the same channel and day, which ends
                            ' the whole run through the outer Catch.
                            Dict_dpindexstatus.Add(String.Format("{0}|{1}", cls_dpis.m_ch_ID, cls_dpis.m_date), cls_dpis)
                            If cls_dpis.m_status <> 1 Then
                                _skip_dpindexstatus = False
                            End If
                        Next
                    End If

                    StartLocal1 = Now

                    ' StartStep restarts at 1 for every channel, so step progress restarts too.
                    StartStep = 1
                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get data for {0} ({1}/{2})...", _ChID.chName, cc_i, cc_j), (StartStep * 100 / nrStepsforPush))

                    ' Day-by-day branch. Only days whose normalized status is 1 or 2 are fetched,
                    ' each into the same three DataSets. Days with status 0 are marked Skipped,
                    ' and days with no status row are passed over without a mark. Fill adds each
                    ' day's rows to the existing table, so each DataSet ends up holding the union
                    ' of all fetched days.
                    If Not _skip_dpindexstatus Then 'loop every day
                        mDSschedule = New DataSet
                        mDSscheduleDealPremium = New DataSet
                        mDSscheduleProgSoldOut = New DataSet
                        Dim _DateStart As Date
                        Dim totaldays As TimeSpan = mEnd.Subtract(mStart)
                        ' The loop bound is inclusive: equal start and end give one pass, and an
                        ' end two days after the start gives three. CInt rounds a fractional day
                        ' count to the nearest integer, ties to even, so 2.5 days gives three
                        ' passes and 2.6 gives four.
                        For dix As Int32 = 0 To CInt(totaldays.TotalDays)
                            _DateStart = mStart.AddDays(dix)
                            ' Looks the day up by exact ticks. It matches only when dpi_date
                            ' equals the start plus whole days, so a start that carries a time of
                            ' day never matches a midnight dpi_date.
                            Dim _key_dpindexstatus As String = String.Format("{0}|{1}", _ChID.chID, _DateStart.Ticks)
                            If Dict_dpindexstatus.ContainsKey(_key_dpindexstatus) Then
                                If Dict_dpindexstatus(_key_dpindexstatus).m_status = 1 Or Dict_dpindexstatus(_key_dpindexstatus).m_status = 2 Then
                                    ' The day position is shown as dix+1 of TotalDays+1. TotalDays
                                    ' is a Double, so a span with a time part prints a fraction.
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get data for {0} ({1}/{2})({3}/{4})...", _ChID.chName, cc_i, cc_j, dix + 1, totaldays.TotalDays + 1), (StartStep * 100 / nrStepsforPush))
                                    ' The Int32 result is not checked here; a day whose fetch
                                    ' fails simply adds no rows.
                                    PushToMyTSp_GetData(mDSschedule, mConnectString, _DateStart, _DateStart, _ChID.chID, mWithPrice, mWithPriceIndex, mWithIgnLg, mProcedureRun, mTimestamp, mainPathLog)

                                    Dict_dpindexstatus(_key_dpindexstatus).action = "OK"
                                    ' StartStep grows by 2 for each fetched day, whether or not
                                    ' premium or inventory data were actually fetched.
                                    StartStep = StartStep + 1
                                    If mWithPriceIndex = True Then
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get premium for {0} ({1}/{2})({3}/{4})...", _ChID.chName, cc_i, cc_j, dix + 1, totaldays.TotalDays + 1), (StartStep * 100 / nrStepsforPush))
                                        PushToMyTSp_GetDealPremium(mDSscheduleDealPremium, mConnectString, _DateStart.Ticks, _DateStart.Ticks, _ChID.chID, mProcedureRun, mTimestamp, mainPathLog)
                                    End If
                                    StartStep = StartStep + 1
                                    ' Inventory is fetched only for days from today on, so past
                                    ' days never contribute sold-out rows.
                                    If _withInventory And _DateStart >= Today Then
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get inventory for {0} ({1}/{2})({3}/{4})...", _ChID.chName, cc_i, cc_j, dix + 1, totaldays.TotalDays + 1), (StartStep * 100 / nrStepsforPush))
                                        PushToMyTSp_GetProgSoldOut(mDSscheduleProgSoldOut, mConnectString, _DateStart.Ticks, _DateStart.Ticks, _ChID.chID, mProcedureRun, mTimestamp, mainPathLog)
                                    End If

                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("done get data for {0} ({1}/{2})({3}/{4})...", _ChID.chName, cc_i, cc_j, dix + 1, totaldays.TotalDays + 1), (StartStep * 100 / nrStepsforPush))
                                Else
                                    Dict_dpindexstatus(_key_dpindexstatus).action = "Skipped"
                                End If
                            End If
                        Next

                        Dim EndLocal1 As Date = Now

                        ' The per-day fills did no post-processing, so the derived columns and
                        ' tail flags are set here, once, over all days. The whole-range branch
                        ' gets the same processing inside the DataSet-returning
                        ' PushToMyTSp_GetData.
                        If IsDatasetUsableAndTableIndexWithRows(mDSschedule, 0) Then
                            ch = 0
                            Dim tails As New ArrayList
                            For Each dr As DataRow In mDSschedule.Tables(0).Rows
                                ch = ch + 1
                                ' Derived display columns come from raw values: cm_date and
                                ' dpb_date are ticks, and the hour fields go through FrmToHM,
                                ' FrmToTC and FrmToTimeslot. These columns must already exist in
                                ' the procedure's result, because assigning to a missing one
                                ' throws.
                                dr("MPdate") = New Date(dr("cm_date"))
                                dr("mpMonthYear") = CDate(dr("MPdate")).ToString("MMMMM yyyy")

                                dr("DPtimeslot") = String.Format("{0}-{1}", FrmToHM(dr("dpp_hmin")), FrmToHM(dr("dpp_hmax")))

                                dr("DPbrhour") = FrmToHM(dr("dpb_hour"))

                                dr("cmasrunhe") = FrmToTC(dr("cm_asrunhe"))
                                dr("cmasrunh") = FrmToTC(dr("cm_asrunh"))
                                dr("MPtimeslot") = String.Format("{0}-{1}", FrmToHM(dr("cm_hmin")), FrmToHM(dr("cm_hmax")))


                                dr("DPdate") = New Date(dr("dpb_date"))
                                dr("Timeslot") = FrmToTimeslot(dr("dpb_hour"))

                                ' Collects each distinct non-empty tandem ID once; the Contains
                                ' check keeps duplicates out of the list.
                                If dr("cm_tandem_ID") <> "" AndAlso Not tails.Contains(dr("cm_tandem_ID")) Then
                                    tails.Add(dr("cm_tandem_ID"))
                                End If
                            Next

                            ' Every row sharing a tandem ID ends with cm_istail = 1. Example: rows
                            ' A (0) and B (1), both with tandem T, both end at 1. Rows with an
                            ' empty tandem ID are not touched.
                            For Each c_tandem_ID As String In tails
                                mDSschedule.Tables(0).DefaultView.RowFilter = String.Format("cm_tandem_ID = '{0}'", c_tandem_ID)
                                For ix1 = 0 To mDSschedule.Tables(0).DefaultView.Count - 1
                                    Dim rowView As DataRowView = mDSschedule.Tables(0).DefaultView(ix1)
                                    If rowView("cm_istail") = 0 Then
                                        rowView("cm_istail") = 1
                                    End If
                                Next
                            Next
                            ' Clears the filter so the view shows all rows again. Every later use
                            ' of this view sets its own filter first.
                            mDSschedule.Tables(0).DefaultView.RowFilter = ""
                        End If

                        EndLocal = Now
                        EndLocal.Subtract(EndLocal1)
                        EndLocal = Now
                        EndLocal.Subtract(StartLocal1)

                    Else
                        ' Whole-range branch, taken when every status is 1 or no status rows
                        ' exist. One call fetches the full range already post-processed, or
                        ' Nothing on failure.
                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get data for {0} ({1}/{2})...", _ChID.chName, cc_i, cc_j), (StartStep * 100 / nrStepsforPush))
                        mDSschedule = PushToMyTSp_GetData(mConnectString, New Date(DateStart), New Date(DateEnd), _ChID.chID, mWithPrice, mWithPriceIndex, mWithIgnLg, mProcedureRun, mTimestamp, mainPathLog)
                        StartStep = StartStep + 1
                        If mWithPriceIndex = True Then
                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get premium for {0} ({1}/{2})...", _ChID.chName, cc_i, cc_j), (StartStep * 100 / nrStepsforPush))
                            mDSscheduleDealPremium = PushToMyTSp_GetDealPremium(mConnectString, DateStart, DateEnd, _ChID.chID, mProcedureRun, mTimestamp, mainPathLog)
                        End If
                        StartStep = StartStep + 1
                        ' Reset here, so a channel without an inventory fetch carries no sold-out
                        ' rows forward.
                        mDSscheduleProgSoldOut = New DataSet
                        If _withInventory And New Date(DateEnd) >= Today Then
                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("get inventory for {0} ({1}/{2})...", _ChID.chName, cc_i, cc_j), (StartStep * 100 / nrStepsforPush))
                            ' Inventory never starts before today. For a range from yesterday to
                            ' tomorrow, the start becomes today's midnight and the end stays
                            ' DateEnd.
                            PushToMyTSp_GetProgSoldOut(mDSscheduleProgSoldOut, mConnectString, Math.Max(New Date(DateStart).Ticks, Today.Ticks), DateEnd, _ChID.chID, mProcedureRun, mTimestamp, mainPathLog)
                        End If
                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("doneget data for {0} ({1}/{2})...", _ChID.chName, cc_i, cc_j), (StartStep * 100 / nrStepsforPush))
                    End If
                    Dim EndLocal2 As Date = Now
                    EndLocal2.Subtract(StartLocal1)

                    ' Everything below for this channel (remote deletes, push, day statuses,
                    ' premiums and inventory) runs only when local schedule rows exist. Otherwise
                    ' the channel is logged as having no schedule and res becomes -1.
                    If IsDatasetUsableAndTableIndexWithRows(mDSschedule, 0) Then

                        ' Remote rows are requested with the channel ID in "uniqueID|chID" form,
                        ' for the same tick range as the local data.
                        mDSmyTSpsch = forIntegration.Schedule_Get_API(apiRoot, DateStart, DateEnd, GetFormatID(_ChID.chID, mUniqueID)).Result

                        If IsDatasetUsableAndTableIndexWithRows(mDSmyTSpsch, 0) Then
                            Dim minSch_md_date = mDSmyTSpsch.Tables(0).Compute("MIN(sch_md_date)", "")
                            Dim maxmDSschedulesch_md_date As Long = 0
                            If minSch_md_date IsNot Nothing Then
                                Dim minmDate As Date = minSch_md_date
                                maxmDSschedulesch_md_date = minmDate.Ticks
                            End If
                            Dim maxSch_md_date = mDSmyTSpsch.Tables(0).Compute("MAX(sch_md_date)", "")
                            Dim maxmDSschedulemd_date As Long = 0
                            If maxSch_md_date IsNot Nothing Then
                                Dim maxmDate As Date = maxSch_md_date
                                maxmDSschedulemd_date = maxmDate.Ticks
                            End If

                            ch = 0
                            ' Total is the remote row count here, so the per-row percentage in
                            ' this loop reaches 100 at the last remote row.
                            Total = mDSmyTSpsch.Tables(0).Rows.Count

                            Dim StartStep1 As Date = Now
                            ' Removes remote rows that have no local counterpart: each remote
                            ' cm_ID is stripped of its prefix and looked up in the local schedule.
                            ' Example: remote "12|A77" is checked as "A77", and if no local row
                            ' has cm_ID A77, that remote sch_ID is deleted and resDel grows by 1.
                            For Each dr1 As DataRow In mDSmyTSpsch.Tables(0).Rows
                                ch = ch + 1
                                If cc_j > 1 Then
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete {0} from MyTSp ({1}/{2})...", _ChID.chName, cc_i, cc_j), (ch * 100 / Total))
                                Else
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete {0} from MyTSp...", _ChID.chName), (ch * 100 / Total))
                                End If
                                ' GetFromFormatID returns "" for an ID without exactly one '|'.
                                ' Such a remote row then matches no local cm_ID, unless a local
                                ' cm_ID is empty, and is deleted.
                                mDSschedule.Tables(0).DefaultView.RowFilter = String.Format("cm_ID = '{0}'", GetFromFormatID(dr1("cm_ID")))
                                If mDSschedule.Tables(0).DefaultView.Count = 0 Then
                                    ' Deletes go out one call per row. The call's return value is
                                    ' not read, so resDel counts requests made.
                                    forIntegration.Schedule_Delete_API(apiRoot, dr1("sch_ID"))
                                    resDel = resDel + 1
                                End If
                                Dim EndStep As Date = Now
                                Dim TotalTimeE As TimeSpan = EndStep.Subtract(StartStep1)
                                Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                                Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                            Next
                            mDSschedule.Tables(0).DefaultView.RowFilter = ""
                            EndLocal = Now
                            EndLocal.Subtract(StartStep1)
                        End If

                        ch = 0
                        ' Total is reset to the local row count for the push loop.
                        Total = mDSschedule.Tables(0).Rows.Count

                        Dim t1 As Date = Now

                        ' Clone copies only the schema. Rows to push are copied column by column
                        ' by index into a table with the same column order.
                        Dim mDStoPush As DataTable = mDSschedule.Tables(0).Clone()
                        For Each dr2 As DataRow In mDSschedule.Tables(0).Rows
                            ch = ch + 1
                            If cc_j > 1 Then
                                RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push {0} to MyTSp ({1}/{2})({3})...", _ChID.chName, cc_i, cc_j, Total), (ch * 100 / Total))
                            Else
                                RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push {0} to MyTSp ({1})...", _ChID.chName, Total), (ch * 100 / Total))
                            End If
                            rowOK = True
                            ' With Check_md_date, a row is pushed only if the remote side lacks
                            ' it, the local cm_md_date is later, or cm_asrunh or cm_asrunhe
                            ' differ. Without it, or when the remote query gave no rows, every
                            ' local row is pushed. Example: equal modification dates and equal
                            ' as-run values mean the row is skipped.
                            If Check_md_date Then
                                If IsDatasetUsableAndTableIndexWithRows(mDSmyTSpsch, 0) Then
                                    ' The remote table stores prefixed IDs, so the local cm_ID is
                                    ' formatted before filtering. Only the first matching remote
                                    ' row is compared.
                                    mDSmyTSpsch.Tables(0).DefaultView.RowFilter = String.Format("cm_ID = '{0}'", GetFormatID(dr2("cm_ID"), mUniqueID))
                                    If mDSmyTSpsch.Tables(0).DefaultView.Count > 0 Then
                                        ' Or does not short-circuit, so all three comparisons are
                                        ' evaluated on every row.
                                        If dr2("cm_md_date") > mDSmyTSpsch.Tables(0).DefaultView.Item(0)("sch_md_date") Or
                                            dr2("cm_asrunh") <> mDSmyTSpsch.Tables(0).DefaultView.Item(0)("cm_asrunh") Or
                                            dr2("cm_asrunhe") <> mDSmyTSpsch.Tables(0).DefaultView.Item(0)("cm_asrunhe") Then
                                            rowOK = True
                                        Else
                                            rowOK = False
                                        End If
                                    Else
                                        rowOK = True
                                    End If
                                End If
                            End If
                            If rowOK Then
                                ' NewRow uses the cloned schema. Rows are added to mDStoPush, and
                                ' mDSschedule is left unchanged.
                                Dim newRow As DataRow = mDStoPush.NewRow()
                                For i As Int32 = 0 To dr2.ItemArray.Length - 1
                                    newRow(i) = dr2(i)
                                Next
                                mDStoPush.Rows.Add(newRow)
                            End If

                            Dim t2 As Date = Now
                            Dim TotalTimeE As TimeSpan = t2.Subtract(t1)
                            Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                            Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                        Next
                        ' One batch call per channel, made only when at least one row passed the
                        ' check. StartLocal and Check_md_date travel with it, and later API calls
                        ' overwrite resApi.
                        If mDStoPush.Rows.Count > 0 Then
                            StartStep = StartStep + 1
                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push {0} to MyTSp ({1})...", _ChID.chName, mDStoPush.Rows.Count), (StartStep * 100 / nrStepsforPush))
                            resApi = forIntegration.Schedule_InsetUpdateTable_API(apiRoot, mUniqueID, mDStoPush, StartLocal, Check_md_date).Result
                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("done push {0} to MyTSp ({1})...", _ChID.chName, mDStoPush.Rows.Count), (StartStep * 100 / nrStepsforPush))
                        End If

                        EndLocal = Now
                        EndLocal.Subtract(t1)

                        Dim tB As Date = Now
                        Dim dateRange As TimeSpan = New Date(DateEnd).Subtract(New Date(DateStart))
                        Dim mToday As Date = Today
                        Dim mFrom As Date = Today
                        If mFrom.Ticks < DateStart Then mFrom = New Date(DateStart)
                        ' The status DataSet is read directly here. A failed status query leaves
                        ' it Nothing, so this line then throws into the outer Catch. Clearing the
                        ' filter does not affect the loop, which walks Tables(0).Rows.
                        DSdpindexstatus.Tables(0).DefaultView.RowFilter = ""

                        ch = 0
                        Total = DSdpindexstatus.Tables(0).Rows.Count
                        ' Filled for every day sent, whatever the API answered, and read later by
                        ' the inventory filter. A second status row for the same day overwrites
                        ' the first.
                        Dim daysStatusSet As New Dictionary(Of Long, Int64()) ' day ticks -> status, freeze ticks sent

                        For Each dr5 As DataRow In DSdpindexstatus.Tables(0).Rows
                            ch = ch + 1
                            ' DPdate must hold a Date here. The key stored below uses its date
                            ' part at midnight.
                            Dim _dpi_date As Date = dr5("DPdate")
                            Dim _ch_MyTSp_link_id As Int32 = dr5("ch_MyTSp_link_id")

                            ' A _dpi_webTSstatus of -1 keeps the stored statuses: past days go out
                            ' as 1 and today as 0, both without a freeze time, while future days
                            ' keep their stored status and freeze ticks. Any other value is sent
                            ' unchanged for every day, with the caller's freeze ticks. Unlike the
                            ' normalization above, today drops to 0 here even while its freeze
                            ' lies ahead. Example: today stored as 2 with a future freeze goes out
                            ' as 0, 0, so its inventory is not pushed later.
                            If _dpi_webTSstatus = -1 Then
                                _status = dr5("dpi_webTSstatus")
                                If Not IsDBNullOrNothing(dr5("dpi_webTSfreezedDateTime")) Then
                                    Dim _dpi_webTSfreezedDateTime_Date As Date = dr5("dpi_webTSfreezedDateTime")
                                    _freezedDateTime = _dpi_webTSfreezedDateTime_Date.Ticks
                                Else
                                    _freezedDateTime = 0
                                End If
                                If _dpi_date < Today Then
                                    _status = 1
                                    _freezedDateTime = 0
                                ElseIf _dpi_date = Today Then
                                    _status = 0
                                    _freezedDateTime = 0
                                End If
                            Else
                                _status = _dpi_webTSstatus
                                _freezedDateTime = _dpi_webTSfreezedDateTime
                            End If

                            ' One call per status row, using the link id from that row rather than
                            ' from the channel object. A result above 0 is logged as info;
                            ' anything else is logged as an error together with the code.
                            resApi = Convert.ToInt64(forIntegration.DaysStatus_Set_API(apiRoot, _ch_MyTSp_link_id, _dpi_date.Ticks, _status, _freezedDateTime).Result)
                            daysStatusSet(_dpi_date.Date.Ticks) = {_status, _freezedDateTime}
                            If resApi > 0 Then
                                If mTimestamp <> "" Then
                                    mMsgLogInfo = String.Format("Schedule_SetDaysStatus for {1} {0} ({2})({3})", _dpi_date.ToString("dd.MM.yyyy"), _ChID.chName, _ChID.chID, _ch_MyTSp_link_id)
                                    LogInfo(mTimestamp, "Info", mProcedureRun, "Schedule_SetDaysStatus", mMsgLogInfo, mainPathLog)
                                End If
                            Else
                                If mTimestamp <> "" Then
                                    mMsgLogInfo = String.Format("ERROR {1} Schedule_SetDaysStatus for {2} {0} ({3})({4})", _dpi_date.ToString("dd.MM.yyyy"), resApi, _ChID.chName, _ChID.chID, _ch_MyTSp_link_id)
                                    LogInfo(mTimestamp, "ERROR", mProcedureRun, "Schedule_SetDaysStatus", mMsgLogInfo, mainPathLog)
                                End If
                            End If
                            Dim EndLocal2_2 As Date = Now
                            Dim EndLocal2_3 As TimeSpan = EndLocal2_2.Subtract(tB)
                            Dim msleft As Double = (EndLocal2_3.TotalMilliseconds / ch) * (Total - ch)
                            Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                        Next
                        EndLocal = Now
                        EndLocal.Subtract(tB)

                        ' Premium work runs only when the local premium query gave records.
                        If IsDatasetUsableAndTableIndexWithRecords(mDSscheduleDealPremium, 0) Then
                            ' Fetches every remote premium of the channel; the empty second
                            ' argument is passed as is.
                            mDSmyTSpDealPremium = forIntegration.Schedule_GetDealPremium_API(apiRoot, GetFormatID(_ChID.chID, mUniqueID), "").Result

                            If IsDatasetUsableAndTableIndexWithRecords(mDSmyTSpDealPremium, 0) Then
                                ch = 0
                                Total = mDSmyTSpDealPremium.Tables(0).Rows.Count

                                Dim tP As Date = Now
                                Dim premiumIDs As New List(Of Long)
                                ' Collects remote premiums whose stripped dv_ID is missing
                                ' locally, then deletes them in one call. Example: remote dv_ID
                                ' "12|9" is checked as "9", and with no local dv_ID 9 its
                                ' premium_ID joins the list.
                                For Each dr6 As DataRow In mDSmyTSpDealPremium.Tables(0).Rows
                                    ch = ch + 1
                                    If cc_j > 1 Then
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete premium {0} from MyTSp ({1}/{2})...", _ChID.chName, cc_i, cc_j), (ch * 100 / Total))
                                    Else
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete premium {0} from MyTSp...", _ChID.chName), (ch * 100 / Total))
                                    End If
                                    mDSscheduleDealPremium.Tables(0).DefaultView.RowFilter = String.Format("dv_ID = '{0}'", GetFromFormatID(dr6("dv_ID")))
                                    If mDSscheduleDealPremium.Tables(0).DefaultView.Count = 0 Then
                                        premiumIDs.Add(dr6("premium_ID"))
                                        resDelPrice = resDelPrice + 1
                                    End If
                                    Dim EndStep As Date = Now
                                    Dim TotalTimeE As TimeSpan = EndStep.Subtract(tP)
                                    Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                                    Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                                Next
                                mDSscheduleDealPremium.Tables(0).DefaultView.RowFilter = ""
                                If premiumIDs.Count > 0 Then
                                    StartStep = StartStep + 1
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete premium {0} from MyTSp ({1})...", _ChID.chName, premiumIDs.Count), (StartStep * 100 / nrStepsforPush))
                                    ' After the batch delete, resDelPrice holds the API's return
                                    ' value instead of the count just made.
                                    resDelPrice = Convert.ToInt32(forIntegration.ScheduleDealPremium_DeleteMany_API(apiRoot, premiumIDs).Result)
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("done delete premium {0} from MyTSp ({1})...", _ChID.chName, premiumIDs.Count), (StartStep * 100 / nrStepsforPush))
                                End If
                                EndLocal = Now
                                EndLocal.Subtract(tP)
                            End If

                            ch = 0
                            Total = mDSscheduleDealPremium.Tables(0).Rows.Count

                            Dim tPP As Date = Now
                            Dim mDStoPushPremium As DataTable = mDSscheduleDealPremium.Tables(0).Clone()
                            ' Tables(0) is read directly here, so the records check above is what
                            ' keeps an empty or missing table out of this loop.
                            For Each dr7 As DataRow In mDSscheduleDealPremium.Tables(0).Rows
                                ch = ch + 1
                                If cc_j > 1 Then
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push premium {0} to MyTSp ({1}/{2})({3})...", _ChID.chName, cc_i, cc_j, Total), (ch * 100 / Total))
                                Else
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push premium {0} to MyTSp ({1})...", _ChID.chName, Total), (ch * 100 / Total))
                                End If
                                rowOK = True
                                ' Same pattern as the schedule push, but it compares only
                                ' modification times. A premium goes out if it is new remotely or
                                ' its dv_md_date is later than premium_md_date. With Check_md_date
                                ' off, every local premium goes out.
                                If Check_md_date Then
                                    If IsDatasetUsableAndTableIndexWithRecords(mDSmyTSpDealPremium, 0) Then
                                        mDSmyTSpDealPremium.Tables(0).DefaultView.RowFilter = String.Format("dv_ID = '{0}'", GetFormatID(dr7("dv_ID"), mUniqueID))
                                        If mDSmyTSpDealPremium.Tables(0).DefaultView.Count > 0 Then
                                            If dr7("dv_md_date") > mDSmyTSpDealPremium.Tables(0).DefaultView.Item(0)("premium_md_date") Then
                                                rowOK = True
                                            Else
                                                rowOK = False
                                            End If
                                        Else
                                            rowOK = True
                                        End If
                                    End If
                                End If
                                If rowOK Then
                                    Dim newRow As DataRow = mDStoPushPremium.NewRow()
                                    For i As Int32 = 0 To dr7.ItemArray.Length - 1
                                        newRow(i) = dr7(i)
                                    Next
                                    mDStoPushPremium.Rows.Add(newRow)
                                End If

                                Dim t2 As Date = Now
                                Dim TotalTimeE As TimeSpan = t2.Subtract(tPP)
                                Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                                Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                            Next
                            If mDStoPushPremium.Rows.Count > 0 Then
                                StartStep = StartStep + 1
                                RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push premium {0} to MyTSp ({1})...", _ChID.chName, mDStoPushPremium.Rows.Count), (StartStep * 100 / nrStepsforPush))
                                resApi = forIntegration.ScheduleDealPremium_InsetUpdateTable_API(apiRoot, mUniqueID, mDStoPushPremium, StartLocal, Check_md_date).Result
                                RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("done push premium {0} to MyTSp ({1})...", _ChID.chName, mDStoPushPremium.Rows.Count), (StartStep * 100 / nrStepsforPush))
                            End If
                            EndLocal = Now
                            EndLocal.Subtract(tPP)
                        End If

                        ' With inventory enabled, ScheduleInventory_DeleteOld_API is called once
                        ' per channel before anything else, even when no sold-out rows were
                        ' fetched.
                        If _withInventory Then
                            forIntegration.ScheduleInventory_DeleteOld_API(apiRoot)
                            If IsDatasetUsableAndTableIndexWithRecords(mDSscheduleProgSoldOut, 0) Then
                                ' Remote inventory is requested from max(start, today), like the
                                ' local fetch, so both sides cover the same days.
                                mDSmyTSpInventory = forIntegration.Schedule_GetInventory_API(apiRoot, Math.Max(New Date(DateStart).Ticks, Today.Ticks), DateEnd, GetFormatID(_ChID.chID, mUniqueID)).Result

                                If IsDatasetUsableAndTableIndexWithRecords(mDSmyTSpInventory, 0) Then
                                    ch = 0
                                    Total = mDSmyTSpInventory.Tables(0).Rows.Count

                                    Dim tI As Date = Now
                                    ' Remote entries whose stripped so_dpp_ID has no local dpp_ID
                                    ' are marked as deleted one call at a time, not removed.
                                    ' resDelInventory counts these calls.
                                    For Each dr8 As DataRow In mDSmyTSpInventory.Tables(0).Rows
                                        ch = ch + 1
                                        If cc_j > 1 Then
                                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete inventory {0} from MyTSp ({1}/{2})...", _ChID.chName, cc_i, cc_j), (ch * 100 / Total))
                                        Else
                                            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete inventory {0} from MyTSp...", _ChID.chName), (ch * 100 / Total))
                                        End If
                                        ' Compares the stripped remote ID with the local dpp_ID
                                        ' column.
                                        mDSscheduleProgSoldOut.Tables(0).DefaultView.RowFilter = String.Format("dpp_ID = '{0}'", GetFromFormatID(dr8("so_dpp_ID")))
                                        If mDSscheduleProgSoldOut.Tables(0).DefaultView.Count = 0 Then
                                            forIntegration.ScheduleInventory_MarkAsDel_API(apiRoot, dr8("so_ID"))
                                            resDelInventory = resDelInventory + 1
                                        End If
                                        Dim EndStep As Date = Now
                                        Dim TotalTimeE As TimeSpan = EndStep.Subtract(tI)
                                        Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                                        Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                                    Next
                                    mDSscheduleProgSoldOut.Tables(0).DefaultView.RowFilter = ""
                                    EndLocal = Now
                                    EndLocal.Subtract(tI)
                                End If

                                ch = 0
                                Total = mDSscheduleProgSoldOut.Tables(0).Rows.Count

                                Dim tIP As Date = Now
                                Dim mDStoPushInventory As DataTable = mDSscheduleProgSoldOut.Tables(0).Clone()
                                For Each dr9 As DataRow In mDSscheduleProgSoldOut.Tables(0).Rows
                                    ch = ch + 1
                                    If cc_j > 1 Then
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push inventory {0} to MyTSp ({1}/{2})({3})...", _ChID.chName, cc_i, cc_j, Total), (ch * 100 / Total))
                                    Else
                                        RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push inventory {0} to MyTSp ({1})...", _ChID.chName, Total), (ch * 100 / Total))
                                    End If
                                    rowOK = True
                                    ' The inventory rule uses the status and freeze time the
                                    ' day-status loop sent for the row's own day. Rows go out only
                                    ' when that status is 2 and its freeze time still lies ahead; a
                                    ' day the loop did not send is not pushed.
                                    Dim dayStatus As Int64() = Nothing
                                    ' The day key is taken at midnight, matching the keys in
                                    ' daysStatusSet, so a dpp_date carrying a time of day still
                                    ' finds its day.
                                    If Not daysStatusSet.TryGetValue(CDate(dr9("dpp_date")).Date.Ticks, dayStatus) Then dayStatus = {0, 0}
                                    _status = dayStatus(0)
                                    _freezedDateTime = dayStatus(1)
                                    If _status <> 2 Then
                                        rowOK = False
                                    ElseIf _freezedDateTime <> 0 Then
                                        ' Example: status 2 frozen until tomorrow pushes the row.
                                        ' Status 2 whose freeze time passed an hour ago does not,
                                        ' and neither does status 2 with freeze ticks 0.
                                        If New Date(_freezedDateTime) > Now Then
                                            rowOK = True
                                        Else
                                            rowOK = False
                                        End If
                                    Else
                                        rowOK = False
                                    End If
                                    If rowOK Then
                                        Dim newRow As DataRow = mDStoPushInventory.NewRow()
                                        For i As Int32 = 0 To dr9.ItemArray.Length - 1
                                            newRow(i) = dr9(i)
                                        Next
                                        mDStoPushInventory.Rows.Add(newRow)
                                    End If

                                    Dim t2 As Date = Now
                                    Dim TotalTimeE As TimeSpan = t2.Subtract(tIP)
                                    Dim msleft As Double = (TotalTimeE.TotalMilliseconds / ch) * (Total - ch)
                                    Dim tleft As TimeSpan = TimeSpan.FromMilliseconds(msleft)
                                Next
                                If mDStoPushInventory.Rows.Count > 0 Then
                                    StartStep = StartStep + 1
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("push inventory {0} to MyTSp ({1})...", _ChID.chName, mDStoPushInventory.Rows.Count), (StartStep * 100 / nrStepsforPush))
                                    ' Unlike the schedule and premium batches, the inventory batch
                                    ' call takes no start time and no Check_md_date.
                                    resApi = forIntegration.ScheduleInventory_InsetUpdateTable_API(apiRoot, mUniqueID, mDStoPushInventory).Result
                                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("done push inventory {0} to MyTSp ({1})...", _ChID.chName, mDStoPushInventory.Rows.Count), (StartStep * 100 / nrStepsforPush))
                                End If
                                EndLocal = Now
                                EndLocal.Subtract(tIP)
                            End If
                        End If

                    Else
                        ' Never reset, so -1 stays the run's result even when later channels
                        ' succeed.
                        res = -1
                        If mTimestamp <> "" Then
                            ' Both dates are printed as dd.MM.yyyy from the tick range.
                            mMsgLogInfo = String.Format("No mDSschedule for {2} {0}-{1} ({3})", New Date(DateStart).ToString("dd.MM.yyyy"), New Date(DateEnd).ToString("dd.MM.yyyy"), _ChID.chName, _ChID.chID)
                            LogInfo(mTimestamp, "ERROR", mProcedureRun, "RunPushToMyTSp", mMsgLogInfo, mainPathLog)
                        End If
                    End If

                    If mTimestamp <> "" Then
                        ' Per-channel summary. Counters declared outside the channel loop, such as
                        ' resDel and resDelPrice, include values from earlier channels in the same
                        ' run.
                        mMsgLogInfo = String.Format("Spots {8} - Ins: {0}; Err: {1}; Skip: {2}; Del: {3}; Premium - Ins: {4}; Err: {5}; Skip: {6}; Del: {7} ({9})", res, resUpd, resSkp, resDel, resInsPrice, resUpdPrice, resSkpPrice, resDelPrice, _ChID.chName, _ChID.chID)
                        LogInfo(mTimestamp, "Indo", mProcedureRun, "RunPushToMyTSp", mMsgLogInfo, mainPathLog)
                    End If

                    ' Logs the run's options and the caller's status values (possibly -1) for this
                    ' channel over the whole range, through a separate fire-and-forget task.
                    Dim myParam As String = String.Format("WithPrice: {0}; WithPriceIndex: {1}; WithIgnLg: {2}; Check_md_date: {3}; WithInventory: {4}", mWithPrice, mWithPriceIndex, mWithIgnLg, Check_md_date, _withInventory)
                    MyTSpLogAction(mConnectString, _dpi_webTSstatus, _dpi_webTSfreezedDateTime, DateStart, DateEnd, _ChID.chID, myParam, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                Next

            Else
                ' Reached when the channel query failed or returned no linked channel. Nothing is
                ' pushed, not even for channels passed in by the caller, and res stays 0.
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "WARNING", "No linked channels", " ")
                If mTimestamp <> "" Then
                    LogInfo(mTimestamp, "WARNING", mProcedureRun, "RunPushToMyTSp", mMsgLogInfo, mainPathLog)
                End If
            End If

            Dim EndLocal4 As Date = Now
            EndLocal4.Subtract(StartLocal1)

        Catch myExSQL As Exception
            ' Any exception stops the channel loop where it occurred; channels after that one are
            ' not processed.
            res = -99
            mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
            If mTimestamp <> "" Then
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "RunPushToMyTSp", mMsgLogInfo, mainPathLog)
            End If

            ' The subject names the method; the message is the same text that went to the log.
            RaiseEvent OnError(Me, String.Format("MyTSautosWS ERROR - {0}", "RunPushToMyTSp"), mMsgLogInfo)
        Finally
            If IsDatasetUsable(mDSschedule) Then mDSschedule.Dispose()
            If IsDatasetUsable(mDSmyTSpsch) Then mDSmyTSpsch.Dispose()

            ' Cleared before OnEnd is raised, so a handler that checks the flag sees False.
            TaskIsRunning = False
            RaiseEvent OnEnd_PushToMyTSp(Me, res)
        End Try

    End Sub

    ''' <summary>
    ''' Entry point that sets one status and freeze time for every day of a range on one channel. It
    ''' records the channel and start date, then starts the run as a task.
    ''' </summary>
    Public Sub PushToMyTSpDaysStatus(mConnectString As String, apiRoot As String,
                           DateStart As Int64,
                           DateEnd As Int64,
                           ChID As String,
                           dpi_webTSstatus As Int32,
                           dpi_webTSfreezedDateTime As Int64,
                           dbuID As String,
                           mProcedureRun As String,
                           mTimestamp As String,
                           mainPathLog As String)

        m_ch_id_date = String.Format("{0}|{1}", ChID, DateStart)

        Dim Task As Task = New Task(Sub()
                                        RunPushToMyTSpDaysStatus(mConnectString, apiRoot, DateStart, DateEnd, ChID, dpi_webTSstatus, dpi_webTSfreezedDateTime, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                                    End Sub)
        TaskIsRunning = True
        Task.Start()

    End Sub

    ''' <summary>
    ''' Resolves the link id on the task thread, then sends the same status and freeze ticks for
    ''' each day from DateStart to DateEnd inclusive. A link id of 0 or below (not linked, the -1
    ''' fallback, or -999 on error) sends nothing and ends with result 0. With no Catch, an API
    ''' exception leaves the task faulted, but the Finally still clears the flag and raises OnEnd
    ''' with the last result.
    ''' </summary>
    Public Sub RunPushToMyTSpDaysStatus(mConnectString As String, apiRoot As String,
                           ByRef DateStart As Int64,
                           ByRef DateEnd As Int64,
                           ChID As String,
                           dpi_webTSstatus As Int32,
                           dpi_webTSfreezedDateTime As Int64,
                           dbuID As String,
                           mProcedureRun As String,
                           mTimestamp As String,
                           mainPathLog As String)

        Dim resDeletePrice As Int32 = 0

        Dim mStart As Date
        Dim mEnd As Date
        mEnd = New Date(DateEnd)
        ' Day count for the loop. With CInt rounding as in RunPushToMyTSp, an end two days after
        ' the start gives three calls.
        Dim dateRange As TimeSpan = mEnd.Subtract(New Date(DateStart))
        Dim mToday As Date = Today
        Dim mFrom As Date = Today
        If mFrom.Ticks < DateStart Then mFrom = New Date(DateStart)

        Dim _ch_MyTSp_link_id As Int32 = GetChannel_MyTSp_link_id(mConnectString, ChID, mProcedureRun, mTimestamp, mainPathLog)

        Try
            If _ch_MyTSp_link_id > 0 Then
                Dim _DateStart As Date
                For dix As Int32 = 0 To CInt(dateRange.TotalDays)
                    mStart = New Date(DateStart)
                    _DateStart = mStart.AddDays(dix)

                    ' resDeletePrice keeps only the last day's result, which becomes the OnEnd
                    ' value. Storing the Int64 in an Int32 throws for values beyond Int32's range.
                    resDeletePrice = Convert.ToInt64(forIntegration.DaysStatus_Set_API(apiRoot, _ch_MyTSp_link_id, _DateStart.Ticks, dpi_webTSstatus, dpi_webTSfreezedDateTime).Result)
                    If resDeletePrice > 0 Then
                        Dim dParam As String = ""
                        ' Logged once per successful day, each time with the whole range rather
                        ' than that day, and with an empty parameter text.
                        MyTSpLogAction(mConnectString, dpi_webTSstatus, dpi_webTSfreezedDateTime, DateStart, DateEnd, ChID, dParam, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                    End If
                Next
            End If


        Finally
            TaskIsRunning = False
            RaiseEvent OnEnd_PushToMyTSp(Me, resDeletePrice)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that deletes one channel's day remotely: schedule first, then the day status. It
    ''' records the channel and date and starts the run as a task; the Function's return value is
    ''' discarded there.
    ''' </summary>
    Public Sub PushToMyTSpDeleteChDate(mConnectString As String, apiRoot As String,
                           ChID As String,
                               ChName As String,
                           mDate As Int64,
                          dbuID As String,
                          mProcedureRun As String,
                          mTimestamp As String,
                          mainPathLog As String)

        m_ch_id_date = String.Format("{0}|{1}", ChID, mDate)

        Dim Task As Task = New Task(Sub()
                                        RunPushToMyTSpDeleteChDate(mConnectString, apiRoot, ChID, ChName, mDate, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                                    End Sub)
        TaskIsRunning = True
        Task.Start()
    End Sub
    ''' <summary>
    ''' Deletes the day's schedule under the channel's formatted ID, and only a positive result
    ''' leads to deleting the day status and logging the action. When the status delete returns more
    ''' than 0 it is added to the total; otherwise its value replaces the total. Example: 5 and 1
    ''' give 6, 5 and 0 give 0, and 5 and -3 give -3. With no Catch, an exception propagates after
    ''' the Finally raises OnEnd with the value reached so far.
    ''' </summary>
    Public Function RunPushToMyTSpDeleteChDate(mConnectString As String, apiRoot As String,
                           ChID As String,
                               ChName As String,
                           mDate As Int64,
                          dbuID As String,
                          mProcedureRun As String,
                          mTimestamp As String,
                          mainPathLog As String) As Int32

        Dim resDelete As Int32 = 0

        Dim _ch_MyTSp_link_id As Int32
        Try
            ' The unique ID is looked up again on every call and combined through
            ' forIntegration.FormatID, not GetFormatID.
            Dim _ChID_format As String = forIntegration.FormatID(MyTSp_UniqueID(mConnectString, mProcedureRun, mTimestamp, mainPathLog), ChID)

            RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete {0} day from MyTSp...", ChName), (50))
            resDelete = forIntegration.Schedule_DeleteChDate_API(apiRoot, _ChID_format, mDate).Result

            If resDelete > 0 Then
                _ch_MyTSp_link_id = GetChannel_MyTSp_link_id(mConnectString, ChID, mProcedureRun, mTimestamp, mainPathLog)
                If _ch_MyTSp_link_id > 0 Then
                    RaiseEvent OnUpdate_PushToMyTSp(Me, String.Format("delete {0} day status from MyTSp...", ChName), (100))
                    ' The Result is read twice: once for the test and once for the value.
                    Dim ds = forIntegration.DaysStatus_DeleteChDate_API(apiRoot, _ch_MyTSp_link_id, mDate)
                    If ds.Result > 0 Then
                        resDelete = resDelete + ds.Result
                    Else
                        resDelete = ds.Result
                    End If
                    Dim dParam As String = ""
                    ' Logged with status -1, freeze 0 and the day as both start and end, whatever
                    ' the status delete returned.
                    MyTSpLogAction(mConnectString, -1, 0, mDate, mDate, ChID, dParam, dbuID, mProcedureRun, mTimestamp, mainPathLog)
                End If
            End If

        Finally
            TaskIsRunning = False
            RaiseEvent OnEnd_PushToMyTSp(Me, resDelete)
        End Try

        Return resDelete
    End Function

    ''' <summary>
    ''' Reads the interface's UniqueID setting from sys_dbInterfSettings and converts the first row
    ''' to Int32. No row, a value that does not convert, or any database error gives 0, and callers
    ''' use that 0 unchanged as the ID prefix.
    ''' </summary>
    Public Function MyTSp_UniqueID(mConnectString As String, mProcedureRun As String, mTimestamp As String, mainPathLog As String) As Int32
        Dim mUniqueID As Int32 = 0
        Dim mMyTSpInterface As String = "MyTSp"
        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter
        mySQLconn.ConnectionString = mConnectString
        Dim myTblViews As New DataSet
        Try
            mySQLconn.Open()
            mySQLcomm = New SqlCommand
            ' The interface name is a constant with its quotes doubled, so the literal stays well
            ' formed inside the SQL text.
            mySQLcomm.CommandText = String.Format("SELECT itfs_campvalue from dbo.sys_dbInterfSettings WHERE itfs_itf_name = '{0}' AND itfs_camp = 'UniqueID'", mMyTSpInterface.Replace("'", "''"))

            mySQLcomm.CommandType = CommandType.Text
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0
            myTblViews = New DataSet
            mySQLAdapter.SelectCommand = mySQLcomm
            ' Fills a table named Tabela, which is then read back by index 0.
            mySQLAdapter.Fill(myTblViews, "Tabela")
            ' Only the first row counts when several rows match.
            If IsDatasetUsableAndTableIndexWithRows(myTblViews, 0) Then
                mUniqueID = Convert.ToInt32(myTblViews.Tables(0).Rows(0).Item("itfs_campvalue"))
            Else
                mUniqueID = 0
            End If
            mySQLconn.Close()
        Catch myExSQL As Exception
            mUniqueID = 0
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "MyTSp_UniqueID", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
            myTblViews.Dispose()
        End Try
        Return mUniqueID
    End Function

    ''' <summary>
    ''' Runs prcChannels_Get_MyTSp_link_id with the channel ID and reads the Int output parameter
    ''' after execution. Callers treat only values above 0 as a linked channel: -1 is the IsNull
    ''' fallback and -999 marks an exception, which is logged when mTimestamp is set.
    ''' </summary>
    Private Function GetChannel_MyTSp_link_id(mConnectString As String, mChID As String,
                                 mProcedureRun As String, mTimestamp As String, mainPathLog As String) As Int32

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Dim GetData As Int32 = 0

        Try
            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcChannels_Get_MyTSp_link_id"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            Dim myParam As SqlParameter

            myParam = New SqlParameter("@m_ID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mChID
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_ch_MyTSp_link_id", SqlDbType.Int)
            myParam.Direction = ParameterDirection.Output
            mySQLcomm.Parameters.Add(myParam)

            mySQLcomm.ExecuteNonQuery()

            ' Output parameter values are available only after ExecuteNonQuery has run.
            GetData = IsNull(mySQLcomm.Parameters("@m_ch_MyTSp_link_id").Value, -1)

            mySQLconn.Close()

        Catch myExSQL As Exception
            GetData = -999
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "GetChannel_MyTSp_link_id", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return GetData

    End Function

    ''' <summary>
    ''' Fills the caller's DataSet from prcWebTS_ExtractMediaPlan_05_01 and returns 1 on success or
    ''' -9 on failure. Fill adds rows to the existing table, so repeated calls with the same DataSet
    ''' accumulate rows, and the day-by-day loop uses that. No derived columns or tail flags are set
    ''' here.
    ''' </summary>
    Private Function PushToMyTSp_GetData(ByRef mDSschedule As DataSet,
                                         mConnectString As String,
                                         DateStart As Date, DateEnd As Date,
                                         ChID As String,
                                         mWithPrice As Boolean,
                                         mWithPriceIndex As Boolean,
                                         mWithIgnLg As Boolean,
                                         mProcedureRun As String, mTimestamp As String, mainPathLog As String) As Int32

        Dim GetData As Int32 = 0

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim mStartThis As Date = Now
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcWebTS_ExtractMediaPlan_05_01"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            ' Dates go as DateTime here, whereas the status, premium and sold-out procedures take
            ' tick counts as BigInt.
            myParam = New SqlParameter("@m_dateStart", SqlDbType.DateTime)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateStart
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_dateEnd", SqlDbType.DateTime)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateEnd
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_chID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = ChID
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withprice", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithPrice
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withpriceindex", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithPriceIndex
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withignlg", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithIgnLg
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            ' The connection is already open, so Fill leaves it open; rows go into the DataSet's
            ' existing table when there is one.
            mySQLAdapter.Fill(mDSschedule)

            mySQLconn.Close()

            Dim mEndThis As Date = Now
            Dim mDurationThis As TimeSpan = mEndThis.Subtract(mStartThis)

            GetData = 1

        Catch myExSQL As Exception
            GetData = -9
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetData", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return GetData

    End Function

    ''' <summary>
    ''' Runs the same query as the ByRef overload, but returns a new DataSet with the derived
    ''' display columns and tandem tail flags already set. It returns Nothing on any failure,
    ''' including a missing derived column.
    ''' </summary>
    Private Function PushToMyTSp_GetData(mConnectString As String,
                                         DateStart As Date, DateEnd As Date,
                                         ChID As String,
                                         mWithPrice As Boolean,
                                         mWithPriceIndex As Boolean,
                                         mWithIgnLg As Boolean,
                                         mProcedureRun As String, mTimestamp As String, mainPathLog As String) As DataSet

        Dim myTblViews As New DataSet

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim mStartThis As Date = Now
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcWebTS_ExtractMediaPlan_05_01"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            myParam = New SqlParameter("@m_dateStart", SqlDbType.DateTime)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateStart
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_dateEnd", SqlDbType.DateTime)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateEnd
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_chID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = ChID
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withprice", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithPrice
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withpriceindex", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithPriceIndex
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_withignlg", SqlDbType.Bit)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mWithIgnLg
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(myTblViews)

            mySQLconn.Close()

            Dim mEndThis As Date = Now
            Dim mDurationThis As TimeSpan = mEndThis.Subtract(mStartThis)

            Dim tablTails As Date = Now
            If IsDatasetUsableAndTableIndexWithRows(myTblViews, 0) Then
                Dim ch As Int32 = 0
                Dim tails As New ArrayList
                For Each dr As DataRow In myTblViews.Tables(0).Rows
                    ch = ch + 1
                    ' cm_date holds ticks and the row stores the Date built from them. mpMonthYear
                    ' formats that date as month name and year in the current culture.
                    dr("MPdate") = New Date(dr("cm_date"))
                    dr("mpMonthYear") = CDate(dr("MPdate")).ToString("MMMMM yyyy")
                    ' Example: dpp_hmin 90000 and dpp_hmax 180000 give "01:00-02:00".
                    dr("DPtimeslot") = String.Format("{0}-{1}", FrmToHM(dr("dpp_hmin")), FrmToHM(dr("dpp_hmax")))
                    dr("DPbrhour") = FrmToHM(dr("dpb_hour"))
                    dr("cmasrunhe") = FrmToTC(dr("cm_asrunhe"))
                    dr("cmasrunh") = FrmToTC(dr("cm_asrunh"))
                    dr("MPtimeslot") = String.Format("{0}-{1}", FrmToHM(dr("cm_hmin")), FrmToHM(dr("cm_hmax")))
                    dr("DPdate") = New Date(dr("dpb_date"))
                    dr("Timeslot") = FrmToTimeslot(dr("dpb_hour"))

                    If dr("cm_tandem_ID") <> "" AndAlso Not tails.Contains(dr("cm_tandem_ID")) Then
                        tails.Add(dr("cm_tandem_ID"))
                    End If
                Next

                ' Edits made through the filtered view write to the underlying rows. The filter is
                ' on tandem ID, so changing cm_istail does not drop rows from the view while it is
                ' being walked.
                For Each c_tandem_ID As String In tails
                    myTblViews.Tables(0).DefaultView.RowFilter = String.Format("cm_tandem_ID = '{0}'", c_tandem_ID)
                    For ix1 = 0 To myTblViews.Tables(0).DefaultView.Count - 1
                        Dim rowView As DataRowView = myTblViews.Tables(0).DefaultView(ix1)
                        If rowView("cm_istail") = 0 Then
                            rowView("cm_istail") = 1
                        End If
                    Next
                Next
                myTblViews.Tables(0).DefaultView.RowFilter = ""
            End If

            Dim taggedTotal As TimeSpan = Now.Subtract(tablTails)

            Dim totalDuration As TimeSpan = Now.Subtract(mStartThis)

        Catch myExSQL As Exception
            myTblViews = Nothing
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetData", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return myTblViews

    End Function

    ''' <summary>
    ''' Runs prcWebTS_ExtractDPIndex_01 for one channel over a tick range and returns its rows, or
    ''' Nothing on failure. RunPushToMyTSp reads cm_ch_ID, dpi_date, dpi_webTSstatus,
    ''' dpi_webTSfreezedDateTime, DPdate and ch_MyTSp_link_id from this result.
    ''' </summary>
    Private Function PushToMyTSp_GetDpIndexStatus(mConnectString As String, mChID As String, DateStart As Int64, DateEnd As Int64, mProcedureRun As String, mTimestamp As String, mainPathLog As String) As DataSet

        Dim myTblViews As New DataSet

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcWebTS_ExtractDPIndex_01"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            myParam = New SqlParameter("@m_dateStart", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateStart
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_dateEnd", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = DateEnd
            mySQLcomm.Parameters.Add(myParam)
            myParam = New SqlParameter("@m_ch_ID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mChID
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(myTblViews)

            mySQLconn.Close()

        Catch myExSQL As Exception
            myTblViews = Nothing
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetDpIndexStatus", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return myTblViews

    End Function

    ''' <summary>
    ''' Lists channels with a link id other than 0 and ch_status 0; a negative link id also counts
    ''' as linked here. Returns Nothing on failure.
    ''' </summary>
    Private Function PushToMyTSp_GetChannels(mConnectString As String, mProcedureRun As String, mTimestamp As String, mainPathLog As String) As DataSet

        Dim myTblViews As New DataSet

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "SELECT ch_ID, ch_name, ch_MyTSp_link_id FROM dbo.tblChannels WHERE ch_MyTSp_link_id <> 0 AND ch_status = 0"
            mySQLcomm.CommandType = CommandType.Text
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(myTblViews)

            mySQLconn.Close()

        Catch myExSQL As Exception
            myTblViews = Nothing
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetChannels", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return myTblViews

    End Function

    ''' <summary>
    ''' Returns the premium rows for a channel and tick range from prcWebTS_ExtractDealPremium as a
    ''' new DataSet, or Nothing on failure. The whole-range branch uses this overload.
    ''' </summary>
    Private Function PushToMyTSp_GetDealPremium(mConnectString As String, mDateStart As Int64, mDateEnd As Int64, mChID As String, mProcedureRun As String, mTimestamp As String, mainPathLog As String) As DataSet

        Dim myTblViews As New DataSet

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim mStartThis As Date = Now
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcWebTS_ExtractDealPremium"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            myParam = New SqlParameter("@m_DateStart", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateStart
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_DateEnd", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateEnd
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_chID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mChID
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(myTblViews)

            mySQLconn.Close()

            Dim mEndThis As Date = Now
            Dim mDurationThis As TimeSpan = mEndThis.Subtract(mStartThis)

        Catch myExSQL As Exception
            myTblViews = Nothing
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetDealPremium", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return myTblViews

    End Function

    ''' <summary>
    ''' ByRef counterpart that fills the caller's DataSet and returns 1 or -9. The day-by-day loop
    ''' calls it once per day, with start and end both set to that day's ticks, so rows accumulate
    ''' across days.
    ''' </summary>
    Private Function PushToMyTSp_GetDealPremium(ByRef mDSscheduleDealPremium As DataSet, mConnectString As String, mDateStart As Int64, mDateEnd As Int64, mChID As String, mProcedureRun As String, mTimestamp As String, mainPathLog As String) As Int32

        Dim GetData As Int32 = 0

        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim mStartThis As Date = Now
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcWebTS_ExtractDealPremium"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            myParam = New SqlParameter("@m_DateStart", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateStart
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_DateEnd", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateEnd
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_chID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mChID
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(mDSscheduleDealPremium)

            mySQLconn.Close()

            Dim mEndThis As Date = Now
            Dim mDurationThis As TimeSpan = mEndThis.Subtract(mStartThis)

            GetData = 1

        Catch myExSQL As Exception
            GetData = -9
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetDealPremium", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return GetData

    End Function

    ''' <summary>
    ''' Fills the caller's DataSet with rows from prcSch_ViewProgramsListSoldOut for a tick range
    ''' and returns 1 or -9. The push reads dpp_ID and dpp_date from these rows.
    ''' </summary>
    Public Function PushToMyTSp_GetProgSoldOut(ByRef mDSscheduleProgSoldOut As DataSet,
                                               mConnectString As String,
                                               mDateStart As Int64,
                                               mDateEnd As Int64,
                                               mChID As String,
                                               mProcedureRun As String,
                                               mTimestamp As String,
                                               mainPathLog As String) As Int32

        Dim GetData As Int32 = 0
        Dim mySQLconn As New SqlConnection
        Dim mySQLcomm As New SqlCommand
        Dim mySQLAdapter As New SqlDataAdapter

        Try
            Dim mStartThis As Date = Now
            Dim myParam As SqlParameter

            mySQLconn.ConnectionString = mConnectString
            mySQLconn.Open()

            mySQLcomm.CommandText = "prcSch_ViewProgramsListSoldOut"
            mySQLcomm.CommandType = CommandType.StoredProcedure
            mySQLcomm.Connection = mySQLconn
            mySQLcomm.CommandTimeout = 0

            myParam = New SqlParameter("@m_DateStart", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateStart
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_DateEnd", SqlDbType.BigInt)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mDateEnd
            mySQLcomm.Parameters.Add(myParam)

            myParam = New SqlParameter("@m_chID", SqlDbType.VarChar)
            myParam.Direction = ParameterDirection.Input
            myParam.Value = mChID
            mySQLcomm.Parameters.Add(myParam)

            mySQLAdapter.SelectCommand = mySQLcomm
            mySQLAdapter.Fill(mDSscheduleProgSoldOut)

            mySQLconn.Close()

            Dim mEndThis As Date = Now
            Dim mDurationThis As TimeSpan = mEndThis.Subtract(mStartThis)

            GetData = 1

        Catch myExSQL As Exception
            GetData = -9
            If mTimestamp <> "" Then
                mMsgLogInfo = String.Format("{0}:{3}{1}:{3}{2}", Now, "APP.ERROR", myExSQL.Message, " ")
                LogInfo(mTimestamp, "ERROR", mProcedureRun, "PushToMyTSp_GetDealPremium", mMsgLogInfo, mainPathLog)
            End If
        Finally
            mySQLAdapter.Dispose()
            mySQLcomm.Dispose()
            mySQLconn.Dispose()
        End Try

        Return GetData

    End Function

    ''' <summary>
    ''' Tells whether a channel's day has status 2 with a freeze time still ahead. A channel ID
    ''' containing '|' is cut to its second part first, so "12|A77" becomes "A77". A missing row,
    ''' another status or a null freeze time gives False.
    ''' </summary>
    Private Function IsDateFreezed(ByRef mDSdpindexstatus As DataSet, mChannelID As String, mDate As Int64) As Boolean
        Dim GetData As Boolean = False

        If mChannelID.IndexOf("|") <> -1 Then
            mChannelID = mChannelID.Split("|")(1)
        End If

        ' mDate is written as a plain number and the channel ID is quoted, so the filter matches
        ' dpi_date stored as ticks.
        mDSdpindexstatus.Tables(0).DefaultView.RowFilter = String.Format("dpi_date = {0} and cm_ch_ID = '{1}'", mDate, mChannelID)

        If mDSdpindexstatus.Tables(0).DefaultView.Count > 0 Then
            Dim drv As DataRowView = mDSdpindexstatus.Tables(0).DefaultView(0)
            If drv("dpi_webTSstatus") = 2 Then
                If Not IsDBNullOrNothing(drv("dpi_webTSfreezedDateTime")) Then
                    If drv("dpi_webTSfreezedDateTime") > Now Then
                        GetData = True
                    End If
                End If
            End If
        End If

        ' The DataSet's DefaultView is shared, so its filter is cleared again before returning.
        mDSdpindexstatus.Tables(0).DefaultView.RowFilter = ""

        Return GetData

    End Function

    ''' <summary>
    ''' Reverses GetFormatID: "12|A77" gives "A77", while "A77" and "12|A77|x" both give "", because
    ''' only exactly two parts are accepted.
    ''' </summary>
    Private Function GetFromFormatID(mID As String) As String

        Dim retVal As String = ""

        Dim mSplitID() As String = mID.Split("|")
        If mSplitID.Length = 2 Then
            retVal = mSplitID(1)
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Builds the remote form "&lt;uniqueID&gt;|&lt;id&gt;". The Int32 unique ID passed by callers
    ''' becomes text implicitly, so 12 and "A77" give "12|A77". The round trip through
    ''' GetFromFormatID works only for IDs without '|'.
    ''' </summary>
    Private Function GetFormatID(mID As String, mUniqueID As String) As String

        Return String.Format("{0}|{1}", mUniqueID, mID)

    End Function

    ''' <summary>
    ''' Hour band from vFrm: 93775 gives floor(93775/25) = 3751, then floor(3751/3600) = 1, so the
    ''' result is "01--02". Hours are not wrapped, so hour 24 gives "24--25".
    ''' </summary>
    Private Function FrmToTimeslot(vFrm As Int32) As String
        Dim retVal As String = ""
        Dim _ht As Double = Math.Floor(Math.Floor(vFrm / 25) / 3600)
        retVal = String.Format("{0}--{1}", _ht.ToString.Trim.PadLeft(2, "0"), (_ht + 1).ToString.Trim.PadLeft(2, "0"))
        Return retVal
    End Function

    ''' <summary>
    ''' Converts vFrm to hours and minutes by whole divisions, dropping any remainder. Example:
    ''' 93775/25 = 3751, and 3751/60 = 62.5 truncates to 62, giving "01:02". Hours keep counting
    ''' past 23.
    ''' </summary>
    Private Function FrmToHM(vFrm As Int32) As String 'hh:mm
        Dim retVal As String = ""
        Dim FrmTOtmp As Int32 = Int((vFrm / 25) / 60)
        Dim TempM As Int32 = FrmTOtmp Mod 60
        Dim TempH As Int32 = Int((FrmTOtmp - TempM) / 60)
        retVal = String.Format("{0}:{1}", TempH.ToString.Trim.PadLeft(2, "0"), TempM.ToString.Trim.PadLeft(2, "0"))
        Return retVal
    End Function

    ''' <summary>
    ''' The result is printed as TempH:TempS:TempM:TcF after the reassignments. For 93775: TcF is 0,
    ''' TempS starts at 3751, TempM is 31 and TempH is 62; then TempS becomes 2 and TempH becomes 1,
    ''' so the text is "01:02:31:00".
    ''' </summary>
    Public Function FrmToTC(vFrm As Int32) As String
        Dim TcF As Int32 = vFrm Mod 25
        Dim TempS As Int32 = Int((vFrm - TcF) / 25)
        Dim TempM As Int32 = TempS Mod 60
        Dim TempH As Int32 = Int((TempS - TempM) / 60)
        TempS = TempH Mod 60
        TempH = Int((TempH - TempS) / 60)
        Return String.Format("{0}:{1}:{2}:{3}", TempH.ToString.Trim.PadLeft(2, "0"), TempS.ToString.Trim.PadLeft(2, "0"), TempM.ToString.Trim.PadLeft(2, "0"), TcF.ToString.Trim.PadLeft(2, "0"))
    End Function

    ''' <summary>
    ''' True only when IsDatasetUsable accepts the DataSet, TableIndex lies within the table count,
    ''' and that table has at least one row. Example: one empty table gives False for index 0, and
    ''' index 1 on a one-table DataSet gives False without touching Tables.
    ''' </summary>
    Public Function IsDatasetUsableAndTableIndexWithRows(Value As DataSet, TableIndex As Integer) As Boolean

        If IsDatasetUsable(Value) Then
            If (Value.Tables.Count - 1) >= TableIndex Then
                If Value.Tables(TableIndex).Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Forwards every argument unchanged to LogToFile, so all logging in this class ends up there.
    ''' </summary>
    Public Sub LogInfo(mTimestamp As String, mType As String,
                        mProcedure As String, mFunction As String,
                        mMessage As String,
                        mLogPath As String,
                        Optional mLogToEventLoger As Boolean = False,
                        Optional ByRef mEventLoger As EventLog = Nothing,
                        Optional mEventLogEntryType As EventLogEntryType = EventLogEntryType.Information)
        Call LogToFile(mTimestamp, mType, mProcedure, mFunction, mMessage, mLogPath, mLogToEventLoger, mEventLoger, mEventLogEntryType)
    End Sub

    ''' <summary>
    ''' Appends one tab-separated line (type, time, procedure, function, message) to
    ''' "&lt;path&gt;\&lt;procedure&gt;_&lt;timestamp&gt;.icslog", optionally writing to an event
    ''' log first. The folder is the given path, else the MyTSautosLogPath setting, else
    ''' C:\MyTSautos\Log. Every exception is swallowed, so a failed write loses the entry without
    ''' any signal to the caller.
    ''' </summary>
    Public Sub LogToFile(mTimestamp As String, mType As String,
                        mProcedure As String, mFunction As String,
                        mMessage As String,
                        mLogPath As String,
                        Optional mLogToEventLoger As Boolean = False,
                        Optional ByRef mEventLoger As EventLog = Nothing,
                        Optional mEventLogEntryType As EventLogEntryType = EventLogEntryType.Information)

        Try

            ' And evaluates both conditions. The event log entry is written before the file, and a
            ' failure there also skips the file write.
            If mLogToEventLoger = True And mEventLoger IsNot Nothing Then
                Dim mEventLogMessage As String = String.Format("{0} ... {1}", mFunction, mMessage)
                mEventLoger.WriteEntry(mEventLogMessage, mEventLogEntryType)
            End If


            ' Lines with the same procedure and timestamp share one file.
            Dim mFileNamePrefix As String = String.Format("{0}_{1}", mProcedure, mTimestamp)
            ' With no path given, the default folders are created first, and that failure is
            ' ignored too.
            ' The setting MyTSautosLogPath names the folder on a machine without C:\MyTSautos.
            If IsDBNullOrNothingOrEmpty(mLogPath) AndAlso Not String.IsNullOrEmpty(Configuration.ConfigurationManager.AppSettings("MyTSautosLogPath")) Then
                ' The CreateDirectory that follows is outside the inner Try, so a failure there
                ' goes to the outer Catch and the entry is lost.
                mLogPath = Configuration.ConfigurationManager.AppSettings("MyTSautosLogPath")
                Directory.CreateDirectory(mLogPath)
            End If
            If IsDBNullOrNothingOrEmpty(mLogPath) Then
                Try
                    mLogPath = "C:\MyTSautos"
                    If Not Directory.Exists(mLogPath) Then
                        Directory.CreateDirectory(mLogPath)
                    End If
                    mLogPath = "C:\MyTSautos\Log"
                    If Not Directory.Exists(mLogPath) Then
                        Directory.CreateDirectory(mLogPath)
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The folder and file name are joined with a backslash as given.
            Dim mLogFilePath As String = String.Format("{0}\{1}.icslog", mLogPath, mFileNamePrefix)

            ' Opening in append mode creates the file when it is missing and adds to it otherwise.
            ' Using flushes and closes the file after the single line.
            Using writer As StreamWriter = New StreamWriter(mLogFilePath, True)
                ' Chr(9) is argument 0, so the fields are separated by tabs. The time is local,
                ' with day, abbreviated month, year and a 24-hour clock.
                writer.WriteLine(String.Format("{1}{0}{2}{0}{3}{0}{4}{0}{5}", Chr(9),
                                               mType,
                                               Now.ToString("dd MMM yyyy HH:mm:ss"),
                                               mProcedure, mFunction, mMessage))
            End Using

        Catch myExSimpleLog As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Passes mConnectStringMyTSp and m_id straight to the API call and returns its Result as a
    ''' DataSet.
    ''' </summary>
    Public Function MissingDays_GetMyTSp(mConnectStringMyTSp As String, m_id As Int32,
                                         mProcedureRun As String, mTimestamp As String, mainPathLog As String) As DataSet

        Dim retVal As DataSet = Nothing

        Dim _actionRes As forIntegration.clsActionResult = forIntegration.Schedule_GetDataForMissingDays_API(mConnectStringMyTSp, m_id)

        retVal = _actionRes.Result
        Dim _retVal As Boolean = _actionRes.hasError

        Return retVal

    End Function

    ''' <summary>
    ''' Same pattern: the action result's Result is returned as a clsMyTSp_MissingDays.
    ''' </summary>
    Public Function MissingDays_GetMinMaxMyTSp(mConnectStringMyTSp As String, m_id As Int32,
                                         mProcedureRun As String, mTimestamp As String, mainPathLog As String) As clsMyTSp_MissingDays

        Dim retVal As clsMyTSp_MissingDays = Nothing

        Dim _actionRes As forIntegration.clsActionResult = forIntegration.Schedule_GetDaysForMissingDays_API(mConnectStringMyTSp, m_id)

        retVal = _actionRes.Result
        Dim _retVal As Boolean = _actionRes.hasError

        Return retVal

    End Function

    ''' <summary>
    ''' The initial empty list is replaced by whatever Result holds, so a caller can still receive
    ''' Nothing when Result is Nothing.
    ''' </summary>
    Public Function MissingDays_GetMinMaxMyTSpByChannel(mConnectStringMyTSp As String, m_id As Int32,
                                         mProcedureRun As String, mTimestamp As String, mainPathLog As String) As List(Of clsMyTSp_MissingDaysByChannel)

        Dim retVal As List(Of clsMyTSp_MissingDaysByChannel) = New List(Of clsMyTSp_MissingDaysByChannel)

        Dim _actionRes As forIntegration.clsActionResult = forIntegration.Schedule_GetDaysForMissingDaysByChannel_API(mConnectStringMyTSp, m_id)

        retVal = _actionRes.Result
        Dim _retVal As Boolean = _actionRes.hasError

        Return retVal

    End Function

    ''' <summary>
    ''' Per-day status record for one channel, built from a status row and normalized in
    ''' RunPushToMyTSp. Instances live only in the current channel's dictionary.
    ''' </summary>
    Private Class cls_dpindexstatus

        Public m_ch_ID As String
        ''' <summary>
        ''' Day as ticks, exactly as read from dpi_date; it forms part of the dictionary key.
        ''' </summary>
        Public m_date As Int64
        Public m_dateDateTime As Date
        ''' <summary>
        ''' Normalized status: 1 for past days, 0 when a status 2 freeze has already passed,
        ''' otherwise the stored value.
        ''' </summary>
        Public m_status As Int32
        Public m_till As Date
        ''' <summary>
        ''' 0 when there is no freeze time; m_till keeps its default value in that case.
        ''' </summary>
        Public m_tilltiks As Int64
        ''' <summary>
        ''' True only for status 2 with a freeze time still ahead when the rows were loaded.
        ''' </summary>
        Public m_freeze As Boolean

        ''' <summary>
        ''' Set by the day loop: "OK" when the day was fetched, "Skipped" for other statuses. It
        ''' stays "" when the channel took the whole-range branch.
        ''' </summary>
        Public action As String = ""

    End Class


End Class
