' A user control that lists schedule channel/date rows from a stored procedure and lets the user
' open one, or pick an older channel date through media, channel and date pickers. The host starts
' it with PopulateAvailabeSchedule, which loads on the calling thread, binds the grid, rebuilds
' the pickers and then arms the timer. After that, each timer tick or refresh click stops the
' timer, fetches the data on a BackgroundWorker, and binds it on completion, which re-arms the
' timer. The focused row key and the picker values are kept in fields across reloads so that the
' selection can be restored. The host acts on the user's choice through the OnOpenChannelDate
' event.
Imports MyTSpLibP.Functii
Imports MyTSp.MainModule
Imports MyTSpLibObj.Utils.ModuleUtils
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Public Class ucScheduleChannelsDates
    Public Event OnStartLoading()
    Public Event OnEndLoading(ByVal mNrRecords As Integer)
    ''' <summary>
    ''' mDate carries date ticks. mStatus is the row's di_status, or 1 when an older date is opened
    ''' from the pickers.
    ''' </summary>
    Public Event OnOpenChannelDate(ByVal mChannelID As Integer, ByVal mChannelName As String, ByVal mDate As Long, ByVal mMediaID As Integer, ByVal mMediaName As String, ByVal mStatus As Integer)
    ''' <summary>
    ''' Replaced on every load. It is Nothing when the query throws, so each use checks it first.
    ''' </summary>
    Private mDSavailableschedule As DataSet
    ''' <summary>
    ''' Source for the media and channel pickers and for the bold days in the calendar.
    ''' </summary>
    Private mDSolderschedule As DataSet 'planificare
    ''' <summary>
    ''' Key of the row focused before a reload, so the bind can focus it again. An empty string
    ''' means no refocus. FindChannelDate builds such keys as ch_id and date ticks joined by an
    ''' underscore.
    ''' </summary>
    Private mLast_ch_id_cm_date As String = "" 'schedule name Code
    Public Property ChannelID() As Integer
    Public Property ChannelName() As String
    Public Property Data() As Long

    ''' <summary>
    ''' Tells each load whether to re-enable the timer afterwards. It is set by the seconds setter
    ''' and read by the load paths.
    ''' </summary>
    Public Property TimerChannelsDatesEnabled() As Boolean
    ''' <summary>
    ''' Auto-refresh interval in whole seconds. -1 switches auto-refresh off and keeps the old
    ''' interval. Any other value, e.g. 60, sets Interval to 60000 ms and marks auto-refresh
    ''' enabled, but does not start the timer itself.
    ''' </summary>
    Public Property TimerChannelsDatesSeconds() As Integer
        Get
            ' The timer interval is in milliseconds, so 90000 reads back as 90.
            Return CInt(TimerChannelsDates.Interval / 1000)
        End Get
        Set(value As Integer)
            If value = -1 Then
                TimerChannelsDatesEnabled = False
                ' Stops the timer now, so no tick already scheduled can fire after auto-refresh is
                ' turned off.
                TimerChannelsDates.Enabled = False
                Return
            End If
            TimerChannelsDates.Interval = value * 1000
            TimerChannelsDatesEnabled = True
        End Set
    End Property

    ''' <summary>
    ''' Row filter for the grid's default view. Empty shows every row; "di_status &lt;&gt; 0" hides
    ''' closed days.
    ''' </summary>
    Private mDSavailablescheduleFilter As String = ""
    Private mShowClosedDays As Boolean
    Private Property ShowClosedDays() As Boolean
        Get

        End Get
        Set(value As Boolean)
            mShowClosedDays = value
            If mShowClosedDays Then
                mDSavailablescheduleFilter = ""
            Else
                ' Status 0 marks a closed day. The loaders also set it in memory for today's rows
                ' and for rows whose freeze time has passed.
                mDSavailablescheduleFilter = String.Format("di_status <> 0")
            End If
            ' When no data has loaded yet (as during Load), the filter is only stored.
            ' PopulateAvailabeScheduleBind applies it after the next fetch.
            If Not IsDatasetUsableAndTableIndex(mDSavailableschedule, 0) Then Return ' multe cazuri
            mDSavailableschedule.Tables(0).DefaultView.RowFilter = mDSavailablescheduleFilter
        End Set
    End Property

    Private mDT_media As DataTable
    Private mDT_channels As DataTable
    ''' <summary>
    ''' These three fields remember the picker values captured on refresh. 0 means none, so
    ''' PopulateOlderSchedule falls back to the first row or to yesterday.
    ''' </summary>
    Private cmbMediaEditValue As Integer = 0
    Private cmbChannelsEditValue As Integer = 0
    Private txtDateEditValueTicks As Int64 = 0
    ''' <summary>
    ''' Skipped in the designer. Reads the saved interval, then hides closed days by default.
    ''' </summary>
    Private Sub ucScheduleChannelsDates_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Return
        Settings_Read()
        ShowClosedDays = False
    End Sub

    ''' <summary>
    ''' Schema for the media picker: one row per distinct media id and name.
    ''' </summary>
    Private Function Init_mDT_media() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("m_id", Type.GetType("System.Int32"))
        dt.Columns.Add("m_name", Type.GetType("System.String"))
        Return dt
    End Function

    ''' <summary>
    ''' Schema for the channel picker. Each row keeps its media's m_id so the channel list can
    ''' follow the chosen media.
    ''' </summary>
    Private Function Init_mDT_channels() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("ch_id", Type.GetType("System.Int32"))
        dt.Columns.Add("ch_name", Type.GetType("System.String"))
        dt.Columns.Add("m_id", Type.GetType("System.Int32"))
        dt.Columns.Add("m_name", Type.GetType("System.String"))
        Return dt
    End Function

    ''' <summary>
    ''' Synchronous load on the calling thread. The timer is armed only here and after a background
    ''' load finishes, so the host must call this once to start auto-refresh.
    ''' </summary>
    Public Sub PopulateAvailabeSchedule()
        mDSavailableschedule = GetAvailableSchedule()
        PopulateAvailabeScheduleBind()
        PopulateOlderSchedule()
        TimerChannelsDates.Enabled = TimerChannelsDatesEnabled
    End Sub

    ''' <summary>
    ''' Rebuilds both picker sources from the older-schedule query. When the query fails or returns
    ''' no rows, the pickers keep their previous data sources.
    ''' </summary>
    Public Sub PopulateOlderSchedule()
        mDSolderschedule = GetOlderSchedule()
        'cmbMedia
        If IsDatasetUsableAndTableIndexWithRecords(mDSolderschedule, 0) Then
            ' The grouping gives one entry per distinct media pair; the count is not used. Fields
            ' are read late-bound as item.m_id.
            Dim G As Object = (From dr As DataRow In mDSolderschedule.Tables(0)
                               Group By m_id = dr.Item("ch_m_id"), m_name = dr.Item("m_name")
                               Into NrCount = Count()).ToList
            Dim dr_g As DataRow
            mDT_media = Init_mDT_media()
            For Each item As Object In G
                dr_g = mDT_media.NewRow
                dr_g("m_id") = item.m_id
                dr_g("m_name") = item.m_name
                mDT_media.Rows.Add(dr_g)
            Next
            cmbMedia.Properties.DataSource = mDT_media
            cmbMedia.Properties.DisplayMember = "m_name"
            cmbMedia.Properties.ValueMember = "m_id"

            'chanels
            G = (From dr As DataRow In mDSolderschedule.Tables(0)
                 Group By ch_id = dr.Item("ch_id"), ch_name = dr.Item("ch_name"), m_id = dr.Item("ch_m_id"), m_name = dr.Item("m_name")
                 Into NrCount = Count()).ToList
            Dim dr_channels As DataRow
            mDT_channels = Init_mDT_channels()
            For Each item As Object In G
                dr_channels = mDT_channels.NewRow
                dr_channels("ch_id") = item.ch_id
                dr_channels("ch_name") = item.ch_name
                dr_channels("m_id") = item.m_id
                dr_channels("m_name") = item.m_name
                mDT_channels.Rows.Add(dr_channels)
            Next
            cmbChannels.Properties.DataSource = mDT_channels
            cmbChannels.Properties.DisplayMember = "ch_name"
            cmbChannels.Properties.ValueMember = "ch_id"
            ' Linking the channel picker to the media picker lets a media change update the
            ' channel list.
            cmbChannels.CascadingOwner = cmbMedia 'when Media change then Channels will be updated

            ' Media is set before channels because the channel list follows the media. Each picker
            ' restores the remembered value, or else takes the first row.
            If mDT_media.Rows.Count > 0 Then
                If cmbMediaEditValue <> 0 Then
                    cmbMedia.EditValue = cmbMediaEditValue
                Else
                    cmbMedia.EditValue = mDT_media.Rows(0).Item("m_id")
                End If
            End If

            If mDT_channels.Rows.Count > 0 Then
                If cmbChannelsEditValue <> 0 Then
                    cmbChannels.EditValue = cmbChannelsEditValue
                Else
                    cmbChannels.EditValue = mDT_channels.Rows(0).Item("ch_id")
                End If
            End If

            ' A remembered date wins; otherwise the calendar opens on yesterday.
            If txtDateEditValueTicks > 0 Then
                txtDate.EditValue = New Date(txtDateEditValueTicks)
            Else
                txtDate.EditValue = Today.AddDays(-1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lets the host pause or resume the timer without touching TimerChannelsDatesEnabled or the
    ''' saved interval.
    ''' </summary>
    Public Sub SetTimerChannelsDatesEnabled(ByVal bOnOff As Boolean)
        TimerChannelsDates.Enabled = bOnOff
    End Sub

    ''' <summary>
    ''' Moves the pickers to the given channel date. It then focuses the grid row whose key is ch_id
    ''' and m_date joined by an underscore, and returns FindRecord's result.
    ''' </summary>
    Public Function FindChannelDate(ByVal ch_id As Integer, ByVal m_date As Long, ByVal m_id As Integer, ByVal m_name As String) As Boolean
        cmbMedia.EditValue = m_id
        cmbChannels.EditValue = ch_id
        txtDate.EditValue = New Date(m_date)
        Return FindRecord(GridView_ChannelsDates, "ch_id_cm_date", String.Format("{0}_{1}", ch_id, m_date))
    End Function

    ''' <summary>
    ''' Reads the interval saved for this user and control name, defaulting to 60 seconds. Text that
    ''' is not a number makes Convert.ToInt32 throw.
    ''' </summary>
    Public Sub Settings_Read()
        If Me.DesignMode Then Return
        Dim strSettingsData As String = ""
        LayoutRead(oUser, Me.Name, "TimeInterval", oUser.u_ID, strSettingsData)
        If Not IsDBNullOrNothingOrEmpty(strSettingsData) Then
            TimerChannelsDatesSeconds = Convert.ToInt32(strSettingsData)
        Else
            TimerChannelsDatesSeconds = 60
        End If
    End Sub

    ''' <summary>
    ''' Saves the getter's value, which is the timer interval in seconds.
    ''' </summary>
    Private Sub Settings_Write()
        LayoutWrite(oUser, Me.Name, "TimeInterval", oUser.u_ID, CStr(TimerChannelsDatesSeconds))
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after every fetch. It reports the open count, then recomputes closeIn,
    ''' because time has passed since GetAvailableSchedule set it.
    ''' </summary>
    Private Sub PopulateAvailabeScheduleBind()
        If IsDatasetUsableAndTableIndexWithRecords(mDSavailableschedule, 0) Then
            ' Counts status 1 rows plus status 2 rows whose freeze time is still ahead. IsNull
            ' turns a DBNull result into 0.
            Dim mCalculateCloseIn As Integer = IsNull(mDSavailableschedule.Tables(0).Compute("Count(ch_id)", String.Format("di_status = 1 or (di_status = 2 and di_freezedateticks > {0})", Now().Ticks)), 0)
            RaiseEvent OnEndLoading(mCalculateCloseIn)

            ''close in minutes
            Dim bDaysClosingSoon As Boolean = False
            For Each dr As DataRow In mDSavailableschedule.Tables(0).Rows
                ' A status 2 row whose freeze time has passed is downgraded to status 0 in memory,
                ' which the "di_status <> 0" filter then hides.
                If dr.Item("di_status") = 2 Then
                    dr.Item("closeIn") = DBNull.Value
                    If CType(dr.Item("di_freezedate"), DateTime) < Now() Then
                        dr.Item("di_status") = 0
                        dr.Item("di_freezedate") = DBNull.Value
                        dr.Item("di_freezedateticks") = 0
                        Continue For
                    End If
                    If dr.Item("di_freezedateticks") <> 0 AndAlso New Date(dr.Item("di_freezedateticks")) >= Now() Then
                        Dim mDaysClosingDate As Date = New Date(dr.Item("di_freezedateticks"))
                        Dim tSpan As TimeSpan = mDaysClosingDate.Subtract(Now)
                        Dim minutes As Double = tSpan.TotalMinutes
                        ' The minutes are rounded half away from zero. For example, 4 min 30 s is
                        ' 4.5 and becomes 5, which still lights lblClose, while 7 min 29 s becomes
                        ' 7.
                        Dim closeIn As Integer = Convert.ToInt32(Math.Round(tSpan.TotalMinutes, 0, MidpointRounding.AwayFromZero))
                        dr.Item("closeIn") = closeIn
                        If closeIn <= 5 Then 'in less then 5 minutes then close
                            bDaysClosingSoon = True
                        End If
                    End If
                End If
            Next

            If bDaysClosingSoon Then
                lblClose.Visible = True
            Else
                lblClose.Visible = False
            End If

            ' Each fetch creates a new DataTable, so the current filter must be applied again
            ' before binding.
            mDSavailableschedule.Tables(0).DefaultView.RowFilter = mDSavailablescheduleFilter
            GridControl_ChannelsDates.DataSource = mDSavailableschedule.Tables(0)
            GridView_ChannelsDates.BestFitColumns()
            ' Restores the focus captured by the tick or the refresh click.
            If mLast_ch_id_cm_date <> "" Then
                FindRecord(GridView_ChannelsDates, "ch_id_cm_date", mLast_ch_id_cm_date)
            End If
        Else
            ' Covers both a failed query (Nothing) and an empty result.
            GridControl_ChannelsDates.DataSource = Nothing
            RaiseEvent OnEndLoading(0)
        End If
    End Sub


    ''' <summary>
    ''' Worker overload: it only fetches, off the UI thread, and leaves binding to
    ''' RunWorkerCompleted. It returns True even on failure; a failure shows up as a Nothing
    ''' dataset.
    ''' </summary>
    Private Function PopulateAvailabeSchedule(worker As System.ComponentModel.BackgroundWorker, e As System.ComponentModel.DoWorkEventArgs) As Boolean
        mDSavailableschedule = GetAvailableSchedule()
        Return True
    End Function

    ''' <summary>
    ''' Calls the procedure with today's local-midnight ticks, fills the "channels" table and adds
    ''' the closeIn column, which holds the minutes until the freeze time.
    ''' </summary>
    Private Function GetAvailableSchedule()
        Dim DS As New DataSet
        Dim DAmy As New SqlClient.SqlDataAdapter
        Dim CNmy As New SqlClient.SqlConnection
        Dim CMmy As New SqlClient.SqlCommand
        Dim PMmy As SqlClient.SqlParameter
        Try
            CNmy.ConnectionString = oUser.mConnectString
            CNmy.Open()
            CMmy.CommandText = "prcSchedule_GetAvailableChannelsDates"
            CMmy.Connection = CNmy
            CMmy.CommandType = CommandType.StoredProcedure
            CMmy.CommandTimeout = oUser.ConnectionTimeout
            CMmy.Connection = CNmy
            PMmy = CMmy.Parameters.Add("@cm_date", SqlDbType.BigInt)
            PMmy.Direction = ParameterDirection.Input
            PMmy.Value = Today.Ticks ''
            DAmy.SelectCommand = CMmy
            DAmy.Fill(DS, "channels")
            CNmy.Close()
            If IsDatasetUsableAndTableIndexWithRecords(DS, 0) Then
                DS.Tables(0).Columns.Add("closeIn", Type.GetType("System.Int32"))
                For Each dr As DataRow In DS.Tables(0).Rows
                    dr.Item("closeIn") = DBNull.Value
                    ' Rows dated today are forced to closed in memory, whatever status the
                    ' database returned.
                    If dr.Item("cm_date") = Today.Ticks Then
                        dr.Item("di_status") = 0
                        dr.Item("di_freezedate") = DBNull.Value
                        dr.Item("di_freezedateticks") = 0
                    End If
                    If IsNull(dr.Item("di_freezedateticks"), 0) <> 0 Then
                        ' Only future freeze times get a closeIn value; past ones keep DBNull.
                        If New Date(dr.Item("di_freezedateticks")) > Now() Then
                            Dim mDaysClosingDate As Date = New Date(dr.Item("di_freezedateticks"))
                            Dim tSpan As TimeSpan = mDaysClosingDate.Subtract(Now)
                            Dim minutes As Double = tSpan.TotalMinutes
                            Dim closeIn As Integer = Convert.ToInt32(Math.Round(tSpan.TotalMinutes, 0, MidpointRounding.AwayFromZero))
                            dr.Item("closeIn") = closeIn
                            Continue For
                        End If
                    End If
                Next
            Else
                'fara date
            End If
        Catch ex As Exception
            ' Any exception, including a failure to connect, yields Nothing, which the bind treats
            ' as no data.
            DS = Nothing
        Finally
            ' Disposal runs in Finally, so the connection is released whether the fill succeeded
            ' or threw.
            DAmy.Dispose()
            CMmy.Dispose()
            CNmy.Dispose()
        End Try
        Return DS
    End Function

    ''' <summary>
    ''' Same call pattern against the older-dates procedure, without post-processing. It returns
    ''' Nothing on any exception.
    ''' </summary>
    Private Function GetOlderSchedule()
        Dim DS As New DataSet
        Dim DAmy As New SqlClient.SqlDataAdapter
        Dim CNmy As New SqlClient.SqlConnection
        Dim CMmy As New SqlClient.SqlCommand
        Dim PMmy As SqlClient.SqlParameter
        Try
            CNmy.ConnectionString = oUser.mConnectString
            CNmy.Open()
            CMmy.CommandText = "prcSchedule_GetAvailableChannelsDatesOlder"
            CMmy.Connection = CNmy
            CMmy.CommandType = CommandType.StoredProcedure
            CMmy.CommandTimeout = oUser.ConnectionTimeout
            CMmy.Connection = CNmy
            PMmy = CMmy.Parameters.Add("@cm_date", SqlDbType.BigInt)
            PMmy.Direction = ParameterDirection.Input
            PMmy.Value = Today.Ticks ''
            DAmy.SelectCommand = CMmy
            DAmy.Fill(DS, "channels")
            CNmy.Close()
        Catch ex As Exception
            DS = Nothing
        Finally
            DAmy.Dispose()
            CMmy.Dispose()
            CNmy.Dispose()
        End Try
        Return DS
    End Function

    ''' <summary>
    ''' Header buttons are told apart by their Tag: "refresh", "group" or "settings".
    ''' </summary>
    Private Sub GroupControl1_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonClick
        If IsNull(e.Button.Properties.Tag, "") = "refresh" Then
            ' The timer is stopped first so a tick cannot start a second load. The worker's
            ' completion turns it back on.
            TimerChannelsDates.Enabled = False
            RaiseEvent OnStartLoading()
            Dim m_dr As DataRow = GridView_ChannelsDates.GetDataRow(GridView_ChannelsDates.FocusedRowHandle)
            If Not m_dr Is Nothing Then
                mLast_ch_id_cm_date = m_dr.Item("ch_id_cm_date")
            Else
                mLast_ch_id_cm_date = ""
            End If
            'save mem curent channelID,meediaID,txtDate ---
            If Not IsDBNullOrNothing(cmbChannels.EditValue) Then cmbChannelsEditValue = cmbChannels.EditValue
            If Not IsDBNullOrNothing(cmbMedia.EditValue) Then cmbMediaEditValue = cmbMedia.EditValue
            If Not IsDBNullOrNothing(txtDate.EditValue) Then txtDateEditValueTicks = txtDate.DateTime.Ticks
            ' If a load is already running, only the pickers reload, and that running load's
            ' completion still rebinds the grid.
            If Not BackgroundWorkerChannelsDates.IsBusy Then BackgroundWorkerChannelsDates.RunWorkerAsync()
            PopulateOlderSchedule()
        End If

        If IsNull(e.Button.Properties.Tag, "") = "group" Then
            ' The caption holds the grouping state: a caption containing "ungroup" means the grid
            ' is grouped now.
            If e.Button.Properties.Caption.ToLower.IndexOf("ungroup") <> -1 Then
                GridView_ChannelsDates.ClearGrouping()
                e.Button.Properties.Caption = " Group by Media "
            Else
                GridView_ChannelsDates.ClearGrouping()
                GridView_ChannelsDates.Columns("m_name").Group()
                e.Button.Properties.Caption = " Ungroup "
            End If
        End If

        If IsNull(e.Button.Properties.Tag, "") = "settings" Then
            Dim mCurentInterval As Integer = TimerChannelsDatesSeconds
            If Not TimerChannelsDatesEnabled Then
                ' The settings form receives -1 to show auto-refresh as off. Its result goes
                ' through the seconds setter, so -1 there turns auto-refresh off.
                mCurentInterval = -1
            End If
            Using frmSettings As frmScheduleChannelsDatesAutoRefreshSettings = New frmScheduleChannelsDatesAutoRefreshSettings(mCurentInterval)
                If frmSettings.ShowDialog(Me) = DialogResult.OK Then
                    TimerChannelsDatesSeconds = frmSettings.mTime
                    Settings_Write()
                End If
            End Using
            Return
        End If

    End Sub

    ''' <summary>
    ''' Checking the "showclosed" button shows closed days; unchecking hides them again.
    ''' </summary>
    Private Sub GroupControl1_CustomButtonChecked(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonChecked
        If IsNull(e.Button.Properties.Tag, "") = "showclosed" Then
            ShowClosedDays = True
        End If
    End Sub
    Private Sub GroupControl1_CustomButtonUnchecked(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonUnchecked
        If IsNull(e.Button.Properties.Tag, "") = "showclosed" Then
            ShowClosedDays = False
        End If
    End Sub
    ''' <summary>
    ''' Runs off the UI thread, so it only fetches and touches no controls.
    ''' </summary>
    Private Sub BackgroundWorkerSchedule_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerChannelsDates.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        e.Result = PopulateAvailabeSchedule(worker, e)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread; it binds the grid and re-arms the timer that the tick or refresh
    ''' disabled.
    ''' </summary>
    Private Sub BackgroundWorkerSchedule_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerChannelsDates.RunWorkerCompleted
        PopulateAvailabeScheduleBind()
        TimerChannelsDates.Enabled = TimerChannelsDatesEnabled
    End Sub

    ''' <summary>
    ''' Open rows (status above 0) get the active action editor. Closed rows, and handles with no
    ''' data row, get the closed editor.
    ''' </summary>
    Private Sub GridView_Schedule_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles GridView_ChannelsDates.CustomRowCellEdit
        If e.Column.FieldName = "Action" Then
            Dim m_dr As DataRow = GridView_ChannelsDates.GetDataRow(e.RowHandle)
            If Not m_dr Is Nothing Then
                If m_dr.Item("di_status") > 0 Then
                    e.RepositoryItem = ribeActionSchedule
                Else
                    e.RepositoryItem = ribeActionScheduleClosed
                End If
                Return
            End If
            e.RepositoryItem = ribeActionScheduleClosed
        End If
    End Sub

    ''' <summary>
    ''' Captures the focused row key, then disables the timer so no further tick fires while the
    ''' worker runs.
    ''' </summary>
    Private Sub TimerSchedule_Tick(sender As Object, e As EventArgs) Handles TimerChannelsDates.Tick
        Dim m_dr As DataRow = GridView_ChannelsDates.GetDataRow(GridView_ChannelsDates.FocusedRowHandle)
        If Not m_dr Is Nothing Then
            mLast_ch_id_cm_date = m_dr.Item("ch_id_cm_date")
        Else
            mLast_ch_id_cm_date = ""
        End If
        TimerChannelsDates.Enabled = False
        RaiseEvent OnStartLoading()
        BackgroundWorkerChannelsDates.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Opens the focused row with its own values, passing cm_date as ticks.
    ''' </summary>
    Private Sub ribeActionSchedule_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeActionSchedule.ButtonClick
        Dim mDR As DataRow = GridView_ChannelsDates.GetDataRow(GridView_ChannelsDates.FocusedRowHandle)
        If mDR Is Nothing Then Return
        RaiseEvent OnOpenChannelDate(mDR.Item("ch_id"), mDR.Item("ch_name"), mDR.Item("cm_date"), mDR.Item("ch_m_id"), mDR.Item("m_name"), mDR.Item("di_status"))
    End Sub

    ''' <summary>
    ''' MPdate values of the chosen channel, used to draw those days in bold in the calendar.
    ''' </summary>
    Private arOlderDatesAvailable As New ArrayList
    Private Sub cmbChannels_EditValueChanged(sender As Object, e As EventArgs) Handles cmbChannels.EditValueChanged
        ' The list is rebuilt on every channel change. A cleared channel leaves it empty, so no
        ' day is bold.
        arOlderDatesAvailable = New ArrayList
        If Not IsDBNullOrNothingOrEmpty(cmbChannels.EditValue) AndAlso IsDatasetUsableAndTableIndex(mDSolderschedule, 0) Then
            ' This filter stays on the older-schedule view until the next channel change.
            mDSolderschedule.Tables(0).DefaultView.RowFilter = String.Format("ch_id = {0}", cmbChannels.EditValue)
            For n As Integer = 0 To mDSolderschedule.Tables(0).DefaultView.Count - 1
                Dim drx = mDSolderschedule.Tables(0).DefaultView(n)
                arOlderDatesAvailable.Add(drx.Item("MPdate"))
            Next
        End If
        ' Forces the calendar to redraw so the new bold days show.
        txtDate.Invalidate()
        Set_cmdOpenOlder_Text()
    End Sub

    Private Sub txtDate_CustomDrawDayNumberCell(sender As Object, e As DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs) Handles txtDate.CustomDrawDayNumberCell
        If arOlderDatesAvailable.Count > 0 Then
            ' Contains compares the boxed values, so a day is bold only when an MPdate item is a
            ' Date equal to that cell's date.
            If arOlderDatesAvailable.Contains(e.Date) Then
                e.Style.Font = New Font(e.Style.Font, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs both a date and a channel. The open is then raised with status 1 and the chosen date's
    ''' ticks.
    ''' </summary>
    Private Sub cmdOpenOlder_Click(sender As Object, e As EventArgs) Handles cmdOpenOlder.Click
        If IsDBNullOrNothing(txtDate.EditValue) Then
            MyMsgBox("Select date!", MsgBoxStyle.Critical)
            Return
        End If
        If IsDBNullOrNothing(cmbChannels.EditValue) Then
            MyMsgBox("Select Channel!", MsgBoxStyle.Critical)
            Return
        End If
        RaiseEvent OnOpenChannelDate(cmbChannels.EditValue, cmbChannels.Text, txtDate.DateTime.Ticks, cmbMedia.EditValue, cmbMedia.Text, 1)
    End Sub

    Private Sub txtDate_EditValueChanged(sender As Object, e As EventArgs) Handles txtDate.EditValueChanged
        Set_cmdOpenOlder_Text()
    End Sub

    ''' <summary>
    ''' Enabled only when both a date and a channel are set; the text reads, for example, "Open 05
    ''' Mar on" followed by the channel name.
    ''' </summary>
    Private Sub Set_cmdOpenOlder_Text()
        If Not IsDBNullOrNothing(txtDate.EditValue) AndAlso Not IsDBNullOrNothing(cmbChannels.EditValue) Then
            cmdOpenOlder.Text = String.Format("Open {0} on {1}", txtDate.DateTime.ToString("dd MMM"), cmbChannels.Text)
            cmdOpenOlder.Enabled = True
        Else
            cmdOpenOlder.Text = "Open"
            cmdOpenOlder.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the older-dates group and switches its header button caption between " Hide "
    ''' and " Show ".
    ''' </summary>
    Public Property GroupControlSelectAndExpanded() As Boolean
        Get
            Return _groupControlSelectAndExpanded
        End Get
        Set(value As Boolean)
            _groupControlSelectAndExpanded = value
            SelectAndExpanded(value)
        End Set
    End Property
    ''' <summary>
    ''' Height to restore on expand. It starts at 495 and is updated at each collapse, so a resized
    ''' height survives a hide and show.
    ''' </summary>
    Private mGroupControlSelectAndExpandSize As Integer = 495
    Private _groupControlSelectAndExpanded As Boolean = True
    Private Sub GroupControl_older_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_older.CustomButtonClick
        GroupControlSelectAndExpanded = Not GroupControlSelectAndExpanded
    End Sub

    Private Sub SelectAndExpanded(ByVal bOnOff As Boolean)
        If bOnOff Then
            CType(GroupControl_older.CustomHeaderButtons(0), DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Caption = " Hide "
            GroupControl_older.Height = mGroupControlSelectAndExpandSize
            Return
        End If
        CType(GroupControl_older.CustomHeaderButtons(0), DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Caption = " Show "
        mGroupControlSelectAndExpandSize = GroupControl_older.Height
        ' Collapses the group to a 21-pixel strip.
        GroupControl_older.Height = 21
    End Sub

    ''' <summary>
    ''' Centres the older-dates panel horizontally: a group 800 wide with a panel 500 wide gives r =
    ''' 300 and Left = 150. A narrower group pins the panel at 0.
    ''' </summary>
    Private Sub ucScheduleChannelsDates_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim r As Double = GroupControl_older.Width - PanelControl_older.Width
        If r >= 0 Then
            PanelControl_older.Left = CInt(r / 2)
            Return
        End If
        PanelControl_older.Left = 0
        Return
    End Sub

End Class
