' Reads a list-style media plan from the active worksheet of SpreadsheetControl0, checks and
' converts every visible row into a staging table, then builds preview media plan rows and a list
' of distinct spots from it. The work runs in a fixed order. First the column mapping from
' mDTsettings is checked for required fields. Next the range setting is parsed and PositionInBreak
' values may be translated through a dialog. Then each row's cells are converted with readable
' issue text. A second pass creates mDTmediaplan rows and groups spots, and a last step fills the
' wrkSpots table and, where there is no code column, mDSspotlistCtr. Results are shared through
' these form-level tables and the first row of mDTsettings, and WorkOnList reports back through a
' clsWizardResults whose Message joins every finding with " | ". SpotLetterCode supplies letter
' codes for spots when the sheet has no Code column.
Imports DevExpress.XtraSpreadsheet.Commands

Imports DevExpress.Spreadsheet
Imports System.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils

Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Office.History
Imports DevExpress.PivotGrid.Criteria
Imports MyLibUtils.MyMsgBox

Partial Public Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns a result whose HasError is set by missing mandatory columns, an invalid range
    ''' setting, any row with issues, or an unexpected exception. Message is built from segments:
    ''' the first has no prefix and each later one is joined with " | ". Headings in the segments
    ''' use &lt;b&gt; tags. If GetColsFromFile returns False, nothing is read and the result carries
    ''' no error and an empty message.
    ''' </summary>
    Private Function WorkOnList() As clsWizardResults
        Dim myWC As New clsWizardResults
        myWC.Message = ""

        Try
            ' The wait dialog is closed in the Finally block on every path, including the early
            ' return for a bad range. It is also closed and recreated around the PositionInBreak
            ' translation form.
            Functii.CreateWaitDialog("working...", "Read List file", True)

            Dim intTest As Integer

            Dim oper As Integer = 0
            Dim operE As Integer = 0
            Dim linie As String = ""

            Dim DataMin As Date
            Dim DataMax As Date

            ' DataMin starts at the largest date and DataMax at the smallest, so the first parsed
            ' date in the second pass replaces both.
            DataMin = Date.MaxValue
            DataMax = Date.MinValue

            ' All three working tables are rebuilt here, so nothing from an earlier import
            ' survives. mDTmp gets one row per visible sheet row, mDTmediaplan gets the preview
            ' rows built from mDTmp, and mDSspots gets the distinct spots.
            mDTmp = Init_mDTmediaplan_List()
            mDTmediaplan = Init_mDTpreview()
            mDSspots = Init_mDSspots()

            Dim StartDateSt As String = ""
            StartDateSt = txtDateStart.DateTime

            ' dicList maps lower-case field names to 1-based sheet column numbers, which is why
            ' every cell access below subtracts one. lstListCols holds the mapped field names that
            ' the required-field check uses.
            Dim dicList As New Dictionary(Of String, Integer)
            Dim lstListCols As New List(Of String)

            If GetColsFromFile(1, mDTsettings, lstListCols, dicList) Then
                Dim strPositionInBreak As String = ""

                Dim HaveOptionalIssue As Boolean = False
                Dim HaveMandatoryIssue As Boolean = False
                Dim strMandatoryIssue As String = "<b>Mandatory fields missing:</b> "
                Dim strOptionalIssue As String = "<b>Optional fields missing:</b> "
                ' Each field returned here carries a mandatory flag. A mapped field is skipped. An
                ' unmapped mandatory field sets HasError and is added to the mandatory text, while
                ' an unmapped optional field only goes into the optional text.
                Dim dicMPfields As Dictionary(Of String, Boolean) = FunctiiConvertMediaPlan.Init_MPfields(1)

                For Each myK As KeyValuePair(Of String, Boolean) In dicMPfields
                    If lstListCols.Contains(myK.Key) Then
                    Else
                        If myK.Value Then
                            myWC.HasError = True
                            strMandatoryIssue &= String.Format("{0}; ", myK.Key)
                            HaveMandatoryIssue = True
                        Else
                            strOptionalIssue &= String.Format("{0}; ", myK.Key)
                            HaveOptionalIssue = True
                        End If
                    End If
                Next

                Dim HaveSpotName As Boolean = False
                Dim HaveSpotCode As Boolean = False

                ' Keys are compared in lower case because that is how the mapping stores them.
                ' Either Spot or Code is enough to identify spots, so only the absence of both
                ' counts as a mandatory gap.
                If lstListCols.Contains("Spot".ToLower) Then HaveSpotName = True
                If lstListCols.Contains("Code".ToLower) Then HaveSpotCode = True

                If HaveSpotName = False And HaveSpotCode = False Then
                    myWC.HasError = True
                    strMandatoryIssue &= "Spot Name and Spot Code"
                    HaveMandatoryIssue = True
                End If

                ' Only the mandatory text becomes part of the message here, using the same
                ' first-segment-or-" | " pattern that every later message step repeats.
                If HaveMandatoryIssue Then
                    If myWC.Message = "" Then
                        myWC.Message &= String.Format("{0}{1}", "", strMandatoryIssue)
                    Else
                        myWC.Message &= String.Format("{0}{1}", " | ", strMandatoryIssue)
                    End If
                End If

                Dim HaveValueIssues As Boolean = False

                ' Any mandatory gap skips all reading, so the result then carries only the column
                ' message.
                If myWC.HasError = False Then
                    Dim mWSheet As Worksheet = SpreadsheetControl0.ActiveWorksheet

                    Dim myRange As CellRange = Nothing
                    Dim myOffsetStartRow As Integer = 0
                    ' The range setting is four semicolon-separated 1-based numbers in the order
                    ' top row; left column; bottom row; right column. FromLTRB wants 0-based left,
                    ' top, right, bottom, hence the reordering and the minus one. For example
                    ' "2;1;50;12" gives columns 0 to 11 and rows 1 to 49, that is A2:L50. A
                    ' different number of parts leaves myRange Nothing, and a non-numeric part
                    ' makes Convert.ToInt32 throw into the outer catch.
                    Dim myRangeSt As String = Convert.ToString(mDTsettings.Rows(0).Item("Range"))

                    If Not IsDBNullOrNothingOrEmpty(myRangeSt) Then
                        Dim separators As String() = {";"}
                        Dim words As String() = myRangeSt.Split(separators, StringSplitOptions.None)

                        If words.Length = 4 Then
                            myRange = mWSheet.Range.FromLTRB(Convert.ToInt32(words(1).Trim) - 1, Convert.ToInt32(words(0).Trim) - 1, Convert.ToInt32(words(3).Trim) - 1, Convert.ToInt32(words(2).Trim) - 1)
                        End If
                    End If

                    ' An unusable range ends the import at this point. Update_spid still runs, and
                    ' the Finally block still closes the wait dialog.
                    If myRange Is Nothing Then
                        myWC.HasError = True
                        If myWC.Message = "" Then
                            myWC.Message &= String.Format("{0}<b>Range setting is not valid:</b> {1}", "", myRangeSt)
                        Else
                            myWC.Message &= String.Format("{0}<b>Range setting is not valid:</b> {1}", " | ", myRangeSt)
                        End If
                        Update_spid()
                        Return myWC
                    End If
                    Dim intRows = myRange.RowCount
                    Dim intColumns = myRange.ColumnCount

                    Dim cellSt As Cell = myRange(0, 0)
                    Dim cellEn As Cell = myRange(intRows - 1, intColumns - 1)

                    ' startRowIdx is the 0-based first row and endRowIdx is one past the last row,
                    ' so the loops run To endRowIdx - 1. With A2:L50 these are 1 and 50. The
                    ' range's columns do not limit reading, because cells are addressed through
                    ' the dicList column numbers.
                    Dim startRowIdx As Integer = cellSt.RowIndex
                    Dim endRowIdx As Integer = cellEn.RowIndex + 1
                    Dim endColumnIdx As Integer = cellEn.ColumnIndex + 1

                    Dim HiddedRows As Integer = 0
                    Dim HiddedRowsList As String = ""

                    ' Collects each distinct trimmed PositionInBreak value in the range. The
                    ' translation form then fills in the value to write in place of each key.
                    Dim myPIBdict As New Dictionary(Of String, String)

                    Try
                        ' The pre-pass runs only when the settings row has a PositionInBreak value
                        ' and the sheet has that column mapped. Unlike the main loop, it also
                        ' reads hidden rows. Text is trimmed, and numbers use
                        ' NumericValue.ToString, the same conversion the main loop uses, so a
                        ' numeric 2 becomes the key "2" in both places.
                        If Not IsDBNullOrNothing(mDTsettings.Rows(0).Item("PositionInBreak")) Then
                            Dim useValue As Integer = CInt(mDTsettings.Rows(0).Item("PositionInBreak"))
                            Dim colname As String = "PositionInBreak".ToLower


                            For i As Integer = startRowIdx To endRowIdx - 1
                                If dicList.ContainsKey(colname) Then
                                    If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                        If mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                            Try
                                                strPositionInBreak = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue
                                            Catch ex As Exception
                                                strPositionInBreak = ""
                                            End Try
                                        ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                            Try
                                                strPositionInBreak = mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue.ToString
                                            Catch ex As Exception
                                                strPositionInBreak = ""
                                            End Try
                                        Else
                                            strPositionInBreak = ""
                                        End If
                                    Else
                                        strPositionInBreak = ""
                                    End If

                                    strPositionInBreak = strPositionInBreak.Trim
                                    If strPositionInBreak = "" Then
                                        Continue For
                                    End If

                                    If Not myPIBdict.ContainsKey(strPositionInBreak) Then
                                        myPIBdict.Add(strPositionInBreak, "")
                                    End If
                                End If
                            Next

                            ' The form is shown only when at least one value was found. The wait
                            ' dialog is taken down while the modal form is open and recreated with
                            ' a new caption afterwards.
                            If myPIBdict.Count > 0 Then
                                Functii.CloseWaitDialog()

                                Dim myFrm As New frmImortExcelTranslatePiB(myPIBdict)
                                Try
                                    If myFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                        ' myPIBdict is replaced by the form's dictionary only when
                                        ' the user presses OK. Its keys are the trimmed cell values
                                        ' and its values are what the main loop writes instead.
                                        myPIBdict = myFrm.dicPositionInBreak
                                    Else
                                        ' Cancelling empties the dictionary, so every
                                        ' PositionInBreak value is used untranslated and is then
                                        ' validated as it stands.
                                        myPIBdict = New Dictionary(Of String, String)
                                    End If
                                Finally
                                    If myFrm IsNot Nothing Then
                                        myFrm.Dispose()
                                    End If
                                End Try

                                Functii.CreateWaitDialog("working...", "Read file", True)
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure in the translation step is shown but does not stop the import.
                        ' Reading continues with whatever myPIBdict holds at that point.
                        MyErrorBox(ex, "TranslatePositionInBreak", 0)
                    End Try

                    operE = endRowIdx
                    oper = 0

                    ' ===============================iterare prin fisier===============================
                    For i As Integer = startRowIdx To endRowIdx - 1
                        oper = oper + 1
                        SetProgressWaitDialog(oper * 100 / operE)

                        Dim curCel As Cell = mWSheet.Cells(i, 0)
                        If mWSheet.Rows(curCel.RowIndex).Visible Then
                            ' issues holds short text for the user and errors holds full exception
                            ' text. A real problem sets hasissues, but a note such as an empty
                            ' time that was defaulted only appends to issues.
                            Dim _newRow As DataRow = mDTmp.NewRow

                            _newRow("hasissues") = False
                            _newRow("issues") = ""
                            _newRow("errors") = ""

                            ' id is the 1-based sheet row number, so messages name rows as the
                            ' spreadsheet shows them: index 1 gives id 2.
                            _newRow("id") = i + 1

                            Dim colname As String = ""
                            ' Date1st, StartTime and Length are read through dicList without a
                            ' ContainsKey check, so their mappings must exist, because an absent
                            ' key throws and ends the whole import in the outer catch. Dates are
                            ' stored as text in the "MM/dd/yyyy" pattern, where the / is the
                            ' current culture's date separator, and the second pass parses this
                            ' text back.
                            colname = "Date1st".ToLower
                            If mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                _newRow("hasissues") = True
                                _newRow("issues") &= String.Format("'{0}' - mandatory (missing); ", colname)
                            Else
                                If mWSheet.Cells(i, dicList(colname) - 1).Value.IsDateTime Then
                                    Try
                                        Dim curDate As DateTime = mWSheet.Cells(i, dicList(colname) - 1).Value.DateTimeValue
                                        _newRow(colname) = curDate.ToString("MM/dd/yyyy")
                                    Catch ex As Exception
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong value (IsDateTime); ", colname)
                                        _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                    End Try
                                ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                    ' Text dates are parsed with the DateFormat and DateSeparator
                                    ' settings. ParseDate02 returns ticks, and only a positive
                                    ' value counts as success and is turned back into a DateTime
                                    ' for formatting.
                                    Dim parsedDate As Long = FunctiiConvertMediaPlan.ParseDate02(mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue, CInt(mDTsettings.Rows(0).Item("DateFormat")), CStr(mDTsettings.Rows(0).Item("DateSeparator")))
                                    If parsedDate > 0 Then
                                        _newRow(colname) = (New DateTime(parsedDate)).ToString("MM/dd/yyyy")
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format (IsText); ", colname)
                                    End If
                                Else
                                    _newRow("hasissues") = True
                                    _newRow("issues") &= String.Format("'{0}' - wrong format (Not IsDateTime or IsText); ", colname)
                                End If

                            End If

                            ' An empty StartTime becomes "00:00" with a note only, not an error.
                            ' When StartEndTimeCols is 0 there are separate start and end columns.
                            ' Any other value means this cell holds both times, separated by a
                            ' dash.
                            colname = "StartTime".ToLower
                            If mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                _newRow(colname) = "00:00"
                                _newRow("issues") &= String.Format("'{0}' - empty -> set to '00:00'; ", colname)
                            Else
                                If mDTsettings.Rows(0).Item("StartEndTimeCols") = 0 Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsDateTime Then
                                        Try
                                            Dim myStartTime As DateTime = mWSheet.Cells(i, dicList(colname) - 1).Value.DateTimeValue
                                            ' Only hour and minute are kept, zero-padded, so a
                                            ' cell holding 7:05:30 becomes "07:05" and the seconds
                                            ' are dropped.
                                            _newRow(colname) =
                                                String.Format("{0}:{1}",
                                                              myStartTime.Hour.ToString.PadLeft(2, "0"c),
                                                              myStartTime.Minute.ToString.PadLeft(2, "0"c))
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value (IsDateTime); ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                        Try
                                            Dim myStartTime As String = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue
                                            _newRow(colname) = FunctiiConvertMediaPlan.ParseTime02(myStartTime, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value (IsText); ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            ' The numeric cell value is converted to its string
                                            ' form before ParseTime02 reads it with the TimeFormat
                                            ' setting.
                                            Dim myStartTime As String = mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue
                                            _newRow(colname) = FunctiiConvertMediaPlan.ParseTime02(myStartTime, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value (IsNumeric); ", colname)
                                            _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format (Not IsDateTime Or IsText Or IsNumeric); ", colname)
                                    End If
                                Else
                                    Try
                                        ' In combined mode, "06:00-06:30" gives StartTime "06:00"
                                        ' and EndTime "06:30". Parts are not trimmed, so "06:00 -
                                        ' 06:30" keeps the spaces. A cell without a dash throws on
                                        ' myAllTime(1) after StartTime has already been set, and
                                        ' the row is then marked as having a wrong value.
                                        Dim myAllTime As String() = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue.Split("-"c)
                                        _newRow(colname) = myAllTime(0)
                                        _newRow("EndTime".ToLower) = myAllTime(1)
                                    Catch ex As Exception
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                        _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                    End Try
                                End If
                            End If

                            ' EndTime is read here only in separate-column mode, because combined
                            ' mode already set it above.
                            If mDTsettings.Rows(0).Item("StartEndTimeCols") = 0 Then
                                colname = "EndTime".ToLower
                                ' When the EndTime column is mapped, a filled cell is converted
                                ' the same way as StartTime. An empty cell becomes "00:00" with a
                                ' note only.
                                If dicList.ContainsKey(colname) Then
                                    If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                        If mWSheet.Cells(i, dicList(colname) - 1).Value.IsDateTime Then
                                            Try
                                                Dim myEndTime As DateTime = mWSheet.Cells(i, dicList(colname) - 1).Value.DateTimeValue
                                                _newRow(colname) =
                                                    String.Format("{0}:{1}",
                                                                  myEndTime.Hour.ToString.PadLeft(2, "0"c),
                                                                  myEndTime.Minute.ToString.PadLeft(2, "0"c))
                                            Catch ex As Exception
                                                _newRow("hasissues") = True
                                                _newRow("issues") &= String.Format("'{0}' - wrong value (IsDateTime); ", colname)
                                                _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                            End Try
                                        ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                            Try
                                                Dim myEndTime As String = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue
                                                _newRow(colname) = FunctiiConvertMediaPlan.ParseTime02(myEndTime, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                            Catch ex As Exception
                                                _newRow("hasissues") = True
                                                _newRow("issues") &= String.Format("'{0}' - wrong value (IsText); ", colname)
                                                _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                            End Try
                                        ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                            Try
                                                Dim myEndTime As String = mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue
                                                _newRow(colname) = FunctiiConvertMediaPlan.ParseTime02(myEndTime, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                            Catch ex As Exception
                                                _newRow("hasissues") = True
                                                _newRow("issues") &= String.Format("'{0}' - wrong value (IsNumeric); ", colname)
                                                _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                            End Try
                                        Else
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong format (Not IsDateTime Or IsText Or IsNumeric); ", colname)
                                        End If
                                    Else
                                        _newRow(colname) = "00:00"
                                        _newRow("issues") &= String.Format("'{0}' - empty -> set to '00:00'; ", colname)
                                    End If
                                Else
                                    Try
                                        ' With no EndTime column, the end is computed as StartTime
                                        ' in HMToFrm units plus ProgDuration (59 when null) times
                                        ' 60 * 25, then converted back with FrmToHM. For example,
                                        ' a ProgDuration of 30 adds 45000 to the start value.
                                        Dim myEndTime As Object = Functii.HMToFrm(_newRow("StartTime"), ":")
                                        myEndTime = myEndTime + IsNull(mDTsettings.Rows(0).Item("ProgDuration"), 59) * 60 * 25
                                        _newRow(colname) = Functii.FrmToHM(CInt(myEndTime))
                                    Catch ex As Exception
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - error adding program minutes; ", colname)
                                    End Try
                                End If
                            End If

                            ' Length is mandatory in every row. An empty cell, or a cell that is
                            ' neither numeric nor text, marks the row.
                            colname = "Length".ToLower
                            If mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                _newRow("hasissues") = True
                                _newRow("issues") &= String.Format("'{0}' - mandatory; ", colname)
                            Else
                                If mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                    Try
                                        ' Assigning the Double to an Integer rounds half to even,
                                        ' so 30.4 becomes 30, 30.5 becomes 30 and 31.5 becomes 32.
                                        Dim myDuration As Integer = mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue
                                        _newRow(colname) = myDuration
                                    Catch ex As Exception
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                        _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                    End Try
                                ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                    Try
                                        ' Convert.ToInt32 accepts whole-number text only: "30"
                                        ' works, while "30s" or "30.0" throws and is reported as a
                                        ' wrong value.
                                        Dim myDuration As String = Convert.ToInt32(mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue)
                                        _newRow(colname) = myDuration
                                    Catch ex As Exception
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                        _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                    End Try
                                Else
                                    _newRow("hasissues") = True
                                    _newRow("issues") &= String.Format("'{0}' - wrong format; mandatory; ", colname)
                                End If
                            End If

                            ' When Code is mapped, every row needs a non-empty text code, so a
                            ' numeric cell such as 1234 is a format issue. When Code is not
                            ' mapped, it is set to an empty string and codes are generated in the
                            ' second pass.
                            colname = "Code".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                        Try
                                            Dim mySpotCode As String = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue
                                            _newRow(colname) = mySpotCode
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; mandatory; ", colname)
                                    End If
                                Else
                                    _newRow("hasissues") = True
                                    _newRow("issues") &= String.Format("'{0}' - mandatory; ", colname)
                                End If
                            Else
                                _newRow(colname) = ""
                            End If

                            colname = "Spot".ToLower
                            ' Spot, like the free-text fields further down, is filled through
                            ' GetTextValue with the current row index.
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)    'mySpotName

                            colname = "Program".ToLower
                            ' Program is optional. An empty cell gives an empty string, and only a
                            ' non-text value marks the row.
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                        Try
                                            _newRow(colname) = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                Else
                                    _newRow(colname) = ""
                                End If
                            End If

                            ' BuyingRtg, BuyingGRP, Rtg and TRP follow the same rule. Only numeric
                            ' cells are accepted, so text such as "1,5" is a format issue. An
                            ' empty cell leaves the column at the staging row's default.
                            colname = "BuyingRtg".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            _newRow(colname) = Convert.ToDouble(mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                End If
                            End If

                            colname = "BuyingGRP".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            _newRow(colname) = Convert.ToDouble(mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                End If
                            End If

                            colname = "Rtg".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            _newRow(colname) = Convert.ToDouble(mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                End If
                            End If

                            colname = "TRP".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            _newRow(colname) = Convert.ToDouble(mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' -Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                End If
                            End If

                            ' Text and numeric cells go through the same translate-then-validate
                            ' steps, and an empty cell gives an empty string. CheckPiB runs on the
                            ' translated value, so a translation must itself use only the allowed
                            ' letters.
                            colname = "PositionInBreak".ToLower
                            If dicList.ContainsKey(colname) Then
                                If Not mWSheet.Cells(i, dicList(colname) - 1).Value.IsEmpty Then
                                    If mWSheet.Cells(i, dicList(colname) - 1).Value.IsText Then
                                        Try
                                            strPositionInBreak = mWSheet.Cells(i, dicList(colname) - 1).Value.TextValue.Trim

                                            ' The lookup uses the trimmed cell value, matching the
                                            ' keys that were trimmed in the first pass. A value
                                            ' with no translation is kept trimmed and then
                                            ' checked by CheckPiB.
                                            If myPIBdict.ContainsKey(strPositionInBreak) Then
                                                _newRow(colname) = myPIBdict(strPositionInBreak)
                                            Else
                                                _newRow(colname) = strPositionInBreak
                                            End If

                                            If FunctiiConvertMediaPlan.CheckPiB(_newRow(colname)) Then
                                            Else
                                                _newRow("hasissues") = True
                                                _newRow("issues") &= String.Format("'{0}' - wrong value: '{1}' - allowed values: combination of '1', '2', 'u', 'p', '3', 'a'; ", colname, _newRow(colname))
                                            End If

                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    ElseIf mWSheet.Cells(i, dicList(colname) - 1).Value.IsNumeric Then
                                        Try
                                            ' Numbers use NumericValue.ToString, the same form
                                            ' used to build the keys in the pre-pass, so numeric
                                            ' values are found in myPIBdict.
                                            strPositionInBreak = mWSheet.Cells(i, dicList(colname) - 1).Value.NumericValue.ToString

                                            If myPIBdict.ContainsKey(strPositionInBreak) Then
                                                _newRow(colname) = myPIBdict(strPositionInBreak)
                                            Else
                                                _newRow(colname) = strPositionInBreak
                                            End If

                                            If FunctiiConvertMediaPlan.CheckPiB(_newRow(colname)) Then
                                            Else
                                                _newRow("hasissues") = True
                                                _newRow("issues") &= String.Format("'{0}' - wrong value: '{1}' - allowed values: combination of '1', '2', 'u', 'p', '3', 'a'; ", colname, _newRow(colname))
                                            End If

                                        Catch ex As Exception
                                            _newRow("hasissues") = True
                                            _newRow("issues") &= String.Format("'{0}' - wrong value; ", colname)
                                            _newRow("errors") &= String.Format("'{0}' - Error: {1}; ", colname, ex.ToString)
                                        End Try
                                    Else
                                        _newRow("hasissues") = True
                                        _newRow("issues") &= String.Format("'{0}' - wrong format; ", colname)
                                    End If
                                Else
                                    _newRow(colname) = ""
                                End If
                            End If

                            ' These fields are read as text. In the second pass, Tail, SoloSpot,
                            ' SplitScreen, GraphicInsertion and NonPremiumProg are reduced to 0 or
                            ' 1 depending on whether the text is empty.
                            colname = "Tail".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "TailNotes".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "ChooseBreak".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "SoloSpot".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "SplitScreen".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "GraphicInsertion".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "NonPremiumProg".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "Notes".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "broadcast_id".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)
                            colname = "SourceID".ToLower
                            GetTextValue(colname, _newRow, dicList, mWSheet, i)

                            ' HaveValueIssues latches to True at the first row with a problem and
                            ' stays True for the rest of the import.
                            If Not HaveValueIssues Then HaveValueIssues = CBool(_newRow("hasissues"))

                            mDTmp.Rows.Add(_newRow)

                            ' Any non-empty issues text, including notes that did not set
                            ' hasissues, adds a "row N" segment to the message. Such notes
                            ' therefore appear to the user without causing an error.
                            If Not IsDBNullOrNothingOrEmpty(_newRow("issues")) Then
                                If myWC.Message = "" Then
                                    myWC.Message &= String.Format("{0}<b>Issues:</b> row {1} - {2}", "", _newRow("id"), _newRow("issues"))
                                Else
                                    myWC.Message &= String.Format("{0}<b>Issues:</b> row {1} - {2}", " | ", _newRow("id"), _newRow("issues"))
                                End If

                            End If

                        Else
                            ' Hidden rows are listed 1-based, so a hidden row at index 9 adds "10;
                            ' ".
                            HiddedRows = HiddedRows + 1
                            HiddedRowsList &= String.Format("{0}; ", curCel.RowIndex + 1)
                        End If
                    Next

                    If HiddedRows > 0 Then
                        If myWC.Message = "" Then
                            myWC.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", "", HiddedRows, HiddedRowsList)
                        Else
                            myWC.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", " | ", HiddedRows, HiddedRowsList)
                        End If

                    End If

                    'END iterare excel
                    Dim intSpotCount As Integer = 0
                    ' DefinedSpots is keyed by creation order starting at 1. That key picks the
                    ' generated letter code and becomes the ID of new spot-list entries further
                    ' down.
                    Dim DefinedSpots As New Dictionary(Of Integer, clsSpotList)

                    ' The second pass goes over every staging row, including rows that already
                    ' have issues.
                    operE = mDTmp.Rows.Count
                    oper = 0
                    For Each row As DataRow In mDTmp.Rows
                        oper = oper + 1
                        SetProgressWaitDialog(oper * 100 / operE)

                        ' myCol names the field being converted, so a failure can be reported
                        ' against that field. It is set to an empty string for plain copies.
                        Dim myCol As String = ""
                        Try
                            Dim newDRm As DataRow = mDTmediaplan.NewRow
                            intTest = intTest + 1
                            ' intTest starts at 0, so preview ids run 1, 2, 3 in staging order,
                            ' separate from the sheet row id.
                            newDRm("id") = intTest
                            '-------------------------------------
                            newDRm("hasissues") = row("hasissues")

                            myCol = "StartTime"
                            ' The _orig columns and the working StartTime and EndTime columns
                            ' receive identical values here, each with its HMToFrm counterpart.
                            newDRm("StartTime_orig") = row("StartTime")
                            newDRm("StartTime_orig_Frm") = Functii.HMToFrm(row("StartTime"), ":")

                            myCol = "EndTime"
                            newDRm("EndTime_orig") = row.Item("EndTime")
                            newDRm("EndTime_orig_Frm") = Functii.HMToFrm(row("EndTime"), ":")

                            myCol = "StartTime"
                            linie = CStr(row.Item("StartTime"))
                            newDRm("StartTime") = linie
                            newDRm("StartTime_Frm") = Functii.HMToFrm(linie, ":")

                            myCol = "EndTime"
                            linie = CStr(row.Item("EndTime"))
                            newDRm("EndTime") = linie
                            newDRm("EndTime_Frm") = Functii.HMToFrm(linie, ":")

                            myCol = "Date"
                            ' Date1st holds the "MM/dd/yyyy" text written in the first pass. The
                            ' parsed date goes into both the original and working columns and
                            ' widens the DataMin to DataMax span through tick comparison.
                            Dim bdate As DateTime = FunctiiConvertMediaPlan.ParseDate01(row.Item("Date1st"))

                            newDRm("Date_orig") = bdate
                            newDRm("Date_orig_Ticks") = bdate.Ticks
                            newDRm("Date") = bdate
                            DataMin = New Date(Math.Min(bdate.Ticks, DataMin.Ticks))
                            DataMax = New Date(Math.Max(bdate.Ticks, DataMax.Ticks))

                            '----------- leave empty
                            myCol = ""

                            newDRm("Program") = row("Program")

                            newDRm("SpotName") = row("Spot")
                            newDRm("SpotCode") = row("Code")
                            newDRm("SpotDuration") = row("Length")
                            newDRm("broadcast_id") = row("broadcast_id")

                            newDRm("BuyingRtg") = row("BuyingRtg")
                            newDRm("BuyingGRP") = row("BuyingGRP")
                            newDRm("Rtg") = row("Rtg")
                            newDRm("TRP") = row("TRP")

                            myCol = "PositionInBreak"
                            ' PositionInBreak is validated again. An invalid value is blanked in
                            ' the preview row and noted in that row's issues.
                            If Not IsDBNullOrNothingOrEmpty(row("PositionInBreak")) Then
                                If FunctiiConvertMediaPlan.CheckPiB(IsNull(row("PositionInBreak"), "")) Then
                                    newDRm("PositionInBreak") = row("PositionInBreak")
                                Else
                                    newDRm("PositionInBreak") = ""
                                    newDRm("issues") &= String.Format("'{0}' - wrong value: '{1}' - allowed values: combination of '1', '2', 'u', 'p', '3', 'a'; ", myCol, row(myCol))
                                End If

                            Else
                                newDRm("PositionInBreak") = ""
                            End If

                            ' Any non-empty text sets the flag to 1, so a cell holding "no" or "0"
                            ' still gives 1. Only an empty cell gives 0.
                            If IsDBNullOrNothingOrEmpty(row("Tail")) Then
                                newDRm("Tail") = 0
                            Else
                                newDRm("Tail") = 1
                            End If

                            newDRm("TailNotes") = row("TailNotes")

                            If IsDBNullOrNothingOrEmpty(row("SoloSpot")) Then
                                newDRm("SoloSpot") = 0
                            Else
                                newDRm("SoloSpot") = 1
                            End If

                            If IsDBNullOrNothingOrEmpty(row("SplitScreen")) Then
                                newDRm("SplitScreen") = 0
                            Else
                                newDRm("SplitScreen") = 1
                            End If

                            If IsDBNullOrNothingOrEmpty(row("GraphicInsertion")) Then
                                newDRm("GraphicInsertion") = 0
                            Else
                                newDRm("GraphicInsertion") = 1
                            End If

                            If IsDBNullOrNothingOrEmpty(row("NonPremiumProg")) Then
                                newDRm("NonPremiumProg") = 0
                            Else
                                newDRm("NonPremiumProg") = 1
                            End If

                            newDRm("Notes") = row("Notes")

                            newDRm("SourceID") = row("SourceID")
                            newDRm("status") = row("status")
                            mDTmediaplan.Rows.Add(newDRm)

                            ' Null name and code become empty strings and a null duration becomes
                            ' 0. The last clsSpotList argument is built as the trimmed name
                            ' (falling back to the code through IsNull), a " | " separator and the
                            ' duration.
                            Dim SpotName As String = IsNull(newDRm.Item("SpotName"), "")
                            Dim SpotDuration As Integer = CInt(IsNull(newDRm.Item("SpotDuration"), "0"))
                            Dim SpotCode As String = IsNull(newDRm.Item("SpotCode"), "")
                            Dim broadcast_id As String = newDRm.Item("broadcast_id")

                            Dim newSL As New clsSpotList(SpotName, SpotDuration, SpotCode,
                            broadcast_id, "", False, 0, "",
                            False, 0, String.Format("{0} | {1}", IsNull(IsNull(newDRm.Item("SpotName"), "").Trim, IsNull(newDRm.Item("SpotCode"), "")), IsNull(newDRm.Item("SpotDuration"), "0")))

                            ' With a Code column, spots are identified by code alone. The first
                            ' row with a code defines the spot, and later rows with that code take
                            ' its name, so one code listed under two names becomes a single spot.
                            ' A first occurrence without a name gets the campaign's display text
                            ' followed by the code.
                            If HaveSpotCode Then
                                Dim foundSP As KeyValuePair(Of Integer, clsSpotList) = CheckSpotCode(DefinedSpots, newDRm.Item("SpotCode"))
                                If foundSP.Value Is Nothing Then
                                    intSpotCount = intSpotCount + 1
                                    If IsDBNullOrNothingOrEmpty(newDRm.Item("SpotName")) Then
                                        newDRm.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, newDRm.Item("SpotCode"))
                                        newSL.Name = newDRm.Item("SpotName")
                                        newSL.SpName46 = String.Format("{0} | {1}", IsNull(newSL.Name.Trim, ""), newSL.Duration)
                                    End If

                                    DefinedSpots.Add(intSpotCount, newSL)
                                Else
                                    newDRm.Item("SpotName") = foundSP.Value.Name.Trim
                                End If
                            Else
                                ' Without a Code column, CheckSpot matches the new spot against
                                ' those already defined. An unmatched spot gets the next letter
                                ' code (first "A", second "B", the 27th "AA"), and a matched one
                                ' reuses the existing code.
                                Dim foundSP As KeyValuePair(Of Integer, clsSpotList) = CheckSpot(DefinedSpots, newSL)
                                If foundSP.Value Is Nothing Then
                                    intSpotCount = intSpotCount + 1
                                    newDRm.Item("SpotCode") = SpotLetterCode(intSpotCount)
                                    newSL.Code = newDRm.Item("SpotCode")
                                    DefinedSpots.Add(intSpotCount, newSL)
                                Else
                                    newDRm.Item("SpotCode") = foundSP.Value.Code.Trim
                                End If
                            End If

                        Catch ex As Exception
                            row("hasissues") = True
                            row("issues") &= String.Format("'{0}' - wrong value; ", myCol)
                            row("errors") &= String.Format("'{0}' - Error: {1}; ", myCol, ex.ToString)
                        End Try

                        If Not HaveValueIssues Then HaveValueIssues = CBool(row("hasissues"))

                    Next


                    ' Any row problem from either pass sets HasError and puts a red warning before
                    ' the collected message.
                    If HaveValueIssues Then
                        myWC.HasError = True
                        myWC.Message = String.Format("<span style=" & Chr(34) & "color:#F00;" & Chr(34) & ">There are errors in field's values!</span>| {0}", myWC.Message)
                    End If

                    Functii.SetWaitDialogCaption("extract spots...")

                    Dim intSpotIdx As Integer = 0

                    'Add in SPOTgrid
                    If HaveSpotCode Then
                        oper = 0
                        operE = DefinedSpots.Count
                        For Each definedS As KeyValuePair(Of Integer, clsSpotList) In DefinedSpots
                            oper = oper + 1
                            SetProgressWaitDialog(oper * 100 / operE)

                            Dim newDRs As DataRow = mDSspots.Tables("wrkSpots").NewRow
                            intSpotIdx = intSpotIdx + 1
                            newDRs("SpID") = intSpotIdx.ToString
                            newDRs("hasissues") = False
                            newDRs("SpCode") = definedS.Value.Code
                            ' A name is filled in again here for a defined spot that still has
                            ' none, using the same campaign-plus-code pattern as the second pass.
                            If IsDBNullOrNothingOrEmpty(definedS.Value.Name) Then
                                newDRs("SpName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, definedS.Value.Code)
                            Else
                                newDRs("SpName") = definedS.Value.Name
                            End If
                            newDRs("SpDuration") = definedS.Value.Duration

                            newDRs("SpName_old") = newDRs("SpName")
                            newDRs("SpDuration_old") = newDRs("SpDuration")

                            newDRs("broadcast_id") = definedS.Value.broadcast_id
                            newDRs.Item("SpecialType") = 0
                            newDRs.Item("SpIgnLg") = False
                            newDRs.Item("SpTypeID") = mDefaSpTypeID
                            newDRs.Item("PACID") = mDefaPACID
                            newDRs.Item("as_cat_ID") = ""

                            mDSspots.Tables("wrkSpots").Rows.Add(newDRs)
                        Next
                    Else
                        ' Without codes, the spots are also merged into mDSspotlistCtr. This
                        ' branch does not update the progress bar.
                        For Each definedS As KeyValuePair(Of Integer, clsSpotList) In DefinedSpots

                            Dim newDRs As DataRow = mDSspots.Tables("wrkSpots").NewRow
                            intSpotIdx = intSpotIdx + 1
                            newDRs("SpID") = intSpotIdx.ToString
                            newDRs("hasissues") = False
                            newDRs("SpCode") = definedS.Value.Code
                            newDRs("SpName") = definedS.Value.Name
                            newDRs("SpDuration") = definedS.Value.Duration
                            newDRs("SpName_old") = newDRs("SpName")
                            newDRs("SpDuration_old") = newDRs("SpDuration")

                            newDRs("broadcast_id") = definedS.Value.broadcast_id

                            newDRs.Item("SpecialType") = 0
                            newDRs.Item("SpIgnLg") = False
                            newDRs.Item("SpTypeID") = mDefaSpTypeID
                            newDRs.Item("PACID") = mDefaPACID
                            newDRs.Item("as_cat_ID") = ""


                            If mCtrHaveAttSpots Then
                                ' With attached spots, the generated code is looked up in the spot
                                ' list. If it is missing, a "New" entry is added whose ID is the
                                ' DefinedSpots key, and AcceptChanges leaves that row unmodified.
                                mDSspotlistCtr.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", definedS.Value.Code)

                                If mDSspotlistCtr.Tables(0).DefaultView.Count = 0 Then
                                    Dim newDR As DataRow = mDSspotlistCtr.Tables(0).NewRow
                                    newDR.Item("ID") = definedS.Key
                                    newDR.Item("mp_spotname") = String.Format("{0} [{1}] [{2}]", definedS.Value.Name, definedS.Value.Duration, definedS.Value.Code)
                                    newDR.Item("mp_spotduration") = definedS.Value.Duration
                                    newDR.Item("mp_spotcode") = definedS.Value.Code
                                    newDR.Item("mp_broadcast_id") = definedS.Value.broadcast_id

                                    newDR.Item("sursa") = "New"

                                    mDSspotlistCtr.Tables(0).Rows.Add(newDR)
                                    mDSspotlistCtr.Tables(0).AcceptChanges()
                                End If

                                ' The filter is applied again so that both new and existing
                                ' entries are found. The working spot then takes the list's ID and
                                ' broadcast_id in place of its sequential SpID, and the
                                ' clsSpotList keeps the same ID, or -1 if it is null.
                                mDSspotlistCtr.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", definedS.Value.Code)
                                If mDSspotlistCtr.Tables(0).DefaultView.Count > 0 Then
                                    newDRs.Item("SpID") = mDSspotlistCtr.Tables(0).DefaultView(0).Item("ID")
                                    newDRs("broadcast_id") = mDSspotlistCtr.Tables(0).DefaultView(0).Item("mp_broadcast_id")
                                    definedS.Value.ID = CInt(IsNull(mDSspotlistCtr.Tables(0).DefaultView(0).Item("ID"), -1))
                                End If
                                ' The filter is cleared after each spot so that the next spot's
                                ' lookup and later users of the default view see the whole table.
                                mDSspotlistCtr.Tables(0).DefaultView.RowFilter = ""
                            Else
                                ' Without attached spots, every generated spot is added to the
                                ' list as "New" with its DefinedSpots key as ID, and the wrkSpots
                                ' row keeps its sequential SpID.
                                Dim newDR As DataRow = mDSspotlistCtr.Tables(0).NewRow
                                newDR.Item("ID") = definedS.Key
                                newDR.Item("mp_spotname") = String.Format("{0} [{1}] [{2}]", definedS.Value.Name, definedS.Value.Duration, definedS.Value.Code)
                                newDR.Item("mp_spotduration") = definedS.Value.Duration
                                newDR.Item("mp_spotcode") = definedS.Value.Code
                                newDR.Item("mp_broadcast_id") = definedS.Value.broadcast_id
                                newDR.Item("sursa") = "New"

                                mDSspotlistCtr.Tables(0).Rows.Add(newDR)
                                mDSspotlistCtr.Tables(0).AcceptChanges()
                            End If

                            mDSspots.Tables("wrkSpots").Rows.Add(newDRs)
                        Next
                    End If
                End If
            End If


            ' Update_spid runs after a normal pass and on the invalid-range return, but not when
            ' an exception reaches the catch below.
            Update_spid()

        Catch ex As Exception
            ' Any unexpected exception marks the result as failed and is shown to the user. Tables
            ' filled before the failure keep their rows.
            myWC.HasError = True
            MyErrorBox(ex, 0)
        Finally
            Functii.CloseWaitDialog()
            ' The filter is cleared here as well, because an exception thrown while a spot filter
            ' was active would otherwise leave the view filtered.
            If IsDatasetUsableAndTableIndex(mDSspotlistCtr, 0) Then
                mDSspotlistCtr.Tables(0).DefaultView.RowFilter = ""
            End If
        End Try

        Return myWC

    End Function

    ''' <summary>
    ''' Turns a 1-based index into a spreadsheet-style letter code: 1 gives "A", 26 gives "Z", 27
    ''' gives "AA", 702 gives "ZZ" and 703 gives "AAA". Zero or a negative index gives an empty
    ''' string.
    ''' </summary>
    Private Function SpotLetterCode(ByVal intIndex As Integer) As String
        Dim strCode As String = ""
        Do While intIndex > 0
            ' Subtracting one before each digit makes the digits run from 0 to 25 with no zero
            ' letter. For 28, the loop takes 27 Mod 26 = 1 for "B", then 27 \ 26 = 1, then 0 Mod
            ' 26 for "A", giving "AB".
            intIndex -= 1
            ' Each new letter is put in front because the lowest digit comes out first.
            strCode = Chr(65 + (intIndex Mod 26)) & strCode
            intIndex \= 26
        Loop
        Return strCode
    End Function

End Class
