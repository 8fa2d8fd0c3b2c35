Imports System.IO
Imports DBConnectorMsSQL
Imports MyTSp
Imports Xunit

''' <summary>
''' The schedule screen (frmSchedule) on spots pushed through 003's schedule post, as a user of
''' company 1 opens a channel-day from the channel-days panel, asks for a replacement and mails it.
''' </summary>
Partial Public Class StartTests

    ''' <summary>
    ''' A spot row as the TV station's system hands it to 003 (every column GetScheduleObject reads):
    ''' advertiser, campaign, commercial and length, in (media plan) or out, and timeband.
    ''' </summary>
    Private Shared Sub AddSpot(ByVal t As DataTable, ByVal ch As Integer, ByVal day As Date, ByVal id As String, ByVal adv As String, ByVal cmp As String, ByVal spot As String, ByVal lg As Integer, ByVal inOut As String, ByVal timeband As String, ByVal hour As String)
        ' Each column is defaulted before the spot's values are set: texts empty, dates the spot's
        ' day, and any other type the default of that type (0 for numbers, False for Boolean).
        Dim r = t.NewRow()
        For Each c As DataColumn In t.Columns
            r(c) = If(c.DataType Is GetType(String), CObj(""), If(c.DataType Is GetType(Date), CObj(day), Activator.CreateInstance(c.DataType)))
        Next
        ' The spot's day is stored as ticks in cm_date, and company link id 1 is always used.
        r("cm_ID") = id : r("ClientAlias") = "G1|Group One" : r("cy_MyTSp_link_id") = 1 : r("ch_MyTSp_link_id") = ch : r("cm_date") = day.Ticks
        ' The advertiser and campaign names double as their ids, so screens that filter by id see
        ' readable values; as_code is the spot name with "-C".
        r("cl_name") = adv : r("ct_cl_ID") = adv : r("pr_name") = cmp : r("ct_pr_ID") = cmp : r("MPspname") = spot : r("MPsplg") = lg : r("as_code") = spot & "-C"
        ' DPbrhour and DPtimeslot both take the hour text, and Price is ten per second, e.g. 30 s
        ' gives 300.
        r("InOut") = inOut : r("Timeband") = timeband : r("DPbrhour") = hour : r("DPtimeslot") = hour : r("DPprogramul") = "News " & hour : r("Price") = lg * 10
        r("ch_name") = "CH" & ch : r("cm_tandem_ID") = "" : r("ct_de_ID") = ""
        t.Rows.Add(r)
    End Sub

    ''' <summary>Two channels and two days of spots and their days' status posted through 003; returns the first channel's id.</summary>
    Private Shared Function PostTwoChannelsTwoDays(ByVal u As MyTSpLibP.CUser, ByVal day As Date, ByRef chName As String) As Integer
        ' Ticks make the channel name unique; the second channel is the same name with "b", and
        ' both hang under one new media row.
        chName = String.Format("SCH{0}", Date.Now.Ticks)
        Exec("INSERT INTO tblMedia (m_name) VALUES (@p0)", chName)
        Dim media As Integer = CInt(Exec("SELECT m_id FROM tblMedia WHERE m_name = @p0", chName))
        ' One INSERT adds both channels, which share the media id in @p2.
        Exec("INSERT INTO tblChannels (ch_name, ch_status, ch_m_id) VALUES (@p0, 0, @p2), (@p1, 0, @p2)", chName, chName & "b", media)
        Dim ch1 As Integer = CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", chName))
        Dim ch2 As Integer = CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", chName & "b"))
        Dim t As New DataTable()
        ' The table's columns copy the public fields of Schedule by name and type, so the posted
        ' table has the shape the API reads.
        For Each f In GetType(MyTSpAPInetFobjects.Schedule).GetFields()
            t.Columns.Add(f.Name, f.FieldType)
        Next
        Dim k = chName
        ' Channel 1's first day holds four spots: IN 30 + 15 = 45 s in two spots, OUT 20 + 10 = 30
        ' s in two spots, 75 s in all. The remaining two spots give channel 1's second day and
        ' channel 2's first day one spot each.
        AddSpot(t, ch1, day, k & "1", "Adv A", "Cmp A", "Spot A30", 30, "IN", "PT", "20:10")
        AddSpot(t, ch1, day, k & "2", "Adv A", "Cmp A", "Spot A20", 20, "OUT", "NT", "23:40")
        AddSpot(t, ch1, day, k & "3", "Adv B", "Cmp B", "Spot B15", 15, "IN", "EPT", "18:20")
        AddSpot(t, ch1, day, k & "4", "Adv B", "Cmp B", "Spot B10", 10, "OUT", "PT", "21:05")
        AddSpot(t, ch1, day.AddDays(1), k & "5", "Adv A", "Cmp A", "Spot A30", 30, "IN", "PT", "20:10")
        AddSpot(t, ch2, day, k & "6", "Adv A", "Cmp A", "Spot A30", 30, "IN", "PT", "20:15")
        ' Spot ids are chName plus a digit, so each run posts new spots.
        Dim ar = forIntegration.Schedule_InsetUpdateTable_API(u.mAPIroot, 7, t, Date.Now, False)
        Assert.False(ar.hasError, ar.ErrorMessage)
        ' The days' status comes in its own push: open for changes for some hours more.
        For Each d In {New With {.ch = ch1, .day = day}, New With {.ch = ch1, .day = day.AddDays(1)}, New With {.ch = ch2, .day = day}}
            ' Three channel-days get a status, matching the three rows the channel-days panel must
            ' show.
            forIntegration.DaysStatus_Set_API(u.mAPIroot, d.ch, d.day.Ticks, 2, Date.Now.AddHours(6).Ticks)
        Next
        ' Only channel 1's id is returned; callers reach channel 2 by chName & "b".
        Return ch1
    End Function

    ''' <summary>Shows the form and lets it load (its Load handler reads the day).</summary>
    Private Shared Function OpenSchedule(ByVal ch As Integer, ByVal chName As String, ByVal day As Date) As frmSchedule
        Dim f As New frmSchedule(ch, chName, day.Ticks, 0, "")
        f.Show()
        ' DoEvents runs pending window messages, so anything queued by Load runs before the caller
        ' reads the grids.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function ScheduleRows(ByVal f As frmSchedule) As List(Of DataRow)
        ' The grid may be bound to a DataView or a DataTable. ToTable copies the view's visible
        ' rows in view order, so an advertiser filter shows in the returned rows.
        Dim ds = Find(f, "GridControl_schedule").DataSource
        Dim t As DataTable = If(TypeOf ds Is DataView, CType(ds, DataView).ToTable(), CType(ds, DataTable))
        Return t.Rows.Cast(Of DataRow).ToList()
    End Function

    ''' <summary>The text of a row of a DataGridView-based stand-in grid (pivot) whose first cell is label.</summary>
    Private Shared Function GridRow(ByVal g As DataGridView, ByVal label As String) As String()
        ' Single throws when the label is missing or repeated. Convert.ToString turns Nothing and
        ' DBNull into "", which is why a blank cell reads as "".
        Return g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = label).Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray()
    End Function

    ''' <summary>A bar item of the form (a WithEvents field, so a property of the form).</summary>
    Private Shared Function BarItem(ByVal f As Form, ByVal name As String) As DevExpress.XtraBars.BarItem
        ' The cast throws if the property is not a bar item.
        Return CType(f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem)
    End Function

    <Fact>
    Public Sub A_posted_channel_day_shows_its_spots_filters_and_totals()
        RunAlone(NameOf(ScheduleOfADay))
    End Sub

    <Fact>
    Public Sub A_replacement_is_saved_read_back_and_mailed()
        RunAlone(NameOf(ScheduleReplacement))
    End Sub

    <Fact>
    Public Sub A_commercial_dropped_on_a_sold_out_programme_is_put_into_the_inventory_and_removed()
        RunAlone(NameOf(ScheduleInventorySpot))
    End Sub

    Public Sub ScheduleInventorySpot()
        Dim u = LogInNewUser()
        MainModule.fMainForm = New frmMain()
        Dim day = Date.Today.AddDays(1), chName As String = ""
        Dim ch = PostTwoChannelsTwoDays(u, day, chName)
        ' The station's sold-out programme of the day, with free seconds (as its inventory push stores it).
        Exec("INSERT INTO tblScheduleInventory (what, so_ch_id, so_date, so_dpp_ID, so_dpp_prog, so_delta, so_Timeband) VALUES ('P', @p0, @p1, @p2, 'Movie', 300, 'PT')", ch, day.Ticks, chName)
        ' so_id is set to the new row's inv_id; so_dpp_ID equal to chName picks only this run's
        ' programme.
        Exec("UPDATE tblScheduleInventory SET so_id = inv_id WHERE so_dpp_ID = @p0", chName)
        ' Counts inventory spots of kind 'S' named Spot A30 on this channel-day, but only those
        ' with a ParentID, i.e. attached under a programme.
        Dim spots As Func(Of Integer) = Function() CInt(Exec("SELECT count(*) FROM tblScheduleInventory WHERE what = 'S' AND so_ch_id = @p0 AND so_date = @p1 AND cm_spname = 'Spot A30' AND ParentID <> ''", ch, day.Ticks))
        Using f = OpenSchedule(ch, chName, day)
            Click(f, "cmdCommercialsList")
            BarItem(f, "barShowInventory").PerformClick()
            Application.DoEvents()
            Dim list As DevExpress.XtraGrid.GridControl = Find(f, "GridControl_Spots")
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = list.MainView
            ' The row's index in the list's DataTable is used as the focused row handle.
            view.FocusedRowHandle = CType(list.DataSource, DataTable).Rows.Cast(Of DataRow).ToList().FindIndex(Function(r) CStr(r("MPspname")) = "Spot A30")
            ' The commercial is dragged from the list and dropped on the programme's row of the inventory tree.
            Dim tree As DevExpress.XtraTreeList.TreeList = Find(f, "TreeList_Inventory")
            Dim prog = tree.Nodes(0)
            ' The drop point is 5 px into the programme node and halfway down it, turned into
            ' screen coordinates as DragEventArgs carries.
            Dim at = tree.PointToScreen(New Drawing.Point(prog.Bounds.X + 5, prog.Bounds.Y + prog.Bounds.Height \ 2))
            ' The dragged data is the focused commercial's DataRow wrapped in a DataObject, with
            ' Copy as both the allowed and the current effect.
            Dim drop As New DragEventArgs(New DataObject(view.GetDataRow(view.FocusedRowHandle)), 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy)
            ' OnDragDrop is protected; invoking it raises the tree's DragDrop as a real drop
            ' would.
            GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, {drop})
            Assert.Equal(1, spots())
            Dim spot = CType(tree.Nodes(0).Nodes(0), DevExpress.XtraTreeList.Nodes.TreeListNode)
            ' The new child node is a spot ("S") named Spot A30, 30 s long.
            Assert.Equal("S Spot A30 30", String.Format("{0} {1} {2}", spot.Item("what"), spot.Item("cm_spname"), spot.Item("cm_splg")))
            ' Remove (confirmed) takes it out of the day's inventory.
            Assert.True(tree.Columns("Remove").Visible)
            tree.FocusedNode = spot
            ' Remove is the first button of that column's button editor; clicking it runs under
            ' Answering, which closes the dialog it waits for.
            Dim remove = CType(tree.Columns("Remove").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            Dim messages As New List(Of String)
            Answering(Of frmScheduleReplaceSpots)(Sub() remove.RaiseButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(remove.Buttons(0))), messages, Sub(d) d.Close(), True)
            ' Both the database row and the tree node must be gone.
            Assert.Equal(0, spots())
            Assert.Equal(0, tree.Nodes(0).Nodes.Count)
        End Using
    End Sub

    Public Sub ScheduleOfADay()
        Dim u = LogInNewUser()
        MainModule.fMainForm = New frmMain()
        Dim day = Date.Today.AddDays(1), chName As String = ""
        Dim ch = PostTwoChannelsTwoDays(u, day, chName)
        Using uc As New ucScheduleChannelsDates()
            ' Prefix matching catches both chName and chName & "b", giving three channel-days:
            ' channel 1's two days and channel 2's one day.
            uc.PopulateAvailabeSchedule()
            Dim days = CType(Find(uc, "GridControl_ChannelsDates").DataSource, DataTable).Rows.Cast(Of DataRow).Where(Function(r) CStr(r("ch_name")).StartsWith(chName)).ToList()
            Assert.Equal(3, days.Count)
        End Using
        Using f = OpenSchedule(ch, chName, day)
            ' Both sides are sorted, so only channel 1's four spots of the day count, not their
            ' grid order.
            Assert.Equal({"Spot A30", "Spot A20", "Spot B15", "Spot B10"}.OrderBy(Function(x) x), ScheduleRows(f).Select(Function(r) CStr(r("MPspname"))).OrderBy(Function(x) x))
            ' Pivot: advertisers by In/Out, duration and number; grand total of the day.
            Dim pivot As DataGridView = Find(f, "PivotGridControl_summary")
            ' The IN cells show 45 s over 2 spots, the OUT cells 30 s over 2, and the all cells 75
            ' s over 4.
            Assert.Equal({"Grand Total", "", "45", "2", "30", "2", "75", "4"}, GridRow(pivot, "Grand Total"))
            Dim stats As DataTable = Find(f, "GridControl_Statistics").DataSource
            Assert.Equal(45, CInt(stats.Select("What = 'In'")(0)("Sec")))
            ' 45 of 75 seconds is 60 percent.
            Assert.Equal(60D, CDec(stats.Select("What = 'In'")(0)("Sec_percent")))
            ' By advertiser: Adv A has 30 s in and 20 s out; its chart lists the In and Out series.
            Dim byAdv As DataView = Find(f, "GridControl_StatisticsByAdvertiser").DataSource
            Dim a = byAdv.Cast(Of DataRowView).Single(Function(r) CStr(r("Name")) = "Adv A")
            Assert.Equal("30 20", a("SecIn").ToString() & " " & a("SecOut").ToString())
            Dim chart As DevExpress.XtraCharts.ChartControl = Find(f, "ChartControl_StatisticsByAdvertiser")
            ' The first series carries In seconds, so Adv A's point is 30.
            Assert.Equal(30.0, chart.Series(0).Points.Single(Function(p) CStr(p.Argument) = "Adv A").Values(0))
            ' The advertiser filter narrows the day to its spots.
            Dim cmb As DevExpress.XtraEditors.ImageComboBoxEdit = Find(f, "cmbAdvertiser")
            cmb.EditValue = "7|Adv B"
            Click(f, "cmdShow")
            ' After the filter, only Adv B's two spots are left.
            Assert.Equal({"Spot B10", "Spot B15"}, ScheduleRows(f).Select(Function(r) CStr(r("MPspname"))).OrderBy(Function(x) x))
        End Using
    End Sub

    Public Sub ScheduleReplacement()
        Dim u = LogInNewUser()
        MainModule.fMainForm = New frmMain()
        Dim day = Date.Today.AddDays(1), chName As String = ""
        Dim ch = PostTwoChannelsTwoDays(u, day, chName)
        ' Ticks make the address unique, so tblEmails and MailsTo see only this run's mail.
        Dim address As String = String.Format("tv{0}@station.example", Date.Now.Ticks)
        Dim mailText As String = ""
        Using f = OpenSchedule(ch, chName, day)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(Find(f, "GridControl_schedule"), DevExpress.XtraGrid.GridControl).MainView
            ' The replacement is asked for the focused row, Spot A30.
            view.FocusedRowHandle = ScheduleRows(f).FindIndex(Function(r) CStr(r("MPspname")) = "Spot A30")
            ' The replacement dialog: the 20 s commercial of the list is added (fits the 30 s), then Replace.
            Dim problems As New List(Of String)
            ' barReplace shows the dialog modally, so the timer drives it. Any other modal box is
            ' recorded in problems and closed, and the empty-problems check then fails.
            Using t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal AndAlso Not TypeOf x Is frmScheduleReplaceSpots).ToList()
                                           problems.Add(String.Join(" ", AllTexts(m)))
                                           m.Close()
                                       Next
                                       Dim d = Application.OpenForms.OfType(Of frmScheduleReplaceSpots).FirstOrDefault()
                                       If d Is Nothing OrElse Not d.Visible Then Return
                                       ' Stopping first keeps a later tick from adding Spot A20
                                       ' again while cmdReplace runs.
                                       t.Stop()
                                       Dim spots As DevExpress.XtraGrid.Views.Grid.GridView = CType(Find(d, "GridControl_Spots"), DevExpress.XtraGrid.GridControl).MainView
                                       Dim rows = CType(CType(Find(d, "GridControl_Spots"), DevExpress.XtraGrid.GridControl).DataSource, DataView)
                                       spots.FocusedRowHandle = Enumerable.Range(0, rows.Count).First(Function(i) CStr(rows(i)("MPspname")) = "Spot A20")
                                       ' The add button is the first column whose editor is a
                                       ' button editor.
                                       Dim riAdd = CType(spots.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).First(Function(c) TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
                                       riAdd.RaiseButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(riAdd.Buttons(0)))
                                       Click(d, "cmdReplace")
                                   End Sub
                t.Start()
                BarItem(f, "barReplace").PerformClick()
            End Using
            Assert.Empty(problems)
            ' Exactly one request for the channel-day must exist, with schr_what 0.
            Assert.Equal(1, CInt(Exec("SELECT count(*) FROM tblScheduleRequests WHERE schr_ch_id = @p0 AND schr_date = @p1 AND schr_what = 0", ch, day.Ticks)))
            ' The replaced Spot A30 row carries the flag value 1.
            Assert.Equal(1, CInt(ScheduleRows(f).Single(Function(r) CStr(r("MPspname")) = "Spot A30")("replaced")))
        End Using
        ' Read back by a new screen: the request tree, and the e-mail text built from it goes to the mail stand-in.
        Using f = OpenSchedule(ch, chName, day)
            Dim tree As DevExpress.XtraTreeList.TreeList = Find(f, "TreeListReplace")
            Dim top = CType(tree.Nodes(0), DevExpress.XtraTreeList.Nodes.TreeListNode)
            ' The top node is the replaced spot ("S", Spot A30) and its first child the
            ' replacement, Spot A20.
            Assert.Equal("S Spot A30 Spot A20", String.Format("{0} {1} {2}", top.Item("Tip"), top.Item("MPspname"), CType(top.Nodes(0), DevExpress.XtraTreeList.Nodes.TreeListNode).Item("MPspname")))
            Dim messages As New List(Of String)
            Using t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal AndAlso Not TypeOf x Is frmScheduleTextForEmail).ToList()
                                           messages.Add(String.Join(" ", AllTexts(m)))
                                           m.Close()
                                       Next
                                       Dim d = Application.OpenForms.OfType(Of frmScheduleTextForEmail).FirstOrDefault()
                                       ' Tag marks the dialog as handled, so ticks that come
                                       ' before it closes skip it.
                                       If d Is Nothing OrElse Not d.Visible OrElse d.Tag IsNot Nothing Then Return
                                       d.Tag = "sent"
                                       mailText = CType(Find(d, "MemoEdit1"), Control).Text
                                       SetText(d, "txtTo", address)
                                       ' BeginInvoke posts the send and close to the dialog's
                                       ' message queue, so they run after this Tick handler
                                       ' returns.
                                       d.BeginInvoke(Sub()
                                                         Click(d, "cmdSend")
                                                         d.Close()
                                                     End Sub)
                                   End Sub
                t.Start()
                BarItem(f, "barCreateemailtext").PerformClick()
            End Using
            Assert.Contains("INLOCUIRI:", mailText)
            ' The mail text holds the "INLOCUIRI:" heading and the replacement line with its
            ' length.
            Assert.Contains("- Spot A20 20", mailText)
            Assert.Contains(messages, Function(m) m.Contains("Email sent"))
            Assert.Equal(1, CInt(Exec("SELECT count(*) FROM tblEmails WHERE email_email = @p0", address)))
            ' The same request handed to Outlook (the stand-in saves the mail it is given).
            Dim outlook = Path.Combine(Path.GetTempPath(), "outlook" & Date.Now.Ticks)
            ' The folder is new for each run, so the one file the Outlook send writes is found by
            ' Single.
            Environment.SetEnvironmentVariable("MYTSP_OUTLOOK_DIR", outlook)
            BarItem(f, "barSendchangerequestwithOutlook").PerformClick()
            Assert.Contains("Spot A20", File.ReadAllText(Directory.GetFiles(outlook).Single()))
        End Using
        ' The screen sends in the background: the mail stand-in gets it a moment later.
        Dim until = Date.Now.AddSeconds(20)
        While MailsTo(address).Count = 0 AndAlso Date.Now < until
            Threading.Thread.Sleep(200)
        End While
        Assert.Contains(MailsTo(address), Function(m) m.Contains("Spot A20"))
    End Sub
End Class
