''' <summary>Date range, linked channels, the push and the reads; results in the grid, events in the log.</summary>
Public Class frmPush
    Inherits Form

    ''' <summary>
    ''' Connection string of the station database; it goes to every clsMyTSP_push call and is also
    ''' used by the constructor to read the API root and the linked channels.
    ''' </summary>
    Private ReadOnly mCs As String
    ''' <summary>
    ''' Read once in the constructor from sys_dbInterfSettings. Every forIntegration, forEmails,
    ''' forMediaPlan and forConvertTemplatesSettings call takes it as its first argument.
    ''' </summary>
    Private ReadOnly mApiRoot As String
    ''' <summary>
    ''' WithEvents lets the Handles clauses at the end bind the push's progress, end and error
    ''' events. This one instance serves Push, SetDaysStatus, DeleteChDate, UniqueID and StationID.
    ''' </summary>
    Private WithEvents mPush As New clsMyTSP_push()
    Private ReadOnly dtFrom As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(10, 10), .Width = 110}
    Private ReadOnly dtTo As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(130, 10), .Width = 110}
    Private ReadOnly lstChannels As New CheckedListBox With {.Location = New Point(10, 40), .Size = New Size(230, 110), .CheckOnClick = True}
    Private ReadOnly buttonPanel As New FlowLayoutPanel With {.Location = New Point(250, 5), .Size = New Size(790, 175)}
    ''' <summary>
    ''' The range 0 to 2 matches the label next to it. The same value is the day status in
    ''' SetDaysStatus and the request kind in the two request reads.
    ''' </summary>
    Private ReadOnly numStatus As New NumericUpDown With {.Location = New Point(350, 185), .Width = 50, .Minimum = 0, .Maximum = 2, .Value = 2}
    Private ReadOnly cboKind As New ComboBox With {.Location = New Point(10, 155), .Width = 230, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly txtInput As New TextBox With {.Location = New Point(490, 185), .Width = 190}
    ''' <summary>
    ''' General numeric input that handlers convert with CInt or CLng, depending on the call.
    ''' </summary>
    Private ReadOnly numID As New NumericUpDown With {.Location = New Point(690, 185), .Width = 90, .Maximum = 1000000000, .Value = 1}
    Private ReadOnly bar As New ProgressBar With {.Location = New Point(10, 215), .Width = 1030}
    Private ReadOnly grid As New DataGridView With {.Location = New Point(10, 245), .Size = New Size(1030, 250), .ReadOnly = True, .AllowUserToAddRows = False}
    Private ReadOnly txtLog As New TextBox With {.Location = New Point(10, 505), .Size = New Size(1030, 100), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .ReadOnly = True}

    Public Sub New(ByVal cs As String)
        mCs = cs
        Text = "003 push to MyTSp"
        ClientSize = New Size(1050, 615)
        ' The default range runs from today (dtFrom's own default) to two days later. Every call
        ' uses .Date.Ticks, so the time of day picked is dropped.
        dtTo.Value = Today.AddDays(2)
        cboKind.Items.AddRange({"Company", "Advertiser", "Campaign"})
        cboKind.SelectedIndex = 0
        ' Each tuple pairs a button caption with its action. The lambdas read the controls and
        ' mApiRoot only when clicked, so mApiRoot being assigned further down in this constructor
        ' is already done by then. Reads go through Show; writes log the Result of the returned
        ' clsActionResult.
        Dim buttons As New List(Of (String, Action)) From {
            ("Push", AddressOf Push), ("Set day status", AddressOf SetDaysStatus), ("Delete channel-day", AddressOf DeleteChDate),
            ("Schedule", Sub() Show(forIntegration.Schedule_Get_API(mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, StationID()))),
            ("Schedule view", Sub() Show(forIntegration.Schedule_View_API(mApiRoot, 0, MyTSpChannel(), dtFrom.Value.Date.Ticks, "", "", ""))),
            ("Price index", Sub() Show(forIntegration.Schedule_ReadDataPriceIndex_API(mApiRoot, 0, MyTSpChannel(), dtFrom.Value.Date.Ticks))),
            ("Delete old spots", Sub() Log("Spots deleted: " & CStr(forIntegration.Schedule_DeleteOldRecords_API(mApiRoot, UniqueID(), dtFrom.Value.Date.Ticks).Result))),
            ("Days status", Sub() Show(forIntegration.DaysStatus_Get_API(mApiRoot, New ArrayList(Checked().Select(Function(c) c.ch_MyTSp_link_id).ToList()), dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks))),
            ("Premiums", Sub() Show(forIntegration.Schedule_GetDealPremium_API(mApiRoot, StationID(), ""))),
            ("Inventory", Sub() Show(forIntegration.Schedule_GetInventory_API(mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, StationID()))),
            ("Requests of day", Sub() Show(forIntegration.ScheduleRequests_GetForChannel_API(mApiRoot, CInt(numStatus.Value), dtFrom.Value.Date.Ticks, MyTSpChannel()))),
            ("Requests of user", Sub() Show(forIntegration.ScheduleRequests_GetForUser_API(mApiRoot, CInt(numStatus.Value), 1, CInt(numID.Value), dtFrom.Value.Date.Ticks, MyTSpChannel()))),
            ("E-mail templates", Sub() Show(forEmails.GetEmailsTemplates_API(mApiRoot))),
            ("E-mail template", Sub() Show(forEmails.GetEmailTemplate_API(mApiRoot, CInt(numID.Value)))),
            ("Add template", Sub() Log("New template: " & CStr(forEmails.EmailTemplate_Insert_API(mApiRoot, Template()).Result))),
            ("Update template", Sub() Log("Templates changed: " & CStr(forEmails.EmailTemplate_Update_API(mApiRoot, Template(CInt(numID.Value))).Result))),
            ("Delete template", Sub() Log("Templates deleted: " & CStr(forEmails.DeleteEmailTemplate_API(mApiRoot, CInt(numID.Value)).Result))),
            ("Sync media group", Sub() Log("Media group: " & CStr(forIntegration.Sync_MediaGroup_API(mApiRoot, txtInput.Text, forIntegration.FormatID(UniqueID(), numID.Value.ToString()), CInt(numID.Value)).Result))),
            ("Sync channel", AddressOf SyncChannel),
            ("Channel of link", Sub() Log("MyTSp channel: " & CStr(forIntegration.Get_ChannelsLink_API(mApiRoot, UniqueID(), If(Checked().FirstOrDefault()?.chID, "")).Result))),
            ("Link", Sub() Log("Linked: " & Not forIntegration.ACC_Link_Update_API(mApiRoot, UniqueID(), Kind(), CInt(numID.Value), 1, forIntegration.FormatID(UniqueID(), txtInput.Text), txtInput.Text).hasError)),
            ("Row of link", AddressOf RowOfLink),
            ("Unlink", Sub() Log("Links removed: " & CStr(forIntegration.ACC_Link_Delete_API(mApiRoot, UniqueID(), Kind(), 1, forIntegration.FormatID(UniqueID(), txtInput.Text)).Result))),
            ("Links", Sub() Show(If(Kind() = "Advertiser", forIntegration.Advertisers_Get_Links_API(mApiRoot, 1), forIntegration.Companies_Get_Links_API(mApiRoot, 1)))),
            ("Link IDs", AddressOf LinkIDs),
            ("Not linked", Sub() Show(forIntegration.Companies_Get_NotLinked_API(mApiRoot, 1))),
            ("Companies for link", Sub() Show(forIntegration.Companies_Get_ForLink_API(mApiRoot, UniqueID()))),
            ("Plan index", Sub() Show(forIntegration.Get_MPindex_API(mApiRoot, txtInput.Text))),
            ("Plan spot marker", Sub() Log($"Marker of spot {numID.Value}: '{forIntegration.Get_MPitemMarker_API(mApiRoot, numID.Value.ToString()).Result}'")),
            ("Plan spots' markers", Sub() Show(forIntegration.Get_MPitemMarkerMany_API(mApiRoot, txtInput.Text))),
            ("Plan spot imported", Sub() Log("Spots marked: " & CStr(forMediaPlan.MediaPlan_Item_UpdateImported_API(mApiRoot, UniqueID(), CLng(numID.Value), 1, "S" & numID.Value.ToString(), txtInput.Text, False, "Example").Result))),
            ("Add plan spot", Sub() Log("New plan spot: " & CStr(PlanSpot(0).Result))),
            ("Change plan spot", Sub() Log("Plan spots changed: " & CStr(PlanSpot(CLng(numID.Value)).Result))),
            ("Plan received", Sub() Log("Plan entries received: " & CStr(forMediaPlan.MediaPlan_Channels_UpdateStatus_received_API(mApiRoot, CLng(Val(txtInput.Text)), CLng(numID.Value), "Example").Result))),
            ("Convert templates", Sub() Show(forConvertTemplatesSettings.ConvertTemplatesSettings_View_API(mApiRoot, CInt(numID.Value), 1, 0))),
            ("Delete convert tpl.", Sub() Log("Convert templates deleted: " & CStr(forConvertTemplatesSettings.ConvertTemplatesSettings_Delete_API(mApiRoot, CInt(numID.Value)).Result)))}
        For i = 0 To buttons.Count - 1
            ' A local declared inside the loop body is a new variable on each pass, so each
            ' button's closure keeps its own action instead of sharing the loop counter.
            Dim run = buttons(i).Item2
            Dim b As New Button With {.Text = buttons(i).Item1, .Width = 125, .Height = 24, .Margin = New Padding(1)}
            AddHandler b.Click, Sub() run()
            buttonPanel.Controls.Add(b)
        Next
        ' Every control has an absolute Location. The two labels sit just left of numStatus and of
        ' txtInput/numID.
        Controls.AddRange(New Control() {dtFrom, dtTo, lstChannels, cboKind, buttonPanel, New Label With {.Text = "Status / request kind (0 closed, 1 view, 2 open a week):", .Location = New Point(10, 188), .AutoSize = True}, numStatus,
                                         New Label With {.Text = "Input / ID:", .Location = New Point(420, 188), .AutoSize = True}, txtInput, numID, bar, grid, txtLog})

        ' The connection lives only for the two reads below and is disposed before the constructor
        ' ends.
        Using cn As New SqlConnection(cs)
            cn.Open()
            ' A ReadOnly field can only be assigned here in the constructor; the value is the
            ' first column of the first matching row.
            mApiRoot = CStr(New SqlCommand("SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = 'MyTSp' AND itfs_camp = 'apiRoot'", cn).ExecuteScalar())
            ' Only channels with a nonzero MyTSp link id and ch_status 0 are listed, sorted by
            ' name. Unlinked channels therefore can never be checked.
            Using rd = New SqlCommand("SELECT ch_ID, ch_name, ch_MyTSp_link_id FROM tblChannels WHERE ch_MyTSp_link_id <> 0 AND ch_status = 0 ORDER BY ch_name", cn).ExecuteReader()
                While rd.Read()
                    ' GetInt32 requires ch_MyTSp_link_id to be an integer column. chID is kept as
                    ' text; SyncChannel turns it back into a number with CInt.
                    lstChannels.Items.Add(New LibEnms.obChIdName(rd(0).ToString(), rd(1).ToString()) With {.ch_MyTSp_link_id = rd.GetInt32(2)})
                End While
            End Using
        End Using
        ' Makes the list show each item's chName property instead of its ToString.
        lstChannels.DisplayMember = "chName"
        Log("MyTSp web API: " & mApiRoot)
    End Sub

    Private Function Checked() As List(Of LibEnms.obChIdName)
        ' Returns the checked items in list order, or an empty list when none is checked. The Cast
        ' holds because the constructor adds only obChIdName items.
        Return lstChannels.CheckedItems.Cast(Of LibEnms.obChIdName).ToList()
    End Function

    Private Function UniqueID() As Integer
        ' Queried from mPush on every call, so a handler that uses it several times asks several
        ' times. FormatID combines it with a station-side id.
        Return mPush.MyTSp_UniqueID(mCs, "Example", "", "")
    End Function

    ''' <summary>The link kind picked: Company, Advertiser or Campaign.</summary>
    Private Function Kind() As String
        ' The DropDownList style and SelectedIndex 0 keep this to one of the three strings added
        ' in the constructor.
        Return CStr(cboKind.SelectedItem)
    End Function

    ''' <summary>The row (of the kind picked) a station id (the input) is linked to in media group 1.</summary>
    Private Sub RowOfLink()
        Dim link = forIntegration.FormatID(UniqueID(), txtInput.Text)
        ' "Advertiser" and "Campaign" choose their own calls; any other kind falls through to the
        ' company call.
        Dim res = If(Kind() = "Advertiser", forIntegration.Advertiser_Get_IDfromLink_API(mApiRoot, UniqueID(), link),
                     If(Kind() = "Campaign", forIntegration.Campaign_Get_IDfromLink_API(mApiRoot, UniqueID(), link), forIntegration.Company_Get_IDfromLink_API(mApiRoot, UniqueID(), link)))
        ' The TryCast gives Nothing when Result is not a clsLinkInfo, and the line below then logs
        ' the error message instead.
        Dim info = TryCast(res.Result, clsLinkInfo)
        Log(If(info Is Nothing, "No answer " & res.ErrorMessage, $"'{info.link_id}' is {Kind()} {info.m_id} '{info.m_name}' {info.message}"))
    End Sub

    ''' <summary>The station ids the company, advertiser and campaign numID of media group 1 are linked to.</summary>
    Private Sub LinkIDs()
        Dim id = CInt(numID.Value)
        ' The same numID is sent as the company, advertiser and campaign id. Nothing is logged
        ' when the result does not cast.
        Dim ids = TryCast(forIntegration.Get_LinkIDs_ClAgPr_API(mApiRoot, 1, id, id, id).Result, clsLinkIDs_ClAgPr)
        If ids IsNot Nothing Then Log($"Company '{ids.cyl_link_id}', advertiser '{ids.advl_link_id}', campaign '{ids.cmpl_link_id}'")
    End Sub

    ''' <summary>The first checked channel synced into MyTSp, in the media group of the station's id numID.</summary>
    Private Sub SyncChannel()
        Dim ch = Checked().FirstOrDefault()
        If ch Is Nothing Then Log("Check a channel.") : Return
        ' The channel's own id is both formatted as its station id and passed as a number. The
        ' media group's station id comes from numID.
        Log("MyTSp channel: " & CStr(forIntegration.Sync_Channel_API(mApiRoot, ch.chName, forIntegration.FormatID(UniqueID(), ch.chID), forIntegration.FormatID(UniqueID(), numID.Value.ToString()), CInt(ch.chID)).Result))
    End Sub

    ''' <summary>MyTSp's channel of the first checked one.</summary>
    Private Function MyTSpChannel() As Integer
        ' Returns 0 when nothing is checked, so the view, price index and request reads are then
        ' sent channel 0.
        Return If(Checked().FirstOrDefault()?.ch_MyTSp_link_id, 0)
    End Function

    ''' <summary>An e-mail template named by the input.</summary>
    Private Function Template(Optional ByVal id As Integer = 0) As MyTSpAPInetFobjects.clsEmail
        ' id 0 is used for Add template and numID for Update template. Name, subject and body all
        ' come from the input; the body wraps it in a paragraph tag.
        Return New MyTSpAPInetFobjects.clsEmail With {.emt_id = id, .emt_name = txtInput.Text, .emt_subject = txtInput.Text, .emt_variabiles = "", .emt_body = "<p>" & txtInput.Text & "</p>"}
    End Function

    ''' <summary>
    ''' A spot the station adds (id 0) to the plan entry whose spots carry its contract (the input, as
    ''' "Plan spot imported" marks them), or changes (plan spot id), on the first day at 19:30 for 20 seconds.
    ''' </summary>
    Private Function PlanSpot(ByVal id As Long) As forIntegration.clsActionResult
        ' A new station-side id, "S" plus the current ticks, is made on every call, so each insert
        ' or update carries a link that has not been sent before.
        Dim link = forIntegration.FormatID(UniqueID(), "S" & Now.Ticks)
        If id = 0 Then
            ' The insert and the update below pass identical arguments; only the plan spot id in
            ' front differs.
            Return forMediaPlan.MediaPlan_Item_InsertFromMedia_API(mApiRoot, link, forIntegration.FormatID(UniqueID(), txtInput.Text), dtFrom.Value.Date, 19.5D, 19.6D, "", "Station spot", 20, "", "", "", "", 0, "", 0, 0, 0, 0, 0, "", False, "Example")
        End If
        Return forMediaPlan.MediaPlan_Item_UpdateFromMedia_API(mApiRoot, id, link, forIntegration.FormatID(UniqueID(), txtInput.Text), dtFrom.Value.Date, 19.5D, 19.6D, "", "Station spot", 20, "", "", "", "", 0, "", 0, 0, 0, 0, 0, "", False, "Example")
    End Function

    ''' <summary>MyTSp's id of the first checked channel: the station's UniqueID and its own id.</summary>
    Private Function StationID() As String
        ' Gives the same station number as UniqueID with the first checked channel's id added.
        ' With nothing checked, the channel part is an empty string.
        Return forIntegration.FormatID(mPush.MyTSp_UniqueID(mCs, "Example", "", ""), If(Checked().FirstOrDefault()?.chID, ""))
    End Function

    Private Sub Push()
        ' Ignores the click while a previous push is still running, so only one push runs at a
        ' time on the shared mPush.
        If mPush.TaskIsRunning Then Return
        Log($"Push {dtFrom.Value:d} - {dtTo.Value:d}, {Checked().Count} channel(s) (none: all linked)")
        ' The checked channels are copied into an ArrayList, which is empty when none is checked.
        ' The outcome arrives through the three event handlers below, not as a return value.
        mPush.PushToMyTSp(mCs, mApiRoot, 0, True, True, False, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, New ArrayList(Checked()), True, -1, 0, True, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub SetDaysStatus()
        Dim ch = Checked().FirstOrDefault()
        If ch Is Nothing Then Log("Check a channel.") : Return
        ' Status 2 sets a freeze time seven days from now in ticks; status 0 or 1 sends 0.
        Dim freeze As Long = If(numStatus.Value = 2, Now.AddDays(7).Ticks, 0)
        mPush.PushToMyTSpDaysStatus(mCs, mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, ch.chID, CInt(numStatus.Value), freeze, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub DeleteChDate()
        Dim ch = Checked().FirstOrDefault()
        If ch Is Nothing Then Log("Check a channel.") : Return
        ' Acts on the day in dtFrom only; dtTo is not used.
        mPush.PushToMyTSpDeleteChDate(mCs, mApiRoot, ch.chID, ch.chName, dtFrom.Value.Date.Ticks, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub Show(ByVal res As forIntegration.clsActionResult)
        ' On error only the message is logged, and the grid keeps its previous rows.
        If res.hasError Then Log("Error: " & res.ErrorMessage) : Return
        Dim ds = TryCast(res.Result, DataSet)
        ' Only the first table is shown. A result that is not a DataSet, or has no tables, clears
        ' the grid and logs 0 rows.
        grid.DataSource = If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0), Nothing)
        Log($"{If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0).Rows.Count, 0)} row(s)")
    End Sub

    Private Sub Log(ByVal line As String)
        ' AppendText also scrolls the log to the new last line.
        txtLog.AppendText(line & vbCrLf)
    End Sub

    ' The push raises its events on its worker thread.
    Private Sub mPush_OnUpdate_PushToMyTSp(sender As clsMyTSP_push, mMessage As String, mProgress As Double) Handles mPush.OnUpdate_PushToMyTSp
        ' BeginInvoke moves the update onto the UI thread without blocking the worker. The value
        ' is clamped to the bar's default range of 0 to 100: 104.2 becomes 100 and -1 becomes 0.
        BeginInvoke(Sub()
                        bar.Value = CInt(Math.Max(0, Math.Min(100, mProgress)))
                        Log(mMessage)
                    End Sub)
    End Sub

    Private Sub mPush_OnEnd_PushToMyTSp(sender As clsMyTSP_push, mResult As Integer) Handles mPush.OnEnd_PushToMyTSp
        ' Also marshalled, because this event is raised off the UI thread as well.
        BeginInvoke(Sub() Log($"End: {mResult}"))
    End Sub

    Private Sub mPush_OnError(sender As clsMyTSP_push, mSubject As String, mMessage As String) Handles mPush.OnError
        ' Marshalled in the same way as the other two handlers.
        BeginInvoke(Sub() Log($"Error: {mSubject}: {mMessage}"))
    End Sub
End Class
