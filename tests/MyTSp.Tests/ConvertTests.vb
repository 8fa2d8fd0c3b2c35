Imports System.IO
Imports DevExpress.Spreadsheet
Imports MyTSp
Imports Xunit

''' <summary>
''' The media-plan converter (frmConvertMPGridToList): a grid plan whose day cells hold codes read
''' into the standard list and its spots, a saved template mapping another file's layout, and the
''' exported list imported into a plan.
''' </summary>
Partial Public Class StartTests

    <Fact>
    Public Sub A_grid_plan_converts_to_the_list_and_its_export_imports_the_same_items()
        RunAlone(NameOf(ConvertGridExportImport))
    End Sub

    <Fact>
    Public Sub A_grid_cell_mixing_plus_and_star_is_flagged_and_codes_around_a_plus_are_trimmed()
        RunAlone(NameOf(ConvertGridMixedCell))
    End Sub

    <Fact>
    Public Sub A_saved_grid_template_maps_a_second_file()
        RunAlone(NameOf(ConvertWithTemplate))
    End Sub

    <Fact>
    Public Sub A_list_with_text_times_converts_with_its_times()
        RunAlone(NameOf(ConvertListTextTimes))
    End Sub

    <Fact>
    Public Sub A_list_with_text_dates_converts_through_a_template_with_a_text_date_format()
        RunAlone(NameOf(ConvertListTextDates))
    End Sub

    <Fact>
    Public Sub The_list_example_converts_by_its_header_row_and_a_row_with_an_unreadable_date_shows_flagged()
        RunAlone(NameOf(ConvertListExample))
    End Sub

    ''' <summary>rows written from A1 to a temp .xlsx.</summary>
    Private Shared Function Sheet(ParamArray rows()() As Object) As String
        Dim wb As New Workbook
        Dim ws = wb.Worksheets.ActiveWorksheet
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                If rows(r)(c) IsNot Nothing Then ws.Cells(r, c).Value = CellValue.FromObject(rows(r)(c))
            Next
        Next
        Dim file = Path.Combine(Path.GetTempPath(), String.Format("conv_{0}.xlsx", Date.Now.Ticks))
        wb.SaveDocument(file)
        Return file
    End Function

    ''' <summary>Opens the converter (grid to list, or list to list for type 1), lets setUp fill the file step, then Next; returns the control.</summary>
    Private Shared Function RunConverter(ByVal file As String, ByVal setUp As Action(Of Control), ByVal messages As List(Of String), Optional ByVal type As Integer = 0) As Control
        Dim uc As Control = Nothing
        Dim f As New frmConvertMPGridToList(type)
        Drive(Function()
                  f.Show()
                  uc = f.Controls.OfType(Of ucConvertMPGridToList)().Single()
                  Dim wiz = CType(Find(uc, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                  wiz.PerformNext()
                  Find(uc, "txtFile").Text = file
                  setUp(uc)
                  wiz.PerformNext()
                  Assert.IsType(Of DevExpress.XtraWizard.CompletionWizardPage)(wiz.SelectedPage)
                  Return True
              End Function, messages)
        Return uc
    End Function

    ''' <summary>
    ''' Saves map as u's template of the type, then runs the converter on file with it: Use template,
    ''' Get, more (if any), the range (left, top, right, bottom) selected on the sheet and got.
    ''' </summary>
    Private Shared Function RunWithTemplate(ByVal u As MyTSpLibP.CUser, ByVal map As DataTable, ByVal type As Integer, ByVal file As String, ByVal ltrb() As Integer, ByVal messages As List(Of String), Optional ByVal more As Action(Of Control) = Nothing) As Control
        Dim ob As New obConvertTemplates_Settings(u)
        ob.EmptyRec()
        ob.ctgl_name.aValue = "T" & Date.Now.Ticks
        ob.ctgl_type.aValue = type
        ob.ctgl_settings.aValue = ob.ctgl_settings_get(map)
        ob.ctgl_created_u_id.aValue = u.u_ID
        Assert.True(ob.SaveData(True))
        Return RunConverter(file, Sub(c)
                                      CType(Find(c, "chkUseTemplate"), DevExpress.XtraEditors.CheckEdit).Checked = True
                                      Find(c, "UcSelectTemplate").EditValue = CInt(ob.ctgl_ID.aValue)
                                      Click(c.FindForm(), "cmdGetTemplate")
                                      more?.Invoke(c)
                                      Dim sc = CType(Find(c, "SpreadsheetControl1"), DevExpress.XtraSpreadsheet.SpreadsheetControl)
                                      sc.ActiveWorksheet.SetSelectedRanges({sc.ActiveWorksheet.Range.FromLTRB(ltrb(0), ltrb(1), ltrb(2), ltrb(3))})
                                      RangeButton(c, "get")
                                  End Sub, messages, type)
    End Function

    Private Shared Sub RangeButton(ByVal uc As Control, ByVal tag As String)
        Dim range = CType(Find(uc, "txtMediaPlanRange"), DevExpress.XtraEditors.ButtonEdit)
        range.PerformClick(range.Properties.Buttons.Cast(Of DevExpress.XtraEditors.Controls.EditorButton).First(Function(b) CStr(b.Tag) = tag))
    End Sub

    Private Shared Function Column(ByVal uc As Control, ByVal grid As String, ByVal field As String) As String
        Dim dt = CType(CType(Find(uc, grid), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) If(TypeOf r(field) Is Date, CDate(r(field)).ToString("MM-dd"), r(field).ToString)))
    End Function

    Public Sub ConvertGridExportImport()
        LogInNewUser()
        Dim p = NewPlanParties()
        Dim file = Sheet({"StartTime", "EndTime", "Program", New Date(2025, 3, 3), New Date(2025, 3, 4), New Date(2025, 3, 5)},
                         {"20:00", "20:30", "News", "A", "A+B", Nothing},
                         {"21:00", "22:00", "Movie", Nothing, "3*A", "B"})
        Dim messages As New List(Of String)
        Dim uc = RunConverter(file, Sub(c) CType(Find(c, "txtColDateNr"), DevExpress.XtraEditors.SpinEdit).Value = 4, messages)
        Assert.Equal("A,A,B,A,A,A,B", Column(uc, "GridControl_GetData_MediaPlanList", "spotcode"))
        Assert.Equal("03-03,03-04,03-04,03-04,03-04,03-04,03-05", Column(uc, "GridControl_GetData_MediaPlanList", "date"))
        Assert.Equal("20:00,20:00,20:00,21:00,21:00,21:00,21:00", Column(uc, "GridControl_GetData_MediaPlanList", "starttime"))
        Assert.Equal("A,B", Column(uc, "GridControl_GetData_Spots", "spotcode"))

        ' The exported list goes into the import (frmMediaPlanImport with the file, as the menu hands it on).
        Dim list = Path.Combine(Path.GetTempPath(), String.Format("list_{0}.xlsx", Date.Now.Ticks))
        ucConvertMPGridToList.ExportTable(CType(CType(Find(uc, "GridControl_GetData_MediaPlanList"), DevExpress.XtraGrid.GridControl).DataSource, DataTable), list)
        Dim f As New frmMediaPlanImport(list)
        Drive(Function()
                  f.Show()
                  Dim imp = Find(f, "ucMediaPlanImport")
                  Dim wiz = CType(Find(imp, "WizardControl1"), DevExpress.XtraWizard.WizardControl)
                  wiz.PerformNext()
                  wiz.PerformNext()
                  Find(imp, "UcSelectAdvertiser").EditValue = p(0)
                  Find(imp, "UcSelectCampaign").EditValue = p(1)
                  Find(imp, "UcSelectChannel").EditValue = p(2)
                  wiz.PerformNext()
                  wiz.PerformFinish()
                  Return True
              End Function, messages)
        Dim mpc = CLng(Exec("SELECT mpc_id FROM MediaPlans_channels INNER JOIN MediaPlans ON mpi_id = mpc_mpi_id WHERE mpi_adv_id = @p0", p(0)))
        Assert.Equal("2025-03-03 A,2025-03-04 A,2025-03-04 B,2025-03-04 A,2025-03-04 A,2025-03-04 A,2025-03-05 B",
                     Items(mpc, "substr(mp_date, 1, 10) || ' ' || mp_spotcode"))
    End Sub

    ''' <summary>A day cell "A + B" gives the codes A and B; a cell "2*A+B" gives no airing and is reported.</summary>
    Public Sub ConvertGridMixedCell()
        LogInNewUser()
        Dim file = Sheet({"StartTime", "EndTime", "Program", New Date(2025, 3, 3), New Date(2025, 3, 4)},
                         {"20:00", "20:30", "News", "A + B", "2*A+B"})
        Dim uc = RunConverter(file, Sub(c) CType(Find(c, "txtColDateNr"), DevExpress.XtraEditors.SpinEdit).Value = 4, New List(Of String))
        Assert.Equal("A,B", Column(uc, "GridControl_GetData_Spots", "spotcode"))
        Assert.Contains("There are errors in file's fields!", CType(Find(uc, "htmlGetDataMessage"), DevExpress.XtraEditors.HtmlContentControl).HtmlTemplate.Template)
    End Sub

    ''' <summary>A list read by its header row (as the converter's example), its times written as text.</summary>
    Public Sub ConvertListTextTimes()
        LogInNewUser()
        Dim file = Sheet({"date1st", "starttime", "length", "endtime", "code", "spot", "program"},
                         {New Date(2025, 3, 3), "20:00", 30.0, "20:30", "A", "Spot A", "News"},
                         {New Date(2025, 3, 4), "21:00", 20.0, "22:00", "B", "Spot B", "Movie"})
        Dim uc = RunConverter(file, Sub(c)
                                    End Sub, New List(Of String), 1)
        Assert.Equal("20:00,21:00", Column(uc, "GridControl_GetData_MediaPlanList", "starttime"))
        Assert.Equal("20:30,22:00", Column(uc, "GridControl_GetData_MediaPlanList", "endtime"))
    End Sub

    ''' <summary>
    ''' A list template reading dates as text "dd.MM.yyyy" (Date Format "dd/MM/yyyy (string)", separator "."), the range picked on the sheet;
    ''' the range box's delete leaves the focused start time field mapped.
    ''' </summary>
    Public Sub ConvertListTextDates()
        Dim u = LogInNewUser()
        Dim map = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        For Each kv In {("Date1st", 1), ("StartTime", 2), ("Length", 3), ("Code", 4), ("DateFormat", 1), ("TimeFormat", 2)}
            map.Rows(0)(kv.Item1) = kv.Item2
        Next
        map.Rows(0)("DateSeparator") = "."
        Dim file = Sheet({"Day", "Hour", "Sec", "Spot"},
                         {"17.12.2026", "20:00", 30.0, "A"},
                         {"18.12.2026", "21:00", 20.0, "B"})
        Dim messages As New List(Of String)
        Dim uc = RunWithTemplate(u, map, 1, file, {0, 1, 3, 2}, messages,
                                 Sub(c)
                                     Dim vg = CType(Find(c, "VGridControl1"), DevExpress.XtraVerticalGrid.VGridControl)
                                     Dim startTime = CType(c.GetType().GetProperty("rowStartTime_C", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), DevExpress.XtraVerticalGrid.Rows.BaseRow)
                                     vg.FocusedRow = startTime
                                     RangeButton(c, "delete")
                                     Assert.Equal(2, CInt(vg.GetCellValue(startTime, 0)))
                                 End Sub)
        Assert.Empty(messages)
        Assert.Equal("12-17,12-18", Column(uc, "GridControl_GetData_MediaPlanList", "date"))
        Assert.Equal("A,B", Column(uc, "GridControl_GetData_MediaPlanList", "spotcode"))
    End Sub

    ''' <summary>
    ''' The list layout's own example, saved as its "Save example" does with a third row whose date
    ''' is text (header mode reads date cells only), read by its header row: the third row is listed
    ''' without a date, flagged, under the red banner.
    ''' </summary>
    Public Sub ConvertListExample()
        LogInNewUser()
        Dim file = Path.Combine(Path.GetTempPath(), String.Format("example_{0}.xlsx", Date.Now.Ticks))
        Dim uc = RunConverter(file, Sub(c)
                                        Dim ex = CType(Find(c, "SpreadsheetControlTemplateExample"), DevExpress.XtraSpreadsheet.SpreadsheetControl)
                                        For Each kv In {(0, "17.12.2025"), (1, "22:00"), (2, "30"), (3, "22:30"), (4, "A"), (5, "Spot A"), (6, "Late")}
                                            ex.ActiveWorksheet.Cells(3, kv.Item1).Value = kv.Item2
                                        Next
                                        ex.SaveDocument(file)
                                        Find(c, "txtFile").Text = file & " " ' the file exists now: load it
                                    End Sub, New List(Of String), 1)
        Dim days = Today.ToString("MM-dd") & "," & Today.AddDays(1).ToString("MM-dd") & ","
        Assert.Equal(days, Column(uc, "GridControl_GetData_MediaPlanList", "date"))
        Assert.Equal("20:00,21:00,22:00", Column(uc, "GridControl_GetData_MediaPlanList", "starttime"))
        Assert.Equal(",,'date1st' - wrong format; ", Column(uc, "GridControl_GetData_MediaPlan", "issues"))
        Assert.Contains("There are errors in file's fields!", CType(Find(uc, "htmlGetDataMessage"), DevExpress.XtraEditors.HtmlContentControl).HtmlTemplate.Template)
    End Sub

    ''' <summary>
    ''' A grid template (program, start, end, first day in columns 1..4) saved for the user, chosen in
    ''' the converter for a file with a title row; the range is picked on the sheet.
    ''' </summary>
    Public Sub ConvertWithTemplate()
        Dim u = LogInNewUser()
        Dim map = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        For Each kv In {("Program", 1), ("StartTime", 2), ("EndTime", 3), ("Date1st", 4)}
            map.Rows(0)(kv.Item1) = kv.Item2
        Next
        Dim file = Sheet({"Station plan, week 10"},
                         {"Program", "From", "To", "Mon", "Tue"},
                         {"Morning", "07:00", "07:30", "2*C", Nothing},
                         {"Evening", "19:00", "19:30", Nothing, "C+D"})
        Dim messages As New List(Of String)
        Dim uc = RunWithTemplate(u, map, 0, file, {0, 2, 4, 3}, messages, Sub(c) Find(c, "txtDateStart").DateTime = New Date(2025, 3, 10))
        Assert.Equal("C,C,C,D", Column(uc, "GridControl_GetData_MediaPlanList", "spotcode"))
        Assert.Equal("03-10,03-10,03-11,03-11", Column(uc, "GridControl_GetData_MediaPlanList", "date"))
        Assert.Equal("Morning,Morning,Evening,Evening", Column(uc, "GridControl_GetData_MediaPlanList", "program"))
    End Sub
End Class
