Imports MyTSp
Imports Xunit

''' <summary>
''' Channels and media groups from the main form's Channels menu: the channel editor (ucChannels) in add
''' and edit mode, a media group added through its "+" (frmMediaAdd with ucMedia), the duplicate-name
''' refusal, and the company record (obCompany) on the same kind of procedures.
''' </summary>
Partial Public Class StartTests

    ''' <summary>
    ''' Runs work; a modal T that opens meanwhile gets answer (run outside the timer's tick), any other
    ''' modal form (the program's message boxes) is closed, or with yes answered Yes where it asks, and its
    ''' texts kept in messages.
    ''' </summary>
    Private Shared Sub Answering(Of T As Form)(ByVal work As Action, ByVal messages As List(Of String), ByVal answer As Action(Of T), Optional ByVal yes As Boolean = False)
        ' done holds the forms already handled, so a dialog still open on a later tick is not
        ' answered or closed a second time.
        Dim done As New HashSet(Of Form)
        ' A WinForms timer ticks only while messages are pumped. A modal form's own loop pumps
        ' them, so this handler still runs while work is blocked inside ShowDialog.
        Using tm As New Timer With {.Interval = 300}
            AddHandler tm.Tick, Sub()
                                    ' OpenForms is copied first because closing a form inside the
                                    ' loop changes the collection.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Hidden forms, modeless forms (such as the main form's
                                        ' MDI children) and forms already handled are left alone.
                                        If Not f.Visible OrElse Not f.Modal OrElse done.Contains(f) Then Continue For
                                        done.Add(f)
                                        If TypeOf f Is T Then
                                            ' The form goes into done before the queued answer
                                            ' runs, so later ticks skip it even while answer is
                                            ' still working on it.
                                            f.BeginInvoke(Sub() answer(CType(f, T)))
                                        Else
                                            ' The texts are taken before the form is closed or
                                            ' answered, because afterwards its controls may be
                                            ' gone.
                                            messages.Add(String.Join(" ", AllTexts(f)))
                                            ' The Yes button is looked for only among controls
                                            ' named btnL or btnR at any depth. Its text is
                                            ' compared with the mnemonic ampersand removed.
                                            Dim yesButton = f.Controls.Find("btnL", True).Concat(f.Controls.Find("btnR", True)).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = "Yes")
                                            ' Without yes, or when the form has no such button,
                                            ' the form is simply closed.
                                            If yes AndAlso yesButton IsNot Nothing Then yesButton.PerformClick() Else f.Close()
                                        End If
                                    Next
                                End Sub
            ' The timer starts before work, so dialogs that work opens are reached. Using disposes
            ' it when work returns, so nothing opened later is handled.
            tm.Start()
            work()
        End Using
    End Sub

    ''' <summary>The main form (shown, so its menu is built) and the item of its Channels menu.</summary>
    Private Shared Function ChannelsMenu(ByVal main As frmMain, ByVal item As String) As ToolStripItem
        ' Single fails the test if the menu text changes or appears twice.
        Dim mnu = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "&Channels")
        Return mnu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = item)
    End Function

    <Fact>
    Public Sub A_channel_is_added_with_a_media_group_added_through_its_plus()
        ' The scenario is looked up by name as a public method of StartTests, so it must stay
        ' public and keep the name given here.
        RunAlone(NameOf(ChannelWithNewMediaGroup))
    End Sub

    <Fact>
    Public Sub A_picked_channel_is_read_back_and_renamed()
        RunAlone(NameOf(ChannelPickedAndRenamed))
    End Sub

    <Fact>
    Public Sub A_second_channel_of_the_same_name_is_refused_with_the_programs_message()
        RunAlone(NameOf(ChannelDuplicate))
    End Sub

    <Fact>
    Public Sub A_company_is_inserted_and_read_back_with_its_shallow_value()
        RunAlone(NameOf(CompanyInsert))
    End Sub

    Public Sub ChannelWithNewMediaGroup()
        LogInNewUser()
        ' The ticks make the name unique among earlier runs on the same database.
        Dim name As String = String.Format("CH{0}", Date.Now.Ticks)
        Dim media As String = String.Format("MEDIA{0}", Date.Now.Ticks)
        Dim messages As New List(Of String)
        Using main As New frmMain()
            main.Show()
            ChannelsMenu(main, "&New channel").PerformClick()
            ' The menu item is expected to open exactly one MDI child, the channel editor.
            Dim f As Form = main.MdiChildren.Single()
            SetText(f, "txt_ch_name", name)
            Dim pick As MyTSpLibObj.ucSelect01 = Find(f, "UcSelectMediaGroup")
            Dim lookUp As DevExpress.XtraEditors.GridLookUpEdit = Find(pick, "GridLookUpEdit1")
            ' The "+" of the media group picker is the lookup button whose Tag is "4".
            Dim plus = lookUp.Properties.Buttons.Cast(Of DevExpress.XtraEditors.Controls.EditorButton).Single(Function(b) CStr(b.Tag) = "4")
            ' The click opens frmMediaAdd modally. The answer fills it in and saves, and any other
            ' dialog lands in messages and makes the final assertion fail.
            Answering(Of ObdeRo.frmMediaAdd)(Sub() lookUp.PerformClick(plus), messages,
                                            Sub(d)
                                                SetText(d, "txt_m_name", media)
                                                Click(d, "cmdSave")
                                            End Sub)
            ' The new group's id is read back from the database and must already be the picker's
            ' value once the add dialog has closed.
            Dim mediaId As Integer = CInt(Exec("SELECT m_id FROM tblMedia WHERE m_name = @p0", media))
            Assert.Equal(mediaId, CInt(pick.EditValue))
            Click(f, "cmdSave")
            ' A successful save closes the editor.
            Assert.True(f.IsDisposed)
            Assert.Equal(mediaId, CInt(Exec("SELECT ch_m_id FROM tblChannels WHERE ch_name = @p0", name)))
        End Using
        Assert.Empty(messages)
    End Sub

    Public Sub ChannelPickedAndRenamed()
        LogInNewUser()
        Dim name As String = String.Format("CH{0}", Date.Now.Ticks)
        Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0)", name) ' as the seeded channels, without dates
        Dim id As Integer = CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", name))
        Dim messages As New List(Of String)
        Using main As New frmMain()
            main.Show()
            ' The menu item first opens frmMediaSelect modally. Picking the channel's id and
            ' pressing OK opens the editor as an MDI child.
            Answering(Of ObdeRo.frmMediaSelect)(Sub() ChannelsMenu(main, "&Edit channel...").PerformClick(), messages,
                                               Sub(d)
                                                   Find(d, "UcSelectMediaGroup").EditValue = id
                                                   Click(d, "cmdOK")
                                               End Sub)
            Dim f As Form = main.MdiChildren.Single()
            ' The editor has to load the picked channel's stored name.
            Assert.Equal(name, Find(f, "txt_ch_name").Text)
            SetText(f, "txt_ch_name", name & "X")
            Click(f, "cmdSave")
        End Using
        Assert.Empty(messages)
        ' The new name is found under the same ch_ID, so the save updated the row and did not
        ' insert a new one.
        Assert.Equal(name & "X", CStr(Exec("SELECT ch_name FROM tblChannels WHERE ch_ID = @p0", id)))
    End Sub

    Public Sub ChannelDuplicate()
        LogInNewUser()
        Dim name As String = String.Format("CH{0}", Date.Now.Ticks)
        Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0)", name)
        Dim messages As New List(Of String)
        Using main As New frmMain()
            main.Show()
            ChannelsMenu(main, "&New channel").PerformClick()
            Dim f As Form = main.MdiChildren.Single()
            SetText(f, "txt_ch_name", name)
            ' No frmMain is ever modal here, so the answer (Nothing) is never called. Every dialog
            ' that appears is closed, with its text kept.
            Answering(Of frmMain)(Sub() Click(f, "cmdSave"), messages, Nothing)
            Assert.False(f.IsDisposed) ' the editor stays open with the user's input
        End Using
        ' The text is matched exactly as the program writes it.
        Assert.Contains(messages, Function(m) m.Contains("Allready in Database!"))
        ' One row means the second save was refused and only the inserted channel exists.
        Assert.Equal(1, CInt(Exec("SELECT count(*) FROM tblChannels WHERE ch_name = @p0", name)))
    End Sub

    Public Sub CompanyInsert()
        Dim u = LogInNewUser()
        Dim name As String = String.Format("Company {0}", Date.Now.Ticks)
        Dim messages As New List(Of String)
        ' The logged-in user returned by LogInNewUser is handed to both record objects.
        Dim c As New obCompany(u)
        c.EmptyRec()
        c.cy_name.aValue = name
        c.cy_shallow.aValue = 2
        ' The save runs inside Answering, so a message box it might show is captured and closed
        ' instead of blocking the test.
        Answering(Of frmMain)(Sub() Assert.True(c.SaveData(True)), messages, Nothing)
        Assert.Empty(messages)
        Dim back As New obCompany(u)
        ' The fresh object gets only the id. ReadData must return 1 and fill the other fields from
        ' the saved row.
        back.cy_id.aValue = c.cy_id.aValue
        Assert.Equal(1, back.ReadData())
        ' Name and shallow value are joined so that one assertion checks both, for example
        ' "Company 123 2".
        Assert.Equal(name & " 2", back.cy_name.aValue & " " & back.cy_shallow.aValue)
    End Sub
End Class
