''' <summary>Date range, linked channels, the push and the reads; results in the grid, events in the log.</summary>
Public Class frmPush
    Inherits Form

    Private ReadOnly mCs As String
    Private ReadOnly mApiRoot As String
    Private WithEvents mPush As New clsMyTSP_push()
    Private ReadOnly dtFrom As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(10, 10), .Width = 110}
    Private ReadOnly dtTo As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(130, 10), .Width = 110}
    Private ReadOnly lstChannels As New CheckedListBox With {.Location = New Point(10, 40), .Size = New Size(230, 110), .CheckOnClick = True}
    Private ReadOnly numStatus As New NumericUpDown With {.Location = New Point(520, 100), .Width = 50, .Minimum = 0, .Maximum = 2, .Value = 2}
    Private ReadOnly txtInput As New TextBox With {.Location = New Point(320, 128), .Width = 190}
    Private ReadOnly numID As New NumericUpDown With {.Location = New Point(520, 128), .Width = 70, .Maximum = 1000000000, .Value = 1}
    Private ReadOnly bar As New ProgressBar With {.Location = New Point(10, 160), .Width = 760}
    Private ReadOnly grid As New DataGridView With {.Location = New Point(10, 190), .Size = New Size(760, 250), .ReadOnly = True, .AllowUserToAddRows = False}
    Private ReadOnly txtLog As New TextBox With {.Location = New Point(10, 450), .Size = New Size(760, 100), .Multiline = True, .ScrollBars = ScrollBars.Vertical, .ReadOnly = True}

    Public Sub New(ByVal cs As String)
        mCs = cs
        Text = "003 push to MyTSp"
        ClientSize = New Size(780, 560)
        dtTo.Value = Today.AddDays(2)
        Dim buttons As New List(Of (String, Action)) From {
            ("Push", AddressOf Push), ("Set day status", AddressOf SetDaysStatus), ("Delete channel-day", AddressOf DeleteChDate),
            ("Schedule", Sub() Show(forIntegration.Schedule_Get_API(mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, StationID()))),
            ("Days status", Sub() Show(forIntegration.DaysStatus_Get_API(mApiRoot, New ArrayList(Checked().Select(Function(c) c.ch_MyTSp_link_id).ToList()), dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks))),
            ("Premiums", Sub() Show(forIntegration.Schedule_GetDealPremium_API(mApiRoot, StationID(), ""))),
            ("Inventory", Sub() Show(forIntegration.Schedule_GetInventory_API(mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, StationID()))),
            ("E-mail templates", Sub() Show(forEmails.GetEmailsTemplates_API(mApiRoot))),
            ("Link company", Sub() Log("Linked: " & Not forIntegration.ACC_Link_Update_API(mApiRoot, UniqueID(), "Company", CInt(numID.Value), 1, forIntegration.FormatID(UniqueID(), txtInput.Text), txtInput.Text).hasError)),
            ("Company of link", AddressOf CompanyOfLink),
            ("Unlink company", Sub() Log("Links removed: " & CStr(forIntegration.ACC_Link_Delete_API(mApiRoot, UniqueID(), "Company", 1, forIntegration.FormatID(UniqueID(), txtInput.Text)).Result))),
            ("Company links", Sub() Show(forIntegration.Companies_Get_Links_API(mApiRoot, 1))),
            ("Add template", Sub() Log("New template: " & CStr(forEmails.EmailTemplate_Insert_API(mApiRoot, New MyTSpAPInetFobjects.clsEmail With {.emt_name = txtInput.Text, .emt_subject = txtInput.Text, .emt_variabiles = "", .emt_body = "<p>" & txtInput.Text & "</p>"}).Result))),
            ("Delete template", Sub() Log("Templates deleted: " & CStr(forEmails.DeleteEmailTemplate_API(mApiRoot, CInt(numID.Value)).Result))),
            ("Plan spot marker", Sub() Log($"Marker of spot {numID.Value}: '{forIntegration.Get_MPitemMarker_API(mApiRoot, numID.Value.ToString()).Result}'"))}
        For i = 0 To buttons.Count - 1
            Dim run = buttons(i).Item2
            Dim b As New Button With {.Text = buttons(i).Item1, .Location = New Point(250 + (i Mod 4) * 130, 5 + (i \ 4) * 25), .Width = 125, .Height = 24}
            AddHandler b.Click, Sub() run()
            Controls.Add(b)
        Next
        Controls.AddRange(New Control() {dtFrom, dtTo, lstChannels, New Label With {.Text = "Status (0 closed, 1 view, 2 open a week):", .Location = New Point(250, 105), .AutoSize = True}, numStatus,
                                         New Label With {.Text = "Input / ID:", .Location = New Point(250, 131), .AutoSize = True}, txtInput, numID, bar, grid, txtLog})

        Using cn As New SqlConnection(cs)
            cn.Open()
            mApiRoot = CStr(New SqlCommand("SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = 'MyTSp' AND itfs_camp = 'apiRoot'", cn).ExecuteScalar())
            Using rd = New SqlCommand("SELECT ch_ID, ch_name, ch_MyTSp_link_id FROM tblChannels WHERE ch_MyTSp_link_id <> 0 AND ch_status = 0 ORDER BY ch_name", cn).ExecuteReader()
                While rd.Read()
                    lstChannels.Items.Add(New LibEnms.obChIdName(rd(0).ToString(), rd(1).ToString()) With {.ch_MyTSp_link_id = rd.GetInt32(2)})
                End While
            End Using
        End Using
        lstChannels.DisplayMember = "chName"
        Log("MyTSp web API: " & mApiRoot)
    End Sub

    Private Function Checked() As List(Of LibEnms.obChIdName)
        Return lstChannels.CheckedItems.Cast(Of LibEnms.obChIdName).ToList()
    End Function

    Private Function UniqueID() As Integer
        Return mPush.MyTSp_UniqueID(mCs, "Example", "", "")
    End Function

    ''' <summary>The company (numID) a station id (the input) is linked to in media group 1.</summary>
    Private Sub CompanyOfLink()
        Dim info = CType(forIntegration.Company_Get_IDfromLink_API(mApiRoot, UniqueID(), forIntegration.FormatID(UniqueID(), txtInput.Text)).Result, clsLinkInfo)
        Log(If(info Is Nothing, "No answer", $"'{info.link_id}' is company {info.m_id} '{info.m_name}' {info.message}"))
    End Sub

    ''' <summary>MyTSp's id of the first checked channel: the station's UniqueID and its own id.</summary>
    Private Function StationID() As String
        Return forIntegration.FormatID(mPush.MyTSp_UniqueID(mCs, "Example", "", ""), If(Checked().FirstOrDefault()?.chID, ""))
    End Function

    Private Sub Push()
        If mPush.TaskIsRunning Then Return
        Log($"Push {dtFrom.Value:d} - {dtTo.Value:d}, {Checked().Count} channel(s) (none: all linked)")
        mPush.PushToMyTSp(mCs, mApiRoot, 0, True, True, False, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, New ArrayList(Checked()), True, -1, 0, True, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub SetDaysStatus()
        Dim ch = Checked().FirstOrDefault()
        If ch Is Nothing Then Log("Check a channel.") : Return
        Dim freeze As Long = If(numStatus.Value = 2, Now.AddDays(7).Ticks, 0)
        mPush.PushToMyTSpDaysStatus(mCs, mApiRoot, dtFrom.Value.Date.Ticks, dtTo.Value.Date.Ticks, ch.chID, CInt(numStatus.Value), freeze, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub DeleteChDate()
        Dim ch = Checked().FirstOrDefault()
        If ch Is Nothing Then Log("Check a channel.") : Return
        mPush.PushToMyTSpDeleteChDate(mCs, mApiRoot, ch.chID, ch.chName, dtFrom.Value.Date.Ticks, "", "Example", Now.ToString("yyyyMMdd"), "")
    End Sub

    Private Sub Show(ByVal res As forIntegration.clsActionResult)
        If res.hasError Then Log("Error: " & res.ErrorMessage) : Return
        Dim ds = TryCast(res.Result, DataSet)
        grid.DataSource = If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0), Nothing)
        Log($"{If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0).Rows.Count, 0)} row(s)")
    End Sub

    Private Sub Log(ByVal line As String)
        txtLog.AppendText(line & vbCrLf)
    End Sub

    ' The push raises its events on its worker thread.
    Private Sub mPush_OnUpdate_PushToMyTSp(sender As clsMyTSP_push, mMessage As String, mProgress As Double) Handles mPush.OnUpdate_PushToMyTSp
        BeginInvoke(Sub()
                        bar.Value = CInt(Math.Max(0, Math.Min(100, mProgress)))
                        Log(mMessage)
                    End Sub)
    End Sub

    Private Sub mPush_OnEnd_PushToMyTSp(sender As clsMyTSP_push, mResult As Integer) Handles mPush.OnEnd_PushToMyTSp
        BeginInvoke(Sub() Log($"End: {mResult}"))
    End Sub

    Private Sub mPush_OnError(sender As clsMyTSP_push, mSubject As String, mMessage As String) Handles mPush.OnError
        BeginInvoke(Sub() Log($"Error: {mSubject}: {mMessage}"))
    End Sub
End Class
