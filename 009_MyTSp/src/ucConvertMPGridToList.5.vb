' Turns a media-plan spreadsheet shown in SpreadsheetControl1 into list rows: header cells, or a
' saved template, give a map from lower-cased field name to a 1-based column number. GetTextValue
' then uses that map to copy cells into a DataRow. The shared settings table mDTsettings holds
' what the user picks on the sheet: 1-based column numbers per field and a "Range" string of
' 0-based corners. The get/select/delete buttons fill, show and clear those values, and template
' load/save and per-user layout settings persist them. GetTemplate or another loader must fill
' mDTsettings before any handler reads its Rows(0).
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports MyTSpLibObj

Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "FUNCTIONS"
    ''' <summary>
    ''' Copies one text cell into newrow_mp.Item(mField). An unmapped field or an empty cell both
    ''' yield "". A non-text cell leaves the field unchanged and only records "wrong format". The
    ''' "issues" and "errors" strings are appended to, so one row can list problems for several
    ''' fields.
    ''' </summary>
    Private Sub GetTextValue(mField As String, ByRef newrow_mp As DataRow, dicColsNameIndex As Dictionary(Of String, Integer), ByRef mWS_Current As Worksheet, nRow As Integer)
        If dicColsNameIndex.ContainsKey(mField) Then
            ' The map holds 1-based column numbers, so 1 is subtracted for the 0-based Cells
            ' index; nRow is already a 0-based worksheet row.
            If Not mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.IsEmpty Then
                If mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.IsText Then
                    Try
                        ' If the DataRow rejects the text (for example through a column type or
                        ' constraint), the catch below flags the row instead of stopping the
                        ' import.
                        newrow_mp.Item(mField) = mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.TextValue
                    Catch ex As Exception
                        newrow_mp.Item("hasissues") = True
                        newrow_mp.Item("issues") += String.Format("'{0}' - wrong value; ", mField)
                        newrow_mp.Item("errors") += String.Format("'{0}' - Error: {1}; ", mField, ex.ToString)
                    End Try
                Else
                    newrow_mp.Item("hasissues") = True
                    newrow_mp.Item("issues") += String.Format("'{0}' - wrong format; ", mField)
                End If
            Else
                newrow_mp.Item(mField) = ""
            End If
        Else
            newrow_mp.Item(mField) = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads row 0 of the active sheet for the columns left of the first date column. m1stColDate
    ''' is 1-based, so the loop stops two below it: with the default 8, i runs 0..6, which is
    ''' columns A to G.
    ''' </summary>
    Private Function GetColsFromFile(m1stColDate As Integer, ByRef lstColsName As List(Of String), ByRef dicColsNameIndex As Dictionary(Of String, Integer)) As Boolean
        Dim bResult As Boolean = True

        Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet

        For i As Integer = 0 To m1stColDate - 1 - 1
            ' Header cells holding dates are skipped entirely. Any other non-text header,
            ' including an empty cell, falls to the "wrong value" branch.
            If mWS_Current.Cells(0, i).Value.IsText Then
                lstColsName.Add(mWS_Current.Cells(0, i).Value.TextValue.ToLower)
                ' The stored indexes are 1-based (i + 1). Header names must be unique after
                ' lower-casing, because Dictionary.Add throws on a repeated key.
                dicColsNameIndex.Add(mWS_Current.Cells(0, i).Value.TextValue.ToLower, i + 1)
            ElseIf Not mWS_Current.Cells(0, i).Value.IsDateTime Then
                ' The list may hold "wrong value" several times, but each dictionary key carries
                ' its 1-based column number, e.g. "wrong value 3", so the keys stay distinct.
                lstColsName.Add("wrong value")
                dicColsNameIndex.Add(String.Format("wrong value {0}", i + 1), i + 1)
            End If
        Next
        Return bResult
    End Function

    ''' <summary>
    ''' Does the same header scan as the overload above, but runs from column 0 over as many columns
    ''' as the used range reports, with no date cut-off.
    ''' </summary>
    Private Function GetColsFromFile(ByRef lstColsName As List(Of String), ByRef dicColsNameIndex As Dictionary(Of String, Integer)) As Boolean
        Dim bResult As Boolean = True

        Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet

        For i As Integer = 0 To mWS_Current.GetUsedRange.ColumnCount - 1
            If mWS_Current.Cells(0, i).Value.IsText Then
                lstColsName.Add(mWS_Current.Cells(0, i).Value.TextValue.ToLower)
                dicColsNameIndex.Add(mWS_Current.Cells(0, i).Value.TextValue.ToLower, i + 1)
            ElseIf Not mWS_Current.Cells(0, i).Value.IsDateTime Then
                lstColsName.Add("wrong value")
                dicColsNameIndex.Add(String.Format("wrong value {0}", i + 1), i + 1)
            End If
        Next
        Return bResult
    End Function

    ''' <summary>
    ''' Builds the map from template settings instead of the sheet. Each MP field's stored column
    ''' number is read from the first settings row, and only fields with a number above zero are
    ''' kept.
    ''' </summary>
    Private Function GetColsFromFile(ByRef mDTsettings As DataTable, ByRef lstColsName As List(Of String), ByRef dicColsNameIndex As Dictionary(Of String, Integer)) As Boolean
        Dim bResult As Boolean = True

        Dim mdr As DataRow = mDTsettings.Rows(0)
        Dim mField As String = "StartTime"
        Dim nCol As Integer

        Dim arMPfields As Dictionary(Of String, Boolean) = FunctiiData.Init_MPfields(chkUseTemplate.Checked, ctgl_type)
        For Each itm As KeyValuePair(Of String, Boolean) In arMPfields
            mField = itm.Key
            ' A null setting becomes 0 and drops the field. The stored value is already 1-based,
            ' as riGet writes it, so it is added unchanged.
            nCol = Functii.IsNull(mdr.Item(String.Format("{0}", mField)), 0)
            If nCol > 0 Then
                lstColsName.Add(mField.ToLower)
                dicColsNameIndex.Add(mField.ToLower, nCol)
            End If
        Next

        Return bResult
    End Function

    ''' <summary>
    ''' The button's Tag acts as a toggle. True means the button currently offers hiding, so
    ''' clicking stores "true" and flips the caption and Tag to offer the reverse.
    ''' </summary>
    Private Sub XtraTabControl1_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl_Template.CustomHeaderButtonClick
        If DirectCast(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag Then
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, "ConvertMPGridToList_settings", "DontShow1stStep", oUser.u_ID, "true")
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Always show template step "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = False
        Else
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, "ConvertMPGridToList_settings", "DontShow1stStep", oUser.u_ID, "false")
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Don't show template step anymore  "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the same layout key that the header button writes. Only a stored "true" (any case)
    ''' returns True; a missing or empty value returns False.
    ''' </summary>
    Private Function GetDontShow1stStep() As Boolean
        Dim bResult As Boolean = False
        Dim sResult As String = ""
        MyTSpLibObj.Utils.ModuleUtils.LayoutRead(oUser, "ConvertMPGridToList_settings", "DontShow1stStep", oUser.u_ID, sResult)
        If Not Functii.IsDBNullOrNothingOrEmpty(sResult) Then
            If sResult.ToLower = "true" Then
                bResult = True
            End If
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Loads the selected template into the shared mDTsettings and paints its header cells, salmon
    ''' for the time columns and cyan for the others.
    ''' </summary>
    Private Sub cmdVerifyTemplate_Click(sender As Object, e As EventArgs)
        Dim obSetari As New obConvertTemplates_Settings(oUser)
        obSetari.ctgl_ID.aValue = UcSelectTemplate.EditValue
        obSetari.ReadData()
        mDTsettings = obSetari.ctgl_settings_table
        If Not mDTsettings Is Nothing AndAlso mDTsettings.Rows.Count > 0 Then
            ExcelSetCellColor(mDTsettings, "StartTime_R", Color.LightSalmon)
            ExcelSetCellColor(mDTsettings, "EndTime_R", Color.LightSalmon)
            ExcelSetCellColor(mDTsettings, "Program_R", Color.Cyan)
            ExcelSetCellColor(mDTsettings, "BuyingRtg_R", Color.Cyan)
            ExcelSetCellColor(mDTsettings, "BuyingGRP_R", Color.Cyan)
            ExcelSetCellColor(mDTsettings, "Rtg_R", Color.Cyan)
            ExcelSetCellColor(mDTsettings, "TRP_R", Color.Cyan)
        End If
    End Sub

    ''' <summary>
    ''' Strips the "_C"/"_R" suffix from the name, then reads both the column and the row setting
    ''' for that base field and paints the one cell where they meet.
    ''' </summary>
    Private Sub ExcelSetCellColor(ByRef mDTsettings As DataTable, mFieldName As String, mColor As Color)
        If mFieldName.IndexOf("_C") <> -1 Or mFieldName.IndexOf("_R") <> -1 Then
            Try
                Dim mFieldNameSufix As String = mFieldName.Replace("_C", "").Replace("_R", "")
                ' Both settings are stored 1-based, and a null becomes -1. Example: StartTime_C =
                ' 3 and StartTime_R = 5 give 0-based (4, 2), cell C5. A null gives -2 and a stored
                ' 0 gives -1; either one skips the paint.
                Dim mColumn_Header As Integer = Functii.IsNull(mDTsettings.Rows(0).Item(String.Format("{0}_C", mFieldNameSufix)), -1) - 1
                Dim mRow_Header As Integer = Functii.IsNull(mDTsettings.Rows(0).Item(String.Format("{0}_R", mFieldNameSufix)), -1) - 1

                If (mColumn_Header >= 0) And (mRow_Header >= 0) Then
                    SpreadsheetControl1.Document.Worksheets.ActiveWorksheet.Cells(mRow_Header, mColumn_Header).Fill.BackgroundColor = mColor
                End If
                ' Refresh runs even when no cell was painted.
                SpreadsheetControl1.Refresh()
            Catch ex As Exception
                MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            End Try
        End If

    End Sub

    Private Sub Settings_Read()
        ' The layout key combines the control's Name with ctgl_type, so each conversion type keeps
        ' its own saved settings.
        Dim mLayoutName As String = String.Format("{0}_{1}", Name, ctgl_type)
        Dim mValue As String = ""
        Dim mdsLayout As DataSet = MyTSpLibObj.Utils.ModuleUtils.LayoutRead(oUser, mLayoutName, oUser.u_ID)

        ' The defaults below (no template, checkbox off, date column 8) apply only when saved
        ' settings exist. Otherwise the controls are left as they are.
        If Functii.IsDatasetUsableAndTableIndexWithRecords(mdsLayout, 0) Then
            chkUseTemplate.Checked = False
            ' One DefaultView is reused, and its RowFilter is replaced for each setting ("setare")
            ' read from the "valoare" column.
            mdsLayout.Tables(0).DefaultView.RowFilter = String.Format("setare = '{0}'", "chkUseTemplate")
            If mdsLayout.Tables(0).DefaultView.Count > 0 Then
                mValue = mdsLayout.Tables(0).DefaultView.Item(0).Item("valoare")
                If mValue.ToLower = "true" Then
                    chkUseTemplate.Checked = True
                End If
            End If

            UcSelectTemplate.EditValue = Nothing
            mdsLayout.Tables(0).DefaultView.RowFilter = String.Format("setare = '{0}'", "UcSelectTemplate")
            If mdsLayout.Tables(0).DefaultView.Count > 0 Then
                mValue = mdsLayout.Tables(0).DefaultView.Item(0).Item("valoare")
                ' Settings_Save writes "" when no template is selected, which is why an empty
                ' value is skipped here.
                If mValue <> "" Then
                    UcSelectTemplate.EditValue = Convert.ToInt32(mValue)
                    If Not Functii.IsDBNullOrNothingOrEmpty(UcSelectTemplate.EditValue) Then
                        ' Loading the template replaces mDTsettings and rebinds VGridControl1, so
                        ' the saved template drives the grid as soon as settings load.
                        GetTemplate()
                    End If
                End If
            End If

            txtColDateNr.Value = 8
            mdsLayout.Tables(0).DefaultView.RowFilter = String.Format("setare = '{0}'", "txtColDateNr")
            If mdsLayout.Tables(0).DefaultView.Count > 0 Then
                mValue = mdsLayout.Tables(0).DefaultView.Item(0).Item("valoare")
                If Not Functii.IsDBNullOrNothingOrEmpty(mValue) Then
                    txtColDateNr.Value = Convert.ToInt32(mValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every value is written as a lower-case string, matching the case-insensitive "true" checks
    ''' in Settings_Read.
    ''' </summary>
    Private Sub Settings_Save()
        Dim mLayoutName As String = String.Format("{0}_{1}", Name, ctgl_type)
        If Not Functii.IsDBNullOrNothing(UcSelectTemplate.EditValue) Then
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, mLayoutName, "UcSelectTemplate", oUser.u_ID, UcSelectTemplate.EditValue.ToString.ToLower)
        Else
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, mLayoutName, "UcSelectTemplate", oUser.u_ID, "")
        End If
        MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, mLayoutName, "chkUseTemplate", oUser.u_ID, chkUseTemplate.Checked.ToString.ToLower)
        MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, mLayoutName, "txtColDateNr", oUser.u_ID, txtColDateNr.Value.ToString.ToLower)
    End Sub
