Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports MyLibUtils.MyMsgBox

''' <summary>
''' The wizard's start, its steps and the handlers of the file, layout and column-mapping controls.
''' </summary>
Partial Public Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>How the saved items are marked after an import (only the plain import is used).</summary>
    Private mMediaPlanType_WorkMode As Integer = 0

    ''' <summary>The file's layout: 0 grid (the standard grid and a mapped grid), 1 list.</summary>
    Private ReadOnly Property ctgl_type As Integer
        Get
            ' chkTemplate4 and chkTemplateL give the list layout (1). chkTemplate1 and
            ' chkTemplateG give the grid layout (0).
            Return If(chkTemplate4.Checked OrElse chkTemplateL.Checked, 1, 0)
        End Get
    End Property

    Private ReadOnly Property IsStandardTemplate As Boolean
        Get
            ' The standard layouts (chkTemplate1, chkTemplate4) map their columns from the header
            ' row. The other layouts need a mapping or a saved template.
            Return chkTemplate1.Checked OrElse chkTemplate4.Checked
        End Get
    End Property

    Private Sub ucMediaPlanImportFromExcel_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Return
        ' The settings table exists and is bound before any file or template fills it.
        mDTsettings = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        VGridControl1.DataSource = mDTsettings
        txtDateStart.DateTime = Today
        txtUpdateOptionsDate.DateTime = Today
        For Each uc In {UcSelectCompany, UcSelectAdvertiser, UcSelectCampaign, UcSelectChannel}
            uc.oUser = oUser
        Next
        UcSelectCompany.Populate("0")
        UcSelectCompany.EditValue = oUser.u_cy_id
        UcSelectChannel.Populate("0")
        PopulateForCompany()
        ' For an existing channel, the selectors are set to the plan's company, advertiser,
        ' campaign and channel.
        If mpc_id > 0 Then ShowPlanParties()
        ' The header's selectors keep the advertiser selector's width (scaled differently under Mono,
        ' the others came out too wide or too narrow to use).
        For Each uc In {UcSelectCompany, UcSelectCampaign, UcSelectChannel}
            uc.Width = UcSelectAdvertiser.Width
        Next
        ' Add/Replace is asked only when items go into a channel of a plan that is already there.
        WizardPage_UpdateOptions.PageVisible = mpc_id > 0
        ' The header can be edited only when a new plan is being made.
        GroupControlHeader.Enabled = mpi_id = 0
        If Not chkTemplate1.Checked AndAlso Not chkTemplate4.Checked AndAlso Not chkTemplateG.Checked AndAlso Not chkTemplateL.Checked Then
            ' When no layout box is checked, the list standard is checked. Its CheckedChanged
            ' stores the type and shows the choice; ApplyStandardSettings returns early because no
            ' document is loaded yet.
            chkTemplate4.Checked = True
        End If
        ' Called again for the case where a box was already checked, because then no
        ' CheckedChanged ran.
        ShowTemplateChoice()
    End Sub

    ''' <summary>More items for a plan's channel: the selectors show the plan's company, advertiser, campaign and channel.</summary>
    Private Sub ShowPlanParties()
        Using cn As New SqlClient.SqlConnection(oUser.mConnectString), cmd As New SqlClient.SqlCommand("SELECT mpi_cy_id, mpi_adv_id, mpi_cmp_id, mpc_ch_id FROM MediaPlans INNER JOIN MediaPlans_channels ON mpc_mpi_id = mpi_id WHERE mpc_id = @mpc_id", cn)
            ' The channel id is passed as a parameter, not written into the SQL text.
            cmd.Parameters.AddWithValue("@mpc_id", mpc_id)
            cn.Open()
            Using rd = cmd.ExecuteReader()
                ' With no matching row, the selectors keep their defaults.
                If Not rd.Read() Then Return
                UcSelectCompany.EditValue = CInt(rd(0))
                ' The advertiser and campaign lists are refilled for the plan's company before
                ' their values are set, so those values exist in the lists.
                PopulateForCompany()
                UcSelectAdvertiser.EditValue = CInt(rd(1))
                UcSelectCampaign.EditValue = CInt(rd(2))
                UcSelectChannel.EditValue = CInt(rd(3))
            End Using
        End Using
    End Sub

    Private Sub PopulateForCompany()
        Dim cy As Integer = CInt(Functii.IsNull(UcSelectCompany.EditValue, 0))
        UcSelectAdvertiser.ForCompany = cy
        UcSelectCampaign.ForCompany = cy
        UcSelectAdvertiser.Populate("0")
        UcSelectCampaign.Populate("0")
    End Sub

    Private Sub UcSelectCompany_EditValueChanged(sender As Object, e As EventArgs) Handles UcSelectCompany.EditValueChanged
        If Not Me.DesignMode AndAlso oUser IsNot Nothing Then PopulateForCompany()
    End Sub

    ''' <summary>The header's add buttons: a new campaign / advertiser of the agency, then selected.</summary>
    Private Sub UcSelectCampaign_OnAddClick(ByVal sender As Object) Handles UcSelectCampaign.OnAddClick
        Using frm As New frmCampaignsAdd(CInt(Functii.IsNull(UcSelectCompany.EditValue, 0)))
            If frm.ShowDialog(Me) = DialogResult.OK Then
                UcSelectCampaign.Populate("0")
                UcSelectCampaign.EditValue = frm.NewID
            End If
        End Using
    End Sub

    Private Sub UcSelectAdvertiser_OnAddClick(ByVal sender As Object) Handles UcSelectAdvertiser.OnAddClick
        Using frm As New frmAdvertisersAdd(CInt(Functii.IsNull(UcSelectCompany.EditValue, 0)))
            If frm.ShowDialog(Me) = DialogResult.OK Then
                UcSelectAdvertiser.Populate("0")
                UcSelectAdvertiser.EditValue = frm.NewID
            End If
        End Using
    End Sub

    ''' <summary>Fills the "Set field values" menu: one entry per flag of the items, set on the selected rows.</summary>
    Private Sub SetMenu_barMediaPlanList_SetFieldValues()
        barMediaPlanList_SetFieldValues.ClearLinks()
        ' Each flag gets two items, yes (1) and no (0), which makes 12 menu items in all.
        For Each f In {"Tail", "ChooseBreak", "SoloSpot", "SplitScreen", "GraphicInsertion", "NonPremiumProg"}
            For Each v In {1, 0}
                ' The field and value are copied per iteration, so each handler keeps its own
                ' pair.
                Dim fieldName = f, value = v
                Dim b As New DevExpress.XtraBars.BarButtonItem With {.Caption = String.Format("{0} = {1}", f, If(v = 1, "yes", "no")), .Name = String.Format("barSet_{0}_{1}", f, v)}
                ' The field name is lower-cased to match the item table's columns; for example,
                ' "Tail" becomes "tail".
                AddHandler b.ItemClick, Sub() SetFieldOnSelectedRows(fieldName.ToLower, value)
                barMediaPlanList_SetFieldValues.AddItem(b)
            Next
        Next
    End Sub

    Private Sub SetFieldOnSelectedRows(ByVal field As String, ByVal value As Object)
        For Each h In GridView_GetData_MediaPlanList.GetSelectedRows
            Dim dr = GridView_GetData_MediaPlanList.GetDataRow(h)
            ' Rows whose table lacks the column are skipped without a message.
            If dr IsNot Nothing AndAlso dr.Table.Columns.Contains(field) Then dr(field) = value
        Next
    End Sub

    ''' <summary>Points each item at its spot: the spot of the same code (or, without a code, the same name).</summary>
    Private Sub Update_spid()
        ' Both the item table and a usable spots dataset are needed; otherwise nothing changes.
        If mDTmediaplan Is Nothing OrElse Not Functii.IsDatasetUsableAndTableIndex(mDSspots, 0) Then Return
        Dim spots = mDSspots.Tables("wrkSpots")
        For Each row As DataRow In mDTmediaplan.Rows
            Dim code = Functii.IsNull(row("spotcode"), "").ToString
            Dim name = Functii.IsNull(row("spotname"), "").ToString
            For Each sp As DataRow In spots.Rows
                ' A non-empty code is matched only by code. An empty code is matched by name; for
                ' example, an empty code with the name "X" takes the first spot whose SpName is
                ' "X". The first match wins. Items with no match keep their previous spid.
                If (code <> "" AndAlso sp("SpCode").ToString = code) OrElse (code = "" AndAlso sp("SpName").ToString = name) Then
                    row("spid") = sp("SpID")
                    Exit For
                End If
            Next
        Next
    End Sub

