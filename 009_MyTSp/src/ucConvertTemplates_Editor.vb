' Edits a conversion template of type grid (mType 0) or list (any other value), letting the user
' map template fields to columns and ranges of a spreadsheet shown beside a vertical grid. The
' constructor loads an existing record into obData or prepares an empty one, and the Load handler
' then fills the header control and binds the settings table mDTsettings, whose first row holds
' every mapping, to VGridControl1. Row buttons copy the current SpreadsheetControl1 selection into
' that row, reselect it in the sheet, or clear it. Toolbar items color mapped columns or build a
' sample sheet. Saving copies the controls into obData, checks for duplicate names on new records,
' and raises OnClose, which Cancel also raises with its cancel flag set.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports MyLibUtils.MyMsgBox

Public Class ucConvertTemplates_Editor
    ''' <summary>
    ''' True when the editor creates a record. It decides whether the settings table starts empty
    ''' and whether saving checks the name for duplicates first.
    ''' </summary>
    Private mAddNew As Boolean
    ''' <summary>
    ''' When True, SetEditControls locks the grid and header control and disables Save.
    ''' </summary>
    Private mReadonly As Boolean
    Private mId As Integer
    ''' <summary>
    ''' Template kind: 0 is grid, anything else is list. For an existing record it is replaced by
    ''' the stored ctgl_type.
    ''' </summary>
    Private mType As Integer
    ''' <summary>
    ''' Record being edited. Every method reads or writes it, so it must exist from the constructor
    ''' on.
    ''' </summary>
    Private obData As obConvertTemplates_Settings

    ''' <summary>
    ''' Settings table bound to VGridControl1. Only row 0 is used, and each column holds either a
    ''' 1-based sheet column number or, for Range, a text range.
    ''' </summary>
    Private mDTsettings As DataTable
    ''' <summary>
    ''' Raised on Save success and on Cancel with the record's ID (0 when it has none). bCancel
    ''' tells the host which of the two happened.
    ''' </summary>
    Public Event OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)

    Public Sub New(_mAddNew As Boolean, _mId As Integer, _mType As Integer, _mReadonly As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        mAddNew = _mAddNew
        mId = _mId
        mReadonly = _mReadonly
        mType = _mType
        ' For an existing record the stored type wins over the _mType argument, so the hidden rows
        ' below follow the data.
        If Not mAddNew Then
            obData = New obConvertTemplates_Settings(oUser)
            obData.ctgl_ID.aValue = mId
            obData.ReadData()
            ' SetMarker is called after the values are in place in both branches, so it runs on
            ' the loaded or empty state before any edit.
            obData.SetMarker()
            mType = obData.ctgl_type.aValue
            If obData.ctgl_type.aValue = 0 Then
                ' These captions are temporary. SetEditControls rewrites lblAction on Load.
                lblAction.Text = "Edit Grid Template"
            Else
                lblAction.Text = "Edit List Template"
            End If
        Else
            obData = New obConvertTemplates_Settings(oUser)
            obData.EmptyRec()
            obData.ctgl_type.aValue = mType
            obData.SetMarker()
            If obData.ctgl_type.aValue = 0 Then
                lblAction.Text = "New Grid Template"
            Else
                lblAction.Text = "New List Template"
            End If
        End If

        ' Read-only mode overrides the caption chosen above, whichever branch ran.
        If mReadonly Then
            If obData.ctgl_type.aValue = 0 Then
                lblAction.Text = "View Grid Template"
            Else
                lblAction.Text = "View List Template"
            End If
        End If

        ' Grid templates hide these rows and the whole "other" category.
        If mType = 0 Then 'GRID
            rowCode.Visible = False
            rowSpot.Visible = False
            rowLength.Visible = False
            rowbroadcast_id.Visible = False
            categoryOther.Visible = False

        End If

    End Sub

    Private Sub ucConvertTemplates_Grid_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormatRulesVGridControl1()
        SetEditControls()
    End Sub

    Private Sub FormatRulesVGridControl1()
        ' Adds three rules that give the Range, Date1st and StartTime rows the same highlight
        ' background while their value is null or empty, which marks what still needs mapping.
        Dim cullRule As StyleFormatConditions.VGridFormatRule = New StyleFormatConditions.VGridFormatRule()
        Dim fcCulture As FormatConditionRuleExpression = New FormatConditionRuleExpression()

        cullRule.Name = "Format_Range"
        fcCulture.Appearance.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        fcCulture.Appearance.Options.UseBackColor = True
        ' IsNullOrEmpty in the expression covers both DBNull (a new or cleared setting) and an
        ' empty string.
        fcCulture.Expression = "IsNullOrEmpty([Range])"
        cullRule.Rule = fcCulture
        cullRule.RowProperties = Me.rowRange.Properties
        Me.VGridControl1.FormatRules.Add(cullRule)

        cullRule = New StyleFormatConditions.VGridFormatRule()
        fcCulture = New FormatConditionRuleExpression()

        cullRule.Name = "Format_Date1st"
        fcCulture.Appearance.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        fcCulture.Appearance.Options.UseBackColor = True
        fcCulture.Expression = "IsNullOrEmpty([Date1st])"
        cullRule.Rule = fcCulture
        cullRule.RowProperties = Me.rowDate.Properties
        Me.VGridControl1.FormatRules.Add(cullRule)

        cullRule = New StyleFormatConditions.VGridFormatRule()
        fcCulture = New FormatConditionRuleExpression()

        cullRule.Name = "Format_StartTime"
        fcCulture.Appearance.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        fcCulture.Appearance.Options.UseBackColor = True
        fcCulture.Expression = "IsNullOrEmpty([StartTime])"
        cullRule.Rule = fcCulture

        ' The StartTime rule is attached to rowStartTime_C, so the highlight follows that row's
        ' properties.
        cullRule.RowProperties = Me.rowStartTime_C.Properties
        Me.VGridControl1.FormatRules.Add(cullRule)

    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object. It is only used inside string
    ''' interpolation.
    ''' </summary>
    Private Function TemplateType()
        If mType = 0 Then
            Return "Grid"
        Else
            Return "List"
        End If
    End Function


    Private Sub SetEditControls()
        If mAddNew Then
            ' A new record has no ID yet, so the ID box shows a placeholder text such as "New
            ' Grid".
            UcConvertTemplates_Edit1.m_txtID = $"New {TemplateType()}"
            lblAction.Text = $"New {TemplateType()} template"
            ' A new record starts from the list-layout settings table for both template types. An
            ' existing record rebuilds its table from the stored settings.
            mDTsettings = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()

        Else

            UcConvertTemplates_Edit1.m_txtID = obData.ctgl_ID.aValue
            ' The tooltip needs both timestamps to be convertible by CDate. A null created or
            ' updated value would throw here, during Load.
            UcConvertTemplates_Edit1.m_txtID_tooltip = $"Created: {CDate(obData.ctgl_created_at.aValue).ToString("dd.MM.yyyy HH:mm:ss")} Updated: {CDate(obData.ctgl_updated_at.aValue).ToString("dd.MM.yyyy HH:mm:ss")}"
            lblAction.Text = $"Edit {TemplateType()} template {obData.ctgl_name.aValue}"
            mDTsettings = obData.ctgl_settings_table()

        End If
        If mReadonly Then
            ' The view caption takes precedence over both the new and the edit captions.
            lblAction.Text = $"View {TemplateType()} template {obData.ctgl_name.aValue}"
        End If

        ' Header values are copied one way into the child control. GetDataFromControls reads them
        ' back on save.
        UcConvertTemplates_Edit1.m_txt_ctgl_name = obData.ctgl_name.aValue
        UcConvertTemplates_Edit1.m_txt_ctgl_description = obData.ctgl_description.aValue
        UcConvertTemplates_Edit1.m_cmb_ctgl_Status = obData.ctgl_status.aValue
        UcConvertTemplates_Edit1.m_ts_ctgl_Defa = obData.ctgl_defa.aValue
        UcConvertTemplates_Edit1.m_rg_ctgl_Public = obData.ctgl_public.aValue

        ' Binding after mDTsettings is assigned makes the grid edit row 0 of that same table. The
        ' row buttons below write to the table and the grid cell together.
        VGridControl1.DataSource = mDTsettings




        Me.VGridControl1.OptionsBehavior.Editable = Not mReadonly
        Me.UcConvertTemplates_Edit1.ReadOnly = mReadonly
        Me.cmdSave.Enabled = Not mReadonly


    End Sub

    ''' <summary>
    ''' Returns -1 when validation fails, leaving obData untouched, and 1 after copying every edited
    ''' value into obData.
    ''' </summary>
    Private Function GetDataFromControls() As Integer
        If Not ValidateData() Then
            GetDataFromControls = -1
            Exit Function
        End If


        obData.ctgl_name.aValue = UcConvertTemplates_Edit1.m_txt_ctgl_name
        ' An empty description is stored as "" rather than null.
        obData.ctgl_description.aValue = Functii.IsNull(UcConvertTemplates_Edit1.m_txt_ctgl_description, "")
        obData.ctgl_status.aValue = UcConvertTemplates_Edit1.m_cmb_ctgl_Status
        obData.ctgl_public.aValue = UcConvertTemplates_Edit1.m_rg_ctgl_Public
        obData.ctgl_defa.aValue = UcConvertTemplates_Edit1.m_ts_ctgl_Defa

        ' The settings table is turned back into its stored value by obData itself, so any edit
        ' made only in mDTsettings reaches the record here.
        obData.ctgl_settings.aValue = obData.ctgl_settings_get(mDTsettings)
        ' Both the created and the updated user fields are set to the current user on every save,
        ' new or existing.
        obData.ctgl_created_u_id.aValue = oUser.u_ID
        obData.ctgl_created_by.aValue = oUser.ULogginName

        obData.ctgl_updated_u_id.aValue = oUser.u_ID
        obData.ctgl_updated_by.aValue = oUser.ULogginName

        GetDataFromControls = 1

    End Function

    ''' <summary>
    ''' Shows a message for a missing name or StartTime. A missing or empty settings table fails
    ''' without a message.
    ''' </summary>
    Private Function ValidateData() As Boolean


        If Functii.IsDBNullOrNothingOrEmpty(UcConvertTemplates_Edit1.m_txt_ctgl_name) Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If

        If mDTsettings IsNot Nothing AndAlso mDTsettings.Rows.Count > 0 Then
            ' Only StartTime is required among the mappings. Range and Date1st are just
            ' highlighted by the format rules.
            If Functii.IsDBNullOrNothingOrEmpty(mDTsettings.Rows(0)("StartTime")) Then
                MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Start Time is empty!", MsgBoxStyle.Critical)
                Return False
            End If

        Else
            Return False
        End If

        Return True
    End Function

#Region "Save & Cancel"

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel reports the current ID (0 for a never-saved record) with bCancel True, and
        ' nothing is written.
        RaiseEvent OnClose(mAddNew, Functii.IsNull(obData.ctgl_ID.aValue, 0), True)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim ActR As DBConnectorMsSQL.forIntegration.clsActionResult
        Dim ds As DataSet

        ' GetDataFromControls already showed any validation message, so the editor stays open.
        If GetDataFromControls() = -1 Then
            Exit Sub
        End If

        If mAddNew Then

            ' For a new record the name is looked up first. An API error leaves ds as Nothing, and
            ' that is treated like "name not found", so the insert is still tried.
            ActR = DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplatesSettings_CheckName_API(oUser.mAPIroot, obData.ctgl_name.aValue)
            If Not ActR.hasError Then
                ds = ActR.Result
            Else
                ds = Nothing
            End If

            If Not Functii.IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then


                ' SaveData(True) inserts. On success the ID reported through OnClose is whatever
                ' obData holds after the save.
                If obData.SaveData(True) Then
                    RaiseEvent OnClose(mAddNew, Functii.IsNull(obData.ctgl_ID.aValue, 0), False)

                Else

                    MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Else
                ' The lookup's first row gives the existing template's ID and its creator. Only
                ' its creator may overwrite it.
                Dim _ctgl_id = CInt(ds.Tables(0).Rows(0)("ctgl_id"))
                Dim _ctgl_created_u_id = CInt(ds.Tables(0).Rows(0)("ctgl_created_u_id"))

                If oUser.u_ID = _ctgl_created_u_id Then
                    ' Answering No falls through with no message, and the editor stays open with
                    ' its values intact.
                    If MyMsgBox($"Template name '{obData.ctgl_name.aValue}' already exists!{vbCrLf}Overwrite?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Taking over the found ID and calling SaveData(False) turns the intended
                        ' insert into an update of the existing template.
                        obData.ctgl_ID.aValue = _ctgl_id
                        If obData.SaveData(False) Then
                            RaiseEvent OnClose(mAddNew, Functii.IsNull(obData.ctgl_ID.aValue, 0), False)

                        Else

                            MyMsgBox("Can't save (probably template name already exists)!", MsgBoxStyle.Critical)
                            Exit Sub
                        End If

                    End If
                Else
                    ' A name owned by another user blocks the save entirely.
                    MyMsgBox($"Template name '{obData.ctgl_name.aValue}' already exists!", MsgBoxStyle.Critical)
                    Exit Sub
                End If

            End If

        Else ' Update
            ' On the edit path mAddNew is False, so this is an update of the loaded ID.
            If obData.SaveData(mAddNew) Then
                RaiseEvent OnClose(mAddNew, Functii.IsNull(obData.ctgl_ID.aValue, 0), False)
            Else
                MyMsgBox("Can't save!", MsgBoxStyle.Critical)
                Exit Sub
            End If


        End If
    End Sub

#End Region


#Region "VGrid"
    ''' <summary>
    ''' One handler serves every row button. The button's Tag picks the action ("get", "select",
    ''' "delete") and the focused row's field name picks the target column of row 0.
    ''' </summary>
    Private Sub riGet_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riGet.ButtonClick
        Dim mFieldName As String
        Try
            mFieldName = VGridControl1.FocusedRow.Properties.FieldName

            If mFieldName = "ProgDuration" Then
                ' ProgDuration buttons do nothing.
                Dim pNull = 0
            ElseIf mFieldName = "Range" Then
                If IsNull(e.Button.Tag, "") = "get" Then
                    Dim worksheet As Worksheet = Me.SpreadsheetControl1.ActiveWorksheet
                    Dim rowCount As Object
                    Dim columnCount As Object
                    Dim c1 As Cell
                    Dim c2 As Cell
                    ' Only the first selected range is used. Its top-left and bottom-right cells
                    ' give the stored corners.
                    Dim cellRange As CellRange = CType(Me.SpreadsheetControl1.GetSelectedRanges(), List(Of DevExpress.Spreadsheet.CellRange))(0)
                    rowCount = cellRange.RowCount
                    columnCount = cellRange.ColumnCount
                    c1 = cellRange(0, 0)
                    c2 = cellRange(rowCount - 1, columnCount - 1)
                    ' Stored as zero-based "row1; col1; row2; col2". For example, a selection
                    ' B3:D10 gives "2; 1; 9; 3".
                    Dim mRange As String = $"{c1.RowIndex}; {c1.ColumnIndex}; {c2.RowIndex}; {c2.ColumnIndex}"
                    mDTsettings.Rows(0)(mFieldName) = mRange

                    ' The value goes both into the table and into the grid's cell, and PostEditor
                    ' then commits the grid's active editor so the two stay in step.
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, mRange)
                    VGridControl1.PostEditor()
                ElseIf IsNull(e.Button.Tag, "") = "select" Then
                    Dim mValue As String = IsNull(mDTsettings.Rows(0)(mFieldName), "")
                    If Not IsDBNullOrNothingOrEmpty(mValue) Then
                        Dim worksheet As Worksheet = Me.SpreadsheetControl1.ActiveWorksheet
                        ' Parsing reverses the "get" format: parts 0 and 2 are rows and parts 1
                        ' and 3 are columns, so FromLTRB receives left=col1, top=row1, right=col2,
                        ' bottom=row2. "2; 1; 9; 3" selects B3:D10 again.
                        Dim stringArray As String() = mValue.Split(New String() {";"}, StringSplitOptions.None)
                        ' Anything other than four parts is rejected. Non-numeric parts throw in
                        ' Convert.ToInt32 and end in the outer error box.
                        If stringArray.Length = 4 Then
                            Dim cellRange As CellRange = worksheet.Range.FromLTRB(Convert.ToInt32(stringArray(1).Trim()), Convert.ToInt32(stringArray(0).Trim()), Convert.ToInt32(stringArray(3).Trim()), Convert.ToInt32(stringArray(2).Trim()))
                            Dim list As List(Of CellRange) = New List(Of CellRange)()
                            list.Add(cellRange)
                            worksheet.SetSelectedRanges(list, True)
                        Else
                            MyMsgBox("Wrong data", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf IsNull(e.Button.Tag, "") = "delete" Then
                    ' Deleting stores DBNull, which makes the Range highlight rule apply again.
                    mDTsettings.Rows(0)(mFieldName) = System.DBNull.Value
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, System.DBNull.Value)
                    VGridControl1.PostEditor()
                End If
            Else
                If IsNull(e.Button.Tag, "") = "get" Then

                    Dim iSelRanges As IList(Of CellRange) = SpreadsheetControl1.GetSelectedRanges()
                    ' Other fields store the 1-based column number of the selection's left edge. A
                    ' selection starting in column C stores 3. The row is computed but not stored.
                    Dim iCol As Integer = iSelRanges(0).LeftColumnIndex + 1
                    Dim iRow As Integer = iSelRanges(0).TopRowIndex + 1
                    mDTsettings.Rows(0)(mFieldName) = iCol
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, iCol)
                    VGridControl1.PostEditor()

                ElseIf IsNull(e.Button.Tag, "") = "select" Then
                    Try
                        ' A null mapping makes "select" do nothing. A non-numeric value fails
                        ' converting to ExcelSelectColumn's Integer parameter and lands in the
                        ' inner catch.
                        If Not IsDBNullOrNothing(mDTsettings.Rows(0)(mFieldName)) Then
                            ExcelSelectColumn(mDTsettings.Rows(0)(mFieldName))
                        End If
                    Catch ex As Exception
                        MyErrorBox(ex, 0)
                    End Try
                ElseIf IsNull(e.Button.Tag, "") = "delete" Then
                    mDTsettings.Rows(0)(mFieldName) = System.DBNull.Value
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, System.DBNull.Value)
                    VGridControl1.PostEditor()
                End If

            End If


        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub
#End Region

#Region "Excel selection functions"

    ''' <summary>
    ''' Converts the stored 1-based column number to the sheet's 0-based index and selects that
    ''' whole column. Values below 1 are ignored.
    ''' </summary>
    Private Sub ExcelSelectColumn(mNrCol As Integer)
        Dim iColWS As Integer = mNrCol - 1

        If iColWS >= 0 Then
            Dim col As DevExpress.Spreadsheet.Column = Me.SpreadsheetControl1.ActiveWorksheet.Columns(iColWS)
            col.Select()

        End If

    End Sub

    Private Sub ExcelSetCellColor(mFieldName As String, mColor As Color)
        Dim iColWS As Integer
        Try
            ' Null maps to -1, so an unmapped field fails the check below and nothing is colored.
            ' Stored 3 colors column index 2 (C) over its whole height.
            iColWS = IsNull(mDTsettings.Rows(0)(mFieldName), -1)
            If iColWS - 1 >= 0 Then
                Dim col As DevExpress.Spreadsheet.Column = Me.SpreadsheetControl1.ActiveWorksheet.Columns(iColWS - 1)
                col.Fill.BackgroundColor = mColor
            End If

        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the cell in the second sheet row (index 1) of the field's mapped column, or Nothing
    ''' when the field is unmapped or below 1. StartTime = 3 gives cell C2. The sample generator
    ''' treats that cell as the first data row, with the header in row index 0.
    ''' </summary>
    Private Function ExcelGetCell(mFieldName As String) As Cell
        Dim iColWS As Integer
        Dim iRow1st As Integer = 1
        Dim CR As Cell = Nothing

        Try
            ' Null becomes -1 and then -2, so the check below skips it.
            iColWS = IsNull(mDTsettings.Rows(0)(mFieldName), -1) - 1
            If iColWS >= 0 Then
                CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(iRow1st, iColWS)
            End If
            Me.SpreadsheetControl1.Refresh()
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
        Return CR
    End Function


    Private Sub barColorCells_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barColorCells.ItemClick
        If mDTsettings IsNot Nothing AndAlso mDTsettings.Rows.Count > 0 Then
            Try

                ' Fields whose value is not a single column number are skipped. The test is a
                ' plain substring search, so any key contained in this text is also skipped.
                Dim mExcludeFields = ",Range,ProgDuration,DateFormat,DateSeparator,TimeFormat,"
                Dim mPfields = FunctiiData.Init_MPfields_all()

                ' Reading a key that the settings table lacks throws, and the catch then ends the
                ' loop at that field with an error box.
                For Each pf In mPfields
                    If mExcludeFields.IndexOf(pf.Key) = -1 Then
                        If Not IsDBNullOrNothing(mDTsettings.Rows(0)(pf.Key)) Then
                            ExcelSetCellColor(pf.Key, Color.PaleTurquoise)
                        End If


                    End If

                Next
            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces the sheet with an invented sample laid out by the current mappings: four data rows
    ''' starting at sheet row index 1, a header above each mapped column, and, when Date1st is set,
    ''' eleven dated columns with random letters.
    ''' </summary>
    Private Sub barFillInExample_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barFillInExample.ItemClick
        Dim mArrayUtilities As MyTSpLibObj.Utils.ModuleUtils.ArrayUtilities
        Dim createSelection As ArrayList
        Dim resultSelected As ArrayList
        Dim dayIncludes As ArrayList
        Dim dayResults As ArrayList
        Dim CR As Cell
        ' Both maxima start at Integer.MinValue so the date block can tell whether any mapped
        ' column was written during the current pass.
        Dim maxColWith As Integer = Integer.MinValue
        Dim maxRowWithVal As Integer = Integer.MinValue
        If mDTsettings IsNot Nothing AndAlso mDTsettings.Rows.Count > 0 Then
            ' Starting a new document discards whatever is loaded in the spreadsheet.
            Me.SpreadsheetControl1.Document.CreateNewDocument()
            ' Declared outside the loop. When StartTime is unmapped, mHour keeps 0, so EndTime is
            ' written as 1:00.
            Dim mHour As Integer


            mArrayUtilities = New MyTSpLibObj.Utils.ModuleUtils.ArrayUtilities()
            createSelection = New ArrayList()
            ' createSelection holds the day offsets 0 to 10 used for the date columns. dayIncludes
            ' holds 0 to 2, which later become the letters A to C.
            For Itm As Integer = 0 To 10
                createSelection.Add(Itm)
            Next

            dayResults = New ArrayList()
            dayIncludes = New ArrayList()
            For day As Integer = 0 To 2
                dayIncludes.Add(day)
            Next


            ' Each pass i writes sample row i, one row below the base cell from ExcelGetCell. Pass
            ' 0 also writes the headers in the row above.
            For i As Integer = 0 To 3
                CR = ExcelGetCell("StartTime")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)

                    mHour = MyTSpLibObj.Utils.ModuleUtils.Random_Integer(6, 22)
                    ' EndTime below is always one hour after this StartTime within the same pass.
                    CR.Value = TimeValue($"{mHour}:00:00")
                    CR.NumberFormat = "hh:mm"
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "StartTime"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If


                CR = ExcelGetCell("EndTime")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)
                    CR.Value = TimeValue($"{mHour + 1}:00:00")
                    CR.NumberFormat = "hh:mm"
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "EndTime"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If

                CR = ExcelGetCell("Program")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)
                    CR.Value = $"Program {i + 1}"
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "Program"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If


                CR = ExcelGetCell("BuyingRtg")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)

                    ' The integer from Random_Integer is divided by 10, so 17 gives 1.7. The three
                    ' columns that follow are filled the same way.
                    CR.Value = Convert.ToDecimal(MyTSpLibObj.Utils.ModuleUtils.Random_Integer(1, 24)) / 10
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "BuyingRtg"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If

                CR = ExcelGetCell("BuyingGRP")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)
                    CR.Value = Convert.ToDecimal(MyTSpLibObj.Utils.ModuleUtils.Random_Integer(1, 24)) / 10
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "BuyingGRP"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If

                CR = ExcelGetCell("Rtg")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)
                    CR.Value = Convert.ToDecimal(MyTSpLibObj.Utils.ModuleUtils.Random_Integer(1, 24)) / 10
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "Rtg"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If

                CR = ExcelGetCell("TRP")
                If CR IsNot Nothing Then
                    CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex + i, CR.ColumnIndex)
                    CR.Value = Convert.ToDecimal(MyTSpLibObj.Utils.ModuleUtils.Random_Integer(1, 24)) / 10
                    CR.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    If CR.RowIndex > 0 And i = 0 Then
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Value = "TRP"
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(CR.RowIndex - 1, CR.ColumnIndex).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                    End If
                    maxColWith = Math.Max(maxColWith, CR.ColumnIndex)
                    maxRowWithVal = Math.Max(maxRowWithVal, CR.RowIndex)
                End If

                ' Runs only when at least one mapped column was written and Date1st is a positive
                ' column number. hRow is the current pass's data row, since every column's row for
                ' pass i is 1 + i.
                If maxRowWithVal <> Integer.MinValue AndAlso IsNull(mDTsettings.Rows(0)("Date1st"), -1) > 0 Then
                    Dim hRow As Integer = maxRowWithVal
                    Dim hColDate As Integer = maxColWith + 1
                    ' The column right after the widest mapping is overwritten here, so the dates
                    ' always start at Date1st. Date1st = 8 puts them in columns H to R.
                    hColDate = IsNull(mDTsettings.Rows(0)("Date1st"), -1) - 1

                    For j As Integer = 0 To 10
                        Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(hRow, hColDate + j).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center

                        If hRow > 0 And i = 0 Then
                            ' Header dates run from today through today plus 10 days, each shown
                            ' as dd.MM, and are written only on the first pass.
                            Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(hRow - 1, hColDate + j).Value = Today.AddDays(j)
                            Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(hRow - 1, hColDate + j).NumberFormat = "dd.MM"
                            Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(hRow - 1, hColDate + j).Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
                        End If
                    Next

                    ' The offsets returned for this row pick which date columns get a value. The
                    ' loop follows whatever count comes back.
                    resultSelected = mArrayUtilities.GetRandomSelection(4, createSelection)
                    For Ind As Integer = 0 To resultSelected.Count - 1
                        CR = Me.SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(hRow, CInt((hColDate + resultSelected(Ind))))



                        dayResults = mArrayUtilities.GetRandomSelection(1, dayIncludes)
                        ' Each picked cell gets "A", "B" or "C", built from the character code 65
                        ' plus the random day index 0 to 2.
                        CR.Value = Chr(65 + dayResults(0))


                    Next
                End If

            Next

        End If

    End Sub

#End Region

End Class