#End Region

#Region "Media Plan Range"
    ''' <summary>
    ''' The button Tag picks the action. "get" stores the current selection, "select"/"show"
    ''' re-selects the stored range, and "delete" clears it from the settings, the editor and the
    ''' grid row rowRange.
    ''' </summary>
    Private Sub txtMediaPlanRange_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtMediaPlanRange.ButtonClick
        Dim mField As String = "Range"

        If Functii.IsNull(e.Button.Tag, "") = "get" Then
            Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet

            ' Only the first selected range is used. Its top-left and bottom-right cells give the
            ' corners.
            Dim r As CellRange = SpreadsheetControl1.GetSelectedRanges.Item(0)
            Dim mRowCount = r.RowCount
            Dim mColCount = r.ColumnCount
            Dim mLeft As DevExpress.Spreadsheet.Cell = r.Item(0, 0)
            Dim mRight As DevExpress.Spreadsheet.Cell = r.Item(mRowCount - 1, mColCount - 1)

            ' The format is "top; left; bottom; right" with 0-based indexes. Selecting B3:D10
            ' stores "2; 1; 9; 3".
            Dim mStr As String = String.Format("{0}; {1}; {2}; {3}", mLeft.RowIndex, mLeft.ColumnIndex, mRight.RowIndex, mRight.ColumnIndex)
            mDTsettings.Rows(0).Item(mField) = mStr
            txtMediaPlanRange.EditValue = mStr
            mDTsettings.Rows(0).Item("Range") = mStr
        ElseIf Functii.IsNull(e.Button.Tag, "") = "select" OrElse Functii.IsNull(e.Button.Tag, "") = "show" Then
            Dim mStr As String = Functii.IsNull(mDTsettings.Rows(0).Item(mField), "")
            If Not Functii.IsDBNullOrNothingOrEmpty(mStr) Then
                Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet
                Dim arStr() As String = mStr.Split(New String() {";"}, StringSplitOptions.None)
                If arStr.Length = 4 Then
                    ' FromLTRB takes left, top, right, bottom, so the stored parts are reordered
                    ' as 1, 0, 3, 2. "2; 1; 9; 3" becomes FromLTRB(1, 2, 3, 9), which is B3:D10
                    ' again.
                    Dim rPrev As CellRange = mWS_Current.Range.FromLTRB(Convert.ToInt32(arStr(1).Trim), Convert.ToInt32(arStr(0).Trim), Convert.ToInt32(arStr(3).Trim), Convert.ToInt32(arStr(2).Trim))
                    Dim rList As New List(Of CellRange)
                    rList.Add(rPrev)
                    mWS_Current.SetSelectedRanges(rList, True)
                Else
                    ' Any stored string that does not split into exactly four parts is reported
                    ' instead of being selected.
                    MyLibUtils.MyMsgBox.MyMsgBox("Wrong data", MsgBoxStyle.Critical)
                End If
            End If
        ElseIf Functii.IsNull(e.Button.Tag, "") = "delete" Then
            mDTsettings.Rows(0).Item(mField) = DBNull.Value
            txtMediaPlanRange.EditValue = DBNull.Value
            VGridControl1.SetCellValue(rowRange, 0, DBNull.Value)
            VGridControl1.PostEditor()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the focused VGridControl1 row's field name. "ProgDuration" does nothing,
    ''' "Range" repeats the range logic from txtMediaPlanRange, and every other field stores a
    ''' single column number.
    ''' </summary>
    Private Sub riGet_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riGet.ButtonClick
        Try
            Dim mField As String = VGridControl1.FocusedRow.Properties.FieldName
            If mField = "ProgDuration" Then

            ElseIf mField = "Range" Then
                If Functii.IsNull(e.Button.Tag, "") = "get" Then
                    Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet

                    Dim r As CellRange = SpreadsheetControl1.GetSelectedRanges.Item(0)
                    Dim mRowCount = r.RowCount
                    Dim mColCount = r.ColumnCount
                    Dim mLeft As DevExpress.Spreadsheet.Cell = r.Item(0, 0)
                    Dim mRight As DevExpress.Spreadsheet.Cell = r.Item(mRowCount - 1, mColCount - 1)

                    Dim mStr As String = String.Format("{0}; {1}; {2}; {3}", mLeft.RowIndex, mLeft.ColumnIndex, mRight.RowIndex, mRight.ColumnIndex)
                    mDTsettings.Rows(0).Item(mField) = mStr
                    txtMediaPlanRange.EditValue = mStr
                    ' The grid cell, the range editor and the settings row are all updated, and
                    ' PostEditor commits the value so the grid shows it at once.
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, mStr)
                    VGridControl1.PostEditor()
                ElseIf Functii.IsNull(e.Button.Tag, "") = "select" Then
                    Dim mStr As String = Functii.IsNull(mDTsettings.Rows(0).Item(mField), "")
                    If Not Functii.IsDBNullOrNothingOrEmpty(mStr) Then
                        Dim mWS_Current As Worksheet = SpreadsheetControl1.ActiveWorksheet
                        Dim arStr() As String = mStr.Split(New String() {";"}, StringSplitOptions.None)
                        If arStr.Length = 4 Then
                            Dim rPrev As CellRange = mWS_Current.Range.FromLTRB(Convert.ToInt32(arStr(1).Trim), Convert.ToInt32(arStr(0).Trim), Convert.ToInt32(arStr(3).Trim), Convert.ToInt32(arStr(2).Trim))
                            Dim rList As New List(Of CellRange)
                            rList.Add(rPrev)
                            mWS_Current.SetSelectedRanges(rList, True)
                        Else
                            MyLibUtils.MyMsgBox.MyMsgBox("Wrong data", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf Functii.IsNull(e.Button.Tag, "") = "delete" Then
                    mDTsettings.Rows(0).Item(mField) = DBNull.Value
                    txtMediaPlanRange.EditValue = DBNull.Value
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, DBNull.Value)
                    VGridControl1.PostEditor()
                End If

            Else
                If Functii.IsNull(e.Button.Tag, "") = "get" Then
                    Dim r As IList(Of CellRange) = SpreadsheetControl1.GetSelectedRanges
                    ' Stores the 1-based column of the first selection's left edge, the same
                    ' numbering GetColsFromFile reads back from the settings.
                    Dim mNr As Integer = r(0).LeftColumnIndex + 1
                    Dim mNrRow As Integer = r(0).TopRowIndex + 1
                    mDTsettings.Rows(0).Item(mField) = mNr
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, mNr)
                    VGridControl1.PostEditor()
                ElseIf Functii.IsNull(e.Button.Tag, "") = "select" Then
                    'select column
                    Try
                        If Not Functii.IsDBNullOrNothing(mDTsettings.Rows(0).Item(mField)) Then
                            ' ExcelSelectColumn receives the stored 1-based column number.
                            ExcelSelectColumn(mDTsettings.Rows(0).Item(mField))
                        End If
                    Catch ex As Exception
                        MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
                    End Try
                ElseIf Functii.IsNull(e.Button.Tag, "") = "delete" Then
                    mDTsettings.Rows(0).Item(mField) = DBNull.Value
                    VGridControl1.SetCellValue(VGridControl1.FocusedRow, 0, DBNull.Value)
                    VGridControl1.PostEditor()
                End If
            End If
        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the date-column number from the first selection's left column, 1-based, as used for
    ''' m1stColDate.
    ''' </summary>
    Private Sub txtColDateNr_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtColDateNr.ButtonClick
        If Functii.IsNull(e.Button.Tag, "") = "get" Then
            Dim r As IList(Of CellRange) = SpreadsheetControl1.GetSelectedRanges
            Dim mNr As Integer = r(0).LeftColumnIndex + 1
            Dim mNrRow As Integer = r(0).TopRowIndex + 1
            txtColDateNr.Value = mNr
        End If
    End Sub

    ''' <summary>
    ''' Saving needs a loaded settings table that passes ValidateTemplate(False). A new record is
    ''' then created for the current ctgl_type, with mDTsettings serialized into its settings.
    ''' </summary>
    Private Sub cmdSaveTemplate_Click(sender As Object, e As EventArgs) Handles cmdSaveTemplate.Click
        If Not mDTsettings Is Nothing AndAlso mDTsettings.Rows.Count > 0 Then
            If ValidateTemplate(False) <> False Then
                Dim obSetari As New obConvertTemplates_Settings(oUser)
                obSetari.EmptyRec()
                obSetari.ctgl_type.aValue = ctgl_type
                obSetari.SetMarker()

                obSetari.ctgl_settings.aValue = obSetari.ctgl_settings_get(mDTsettings)

                Using frm As New frmConvertTemplatesSave(obSetari)
                    If frm.ShowDialog(Me) = DialogResult.OK Then
                        ' After a confirmed save, the template list is repopulated and the new
                        ' record's ID selected, so the new template shows as current.
                        UcSelectTemplate.Populate("0")
                        UcSelectTemplate.EditValue = obSetari.ctgl_ID.aValue

                        MyLibUtils.MyMsgBox.MyMsgBox("Saved")
                    End If
                End Using
            End If
        Else
            MyLibUtils.MyMsgBox.MyMsgBox("Cannot save! Data is empty!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmdGetTemplate_Click(sender As Object, e As EventArgs) Handles cmdGetTemplate.Click
        GetTemplate()
    End Sub

    ''' <summary>
    ''' Loads the selected template into mDTsettings and binds it to VGridControl1. If the template
    ''' has no settings rows, the default settings table is used instead.
    ''' </summary>
    Private Sub GetTemplate()
        If Not Functii.IsDBNullOrNothing(UcSelectTemplate.EditValue) Then
            Dim obSetari As New obConvertTemplates_Settings(oUser)
            obSetari.ctgl_ID.aValue = UcSelectTemplate.EditValue
            obSetari.ReadData()
            mDTsettings = obSetari.ctgl_settings_table
            If Not mDTsettings Is Nothing AndAlso mDTsettings.Rows.Count > 0 Then
                ' The Range is cleared after loading, so each sheet needs its own range picked
                ' again, even when a template is reused.
                mDTsettings.Rows(0).Item("Range") = ""
                VGridControl1.DataSource = mDTsettings

            Else
                mDTsettings = FunctiiData.Init_mDTsettings_ConvertToList
            End If
        Else
            MyLibUtils.MyMsgBox.MyMsgBox("Select template!", MsgBoxStyle.Critical)
        End If
    End Sub

#End Region

    Private Sub chkUseTemplate_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseTemplate.CheckedChanged
        ' The spreadsheet panel stays collapsed unless a template is used.
        SplitContainerControl_SpreadsheetControl1.Collapsed = Not chkUseTemplate.Checked

        ' The date-column controls appear only for type 0 without a template. Every other type
        ' hides them whatever the checkbox says.
        If Me.ctgl_type = 0 Then
            lblColDateNr.Visible = Not chkUseTemplate.Checked
            txtColDateNr.Visible = Not chkUseTemplate.Checked
            lblColumn.Visible = Not chkUseTemplate.Checked
        Else
            lblColDateNr.Visible = False
            txtColDateNr.Visible = False
            lblColumn.Visible = False
        End If

    End Sub

    Private Sub txtMediaPlanRange_EditValueChanged(sender As Object, e As EventArgs) Handles txtMediaPlanRange.EditValueChanged
        If Functii.IsDBNullOrNothingOrEmpty(txtMediaPlanRange.EditValue) Then
            ' An empty range is shown in pink, and any value returns the white background.
            txtMediaPlanRange.Properties.Appearance.BackColor = Color.FromArgb(255, 192, 192)
        Else
            txtMediaPlanRange.Properties.Appearance.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Clears the fill of each column listed in arColored. Both arColored and arColors are then
    ''' reset, even when nothing was colored.
    ''' </summary>
    Private Sub lbl_clear_colors_Click(sender As Object, e As EventArgs) Handles lbl_clear_colors.Click
        If arColored.Count > 0 Then
            For i As Integer = 0 To arColored.Count - 1
                ExcelClearColorColumn(arColored(i))
            Next
        End If
        arColored = New ArrayList
        arColors = New Dictionary(Of String, Color)
        lbl_clear_colors.LinkVisited = False
    End Sub

End Class