#Region "File and layout"

    Private Sub txtFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFile.ButtonClick
        ' The button tagged "select" opens the file dialog. Any other button reloads the current
        ' path.
        If Functii.IsNull(e.Button.Tag, "").ToString = "select" Then
            OpenFileDialog1.Filter = "Excel files (*.xlsx;*.xls)|*.xlsx;*.xls|All files (*.*)|*.*"
            If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = OpenFileDialog1.FileName
        Else
            LoadFile()
        End If
    End Sub

    Private Sub txtFile_EditValueChanged(sender As Object, e As EventArgs) Handles txtFile.EditValueChanged
        ' Every edit of the path tries a load, so a typed path loads as soon as it names an
        ' existing file.
        LoadFile()
    End Sub

    ''' <summary>Opens the file in the sheet view; a standard layout then maps its columns from the header row.</summary>
    Private Sub LoadFile()
        Dim f = txtFile.Text.Trim
        ' An empty or missing path returns early, leaving the previous document and the loaded
        ' flag as they were.
        If f = "" OrElse Not IO.File.Exists(f) Then Return
        Try
            ' isOpeningDocument is set during the load and cleared in Finally, so it never stays
            ' set after an exception.
            isOpeningDocument = True
            SpreadsheetControl0.LoadDocument(f)
            mSpreadsheetControlDocumentLoaded = True
            ' A standard layout maps its columns right after the load.
            If IsStandardTemplate Then ApplyStandardSettings()
        Catch ex As Exception
            ' A failed load clears the flag, so ReadFile refuses to read.
            mSpreadsheetControlDocumentLoaded = False
            MyErrorBox(ex, 0)
        Finally
            isOpeningDocument = False
        End Try
    End Sub

    ''' <summary>
    ''' The standard templates name their columns in the first row (see the template viewer): each
    ''' known name maps its field; in the grid layout the first date in that row is the first day.
    ''' The range is every row below the header up to the last used cell.
    ''' </summary>
    Private Sub ApplyStandardSettings()
        If Not mSpreadsheetControlDocumentLoaded Then Return
        ' A fresh settings table is used, so no mapping from an earlier file or template survives.
        mDTsettings = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        Dim ws = SpreadsheetControl0.ActiveWorksheet
        Dim used = ws.GetUsedRange()
        Dim names As New Dictionary(Of String, String) From {
            {"date", "Date1st"}, {"starttime", "StartTime"}, {"endtime", "EndTime"}, {"program", "Program"},
            {"spotname", "Spot"}, {"spotduration", "Length"}, {"spotcode", "Code"}, {"broadcast_id", "broadcast_id"},
            {"sourceid", "SourceID"}, {"notes", "Notes"}, {"buyingrtg", "BuyingRtg"}, {"buyinggrp", "BuyingGRP"},
            {"rtg", "Rtg"}, {"trp", "TRP"}, {"positioninbreak", "PositionInBreak"}, {"tail", "Tail"},
            {"tailnotes", "TailNotes"}, {"choosebreak", "ChooseBreak"}, {"solospot", "SoloSpot"},
            {"splitscreen", "SplitScreen"}, {"graphicinsertion", "GraphicInsertion"}, {"nonpremiumprog", "NonPremiumProg"}}
        Dim r = mDTsettings.Rows(0)
        ' Scans the header row (row 0) from the first column to the last used one.
        For c As Integer = 0 To used.RightColumnIndex
            Dim v = ws.Cells(0, c).Value
            If v.IsText Then
                ' The key ignores spaces and case. For example, "Spot Name" becomes "spotname" and
                ' maps the Spot field.
                Dim key = v.TextValue.Replace(" ", "").ToLower
                ' The stored value is the 1-based column number; for example, column C (index 2)
                ' is stored as 3.
                If names.ContainsKey(key) Then r(names(key)) = c + 1
            ElseIf v.IsDateTime AndAlso chkTemplate1.Checked AndAlso Functii.IsDBNullOrNothing(r("Date1st")) Then
                r("Date1st") = c + 1
                txtDateStart.DateTime = v.DateTimeValue.Date
            End If
        Next
        ' The range runs from row 2 (below the header) and column 1 to the last used cell. For
        ' example, a used range of A1:K40 gives "2;1;40;11".
        r("Range") = String.Format("2;1;{0};{1}", used.BottomRowIndex + 1, used.RightColumnIndex + 1)
        txtMediaPlanRange.Text = r("Range").ToString
        VGridControl1.DataSource = mDTsettings
    End Sub

    Private Sub chkTemplate_CheckedChanged(sender As Object, e As EventArgs) Handles chkTemplate1.CheckedChanged, chkTemplate4.CheckedChanged, chkTemplateG.CheckedChanged, chkTemplateL.CheckedChanged
        ' Events for a box being unchecked are ignored, so each change is handled once, by the box
        ' that turned on.
        If Not CType(sender, DevExpress.XtraEditors.CheckEdit).Checked Then Return
        m_ctgl_type = ctgl_type
        ShowTemplateChoice()
        ' A standard layout maps from the header, which needs a loaded document. Any other layout
        ' reloads the template list filtered to the new layout.
        If IsStandardTemplate Then ApplyStandardSettings() Else PopulateTemplates()
    End Sub

    ''' <summary>The column mapping is offered for the grid and list layouts of other files.</summary>
    Private Sub ShowTemplateChoice()
        ' The mapping controls are disabled for standard layouts, because their mapping comes from
        ' the header row.
        GroupControlTemplate.Enabled = Not IsStandardTemplate
        VGridControl1.Enabled = Not IsStandardTemplate
        ' A mapping by hand can be saved; Get applies the template picked.
        cmdSaveTemplate.Enabled = Not IsStandardTemplate
        ' Get is enabled only when a template is chosen.
        cmdGetTemplate.Enabled = Not IsStandardTemplate AndAlso Not Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue)
        ' The program-duration settings are shown only for the list layout.
        categoryProgDuration.Visible = ctgl_type = 1
        rowDate.Properties.Caption = If(ctgl_type = 0, "First day column", "Date Column")
    End Sub

    Private Sub GroupControlFile_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControlFile.CustomButtonClick
        Dim t = Functii.IsNull(e.Button.Properties.Tag, "").ToString
        Dim f As frmViewImportMediaPlanTemplate = Nothing
        ' The viewGrid and viewList tags open the viewer without blocking. Any other tag does
        ' nothing.
        If t = "viewGrid" Then f = New frmViewImportMediaPlanTemplate(FunctiiConvertMediaPlan.MpImportTemplate.Template1)
        If t = "viewList" Then f = New frmViewImportMediaPlanTemplate(FunctiiConvertMediaPlan.MpImportTemplate.Template4)
        If f IsNot Nothing Then f.Show(Me)
    End Sub

    Private Sub ZoomTrackBarControl0_EditValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControl0.EditValueChanged
        SpreadsheetControl0.ActiveViewZoom = ZoomTrackBarControl0.Value
        lblZoom0.Text = String.Format("{0:n0}%", ZoomTrackBarControl0.Value)
    End Sub

    ''' <summary>Saves a picture of the sheet view as a PNG file.</summary>
    Private Sub cmdScreenShot_Click(sender As Object, e As EventArgs) Handles cmdScreenShot.Click
        Using dlg As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png", .FileName = "mediaplan.png"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The bitmap has the control's size, and DrawToBitmap paints what the control shows.
            Using bmp As New Bitmap(SpreadsheetControl0.Width, SpreadsheetControl0.Height)
                SpreadsheetControl0.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(dlg.FileName, Imaging.ImageFormat.Png)
            End Using
        End Using
    End Sub

    Private Sub lblRotateView_Click(sender As Object, e As EventArgs) Handles lblRotateView.Click
        SplitContainerControl_view.Horizontal = Not SplitContainerControl_view.Horizontal
    End Sub

    Private Sub chkTShowImages_CheckedChanged(sender As Object, e As EventArgs) Handles chkTShowImages.CheckedChanged
        If isLoading_chkTShowImages Then Return
        GridColumn_ctgl_image.Visible = chkTShowImages.Checked
    End Sub

