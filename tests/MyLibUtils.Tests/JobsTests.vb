Imports System.IO
Imports System.Reflection
Imports MyLibUtils
Imports MyLibUtils.MyVAT
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>
''' The jobs of 002 that the program does not reach, as examples/MyLibUtils.Example hosts them: the
''' Excel column-mapping wizard and the VAT check against the VIES stand-in (scripts/standins.sh).
''' </summary>
Public Class JobsTests

    ''' <summary>A one-sheet workbook (.xls or .xlsx by the name) holding the rows given.</summary>
    Private Shared Function Workbook(ByVal name As String, ParamArray rows()() As Object) As String
        ' A name ending in .xls gives the binary HSSF format. Any other name gives XSSF.
        Dim wb As IWorkbook = If(name.EndsWith(".xls"), CType(New NPOI.HSSF.UserModel.HSSFWorkbook(), IWorkbook), New NPOI.XSSF.UserModel.XSSFWorkbook())
        Dim sh = wb.CreateSheet("Plan")
        For r = 0 To rows.Length - 1
            Dim row = sh.CreateRow(r)
            For c = 0 To rows(r).Length - 1
                ' Strings become text cells. Every other value goes through CDbl, so 3 is stored
                ' as a numeric cell.
                If TypeOf rows(r)(c) Is String Then row.CreateCell(c).SetCellValue(CStr(rows(r)(c))) Else row.CreateCell(c).SetCellValue(CDbl(rows(r)(c)))
            Next
        Next
        ' The GUID prefix keeps repeated runs apart, while the given name keeps its extension.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), String.Format("{0}-{1}", Guid.NewGuid().ToString("N"), name))
        Using fs = File.Create(path)
            wb.Write(fs)
        End Using
        ' The caller deletes the file after use.
        Return path
    End Function

    ''' <summary>Runs the action and answers every modal box it opens; returns the texts the boxes showed.</summary>
    Private Shared Function AnswerBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Every modal form is closed, after its texts are recorded.
                                       If f.Modal Then
                                           texts.Add(String.Join(" ", AllTexts(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function

    Private Shared Iterator Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        For Each child As Control In c.Controls
            If child.Text <> "" Then Yield child.Text
            For Each s In AllTexts(child)
                Yield s
            Next
        Next
    End Function

    ''' <summary>
    ''' Opens the file in the wizard as a user does: the file picked (ucOpenFile raises
    ''' FileHasBeenSelected), then "Columns' header in 1st row" clicked.
    ''' </summary>
    Private Shared Sub OpenWithHeaderRow(ByVal setup As ucOpenFileSetup, ByVal file As String)
        Dim picker = CType(setup.Controls.Find("UcOpenFile1", True).Single(), ucOpenFile)
        picker.FileName = file
        ' In VB an event's backing field is its name plus "Event". Invoking that delegate with no
        ' arguments runs the handlers the setup control attached, just as raising the event would.
        Dim selected = CType(GetType(ucOpenFile).GetField("FileHasBeenSelectedEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(picker), [Delegate])
        selected.DynamicInvoke()
        ' Lets the UI messages queued by those handlers run before the header button is clicked.
        Application.DoEvents()
        Click(setup, "cmdColHeaderInFirstRow")
    End Sub

    ''' <summary>Clicks a button of the control as a user does.</summary>
    Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
        ' Searches the parent's control tree, then raises Click through the protected OnClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(parent.Controls.Find(name, True).Single(), {EventArgs.Empty})
    End Sub

    Private Shared Function NewSetup(ByVal host As Form) As ucOpenFileSetup
        Dim setup As New ucOpenFileSetup With {.Dock = DockStyle.Fill}
        ' The setup is placed on a host form that is shown, so its child controls are created
        ' before they are used.
        host.Controls.Add(setup)
        host.Show()
        ' Called before any field is added.
        setup.Init_mDSfields()
        ' The second argument lists the header names between commas. Channel and Date are given 1,
        ' and the second test reports a missing Date. Spots is given 0 and a numeric type.
        setup.AddField("Channel", ",channel,ch,", 1)
        setup.AddField("Date", ",date,day,", 1)
        setup.AddField("Spots", ",spots,count,", 0, "numeric")
        Return setup
    End Function

    <Fact>
    Public Sub ucOpenFileSetup_links_the_fields_of_an_xlsx_by_their_headers()
        Dim file = Workbook("plan.xlsx", New Object() {"Spots", "Channel", "Date", "Notes"}, New Object() {3, "Demo TV", "2026-01-15", ""})
        Using host As New Form With {.Size = New Size(900, 600)}
            Dim setup = NewSetup(host)
            OpenWithHeaderRow(setup, file)
            setup.GetFieldsNrCols()
            ' Column numbers count from 0, so the second header, "Channel", is column 1.
            Assert.Equal(1, setup.FieldsCollection("Channel").ColumnNr)
            Assert.Equal(2, setup.FieldsCollection("Date").ColumnNr)
            Assert.Equal(0, setup.FieldsCollection("Spots").ColumnNr)
            Dim ok As Boolean
            ' A valid mapping opens no box at all.
            Assert.Empty(AnswerBoxes(Sub() ok = setup.ValidateColumns()))
            Assert.True(ok)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ucOpenFileSetup_reports_a_mandatory_field_an_xls_lacks()
        Dim file = Workbook("plan.xls", New Object() {"Channel", "Count"}, New Object() {"Demo TV", 3})
        Using host As New Form With {.Size = New Size(900, 600)}
            Dim setup = NewSetup(host)
            OpenWithHeaderRow(setup, file)
            setup.GetFieldsNrCols()
            Assert.Equal(0, setup.FieldsCollection("Channel").ColumnNr)
            ' The header "Count" is in Spots' name list, so Spots maps to it.
            Assert.Equal(1, setup.FieldsCollection("Spots").ColumnNr)
            ' -1 marks a field with no matching header.
            Assert.Equal(-1, setup.FieldsCollection("Date").ColumnNr)
            Dim ok As Boolean = True
            Dim boxes = AnswerBoxes(Sub() ok = setup.ValidateColumns())
            Assert.False(ok)
            Assert.Contains(boxes, Function(b) b.Contains("You must choose field for <Date>!"))
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ucFolderBrowser_shows_the_tree_choice_and_hands_it_over_on_Select()
        Dim root = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim plans = Path.Combine(root, "Plans")
        Directory.CreateDirectory(plans)
        Using host As New Form
            Dim uc As New ucFolderBrowser With {.Dock = DockStyle.Fill}
            host.Controls.Add(uc)
            host.Show()
            Dim chosen As String = Nothing
            AddHandler uc.ExpTreeNodeSelected, Sub(p, item) chosen = p
            ' The user types a folder and presses Enter: it becomes the tree's root.
            Dim txtFolder = uc.Controls.Find("txtFolder", True).Single()
            txtFolder.Text = root
            ' Enter is raised through the protected OnKeyDown.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txtFolder, {New KeyEventArgs(Keys.Return)})
            ' The TreeView sits inside ExpTree1, and the nodes are reached through it.
            Dim tree = uc.Controls.Find("ExpTree1", True).Single().Controls.OfType(Of TreeView).Single()
            tree.Nodes(0).Expand()
            ' Selecting the subfolder updates txtFolder but does not raise ExpTreeNodeSelected;
            ' the assertions below show that only cmdOK does.
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Assert.Equal(plans, txtFolder.Text)
            Assert.Null(chosen)
            Click(uc, "cmdOK")
            Assert.Equal(plans, chosen)
            ' The control sets the host form's DialogResult.
            Assert.Equal(DialogResult.OK, host.DialogResult)
            Click(uc, "cmdCancel")
            Assert.Equal(DialogResult.Cancel, host.DialogResult)
        End Using
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub CheckCUI_checks_the_digit_and_reads_the_company_from_the_VIES_page()
        Dim v As New clsVerifyVAT
        ' A lowercase prefix is accepted, and CompanyVAT comes back in uppercase.
        Assert.True(v.CheckCUI("ro12345674"))
        Assert.True(v.CUI_Format)
        Assert.True(v.CUI_Firma)
        Assert.Equal("DEMO MEDIA SRL", v.CompanyName)
        Assert.Equal("STR. EXEMPLU NR. 1,BUCURESTI SECTOR 1,010101", v.CompanyAddress)
        Assert.Equal("RO12345674", v.CompanyVAT)
        Assert.False(v.HasErrors)
    End Sub

    <Fact>
    Public Sub CheckCUI_of_a_wrong_number_fails_both_checks()
        Dim v As New clsVerifyVAT
        ' CheckCUI returns True here although both checks fail, and False below for text without
        ' digits. The outcome of the checks lies in CUI_Format and CUI_Firma.
        Assert.True(v.CheckCUI("RO12345675"))
        Assert.False(v.CUI_Format)
        Assert.False(v.CUI_Firma)
        Assert.Equal("No, invalid VAT number!", v.CUI_FirmaResult)
        Assert.True(v.HasErrors)
    End Sub

    <Fact>
    Public Sub CheckCUI_of_text_without_a_number_after_a_valid_check_fails_both_checks()
        Dim v As New clsVerifyVAT
        Assert.True(v.CheckCUI("RO12345674"))
        ' The earlier valid result does not carry over: both flags are False again.
        Assert.False(v.CheckCUI("RO"))
        Assert.False(v.CUI_Format)
        Assert.False(v.CUI_Firma)
    End Sub

    <Fact>
    Public Sub CheckCUI_VAT_looks_a_number_without_prefix_up_as_Romanian()
        Dim v As New clsVerifyVAT
        ' Given no country prefix, the number is looked up with "RO", as CompanyVAT shows.
        Assert.True(v.CheckCUI_VAT("18547290"))
        Assert.Equal("TELEVIZIUNEA LOCALA SA", v.CompanyName)
        Assert.Equal("RO18547290", v.CompanyVAT)
    End Sub

End Class
