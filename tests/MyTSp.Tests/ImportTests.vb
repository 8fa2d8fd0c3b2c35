Imports System.IO
Imports DevExpress.Spreadsheet
Imports MyTSp
Imports Xunit

''' <summary>
''' The Excel import wizard (frmMediaPlanImportFromExcel) on the stand-ins: the program's embedded
''' templates filled with rows, read by the wizard and imported through the web API into a plan
''' whose items read back; a malformed cell stops the wizard at its review.
''' </summary>
Partial Public Class StartTests

    <Fact>
    Public Sub The_grid_template_filled_imports_one_item_per_spot_code()
        ' Each fact only names its scenario. The scenario method must stay public under this name,
        ' because it is found by name.
        RunAlone(NameOf(ImportGridTemplate))
    End Sub

    <Fact>
    Public Sub The_grid_example_imports_into_a_new_plan()
        RunAlone(NameOf(ImportGridExample))
    End Sub

    <Fact>
    Public Sub The_list_template_filled_imports_its_rows()
        RunAlone(NameOf(ImportListTemplate))
    End Sub

    <Fact>
    Public Sub The_list_example_imports_and_more_items_add_to_the_plan()
        RunAlone(NameOf(ImportListExampleThenMore))
    End Sub

    <Fact>
    Public Sub A_malformed_time_or_date_cell_stops_the_wizard_with_its_message()
        RunAlone(NameOf(ImportMalformedCells))
    End Sub

    ''' <summary>An advertiser, campaign and channel of company 1, named uniquely.</summary>
    Private Shared Function NewPlanParties() As Integer()
        ' One ticks suffix is shared by the three names, so each select finds exactly the row just
        ' inserted.
        Dim n As String = Date.Now.Ticks.ToString
        ' Advertiser and campaign are put in company 1. The channel insert has no company column.
        Exec("INSERT INTO tblAdvertisers (adv_cy_id, adv_name, adv_status) VALUES (1, @p0, 0)", "Adv" & n)
        Exec("INSERT INTO tblCampaigns (cmp_cy_id, cmp_name, cmp_status) VALUES (1, @p0, 0)", "Cmp" & n)
        Exec("INSERT INTO tblChannels (ch_name, ch_status) VALUES (@p0, 0)", "Ch" & n)
        ' The ids come back in the order advertiser, campaign, channel, which is how p(0), p(1)
        ' and p(2) are used by the wizards.
        Return {CInt(Exec("SELECT adv_id FROM tblAdvertisers WHERE adv_name = @p0", "Adv" & n)),
                CInt(Exec("SELECT cmp_id FROM tblCampaigns WHERE cmp_name = @p0", "Cmp" & n)),
                CInt(Exec("SELECT ch_ID FROM tblChannels WHERE ch_name = @p0", "Ch" & n))}
    End Function

    ''' <summary>The program's embedded template, with rows written below its header (row 2 on), saved to a temp file.</summary>
    Private Shared Function Template(ByVal name As String, ParamArray rows()() As Object) As String
        Dim wb As New Workbook
        ' The workbook is loaded from frmMain's assembly resources, under the template's file name
        ' prefixed with "MyTSp.".
        wb.LoadDocument(GetType(frmMain).Assembly.GetManifestResourceStream("MyTSp." & name))
        Dim ws = wb.Worksheets.ActiveWorksheet
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                ' r + 1 leaves sheet row 0, the header, untouched, so rows(0) lands in the second
                ' sheet row. Nothing cells keep whatever the template already has there.
                If rows(r)(c) IsNot Nothing Then ws.Cells(r + 1, c).Value = CellValue.FromObject(rows(r)(c))
            Next
        Next
        ' The file name keeps the template's name and adds the ticks, for example
        ' media_plan_grid_template_<ticks>.xlsx.
        Dim file As String = Path.Combine(Path.GetTempPath(), String.Format("{0}_{1}.xlsx", IO.Path.GetFileNameWithoutExtension(name), Date.Now.Ticks))
        wb.SaveDocument(file)
        Return file
    End Function

    ''' <summary>
    ''' Runs the wizard on the file: layout check box, plan parties (a new plan), Next (read),
    ''' Next..Finish. Returns the wizard's messages; ids gives the plan and channel written.
    ''' </summary>
    Private Shared Function RunWizard(ByVal file As String, ByVal layout As String, ByVal parties As Integer(), ByRef ids As Long(), Optional ByVal mpi As Long = 0, Optional ByVal mpc As Long = 0, Optional ByVal finish As Boolean = True) As List(Of String)
        ' messages receives the wizard's read message first, then whatever Drive records while the
        ' wizard runs.
        Dim messages As New List(Of String)
        Dim got As Long() = Nothing
        ' With mpi and mpc at zero the wizard creates a new plan. Otherwise it adds to that plan
        ' and channel, and the parties are not set.
        Using f As New frmMediaPlanImportFromExcel(mpi, mpc)
            Drive(Function()
                      f.Show()
                      Dim uc = CType(Find(f, "UcMediaPlanImportFromExcel1"), ucMediaPlanImportFromExcel)
                      ' layout is the name of the layout check box to tick, for example
                      ' chkTemplate1 for the grid or chkTemplate4 for the list.
                      Find(uc, layout).Checked = True
                      If mpi = 0 Then
                          Find(uc, "UcSelectAdvertiser").EditValue = parties(0)
                          Find(uc, "UcSelectCampaign").EditValue = parties(1)
                          Find(uc, "UcSelectChannel").EditValue = parties(2)
                      End If
                      Find(uc, "txtFile").Text = file
                      Find(uc, "txtNotes").Text = "From the station"
                      Dim wiz = CType(Find(uc, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                      ' The first Next reads the file. The message text is recorded right after
                      ' it, so m(0) always holds the read result.
                      wiz.PerformNext()
                      messages.Add(CType(Find(uc, "htmlGetDataMessage"), Control).Text)
                      If finish Then
                          ' Next is pressed until the completion page shows or a page stops
                          ' moving. Finish is then pressed either way.
                          While Not TypeOf wiz.SelectedPage Is DevExpress.XtraWizard.CompletionWizardPage
                              Dim before = wiz.SelectedPage
                              wiz.PerformNext()
                              If wiz.SelectedPage Is before Then Exit While
                          End While
                          wiz.PerformFinish()
                      End If
                      ' ImportedIds is read before the form is disposed. Index 0 is used as the
                      ' plan id and index 1 as the channel id.
                      got = uc.ImportedIds
                      Return True
                  End Function, messages)
        End Using
        ' The ids are passed out through the local got because VB does not allow a ByRef parameter
        ' to be used inside a lambda.
        ids = got
        Return messages
    End Function

    Private Shared Function Items(ByVal mpc As Long, ByVal what As String) As String
        ' what is pasted into the query text as an SQL expression, and mpc goes in as a parameter.
        ' Deleted items are skipped, and the inner ORDER BY by date, start time and id fixes the
        ' order group_concat joins in.
        Return CStr(Exec("SELECT group_concat(" & what & ", ',') FROM (SELECT * FROM tbl_mediaplan_items WHERE mpc_id = @p0 AND mp_deleted = 0 ORDER BY mp_date, mp_starttime, id)", mpc))
    End Function

    Public Sub ImportGridTemplate()
        LogInNewUser()
        Dim p = NewPlanParties()
        ' The first row gives its times as TimeSpan and the second as text, so both forms get
        ' read. Index 7 is an empty string, and the day codes start at index 8.
        Dim file = Template("media_plan_grid_template.xlsx",
                            {TimeSpan.FromHours(6), TimeSpan.FromHours(6.5), "News", 1.5, Nothing, Nothing, Nothing, "", "A+B", Nothing, "3*C"},
                            {"21:00", "21:30", "Movie", Nothing, Nothing, Nothing, Nothing, "", Nothing, "B"})
        Dim ids As Long() = Nothing
        RunWizard(file, "chkTemplate1", p, ids)
        ' Day columns start at the template's first date (06.01.2025): A+B on day 1, B on day 2, 3*C on day 3.
        Assert.Equal("2025-01-06 A,2025-01-06 B,2025-01-07 B,2025-01-08 C,2025-01-08 C,2025-01-08 C",
                     Items(ids(1), "substr(mp_date, 1, 10) || ' ' || mp_spotcode"))
        ' Items are ordered by date: day 1 gives A and B at 6, day 2 gives B at 21, and day 3
        ' gives three C at 6, which yields 6,6,21,6,6,6.
        Assert.Equal("6,6,21,6,6,6", Items(ids(1), "CAST(mp_starttime AS INTEGER)"))
        ' The new plan must carry the campaign picked in the wizard.
        Assert.Equal(CLng(p(1)), CLng(Exec("SELECT mpi_cmp_id FROM MediaPlans WHERE mpi_id = @p0", ids(0))))
        ' The notes typed by RunWizard are stored with the channel's action row.
        Assert.Equal("From the station", Exec("SELECT mpa_notes FROM MediaPlans_actions WHERE mpa_mpc_id = @p0", ids(1)))
    End Sub

    Public Sub ImportGridExample()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim file = Template("media_plan_grid_example.xlsx")
        Dim ids As Long() = Nothing
        RunWizard(file, "chkTemplate1", p, ids)
        ' The embedded grid example on its own yields 15 items, and the plan starts on its first
        ' day.
        Assert.Equal(15, CInt(Exec("SELECT count(*) FROM tbl_mediaplan_items WHERE mpc_id = @p0", ids(1))))
        Assert.Equal("2025-01-06", CStr(Exec("SELECT substr(mpi_date_start, 1, 10) FROM MediaPlans WHERE mpi_id = @p0", ids(0))))
    End Sub

    Public Sub ImportListTemplate()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim file = Template("media_plan_import_template.xlsx",
                            {New Date(2025, 3, 1), TimeSpan.FromHours(7), TimeSpan.FromHours(7.5), "Show", "Spot X", 30.0, "X"},
                            {New Date(2025, 3, 2), TimeSpan.FromHours(19.25), TimeSpan.FromHours(19.5), "Film", "Spot Y", 15.0, "Y"})
        Dim ids As Long() = Nothing
        RunWizard(file, "chkTemplate4", p, ids)
        ' 19.25 hours (19:15) reads back as 19.15, so the start time is stored as hours with the
        ' minutes after the point.
        Assert.Equal("2025-03-01 7.00 X 30,2025-03-02 19.15 Y 15", Items(ids(1), "substr(mp_date, 1, 10) || ' ' || printf('%.2f', mp_starttime) || ' ' || mp_spotcode || ' ' || mp_spotduration"))
    End Sub

    Public Sub ImportListExampleThenMore()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim file = Template("media_plan_import_template_example.xlsx")
        Dim ids As Long() = Nothing
        Dim m = RunWizard(file, "chkTemplate4", p, ids)
        Assert.DoesNotContain("wrong", m(0)) ' the wizard's Next refuses items with issues
        Assert.Equal(3, CInt(Exec("SELECT count(*) FROM tbl_mediaplan_items WHERE mpc_id = @p0", ids(1))))
        ' The buying ratings come from the example file itself, in item order.
        Assert.Equal("1.2,5.5,2.0", Items(ids(1), "printf('%.1f', mp_buying_rtg)"))
        Dim more = Template("media_plan_import_template.xlsx", {New Date(2025, 1, 9), TimeSpan.FromHours(8), TimeSpan.FromHours(8.5), "Talk", "Spring Sale C", 10.0, "C"})
        Dim ids2 As Long() = Nothing
        ' Passing the first run's plan and channel ids makes the wizard add to that plan, so no
        ' parties are picked this time.
        RunWizard(more, "chkTemplate4", p, ids2, ids(0), ids(1))
        ' The second import reuses the channel record and does not create another one.
        Assert.Equal(ids(1), ids2(1))
        ' The new C item is dated 2025-01-09 and lands after the example's three items in the date
        ' order.
        Assert.Equal("A,B,A,C", Items(ids(1), "mp_spotcode"))
    End Sub

    Public Sub ImportMalformedCells()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim ids As Long() = Nothing
        ' "6:7x" is text that cannot be read as a time. finish:=False stops after the read, so
        ' only the read message is checked.
        Dim grid = Template("media_plan_grid_template.xlsx", {"6:7x", "07:00", "News", Nothing, Nothing, Nothing, Nothing, "", "A"})
        Dim m = RunWizard(grid, "chkTemplate1", p, ids, finish:=False)
        Assert.Contains("'starttime' - wrong format (IsText)", m(0))
        ' 31 February does not exist, and the date is given as text.
        Dim list = Template("media_plan_import_template.xlsx", {"31/02/2025", TimeSpan.FromHours(7), TimeSpan.FromHours(7.5), "Show", "Spot X", 30.0, "X"})
        m = RunWizard(list, "chkTemplate4", p, ids, finish:=False)
        Assert.Contains("'date1st' - wrong", m(0))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub A_saved_template_is_found_by_name_and_maps_another_file()
        RunAlone(NameOf(ImportWithSavedTemplate))
    End Sub

    ''' <summary>
    ''' A list mapping saved as a template (the columns in another order than the standard list),
    ''' found by CheckName, chosen in the wizard's template list for a file of that layout.
    ''' </summary>
    Public Sub ImportWithSavedTemplate()
        Dim u = LogInNewUser()
        Dim p = NewPlanParties()
        Dim map = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        ' The columns are mapped in the file's own order (Spot, Secs, Day, From, To), 1-based:
        ' Spot 1, Length 2, Date1st 3, StartTime 4, EndTime 5.
        For Each kv In {("Range", CObj("2;1;3;5")), ("Spot", CObj(1)), ("Length", CObj(2)), ("Date1st", CObj(3)), ("StartTime", CObj(4)), ("EndTime", CObj(5))}
            map.Rows(0)(kv.Item1) = kv.Item2
        Next
        Dim name = "Tpl" & Date.Now.Ticks
        Dim ob As New obConvertTemplates_Settings(u)
        ob.EmptyRec()
        ob.ctgl_name.aValue = name
        ob.ctgl_type.aValue = 1
        ob.ctgl_settings.aValue = ob.ctgl_settings_get(map)
        ob.ctgl_created_u_id.aValue = u.u_ID
        Assert.True(ob.SaveData(True))
        ' Searching by the unique name must give exactly one row, and that row must carry the
        ' saved template's id.
        Dim found = ConvertTemplatesSettings_CheckName(u, name, "")
        Assert.Equal(CInt(ob.ctgl_ID.aValue), CInt(found.Tables(0).Rows.Cast(Of DataRow).Single()("ctgl_id")))

        Dim wb As New Workbook
        Dim ws = wb.Worksheets.ActiveWorksheet
        Dim rows = {New Object() {"Spot", "Secs", "Day", "From", "To"},
                    New Object() {"Brand Q", 20.0, New Date(2025, 5, 5), TimeSpan.FromHours(9), TimeSpan.FromHours(9.5)},
                    New Object() {"Brand R", 10.0, New Date(2025, 5, 6), TimeSpan.FromHours(18), TimeSpan.FromHours(18.5)}}
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                ' Unlike Template, every cell is written here, since no value in these rows is
                ' Nothing.
                ws.Cells(r, c).Value = CellValue.FromObject(rows(r)(c))
            Next
        Next
        Dim file = Path.Combine(Path.GetTempPath(), String.Format("tpl_{0}.xlsx", Date.Now.Ticks))
        wb.SaveDocument(file)

        Dim messages As New List(Of String)
        Dim ids As Long() = Nothing
        Using f As New frmMediaPlanImportFromExcel()
            Drive(Function()
                      f.Show()
                      Dim uc = CType(Find(f, "UcMediaPlanImportFromExcel1"), ucMediaPlanImportFromExcel)
                      ' chkTemplateL switches the wizard to a saved list template, which
                      ' cmbTemplates then picks by id.
                      Find(uc, "chkTemplateL").Checked = True
                      Find(uc, "UcSelectAdvertiser").EditValue = p(0)
                      Find(uc, "UcSelectCampaign").EditValue = p(1)
                      Find(uc, "UcSelectChannel").EditValue = p(2)
                      Find(uc, "txtFile").Text = file
                      Find(uc, "cmbTemplates").EditValue = CInt(ob.ctgl_ID.aValue)
                      Dim wiz = CType(Find(uc, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                      wiz.PerformNext()
                      wiz.PerformNext()
                      wiz.PerformFinish()
                      ids = uc.ImportedIds
                      Return True
                  End Function, messages)
        End Using
        ' Names and durations come from the columns the saved template maps, not from the standard
        ' list layout.
        Assert.Equal("2025-05-05 Brand Q 20,2025-05-06 Brand R 10", Items(ids(1), "substr(mp_date, 1, 10) || ' ' || mp_spotname || ' ' || mp_spotduration"))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub The_conversion_template_editor_saves_a_new_template_and_closes()
        RunAlone(NameOf(TemplateEditorSaves))
    End Sub

    Public Sub TemplateEditorSaves()
        Dim u = LogInNewUser()
        Dim name = "Ed" & Date.Now.Ticks
        Dim messages As New List(Of String)
        Dim f As New frmConvertTemplates_Grid()
        Drive(Function()
                  f.Show()
                  Find(f, "UcConvertTemplates_Edit1").m_txt_ctgl_name = name
                  Dim vg = CType(Find(f, "VGridControl1"), DevExpress.XtraVerticalGrid.VGridControl)
                  ' The rows are flattened one level, each top row followed by its children, so a
                  ' field under a category row is found too.
                  Dim row = vg.Rows.SelectMany(Function(r) r.ChildRows.Prepend(r)).First(Function(r) r.Properties.FieldName = "StartTime")
                  ' StartTime is mapped to column 3. The stored settings must then contain
                  ' "StartTime=3".
                  vg.SetCellValue(row, 0, 3)
                  Click(f, "cmdSave")
                  Return True
              End Function, messages)
        ' The editor counts as done when it is disposed or hidden. The collected messages become
        ' the failure text.
        Assert.True(f.IsDisposed OrElse Not f.Visible, String.Join(" | ", messages))
        ' The settings row is found by the unique name and its owner.
        Assert.Contains("StartTime=3", CStr(Exec("SELECT ctgl_settings FROM ConvertTemplatesSettings WHERE ctgl_name = @p0 AND ctgl_created_u_id = @p1", name, u.u_ID)))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub The_standard_list_wizard_imports_a_file_into_a_new_plan()
        RunAlone(NameOf(StandardListWizard))
    End Sub

    ''' <summary>frmMediaPlanImport opened with a file (as the converter hands one on): read, header, the plan's parties and notes, finish.</summary>
    Private Shared Sub RunStandardListWizard(ByVal file As String, ByVal p As Integer(), ByVal notes As String)
        Dim f As New frmMediaPlanImport(file)
        Drive(Function()
                  f.Show()
                  Dim uc = Find(f, "ucMediaPlanImport")
                  Dim wiz = CType(Find(uc, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                  wiz.PerformNext()
                  wiz.PerformNext()
                  Find(uc, "UcSelectAdvertiser").EditValue = p(0)
                  Find(uc, "UcSelectCampaign").EditValue = p(1)
                  Find(uc, "UcSelectChannel").EditValue = p(2)
                  Find(uc, "txtNotes").Text = notes
                  wiz.PerformNext()
                  wiz.PerformFinish()
                  Return True
              End Function, New List(Of String))
    End Sub

    Public Sub StandardListWizard()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim file = Template("media_plan_import_template_example.xlsx")
        RunStandardListWizard(file, p, "Week 51 plan")
        ' The advertiser is unique to this test, so the join finds only the plan just imported.
        Dim mpc = CLng(Exec("SELECT mpc_id FROM MediaPlans_channels INNER JOIN MediaPlans ON mpi_id = mpc_mpi_id WHERE mpi_adv_id = @p0", p(0)))
        Assert.Equal("A,B,A", Items(mpc, "mp_spotcode"))
        Assert.Equal("Week 51 plan", Exec("SELECT mpa_notes FROM MediaPlans_actions WHERE mpa_mpc_id = @p0", mpc))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub The_standard_list_wizard_passes_over_columns_without_a_header()
        RunAlone(NameOf(StandardListWizardUnnamedColumns))
    End Sub

    ''' <summary>Two columns right of the header with no name (one blank, one with a remark) are left out; the rows import.</summary>
    Public Sub StandardListWizardUnnamedColumns()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim wb As New Workbook
        wb.LoadDocument(Template("media_plan_import_template_example.xlsx"))
        Dim ws = wb.Worksheets.ActiveWorksheet
        ' ColumnCount is the first unused column index when the used range starts at column A.
        ' Adding 1 leaves one blank column and writes the remark into the next one, on the first
        ' data row.
        ws.Cells(1, ws.GetUsedRange().ColumnCount + 1).Value = CellValue.FromObject("call the station first")
        Dim file As String = Path.Combine(Path.GetTempPath(), String.Format("unnamed_columns_{0}.xlsx", Date.Now.Ticks))
        wb.SaveDocument(file)
        RunStandardListWizard(file, p, "")
        ' The result is kept as an object, so a missing plan fails at NotNull before CLng.
        Dim mpc = Exec("SELECT mpc_id FROM MediaPlans_channels INNER JOIN MediaPlans ON mpi_id = mpc_mpi_id WHERE mpi_adv_id = @p0", p(0))
        Assert.NotNull(mpc)
        Assert.Equal("A,B,A", Items(CLng(mpc), "mp_spotcode"))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub The_wizard_saves_a_grid_mapped_by_hand_as_a_template_over_it_and_gets_it_for_a_second_file()
        RunAlone(NameOf(WizardSavesTemplate))
    End Sub

    ''' <summary>
    ''' The wizard's template group on a grid mapped by hand: Save opens frmConvertTemplates_Save (save
    ''' as new, then overwrite with Program mapped too), Get applies the picked template to a second file.
    ''' </summary>
    Public Sub WizardSavesTemplate()
        Dim u = LogInNewUser()
        Dim p = NewPlanParties()
        Dim name = "Wz" & Date.Now.Ticks
        Dim messages As New List(Of String)
        Dim saves = 0
        Dim ids As Long() = Nothing
        ' The whole flow runs inside Answering. With yes:=True any message offering Yes gets Yes
        ' instead of being closed, and its text is still kept for the two checks at the end.
        Answering(Of frmConvertTemplates_Save)(
            Sub()
                ' The import form is shown modeless here, so the timer reaches only the dialogs it
                ' opens.
                Using f As New frmMediaPlanImportFromExcel()
                    f.Show()
                    Dim uc = CType(Find(f, "UcMediaPlanImportFromExcel1"), ucMediaPlanImportFromExcel)
                    Dim vg = CType(Find(uc, "VGridControl1"), DevExpress.XtraVerticalGrid.VGridControl)
                    ' map writes a mapping cell by field name, using the same one-level flattening
                    ' as TemplateEditorSaves.
                    Dim map = Sub(field As String, v As Object) vg.SetCellValue(vg.Rows.SelectMany(Function(r) r.ChildRows.Prepend(r)).First(Function(r) r.Properties.FieldName = field), 0, v)
                    Find(uc, "chkTemplateG").Checked = True
                    Find(uc, "txtFile").Text = Sheet({"From", "To", "Show", "Day 1"}, {"07:00", "07:30", "Morning", "C"})
                    For Each kv In {("StartTime", 1), ("EndTime", 2), ("Date1st", 4)}
                        map(kv.Item1, kv.Item2)
                    Next
                    ' The range is typed as text instead of being picked on the sheet.
                    Find(uc, "txtMediaPlanRange").Text = "2;1;2;4"
                    Assert.True(Find(uc, "cmdSaveTemplate").Enabled)
                    Click(f, "cmdSaveTemplate")
                    ' Program is mapped between the two saves, so the overwrite shows in the
                    ' stored settings as "Program=3".
                    map("Program", 3)
                    Click(f, "cmdSaveTemplate")
                    Find(uc, "txtFile").Text = Sheet({"From", "To", "Show", "Day 1"}, {"19:00", "19:30", "Evening", "2*D"})
                    ' After the second file is set, the mapping is cleared, and Get then has to
                    ' bring the saved template back.
                    Click(f, "lbl_clear")
                    Assert.True(Find(uc, "cmdGetTemplate").Enabled)
                    Click(f, "cmdGetTemplate")
                    Find(uc, "UcSelectAdvertiser").EditValue = p(0)
                    Find(uc, "UcSelectCampaign").EditValue = p(1)
                    Find(uc, "UcSelectChannel").EditValue = p(2)
                    Dim wiz = CType(Find(uc, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                    wiz.PerformNext()
                    wiz.PerformNext()
                    wiz.PerformFinish()
                    ids = uc.ImportedIds
                End Using
            End Sub, messages,
            Sub(d)
                Find(d, "UcConvertTemplates_Edit1").m_txt_ctgl_name = name
                saves += 1
                ' The counter picks the button by call order: the first dialog saves a new
                ' template and the second overwrites it under the same name.
                Click(d, If(saves = 1, "cmdSaveNew", "cmdOverwrite"))
            End Sub, yes:=True)
        Assert.Contains(messages, Function(m) m.Contains("Template added!"))
        Assert.Contains(messages, Function(m) m.Contains("Template Overwritten!"))
        Assert.Contains("Program=3", CStr(Exec("SELECT ctgl_settings FROM ConvertTemplatesSettings WHERE ctgl_name = @p0 AND ctgl_type = 0 AND ctgl_created_u_id = @p1", name, u.u_ID)))
        ' "2*D" gives two items. Evening comes from column 3, which only the overwritten template
        ' maps, so Get applied the latest version.
        Assert.Equal("D 19 Evening,D 19 Evening", Items(ids(1), "mp_spotcode || ' ' || CAST(mp_starttime AS INTEGER) || ' ' || mp_program"))
    End Sub
End Class

Partial Public Class StartTests

    <Fact>
    Public Sub The_template_picker_offers_templates_by_visibility_and_ticks_the_users_own()
        RunAlone(NameOf(TemplatePickerVisibility))
    End Sub

    ''' <summary>The list templates the import wizard's picker offers the logged-in user: name, visibility, owner.</summary>
    Private Shared Function OfferedTemplates(ByVal prefix As String) As String
        ' offered is set inside Drive's function and read after the form is disposed.
        Dim offered As String = Nothing
        Using f As New frmMediaPlanImportFromExcel()
            Drive(Function()
                      f.Show()
                      Dim uc = CType(Find(f, "UcMediaPlanImportFromExcel1"), ucMediaPlanImportFromExcel)
                      Find(uc, "chkTemplateL").Checked = True
                      ' Only rows whose names start with this test's prefix are kept, so templates
                      ' from other tests do not count.
                      Dim v = CType(Find(uc, "cmbTemplates").Properties.DataSource, DataView)
                      offered = String.Join(",", v.Cast(Of DataRowView).Where(Function(r) CStr(r("fName")).StartsWith(prefix)).
                                                 Select(Function(r) String.Format("{0}:{1}:{2}", r("fName"), r("ctgl_public"), r("fOwner"))))
                      Return True
                  End Function, New List(Of String))
        End Using
        Return offered
    End Function

    Public Sub TemplatePickerVisibility()
        Dim author = LogInNewUser()
        Dim prefix = "Vis" & Date.Now.Ticks
        ' The three templates differ only in ctgl_public, with values 0, 1 and 2.
        For Each visibility In {0, 1, 2}
            Dim ob As New obConvertTemplates_Settings(author)
            ob.EmptyRec()
            ob.ctgl_name.aValue = prefix & visibility
            ob.ctgl_type.aValue = 1
            ob.ctgl_public.aValue = visibility
            ob.ctgl_settings.aValue = ob.ctgl_settings_get(FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList())
            ob.ctgl_created_u_id.aValue = author.u_ID
            Assert.True(ob.SaveData(True))
        Next
        ' The author is offered all three, each marked as owned with 1.
        Assert.Equal(String.Format("{0}0:0:1,{0}1:1:1,{0}2:2:1", prefix), OfferedTemplates(prefix))
        LogInNewUser()
        ' A second new user is offered only visibilities 1 and 2, none of them owned.
        Assert.Equal(String.Format("{0}1:1:0,{0}2:2:0", prefix), OfferedTemplates(prefix))
        Dim stranger = LogInNewUser()
        ' The stranger's company is changed after login but before the picker opens, and only
        ' visibility 2 is offered then.
        Exec("UPDATE sys_Users SET u_cy_id = 2 WHERE u_id = @p0", stranger.u_ID)
        Assert.Equal(String.Format("{0}2:2:0", prefix), OfferedTemplates(prefix))
    End Sub
End Class