#End Region

#Region "Column mapping"

    ''' <summary>The first selected range of the sheet as a 1-based "top;left;bottom;right" text.</summary>
    Private Function SelectedRangeText() As String
        ' Only the first selected range is used. For example, a selection of B3:F20 gives
        ' "3;2;20;6".
        Dim r = SpreadsheetControl0.GetSelectedRanges()(0)
        Return String.Format("{0};{1};{2};{3}", r.TopRowIndex + 1, r.LeftColumnIndex + 1, r.BottomRowIndex + 1, r.RightColumnIndex + 1)
    End Function

    Private Sub SelectRangeText(ByVal s As String)
        Dim p = s.Split(";"c)
        ' Text that does not have four parts is ignored.
        If p.Length <> 4 Then Return
        Dim ws = SpreadsheetControl0.ActiveWorksheet
        ' FromLTRB takes left, top, right, bottom, so the top;left;bottom;right parts are
        ' reordered and made 0-based.
        ws.SetSelectedRanges({ws.Range.FromLTRB(CInt(p(1)) - 1, CInt(p(0)) - 1, CInt(p(3)) - 1, CInt(p(2)) - 1)})
    End Sub

    Private Sub SetSetting(ByVal field As String, ByVal value As Object)
        ' Nothing is stored as DBNull. The grid cell is set and posted, so the grid and the table
        ' agree.
        mDTsettings.Rows(0)(field) = If(value, DBNull.Value)
        Dim row = FindRow(field)
        If row IsNot Nothing Then VGridControl1.SetCellValue(row, 0, value)
        VGridControl1.PostEditor()
        ' The Range text box is kept in step with the settings row.
        If field = "Range" Then txtMediaPlanRange.Text = Functii.IsNull(value, "").ToString
    End Sub

    Private Function FindRow(ByVal field As String) As DevExpress.XtraVerticalGrid.Rows.BaseRow
        ' Searches depth-first through the vertical grid, including the children of category rows.
        ' It returns the first row bound to the field, or Nothing.
        Dim stack As New Stack(Of DevExpress.XtraVerticalGrid.Rows.BaseRow)(VGridControl1.Rows)
        While stack.Count > 0
            Dim r = stack.Pop()
            If r.Properties.FieldName = field Then Return r
            For Each c In r.ChildRows
                stack.Push(c)
            Next
        End While
        Return Nothing
    End Function

    ''' <summary>get: the field's column (or the range) from the sheet's selection; select: show it; delete: clear it.</summary>
    Private Sub riGet_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riGet.ButtonClick
        Try
            Dim field = VGridControl1.FocusedRow.Properties.FieldName
            Dim tag = Functii.IsNull(e.Button.Tag, "").ToString
            If tag = "get" Then
                If field = "Range" Then
                    SetSetting(field, SelectedRangeText())
                Else
                    ' A column field stores the left column of the first selection, 1-based; a
                    ' selection starting at column D stores 4.
                    SetSetting(field, SpreadsheetControl0.GetSelectedRanges()(0).LeftColumnIndex + 1)
                End If
            ElseIf tag = "select" OrElse tag = "show" Then
                Dim v = mDTsettings.Rows(0)(field)
                If Functii.IsDBNullOrNothingOrEmpty(v) Then Return
                If field = "Range" Then
                    SelectRangeText(v.ToString)
                Else
                    Dim ws = SpreadsheetControl0.ActiveWorksheet
                    ' Selects the whole mapped column, from row 0 to the last used row.
                    ws.SetSelectedRanges({ws.Range.FromLTRB(CInt(v) - 1, 0, CInt(v) - 1, ws.GetUsedRange().BottomRowIndex)})
                End If
            ElseIf tag = "delete" Then
                SetSetting(field, Nothing)
            End If
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    Private Sub txtMediaPlanRange_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtMediaPlanRange.ButtonClick
        Dim tag = Functii.IsNull(e.Button.Tag, "").ToString
        If tag = "get" Then
            SetSetting("Range", SelectedRangeText())
        ElseIf tag = "delete" Then
            SetSetting("Range", Nothing)
        ElseIf txtMediaPlanRange.Text <> "" Then
            SelectRangeText(txtMediaPlanRange.Text)
        End If
    End Sub

    Private Sub txtMediaPlanRange_EditValueChanged(sender As Object, e As EventArgs) Handles txtMediaPlanRange.EditValueChanged
        If mDTsettings Is Nothing Then Return
        Dim v = txtMediaPlanRange.Text.Trim
        ' Writes only on a real change. This stops the loop with VGridControl1_CellValueChanged,
        ' which copies the value back into this box.
        If Functii.IsNull(mDTsettings.Rows(0)("Range"), "").ToString <> v Then
            ' An empty box is stored as DBNull.
            mDTsettings.Rows(0)("Range") = If(v = "", CType(DBNull.Value, Object), v)
            VGridControl1.RefreshDataSource()
        End If
    End Sub

    Private Sub VGridControl1_CellValueChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles VGridControl1.CellValueChanged
        ' Range edits made in the grid are copied to the text box. The box's own handler then
        ' finds the values equal and stops.
        If e.Row.Properties.FieldName = "Range" Then txtMediaPlanRange.Text = Functii.IsNull(e.Value, "").ToString
    End Sub

    ''' <summary>A mapped field's cell takes the colour its column gets in the sheet.</summary>
    Private Sub VGridControl1_RecordCellStyle(sender As Object, e As DevExpress.XtraVerticalGrid.Events.GetCustomRowCellStyleEventArgs) Handles VGridControl1.RecordCellStyle
        Dim fn = e.Row.Properties.FieldName
        ' Only fields coloured by lbl_colorit that are still mapped get a colour.
        If arColors.ContainsKey(fn) AndAlso mDTsettings IsNot Nothing AndAlso Not Functii.IsDBNullOrNothing(mDTsettings.Rows(0)(fn)) Then
            e.Appearance.BackColor = arColors(fn)
        End If
    End Sub

    ''' <summary>
    ''' Eight colours, reused in turn once more fields are mapped.
    ''' </summary>
    Private Shared ReadOnly ColumnColors As Color() = {Color.LightSalmon, Color.LightGreen, Color.LightSkyBlue, Color.Khaki, Color.Plum, Color.Aquamarine, Color.LightPink, Color.Wheat}

    ''' <summary>Colours the sheet column of each mapped field.</summary>
    Private Sub lbl_colorit_Click(sender As Object, e As EventArgs) Handles lbl_colorit.Click
        ' The earlier colouring is cleared first, so columns that are no longer mapped lose their
        ' colour.
        ClearColors()
        Dim i = 0
        ' Uses the fields of the current layout.
        For Each f In FunctiiConvertMediaPlan.Init_MPfields(ctgl_type).Keys
            Dim col = mDTsettings.Columns(f).ColumnName
            Dim v = mDTsettings.Rows(0)(col)
            ' Unmapped fields and column numbers below 1 are skipped.
            If Functii.IsDBNullOrNothing(v) OrElse CInt(v) < 1 Then Continue For
            ' i counts only coloured fields, so the ninth coloured field wraps back to the first
            ' colour (8 Mod 8 = 0).
            arColors(col) = ColumnColors(i Mod ColumnColors.Length)
            SpreadsheetControl0.ActiveWorksheet.Columns(CInt(v) - 1).Fill.BackgroundColor = arColors(col)
            ' The 1-based column is recorded so that ClearColors can reset it.
            arColored.Add(CInt(v))
            i += 1
        Next
        SpreadsheetControl0.Refresh()
        VGridControl1.Invalidate(True)
    End Sub

    Private Sub ClearColors()
        For Each c As Integer In arColored
            ' Color.Empty removes the fill that was added.
            SpreadsheetControl0.ActiveWorksheet.Columns(c - 1).Fill.BackgroundColor = Color.Empty
        Next
        arColored.Clear()
        arColors.Clear()
    End Sub

    Private Sub lbl_clear_colors_Click(sender As Object, e As EventArgs) Handles lbl_clear_colors.Click
        ClearColors()
        SpreadsheetControl0.Refresh()
        VGridControl1.Invalidate(True)
    End Sub

    ''' <summary>Starts the mapping again from an empty settings table.</summary>
    Private Sub lbl_clear_Click(sender As Object, e As EventArgs) Handles lbl_clear.Click
        ' Colours already applied stay until they are cleared separately.
        mDTsettings = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        VGridControl1.DataSource = mDTsettings
        txtMediaPlanRange.Text = ""
    End Sub

