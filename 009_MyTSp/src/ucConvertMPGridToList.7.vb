Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports MyLibUtils.MyMsgBox

''' <summary>
''' The converter's start, wizard steps and the handlers of its menus and editors: the sheet in
''' SpreadsheetControl1 is read as a grid (ctgl_type 0: WorkOnGrid) or as a foreign list
''' (WorkOnList) into the standard list (mDTmpl) and its spots (mDTspots), which are exported as
''' the list layout the media-plan import reads.
''' </summary>
Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>0 converts a grid plan to the list, any other value a foreign list to the list.</summary>
    Public Sub New(ByVal p_ctgl_type As Integer)
        InitializeComponent()
        ctgl_type = If(p_ctgl_type = 0, 0, 1)
    End Sub

    Private Sub ucConvertMPGridToList_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Return
        arColors = New Dictionary(Of String, Color)
        arColored = New ArrayList
        mDTsettings = FunctiiData.Init_mDTsettings_ConvertToList()
        VGridControl1.DataSource = mDTsettings
        txtDateStart.DateTime = Today
        If ctgl_type <> 0 Then
            WelcomeWizardPage1.Text = "Welcome to List to List Media Plan convertor wizard"
            WelcomeWizardPage1.IntroductionText = "This wizard helps you to convert a List format Media Plan of another layout to the List format Media Plan"
            XtraTabPage_Details.Text = "Media Plan (file)"
        End If
        UcSelectTemplate.oUser = oUser
        UcSelectTemplate.Populate("0")
        Settings_Read()
        chkUseTemplate_CheckedChanged(chkUseTemplate, EventArgs.Empty)
        txtMediaPlanRange_EditValueChanged(txtMediaPlanRange, EventArgs.Empty)
        FillTemplateSheets()
        If GetDontShow1stStep() Then
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Always show template step "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = False
            WizardControl1.SelectedPage = WizardPage_File
        End If
    End Sub

    ''' <summary>
    ''' The layout this converter reads: the header row names the fields (a grid then has one column
    ''' per day, headed by its date); the example adds rows with codes A, A+B and 3*A.
    ''' </summary>
    Private Sub FillTemplateSheets()
        Dim fields = FunctiiConvertMediaPlan.Init_MPfields(ctgl_type).Keys.ToList
        ' A grid's days start at the first date column the file step offers.
        If ctgl_type = 0 Then fields = fields.Take(Math.Max(1, CInt(txtColDateNr.Value) - 1)).ToList
        For Each sc In {SpreadsheetControlTemplate, SpreadsheetControlTemplateExample}
            sc.CreateNewDocument()
            Dim ws = sc.ActiveWorksheet
            For i = 0 To fields.Count - 1
                ws.Cells(0, i).Value = fields(i)
            Next
            If ctgl_type = 0 Then
                For d = 0 To 6
                    ws.Cells(0, fields.Count + d).Value = Today.AddDays(d)
                Next
            End If
        Next
        Dim ex = SpreadsheetControlTemplateExample.ActiveWorksheet
        ' A list's dates are date cells, as header mode reads them (and as the grid's day columns are).
        Dim sample As Object()() = If(ctgl_type = 0,
            {New Object() {"20:00", "20:30", "News"}, New Object() {"21:00", "22:00", "Movie"}},
            {New Object() {Today, "20:00", "30", "20:30", "A", "Spot A", "News"}, New Object() {Today.AddDays(1), "21:00", "20", "22:00", "B", "Spot B", "Movie"}})
        For r = 0 To sample.Length - 1
            For c = 0 To sample(r).Length - 1
                If c < fields.Count Then ex.Cells(r + 1, c).Value = CellValue.FromObject(sample(r)(c))
            Next
        Next
        If ctgl_type = 0 Then
            ex.Cells(1, fields.Count).Value = "A"
            ex.Cells(1, fields.Count + 1).Value = "A+B"
            ex.Cells(2, fields.Count + 2).Value = "3*A"
        End If
        SpreadsheetControlTemplate.Refresh()
        SpreadsheetControlTemplateExample.Refresh()
    End Sub

    ''' <summary>"Save template" / "Save example": the layout sheet (or its example) as an .xlsx file.</summary>
    Private Sub GroupControl_Template_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Template.CustomButtonClick
        Dim example = Functii.IsNull(e.Button.Properties.Caption, "").ToString = "Save example"
        SaveFileDialogTemplate.Filter = "Excel files (*.xlsx)|*.xlsx"
        SaveFileDialogTemplate.FileName = If(example, "MediaPlan_example.xlsx", "MediaPlan_template.xlsx")
        If SaveFileDialogTemplate.ShowDialog(Me) <> DialogResult.OK Then Return
        If example Then
            SpreadsheetControlTemplateExample.SaveDocument(SaveFileDialogTemplate.FileName)
        Else
            SpreadsheetControlTemplate.SaveDocument(SaveFileDialogTemplate.FileName)
        End If
    End Sub

    Private Sub ZoomTrackBarControl1_EditValueChanged(sender As Object, e As EventArgs) Handles ZoomTrackBarControl1.EditValueChanged
        SpreadsheetControl1.ActiveViewZoom = ZoomTrackBarControl1.Value
        lblZoom.Text = String.Format("{0:n0}%", ZoomTrackBarControl1.Value)
    End Sub

#Region "File"

    Private Sub txtFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFile.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xlsx;*.xls)|*.xlsx;*.xls|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>Opens the chosen file in the sheet view.</summary>
    Private Sub txtFile_EditValueChanged(sender As Object, e As EventArgs) Handles txtFile.EditValueChanged
        Dim f = txtFile.Text.Trim
        mSpreadsheetControlDocumentLoaded = False
        If f = "" OrElse Not IO.File.Exists(f) Then Return
        Try
            SpreadsheetControl1.LoadDocument(f)
            mSpreadsheetControlDocumentLoaded = True
            SplitContainerControl_SpreadsheetControl1.Visible = True
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

#End Region

#Region "Wizard"

    ''' <summary>Leaving the file step forward converts the sheet; the step stays when it cannot.</summary>
    Private Sub WizardControl1_SelectedPageChanging(sender As Object, e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles WizardControl1.SelectedPageChanging
        If e.PrevPage IsNot WizardPage_File OrElse e.Direction <> DevExpress.XtraWizard.Direction.Forward Then Return
        If Not mSpreadsheetControlDocumentLoaded Then
            MyMsgBox("Choose the Excel file first.", MsgBoxStyle.Exclamation)
            e.Cancel = True
            Return
        End If
        If chkUseTemplate.Checked AndAlso Not ValidateTemplate(False) Then
            e.Cancel = True
            Return
        End If
        Dim res = If(ctgl_type = 0, WorkOnGrid(CInt(txtColDateNr.Value)), WorkOnList())
        mHasIssues = res.HasError OrElse mDTmp.Select("hasissues = True").Length > 0
        htmlGetDataMessage.HtmlTemplate.Template = res.Message.Replace(" | ", "<br/>")
        GridControl_GetData_MediaPlanList.DataSource = mDTmpl
        GridControl_GetData_MediaPlan.DataSource = mDTmp
        GridControl_GetData_Spots.DataSource = mDTspots
        Settings_Save()
        ' Rows read with issues go on to the list, flagged under the red banner; a file that gave no rows stays.
        If res.HasError AndAlso mDTmp.Rows.Count = 0 Then
            MyMsgBox(res.Message.Replace(" | ", vbCrLf).Replace("<b>", "").Replace("</b>", ""), MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub WizardControl1_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.FinishClick
        RaiseEvent OnCloseFinish()
    End Sub

    Private Sub WizardControl1_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.CancelClick
        RaiseEvent OnCloseCancel()
    End Sub

    ''' <summary>
    ''' The mapping is usable when the range and every field the layout must have (a grid: also its
    ''' first day column) point at the sheet; showOk says so when it is.
    ''' </summary>
    Private Function ValidateTemplate(ByVal showOk As Boolean) As Boolean
        Dim r = mDTsettings.Rows(0)
        Dim missing As New List(Of String)
        If Functii.IsDBNullOrNothingOrEmpty(r("Range")) Then missing.Add("Range")
        If ctgl_type = 0 AndAlso Functii.IsNull(r("Date1st"), 0) < 1 Then missing.Add("Date1st")
        For Each f In FunctiiConvertMediaPlan.Init_MPfields(ctgl_type)
            If f.Value AndAlso Functii.IsNull(r(f.Key), 0) < 1 AndAlso Not missing.Contains(mDTsettings.Columns(f.Key).ColumnName) Then missing.Add(mDTsettings.Columns(f.Key).ColumnName)
        Next
        If missing.Count > 0 Then
            MyMsgBox("Template fields not set: " & String.Join(", ", missing), MsgBoxStyle.Exclamation)
            Return False
        End If
        If showOk Then MyMsgBox("Template OK")
        Return True
    End Function

#End Region

#Region "Results"

    ''' <summary>
    ''' Edit on a spot (the spots grid is read-only): its name, duration and broadcast_id in the spot
    ''' dialog, then on the spot and on every list item of its code.
    ''' </summary>
    Private Sub riSpotEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riSpotEdit.ButtonClick
        Dim sp = GridView_GetData_Spots.GetDataRow(GridView_GetData_Spots.FocusedRowHandle)
        If sp Is Nothing OrElse mDTmpl Is Nothing Then Return
        Using frm As New frmEditSpot01(Functii.IsNull(sp("spotcode"), "").ToString, Functii.IsNull(sp("spotname"), "").ToString, CInt(Functii.IsNull(sp("spotduration"), 0)), Functii.IsNull(sp("broadcast_id"), "").ToString, False)
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            sp("spotname") = frm.SpotName
            sp("spotduration") = frm.SpotDuration
            sp("broadcast_id") = frm.broadcast_id
        End Using
        For Each row As DataRow In mDTmpl.Rows
            If Functii.IsNull(row("spotcode"), "").ToString = Functii.IsNull(sp("spotcode"), "").ToString Then
                row("spotname") = sp("spotname")
                row("spotduration") = sp("spotduration")
                row("broadcast_id") = sp("broadcast_id")
            End If
        Next
    End Sub

    Private Sub bar_Notes_EditValueChanged(sender As Object, e As EventArgs) Handles bar_Notes.EditValueChanged
        SetSelectedRows("notes", bar_Notes.EditValue)
    End Sub

    ''' <summary>A position in break is set only when it reads as one (1, 2, 3, p, u, a).</summary>
    Private Sub bar_PiB_EditValueChanged(sender As Object, e As EventArgs) Handles bar_PiB.EditValueChanged
        Dim v = Functii.IsNull(bar_PiB.EditValue, "").ToString
        If v <> "" AndAlso Not CheckPiB(v) Then
            MyMsgBox(String.Format("'{0}' is no position in break (1, 2, 3, p, u, a).", v), MsgBoxStyle.Exclamation)
            Return
        End If
        SetSelectedRows("positioninbreak", v)
    End Sub

    Private Sub bar_TailNotes_EditValueChanged(sender As Object, e As EventArgs) Handles bar_TailNotes.EditValueChanged
        SetSelectedRows("tailnotes", bar_TailNotes.EditValue)
    End Sub

    Private Sub SetSelectedRows(ByVal field As String, ByVal value As Object)
        For Each h In GridView_GetData_MediaPlanList.GetSelectedRows
            GridView_GetData_MediaPlanList.GetDataRow(h).Item(field) = If(value, DBNull.Value)
        Next
    End Sub

    Private Sub brExportMediaPlanList_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brExportMediaPlanList.ItemClick
        ExportWithDialog(mDTmpl, "MediaPlan_List.xlsx")
    End Sub

    Private Sub barExportMediaPlanGrid_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportMediaPlanGrid.ItemClick
        ExportWithDialog(mDTmp, If(ctgl_type = 0, "MediaPlan_Grid.xlsx", "MediaPlan_File.xlsx"))
    End Sub

    Private Sub barExportMediaPlanSpots_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportMediaPlanSpots.ItemClick
        ExportWithDialog(mDTspots, "MediaPlan_Spots.xlsx")
    End Sub

    ''' <summary>Exports the list, then opens the media-plan import on the exported file.</summary>
    Private Sub brExportMediaPlanListAndGoToImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brExportMediaPlanListAndGoToImport.ItemClick
        Dim f = ExportWithDialog(mDTmpl, "MediaPlan_List.xlsx")
        If f = "" Then Return
        Dim frm As New frmMediaPlanImport(f)
        frm.MdiParent = If(FindForm() Is Nothing, Nothing, FindForm().MdiParent)
        frm.Show()
        RaiseEvent OnCloseFinish()
    End Sub

    ''' <summary>The file chosen ("" when none or nothing to export).</summary>
    Private Function ExportWithDialog(ByVal dt As DataTable, ByVal fileName As String) As String
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MyMsgBox("There is nothing to export.", MsgBoxStyle.Exclamation)
            Return ""
        End If
        SaveFileDialogTemplate.Filter = "Excel files (*.xlsx)|*.xlsx"
        SaveFileDialogTemplate.FileName = fileName
        If SaveFileDialogTemplate.ShowDialog(Me) <> DialogResult.OK Then Return ""
        Try
            ExportTable(dt, SaveFileDialogTemplate.FileName)
            Return SaveFileDialogTemplate.FileName
        Catch ex As Exception
            MyErrorBox(ex, 0)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' One sheet: a header row of the table's field names (without its review columns), then a row
    ''' per record; empty values stay empty cells.
    ''' </summary>
    Public Shared Sub ExportTable(ByVal dt As DataTable, ByVal fileName As String)
        Dim wb As New Workbook
        Dim ws = wb.Worksheets(0)
        Dim cols = dt.Columns.Cast(Of DataColumn).Where(Function(c) Not {"id", "status", "hasissues", "issues", "errors"}.Contains(c.ColumnName.ToLower)).ToList
        For c = 0 To cols.Count - 1
            ws.Cells(0, c).Value = cols(c).ColumnName
        Next
        For r = 0 To dt.Rows.Count - 1
            For c = 0 To cols.Count - 1
                Dim v = dt.Rows(r)(cols(c))
                If Not Functii.IsDBNullOrNothing(v) Then ws.Cells(r + 1, c).Value = CellValue.FromObject(v)
            Next
        Next
        wb.SaveDocument(fileName)
    End Sub

#End Region

#Region "Sheet columns"

    ''' <summary>mNrCol is the 1-based sheet column (as the mapping keeps it); 0 or less does nothing.</summary>
    Private Sub ExcelColorColumn(ByVal mNrCol As Integer, ByVal mColor As Color)
        If mNrCol < 1 Then Return
        SpreadsheetControl1.ActiveWorksheet.Columns(mNrCol - 1).Fill.BackgroundColor = mColor
        SpreadsheetControl1.Refresh()
    End Sub

    Private Sub ExcelClearColorColumn(ByVal mNrCol As Integer)
        ExcelColorColumn(mNrCol, Color.Empty)
    End Sub

    Private Sub ExcelSelectColumn(ByVal mNrCol As Integer)
        If mNrCol < 1 Then Return
        SpreadsheetControl1.ActiveWorksheet.Columns(mNrCol - 1).Select()
    End Sub

#End Region

End Class