#End Region

#Region "Templates"

    ''' <summary>The user's and the public templates of the file's layout (grid or list) in the template list.</summary>
    Private Sub PopulateTemplates(Optional ByVal selectID As Object = Nothing)
        ' Each call runs the stored procedure with status 0 and the user's id into a new DataSet.
        Using cn As New SqlClient.SqlConnection(oUser.mConnectString), cmd As New SqlClient.SqlCommand("prcConvertTemplatesSettings_ForSelectForUser_Grid", cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@Status", 0)
            cmd.Parameters.AddWithValue("@u_id", oUser.u_ID)
            mDStemplates = New DataSet
            Using da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(mDStemplates)
            End Using
        End Using
        Dim v = mDStemplates.Tables(0).DefaultView
        ' Only templates whose fExtra equals the current layout are listed.
        v.RowFilter = String.Format("fExtra = {0}", ctgl_type)
        cmbTemplates.Properties.DataSource = v
        If selectID Is Nothing Then
            ' When no id is given, the first template flagged fDefa is picked. If none is flagged,
            ' nothing is selected.
            Dim defa = v.Cast(Of DataRowView).FirstOrDefault(Function(r) CBool(Functii.IsNull(r("fDefa"), False)))
            If defa IsNot Nothing Then selectID = defa("fID")
        End If
        cmbTemplates.EditValue = selectID
    End Sub

    ''' <summary>Applies the chosen template's column mapping.</summary>
    Private Sub LoadTemplate()
        If Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue) Then Return
        Dim ob As New obConvertTemplates_Settings(oUser)
        ob.ctgl_ID.aValue = CInt(cmbTemplates.EditValue)
        ' A read result of 0 leaves the current mapping unchanged.
        If ob.ReadData() = 0 Then Return
        Dim dt = ob.ctgl_settings_table()
        ' A template without a settings table also leaves the mapping unchanged.
        If dt Is Nothing Then Return
        mDTsettings = dt
        VGridControl1.DataSource = mDTsettings
        ' The Range text box is synced with the loaded mapping.
        txtMediaPlanRange.Text = Functii.IsNull(mDTsettings.Rows(0)("Range"), "").ToString
    End Sub

    Private Sub cmbTemplates_EditValueChanged(sender As Object, e As EventArgs) Handles cmbTemplates.EditValueChanged
        ' For non-standard layouts, choosing a template applies it at once. Get applies it again
        ' on request.
        If Not IsStandardTemplate Then LoadTemplate()
        cmdGetTemplate.Enabled = Not IsStandardTemplate AndAlso Not Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue)
    End Sub

    Private Sub cmdGetTemplate_Click(sender As Object, e As EventArgs) Handles cmdGetTemplate.Click
        LoadTemplate()
    End Sub

    ''' <summary>redo: reload the list; image: show the template's picture; delete: no template.</summary>
    Private Sub cmbTemplates_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles cmbTemplates.ButtonClick
        Select Case Functii.IsNull(e.Button.Tag, "").ToString
            Case "redo"
                ' Reloads the list while keeping the current selection.
                PopulateTemplates(cmbTemplates.EditValue)
            Case "delete"
                cmbTemplates.EditValue = Nothing
            Case "image"
                If Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue) Then Return
                Dim ob As New obConvertTemplates_Settings(oUser)
                ob.ctgl_ID.aValue = CInt(cmbTemplates.EditValue)
                ' A picture is shown only when the record holds bytes.
                If ob.ReadData() = 0 OrElse Not TypeOf ob.ctgl_image.aValue Is Byte() Then Return
                ' The memory stream stays open for as long as the bitmap is shown, because a GDI+
                ' bitmap needs its stream kept open.
                Using ms As New IO.MemoryStream(CType(ob.ctgl_image.aValue, Byte())), f As New MyTSpLibObj.frmViewBitmap(New Bitmap(ms))
                    f.ShowDialog(Me)
                End Using
        End Select
    End Sub

    ''' <summary>set_defa / clear_defa: the chosen template becomes (or stops being) the default of its layout.</summary>
    Private Sub GroupControlTemplate_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControlTemplate.CustomButtonClick
        If Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue) Then Return
        Dim tag = Functii.IsNull(e.Button.Properties.Tag, "").ToString
        If tag <> "set_defa" AndAlso tag <> "clear_defa" Then Return
        ' Writes ctgl_Defa as 1 or 0 for the chosen id through the web API. The list is then
        ' reloaded with the same selection, so the fDefa flags shown are current.
        DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplatesSettings_UpdateFiled_API(oUser.mAPIroot, CInt(cmbTemplates.EditValue), "ctgl_ID", "ctgl_Defa", If(tag = "set_defa", 1, 0))
        PopulateTemplates(cmbTemplates.EditValue)
    End Sub

    ''' <summary>Saves the current column mapping as a template (a new one or over one of the user's), with a picture of the sheet.</summary>
    Private Sub cmdSaveTemplate_Click(sender As Object, e As EventArgs) Handles cmdSaveTemplate.Click
        Dim ob As New obConvertTemplates_Settings(oUser)
        ' The record starts empty and then gets the layout and the serialized mapping.
        ob.EmptyRec()
        ob.ctgl_type.aValue = ctgl_type
        ob.ctgl_settings.aValue = ob.ctgl_settings_get(mDTsettings)
        ' Math.Max keeps each dimension at least 1, because a Bitmap cannot be 0 wide or high.
        Dim img As New Bitmap(Math.Max(1, SpreadsheetControl0.Width), Math.Max(1, SpreadsheetControl0.Height))
        SpreadsheetControl0.DrawToBitmap(img, New Rectangle(0, 0, img.Width, img.Height))
        ' The current template's id is passed so the save form can offer it for Overwrite.
        Dim sel = If(Functii.IsDBNullOrNothingOrEmpty(cmbTemplates.EditValue), "", cmbTemplates.EditValue.ToString)
        Using f As New frmConvertTemplates_Save(ob, sel, img)
            ' After OK the list is reloaded, selecting the id that the save form left in ob.
            If f.ShowDialog(Me) = DialogResult.OK Then PopulateTemplates(ob.ctgl_ID.aValue)
        End Using
    End Sub

#End Region

#Region "Wizard"

    ''' <summary>
    ''' Next on the file page reads the sheet (grid or list) into the review tables; the step
    ''' stays when nothing could be read.
    ''' </summary>
    Private Sub WizardControl1_NextClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardControl1.NextClick
        If e.Page Is WizardPage_File Then
            ' The step stays on the file page when ReadFile returns False.
            e.Handled = Not ReadFile()
        ElseIf e.Page Is WizardPage_ReadFileResult Then
            ' Issues found by the read block the way forward from the review page.
            If mReadFileHasIssues Then
                MyMsgBox("The items have issues: mend the file (or the values) before importing.", MsgBoxStyle.Exclamation)
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>Reads the loaded sheet; False when there is nothing to review.</summary>
    Friend Function ReadFile() As Boolean
        If Not mSpreadsheetControlDocumentLoaded Then
            MyMsgBox("Choose the Excel file first.", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' A new plan (mpi_id = 0) needs the advertiser, campaign and channel before anything is
        ' read.
        If mpi_id = 0 AndAlso (Functii.IsDBNullOrNothingOrEmpty(UcSelectCampaign.EditValue) OrElse Functii.IsDBNullOrNothingOrEmpty(UcSelectChannel.EditValue) OrElse Functii.IsDBNullOrNothingOrEmpty(UcSelectAdvertiser.EditValue)) Then
            MyMsgBox("Choose the advertiser, the campaign and the channel of the media plan.", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Functii.IsDBNullOrNothingOrEmpty(mDTsettings.Rows(0)("Range")) Then
            MyMsgBox("Set the media plan range.", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' A fresh spot-list table with six columns is built for each read.
        mDSspotlistCtr = New DataSet
        Dim ctr As New DataTable
        For Each c In {"ID", "mp_spotname", "mp_spotduration", "mp_spotcode", "mp_broadcast_id", "sursa"}
            ctr.Columns.Add(c)
        Next
        mDSspotlistCtr.Tables.Add(ctr)
        ' The grid layout is read by WorkOnGrid and the list layout by WorkOnList. Both return the
        ' error flag and message used below.
        Dim res = If(ctgl_type = 0, WorkOnGrid(), WorkOnList())
        mReadFileHasIssues = res.HasError
        ' The " | " separators in the message become HTML line breaks.
        htmlGetDataMessage.HtmlTemplate.Template = res.Message.Replace(" | ", "<br/>")
        htmlGetDataMessageText.Text = htmlGetDataMessage.Text
        GridControl_GetData_MediaPlanList.DataSource = mDTmediaplan
        GridControl_GetData_MediaPlan.DataSource = mDTmp
        If mDSspots IsNot Nothing AndAlso mDSspots.Tables.Contains("wrkSpots") Then GridControlSp.DataSource = mDSspots.Tables("wrkSpots")
        ContextMenuStripMediaPlanList.Items.Clear()
        Populate_ContextMenuStripMediaPlanList()
        ' Returns True whenever an item table exists, even an empty one. Finish checks the row
        ' count.
        Return mDTmediaplan IsNot Nothing
    End Function

    ''' <summary>Finish imports the reviewed items through the web API, then closes.</summary>
    Private Sub WizardControl1_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.FinishClick
        If mDTmediaplan Is Nothing OrElse mDTmediaplan.Rows.Count = 0 Then
            MyMsgBox("There is nothing to import.", MsgBoxStyle.Exclamation)
            e.Cancel = True
            Return
        End If
        ' ImportMediaPlan's outcome is not tested here. Imported is set from both ids being above
        ' 0 after the call.
        ImportMediaPlan()
        Imported = mpi_id > 0 AndAlso mpc_id > 0
        ' OnClose is raised after Finish in every case, and also after Cancel. Hosts read Imported
        ' and ImportedIds to tell the two apart.
        RaiseEvent OnClose()
    End Sub

    Private Sub WizardControl1_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.CancelClick
        RaiseEvent OnClose()
    End Sub

    ''' <summary>True once Finish has written the items to a plan.</summary>
    Public Property Imported As Boolean

    ''' <summary>The plan and channel the import wrote to (0 before an import).</summary>
    Public ReadOnly Property ImportedIds As Long()
        Get
            ' Ordered as the plan id, then the channel id.
            Return {mpi_id, mpc_id}
        End Get
    End Property

#End Region

End Class
