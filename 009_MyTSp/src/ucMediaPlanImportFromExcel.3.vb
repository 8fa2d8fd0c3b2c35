' Builds an import preview from a worksheet range laid out as a schedule grid, with one program
' line per sheet row and one column per broadcast day. WorkOnGrid first checks the mapped columns
' against the list of known fields. It then reads every visible row of the configured range into a
' staging table, converting the time, text and numeric fields and gathering a list of issues for
' each row. Only when no staging row is flagged does a second pass expand each day cell's spot
' notation into single preview rows while collecting distinct spot codes. Those codes are then
' written to the spot tables, and the wait dialog and the row filter of the spot code list are
' reset whatever happens.
Imports DevExpress
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports MyTSpCom03.FncSys
Imports DevExpress.XtraEditors
Imports MyTSp.UiCommon
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox
Imports MyTSpCom03.Enums

Partial Public Class ucMediaPlanImportFromExcel
    Inherits XtraUserControl

    ''' <summary>
    ''' Reads the mapped sheet range into mDTmp (one row per visible sheet row), expands each
    ''' day cell into spot rows in mDTmediaplan, and lists the distinct spots in mDSspots
    ''' "wrkSpots" and mDSspotlistCtr. Message parts are HTML-marked and joined with " | ".
    ''' HasError is set for missing mandatory columns or any flagged row. An exception is shown
    ''' through MyErrorBox and the partial result is still returned, with HasError set.
    ''' </summary>
    Private Function WorkOnGrid() As clsWizardResults
        ' Collects the outcome for the caller. Message starts empty because every later append
        ' picks its separator by testing for an empty Message: the first part gets no prefix and
        ' each later part gets " | ".
        Dim wrkResults As New clsWizardResults
        wrkResults.Message = ""
        Dim mHM As String = ""

        Dim mDateCurent As DateTime

        Dim mDateMin As DateTime = DateTime.MaxValue
        Dim mDateMax As DateTime = DateTime.MinValue

        ' These two counters run over the whole sheet, not over one row. After the grid is read
        ' they choose how a day cell with no '+' or '*' is read: as a pure count only when no text
        ' day cell was seen anywhere and at least one numeric day cell was.
        Dim mNrSpotText As Integer = 0
        Dim mNrSpotNum As Integer = 0
        ' Default spot code for the all-numeric mode. The prefix branch also reassigns it, and
        ' both branches set it again before each use, so no value carries over from an earlier
        ' cell.
        Dim x As String = "A"
        Dim mNrRec As Integer = 0
        Dim mNrReadRecords As Integer = 0
        Dim mTmp As String = ""
        ' Class-level list of distinct spots, rebuilt on every call. Keys come from mNewSpotIndex
        ' and run 1, 2, 3 in order of first appearance. The spot extraction loop at the end reads
        ' them as IDs.
        arSpotList = New Dictionary(Of Integer, clsSpotList)
        Try
            ' The log is replaced on every call, so it only ever holds entries from the latest
            ' read. Apart from the start entry below, entries are added only when mDebug is on.
            ReadFile_Log = New ArrayList
            ' The wait dialog opened here is closed in the Finally block. That also covers the
            ' early return for an invalid range and any exception.
            Functii.CreateWaitDialog("working...", "Read Grid file", True)

            mTmp = ""
            ReadFile_Log.Add(New clsLog("Start WorkOnGrid", "ReadFile", mTmp))

            ' The staging table, the preview table and the spot dataset are all recreated here.
            ' Their contents from an earlier call are therefore gone before any reading starts.
            mDTmp = Init_mDTmediaplan_Grid()
            mDTmediaplan = Init_mDTpreview()
            mDSspots = Init_mDSspots()
            'variables
            Dim datestart As DateTime = txtDateStart.DateTime

            ' Filled by GetColsFromFile. Every read below looks ht up with a lowercase field name
            ' and subtracts 1 from the result, so the stored value is a 1-based column number.
            ' lCols receives the names of the mapped fields.
            Dim ht As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
            Dim lCols As List(Of String) = New List(Of String)
            'get date1 column from wrkSettings table (FuncImportMediaPlanLoadSettings(idex) function)
            Dim mDate1st As Integer = CInt(mDTsettings.Rows(0).Item("Date1st"))

            Dim mRet As Boolean = False
            'get mapped columns from file - from setings table column name
            mRet = GetColsFromFile(0, mDTsettings, lCols, ht)

            If mDebug = True Then
                mTmp = String.Format("GetColsFromFile = {0}", mRet)
                ReadFile_Log.Add(New clsLog("Info", "ReadFile", mTmp))
            End If

            If mRet Then
                Dim lDateCols As List(Of String) = New List(Of String)
                Dim mSomeOptionalColsAreMissing As Boolean = False
                Dim mSomeMandatoryColsAreMissing As Boolean = False
                Dim mOptionalFieldsMissingStr As String = "<b>Optional fields missing:</b> "
                Dim mMandatoryFieldsMissingStr As String = "<b>Mandatory fields missing:</b> "
                ' Maps each known field name to a flag: True marks a mandatory field, False an
                ' optional one. Every field that is missing from lCols is added to exactly one of
                ' the two lists below.
                Dim aMPfields As Dictionary(Of String, Boolean) = FunctiiConvertMediaPlan.Init_MPfields(0)
                Dim mNewSpotIndex As Integer = 0
                For Each var In aMPfields
                    If lCols.Contains(var.Key) Then
                        'all good
                    Else 'not found from mapped, is is a required field ?
                        If var.Value Then ' var.Value = True then the field is mandatory
                            wrkResults.HasError = True
                            mMandatoryFieldsMissingStr &= String.Format("{0}; ", var.Key)
                            mSomeMandatoryColsAreMissing = True
                        Else 'var.Value = False then the field is optional
                            mOptionalFieldsMissingStr &= String.Format("{0}; ", var.Key)
                            mSomeOptionalColsAreMissing = True
                        End If
                    End If
                Next

                ' Only missing mandatory fields reach the user's message and block the grid read.
                ' Missing optional fields are written to the debug log only.
                If mSomeMandatoryColsAreMissing Then
                    If wrkResults.Message = "" Then
                        wrkResults.Message &= String.Format("{0}{1}", "", mMandatoryFieldsMissingStr)
                    Else
                        wrkResults.Message &= String.Format("{0}{1}", " | ", mMandatoryFieldsMissingStr)
                    End If

                    If mDebug = True Then
                        ' The bold tags are removed so that the log entry is plain text, while the
                        ' message itself keeps its HTML marks.
                        mTmp = wrkResults.Message.Replace("<b>", "").Replace("</b>", "")
                        ReadFile_Log.Add(New clsLog("ERROR", "ReadFile", mTmp))
                    End If
                End If

                If mSomeOptionalColsAreMissing Then
                    If mDebug = True Then
                        mTmp = String.Format("{0}{1}", " | ", mOptionalFieldsMissingStr).Replace("<b>", "").Replace("</b>", "")
                        ReadFile_Log.Add(New clsLog("Warning", "ReadFile", mTmp))
                    End If
                End If

                '#######################################################
                Dim mExistError As Boolean = False
                ' The grid is read only when no mandatory column is missing. A missing mandatory
                ' column therefore leaves all three tables empty.
                If wrkResults.HasError = False Then
                    'continua cititrea grid

                    Dim workSheet As Worksheet = SpreadsheetControl0.ActiveWorksheet
                    Dim mRng As CellRange = Nothing
                    Dim mRange As String
                    ' Expected as four 1-based numbers separated by ';' in the order top row, left
                    ' column, bottom row, right column. Any other count of parts leaves mRng as
                    ' Nothing.
                    mRange = Convert.ToString(mDTsettings.Rows(0).Item("Range"))
                    If Functii.IsDBNullOrNothingOrEmpty(mRange) = False Then
                        Dim splitted() As String = mRange.Split(New String() {";"}, StringSplitOptions.None) 'In C# (and VB.NET) we have to use new in order to use a inline Array
                        If splitted.Length = 4 Then
                            ' FromLTRB takes left, top, right and bottom as 0-based indexes, so
                            ' the parts are reordered and each is reduced by 1. Example:
                            ' "2;1;50;20" gives FromLTRB(0, 1, 19, 49), which covers sheet rows 2
                            ' to 50 and columns A to T. A non-numeric part makes Convert.ToInt32
                            ' throw, and the outer Catch handles it.
                            mRng = workSheet.Range.FromLTRB(Convert.ToInt32(splitted(1).Trim) - 1, Convert.ToInt32(splitted(0).Trim) - 1, Convert.ToInt32(splitted(3).Trim) - 1, Convert.ToInt32(splitted(2).Trim) - 1)
                        End If
                    End If

                    ' Returns early with HasError set. Update_spid still runs first, and the
                    ' Finally block still closes the wait dialog.
                    If mRng Is Nothing Then
                        wrkResults.HasError = True
                        If wrkResults.Message = "" Then
                            wrkResults.Message &= String.Format("{0}<b>Range setting is not valid:</b> {1}", "", mRange)
                        Else
                            wrkResults.Message &= String.Format("{0}<b>Range setting is not valid:</b> {1}", " | ", mRange)
                        End If
                        Update_spid()
                        Return wrkResults
                    End If
                    Dim RowCount As Object = mRng.RowCount
                    Dim ColumnCount As Object = mRng.ColumnCount

                    ' The corner cells give absolute sheet indexes. Row and column reads below are
                    ' therefore absolute and not relative to the range. Both end values are
                    ' exclusive bounds, one past the last index.
                    Dim first_cell As Cell = mRng.Item(0, 0)
                    Dim last_cell As Cell = mRng.Item(RowCount - 1, ColumnCount - 1)

                    Dim mRowIndexStart As Integer
                    Dim mRowIndexEnd As Integer
                    Dim mColIndexEnd As Integer

                    mRowIndexStart = first_cell.RowIndex
                    mRowIndexEnd = last_cell.RowIndex + 1
                    mColIndexEnd = last_cell.ColumnIndex + 1

                    Dim mTmpDate As DateTime
                    Dim mColName As String
                    ' Adds one text column per day, from the Date1st column to the range's last
                    ' column. Each is named M/D/YYYY with no padding. Example: with Date1st = 8,
                    ' column index 7 is named after datestart and index 8 after datestart plus one
                    ' day. ParseDate01 later parses these names back, so the two must stay in
                    ' step.
                    For ii = mDate1st - 1 To mColIndexEnd - 1
                        mTmpDate = datestart.AddDays(ii - (mDate1st - 1))
                        mColName = String.Format("{0}/{1}/{2}", mTmpDate.Month, mTmpDate.Day, mTmpDate.Year)
                        mDTmp.Columns.Add(mColName, Type.GetType("System.String"))
                        lDateCols.Add(mColName)
                    Next

                    ' Hidden rows are counted and listed as 1-based sheet row numbers. They are
                    ' reported in the message but never staged.
                    Dim mHiddenRow As Integer = 0
                    Dim mHiddenRowLst As String = ""
                    mNrRec = 0
                    ' Total used for the progress percentage. VB's '/' is floating-point division,
                    ' so the value sent to the dialog is not truncated.
                    mNrReadRecords = mRowIndexEnd - mRowIndexStart + 1
                    ' Goes over absolute sheet row indexes of the range, from the first row to the
                    ' last.
                    For row As Integer = mRowIndexStart To mRowIndexEnd - 1
                        mNrRec += 1
                        Functii.SetProgressWaitDialog((mNrRec * 100) / mNrReadRecords)
                        ' Only the row's visibility is taken from this column A cell. Every field
                        ' value below is read from its own mapped column.
                        Dim cell As Cell = workSheet.Cells.Item(row, 0)
                        If workSheet.Rows(cell.RowIndex).Visible Then
                            'get from grid the columns
                            Dim dr As DataRow = mDTmp.NewRow()
                            Dim key As String
                            ' Every staging row starts with no flag and empty issue and error
                            ' texts. The conversions below append text of the form "'field' -
                            ' reason; " and set hasissues only for real faults.
                            dr("hasissues") = False
                            dr("issues") = ""
                            dr("errors") = ""
                            ' id is the 1-based sheet row number, so row numbers in messages match
                            ' what the user sees. The start time cell is then read through ht
                            ' without a ContainsKey check, so a start time mapping that cannot be
                            ' found throws and is handled by the outer Catch.
                            dr("id") = row + 1
                            'day - not used
                            'start time
                            key = "StartTime".ToLower
                            '<b>Warning!</b> Deoarece putem avea formatul de ora 01:00-02:00 in aceasi coloana trebuie facut un spliter
                            '<b>Sugestie:</b> de functionalitatea de "Copy program si separa durata in timpi"

                            If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                ' A value of 0 means start and end sit in separate columns. Any
                                ' other value means one cell holds both, written as "start-end".
                                If mDTsettings.Rows(0).Item("StartEndTimeCols") = 0 Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsDateTime Then
                                        Try
                                            mDateCurent = workSheet.Cells.Item(row, ht(key) - 1).Value.DateTimeValue
                                            ' Only hours and minutes are kept, each padded to two
                                            ' digits. Seconds are dropped: a time of 9:05:30
                                            ' becomes "09:05".
                                            dr(key) = String.Format("{0}:{1}", mDateCurent.Hour.ToString.PadLeft(2, "0"c), mDateCurent.Minute.ToString.PadLeft(2, "0"c))
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value (IsDateTime); ", key)
                                            dr("errors") &= String.Format("'{0}' - Error: {1}; ", key, ex.ToString)
                                        End Try
                                    ElseIf workSheet.Cells.Item(row, ht(key) - 1).Value.IsText Then
                                        ' ParseHour_T1 signals a bad format by returning the text
                                        ' "error". That marker is still stored as the start time,
                                        ' and the row is flagged.
                                        mHM = FunctiiConvertMediaPlan.ParseHour_T1(workSheet.Cells.Item(row, ht(key) - 1).Value.TextValue)
                                        If mHM = "error" Then
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong format (IsText); ", key)
                                        End If
                                        dr(key) = mHM
                                    ElseIf workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                        'It is modified from Time to Fraction of day. 12:00:00 = 0.5;
                                        Dim mValue As String
                                        Try
                                            ' The numeric value goes through a String variable and
                                            ' is then converted by ParseTime02, using the
                                            ' TimeFormat setting from the same settings row.
                                            mValue = workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue
                                            dr(key) = FunctiiConvertMediaPlan.ParseTime02(mValue, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value (IsNumeric); ", key)
                                            dr("errors") &= String.Format("'{0}' - Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        ' Any other cell type is flagged, for example a boolean or
                                        ' an error value.
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format (Not IsDateTime Or IsText Or IsNumeric); ", key)
                                    End If
                                Else
                                    Try
                                        ' Split on '-' and take the first two parts as start and
                                        ' end, with nothing trimmed. "06:00-09:00" gives "06:00"
                                        ' and "09:00". Text with no '-' has only one part, so
                                        ' reading index 1 throws and the row gets a wrong-value
                                        ' issue. Parts after the second are ignored.
                                        Dim arStartEndTime() As String = workSheet.Cells.Item(row, ht(key) - 1).Value.TextValue.Split("-"c)
                                        dr(key) = arStartEndTime(0)
                                        dr("EndTime".ToLower) = arStartEndTime(1)
                                    Catch ex As Exception
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                        dr("errors") &= String.Format("'{0}' -Error: {1}; ", key, ex.ToString)
                                    End Try
                                End If
                            Else
                                ' An empty start time is replaced and noted in issues, but
                                ' hasissues stays False. The row still reaches the spot expansion,
                                ' and the note still appears in the message.
                                dr(key) = "00:00"
                                dr("issues") &= String.Format("'{0}' - empty -> set to '00:00'; ", key)
                            End If

                            'end time
                            If mDTsettings.Rows(0).Item("StartEndTimeCols") = 0 Then
                                ' In this mode the end time gets its own column. In the combined
                                ' mode it was already filled while the start cell was split.
                                key = "EndTime".ToLower
                                If ht.ContainsKey(key) Then
                                    If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                        If workSheet.Cells.Item(row, ht(key) - 1).Value.IsDateTime Then
                                            Try
                                                mDateCurent = workSheet.Cells.Item(row, ht(key) - 1).Value.DateTimeValue
                                                dr(key) = String.Format("{0}:{1}", mDateCurent.Hour.ToString.PadLeft(2, "0"c), mDateCurent.Minute.ToString.PadLeft(2, "0"c))
                                            Catch ex As Exception
                                                dr("hasissues") = True
                                                dr("issues") &= String.Format("'{0}' - wrong value (IsDateTime); ", key)
                                                dr("errors") &= String.Format("'{0}' - Error: {1}; ", key, ex.ToString)
                                            End Try
                                        ElseIf workSheet.Cells.Item(row, ht(key) - 1).Value.IsText Then
                                            mHM = FunctiiConvertMediaPlan.ParseHour_T1(workSheet.Cells.Item(row, ht(key) - 1).Value.TextValue)
                                            If mHM = "error" Then
                                                dr("hasissues") = True
                                                dr("issues") &= String.Format("'{0}' - wrong format (IsText); ", key)
                                            End If
                                            dr(key) = mHM
                                        ElseIf workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                            'It is modified from Time to Fraction of day. 12:00:00 = 0.5;
                                            Dim mValue As String
                                            Try
                                                mValue = workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue
                                                dr(key) = FunctiiConvertMediaPlan.ParseTime02(mValue, CInt(mDTsettings.Rows(0).Item("TimeFormat")))
                                            Catch ex As Exception
                                                dr("hasissues") = True
                                                dr("issues") &= String.Format("'{0}' - wrong value (IsNumeric); ", key)
                                                dr("errors") &= String.Format("'{0}' - Error: {1}; ", key, ex.ToString)
                                            End Try
                                        Else
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong format (Not IsDateTime Or IsText Or IsNumeric); ", key)
                                        End If
                                    Else
                                        ' Same handling as an empty start time: the value "00:00"
                                        ' is stored, a note is added, and the row is not flagged.
                                        dr(key) = "00:00"
                                        dr("issues") &= String.Format("'{0}' - empty -> set to '00:00'; ", key)
                                    End If
                                Else
                                    Try
                                        'EndTime = StartTime + ProgDuration
                                        Dim mEndTimeStr
                                        ' When no end column is mapped, the end time is computed.
                                        ' The start time goes through HMToFrm, then ProgDuration ×
                                        ' 60 × 25 is added and FrmToHM converts the sum back.
                                        ' ProgDuration falls back to 59 when null, which adds
                                        ' 88500. DataRow column lookup ignores case, so
                                        ' "StartTime" finds the lowercase column.
                                        mEndTimeStr = Functii.HMToFrm(dr("StartTime"), ":")
                                        mEndTimeStr += (Functii.IsNull(mDTsettings.Rows(0).Item("ProgDuration"), 59) * 60) * 25
                                        dr(key) = Functii.FrmToHM(CInt(mEndTimeStr))
                                    Catch ex As Exception
                                        dr("hasissues") = True
                                        ' Unlike the other conversion failures, this one adds no
                                        ' text to the errors column.
                                        dr("issues") &= String.Format("'{0}' - error adding program minutes; ", key)
                                    End Try
                                End If
                            Else 'nothing to do here. is allready add in between start time convertion
                            End If

                            'program
                            key = "Program".ToLower
                            ' An unmapped Program field is not written at all. An empty cell
                            ' stores "", and a cell that is not text flags the row.
                            If ht.ContainsKey(key) Then
                                If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsText Then
                                        Try
                                            dr(key) = workSheet.Cells.Item(row, ht(key) - 1).Value.TextValue
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                            dr("errors") &= String.Format("'{0}' - Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", key)
                                    End If
                                Else
                                    dr(key) = ""
                                End If
                            End If

                            'buyingrtg
                            key = "BuyingRtg".ToLower
                            ' Only a numeric cell is accepted. Text that merely looks numeric,
                            ' such as "1,5", is flagged as a wrong format. An empty or unmapped
                            ' cell leaves the column unset. BuyingGRP, Rtg and TRP below follow
                            ' the same rule.
                            If ht.ContainsKey(key) Then
                                If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                        Try
                                            dr(key) = Convert.ToDouble(workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", key)
                                    End If
                                End If
                            End If
                            'buyinggrp
                            key = "BuyingGRP".ToLower
                            If ht.ContainsKey(key) Then
                                If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                        Try
                                            dr(key) = Convert.ToDouble(workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", key)
                                    End If
                                End If
                            End If
                            'rtg
                            key = "Rtg".ToLower
                            If ht.ContainsKey(key) Then
                                If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                        Try
                                            dr(key) = Convert.ToDouble(workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", key)
                                    End If
                                End If
                            End If
                            'trp
                            key = "TRP".ToLower
                            If ht.ContainsKey(key) Then
                                If Not workSheet.Cells.Item(row, ht(key) - 1).Value.IsEmpty Then
                                    If workSheet.Cells.Item(row, ht(key) - 1).Value.IsNumeric Then
                                        Try
                                            dr(key) = Convert.ToDouble(workSheet.Cells.Item(row, ht(key) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", key)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", key, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", key)
                                    End If
                                End If
                            End If
                            'notes
                            key = "Notes".ToLower
                            GetTextValue(key, dr, ht, workSheet, row)

                            'data from date1st to date1st + nrdays
                            For ii = mDate1st - 1 To mColIndexEnd - 1
                                mTmpDate = datestart.AddDays(ii - (mDate1st - 1))
                                mColName = String.Format("{0}/{1}/{2}", mTmpDate.Month, mTmpDate.Day, mTmpDate.Year)
                                If Not workSheet.Cells.Item(row, ii).Value.IsEmpty Then
                                    ' Text cells are stored unchanged and counted in mNrSpotText.
                                    ' Later they are read as spot notation.
                                    If workSheet.Cells.Item(row, ii).Value.IsText Then
                                        Try
                                            dr(mColName) = workSheet.Cells.Item(row, ii).Value.TextValue
                                            mNrSpotText += 1
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", mColName)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", mColName, ex.ToString)
                                        End Try
                                    ElseIf workSheet.Cells.Item(row, ii).Value.IsNumeric Then
                                        Try
                                            ' Numeric cells are stored as their string form, for
                                            ' example 2 becomes "2", and counted in mNrSpotNum.
                                            dr(mColName) = workSheet.Cells.Item(row, ii).Value.NumericValue.ToString
                                            mNrSpotNum += 1
                                        Catch ex As Exception
                                            dr("hasissues") = True
                                            dr("issues") &= String.Format("'{0}' - wrong value; ", mColName)
                                            dr("errors") &= String.Format("'{0}' -Error: {1}; ", mColName, ex.ToString)
                                        End Try
                                    Else
                                        dr("hasissues") = True
                                        dr("issues") &= String.Format("'{0}' - wrong format; ", mColName)
                                    End If
                                Else
                                    ' An empty day cell becomes "", and the second pass skips it.
                                    dr(mColName) = ""
                                End If
                            Next

                            ' Latches on the first flagged row and stays True from then on. One
                            ' flagged row anywhere skips the whole second pass.
                            If mExistError = False Then
                                mExistError = dr("hasissues")
                            End If

                            ' Flagged rows are also added, so the staging table holds every
                            ' visible row together with its issues.
                            mDTmp.Rows.Add(dr)
                            ' Rows that are not flagged but have notes, such as an empty time
                            ' replaced by "00:00", are still reported here.
                            If Functii.IsDBNullOrNothingOrEmpty(dr("issues")) = False Then
                                If wrkResults.Message = "" Then
                                    wrkResults.Message &= String.Format("{0}<b>Issues:</b> row {1} - {2}", "", dr("id"), dr("issues"))
                                Else
                                    wrkResults.Message &= String.Format("{0}<b>Issues:</b> row {1} - {2}", " | ", dr("id"), dr("issues"))
                                End If
                            End If

                        Else 'if the row is hidden
                            mHiddenRow += 1
                            mHiddenRowLst &= String.Format("{0}; ", cell.RowIndex + 1)
                        End If

                    Next
                    'end get data from grid

                    If mHiddenRow > 0 Then
                        If wrkResults.Message = "" Then
                            wrkResults.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", "", mHiddenRow, mHiddenRowLst)
                        Else
                            wrkResults.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", " | ", mHiddenRow, mHiddenRowLst)
                        End If
                    End If

                    '##########################################################################################################################
                    '##########################################################################################################################
                    'start analyze spot codes and append the rows to dtPreview

                    Dim k As Integer = 0
                    ' k numbers the preview rows and myid numbers the spot rows. Both start at 1
                    ' for each call.
                    Dim myid As Integer = 0
                    ' Spot expansion runs only on a clean staging table. When it is skipped,
                    ' arSpotList stays empty and the spot loop below adds nothing.
                    If mExistError = False Then
                        mNrRec = 0
                        ' When the staging table is empty, the For Each below does not run, so the
                        ' division for progress never happens with a zero count.
                        mNrReadRecords = mDTmp.Rows.Count
                        For Each row As DataRow In mDTmp.Rows
                            'spcodes is not allways atribbute from grid
                            mNrRec += 1
                            Functii.SetProgressWaitDialog((mNrRec * 100) / mNrReadRecords)
                            '################################################################################################################
                            '################################################################################################################
                            For col = 0 To lDateCols.Count - 1
                                Try
                                    '###############################################################################################################################################################################################################
                                    ' get broadcast data from cell
                                    Dim mStr As String
                                    ' DBNull and Nothing become "", so empty day cells produce no
                                    ' rows.
                                    mStr = Functii.IsNull(row.Item(lDateCols(col)), "")
                                    If mStr <> "" Then

                                        ' The '+' notation lists several spots on one day: "A+B"
                                        ' adds one preview row for A and one for B. A cell that
                                        ' contains both '+' and '*' is flagged as a wrong format.
                                        If mStr.IndexOf("+") <> -1 Then
                                            If mStr.IndexOf("*") = -1 Then
                                                Dim parts() As String = mStr.Split("+"c)
                                                For part = 0 To parts.Length - 1
                                                    ' Blank parts are skipped, but the stored code is
                                                    ' not trimmed. "A + B" gives the codes "A " and "
                                                    ' B", which are then also treated as different
                                                    ' spots.
                                                    If parts(part).Trim <> "" Then
                                                        Dim newRow As DataRow = mDTmediaplan.NewRow

                                                        k += 1
                                                        newRow.Item("id") = k
                                                        ' Copies the staging row's flag as it is at this
                                                        ' moment. An earlier cell of the same row may
                                                        ' already have set it.
                                                        newRow.Item("hasissues") = row.Item("hasissues")

                                                        ' The _orig columns and the working columns start
                                                        ' with the same values. The _Frm columns hold the
                                                        ' same times converted by HMToFrm.
                                                        newRow.Item("StartTime_orig") = row.Item("StartTime")
                                                        newRow.Item("StartTime_orig_Frm") = Functii.HMToFrm(row.Item("StartTime"), ":")

                                                        newRow.Item("EndTime_orig") = row.Item("EndTime")
                                                        newRow.Item("EndTime_orig_Frm") = Functii.HMToFrm(row.Item("EndTime"), ":")

                                                        mHM = row.Item("StartTime")
                                                        newRow.Item("StartTime") = mHM
                                                        newRow.Item("StartTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                        mHM = row.Item("EndTime")
                                                        newRow.Item("EndTime") = mHM
                                                        newRow.Item("EndTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                        ' Turns the M/D/YYYY column name back into the
                                                        ' spot's date. The Ticks columns hold the same date
                                                        ' as a number.
                                                        mDateCurent = FunctiiConvertMediaPlan.ParseDate01(lDateCols(col))

                                                        newRow.Item("Date_orig") = mDateCurent
                                                        newRow.Item("Date_orig_Ticks") = mDateCurent.Ticks
                                                        newRow.Item("Date") = mDateCurent
                                                        newRow.Item("Date_Ticks") = mDateCurent.Ticks

                                                        mDateMin = New DateTime(Math.Min(mDateCurent.Ticks, mDateMin.Ticks))
                                                        mDateMax = New DateTime(Math.Max(mDateCurent.Ticks, mDateMax.Ticks))

                                                        newRow.Item("Program") = row.Item("Program")
                                                        newRow.Item("BuyingRtg") = row.Item("BuyingRtg")
                                                        newRow.Item("BuyingGRP") = row.Item("BuyingGRP")
                                                        newRow.Item("Rtg") = row.Item("Rtg")
                                                        newRow.Item("TRP") = row.Item("TRP")

                                                        newRow.Item("SpotCode") = parts(part)
                                                        'need to add campaign code to read elements
                                                        newRow.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, parts(part))
                                                        ' Every imported spot gets a duration of 30. It is
                                                        ' not read from the sheet.
                                                        newRow.Item("SpotDuration") = 30
                                                        ' The notes field keeps the original cell text
                                                        ' appended to the row's notes, so the source
                                                        ' notation stays visible in the preview.
                                                        newRow.Item("Notes") = Functii.IsNull(row.Item("Notes"), "") & " " & mStr

                                                        newRow.Item("status") = row.Item("status")

                                                        mDTmediaplan.Rows.Add(newRow)

                                                        ' Adds the code to arSpotList only when
                                                        ' CheckSpotCode finds no entry for it yet. Repeated
                                                        ' codes therefore give one spot each, keyed by the
                                                        ' next mNewSpotIndex.
                                                        Dim myresult = CheckSpotCode(arSpotList, parts(part))
                                                        If myresult.Value Is Nothing Then
                                                            Dim k1 As clsSpotList = New clsSpotList(Functii.IsNull(newRow.Item("SpotName"), ""), Functii.IsNull(newRow.Item("SpotDuration"), "0"), Functii.IsNull(newRow.Item("SpotCode"), ""), "", "", False, 0, "", False, 0, "")
                                                            mNewSpotIndex += 1
                                                            arSpotList.Add(mNewSpotIndex, k1)
                                                        End If

                                                    End If
                                                Next
                                            Else
                                                row.Item("hasissues") = True
                                                row.Item("issues") &= String.Format("'{0}' - wrong format; ", mStr)
                                            End If
                                        ElseIf mStr.IndexOf("*") <> -1 Then
                                            If mStr.IndexOf("+") = -1 Then
                                                ' The '*' notation repeats one spot: "3*A" adds
                                                ' three preview rows with the code "A". It needs
                                                ' exactly two parts, an integer count and a
                                                ' non-empty code. Any other form flags the row.
                                                Dim parts() As String = mStr.Split("*"c)
                                                If parts.Length = 2 Then
                                                    Dim nr As Integer
                                                    ' TryParse accepts surrounding spaces in the count,
                                                    ' but parts(1) is stored as it is, so "3* A" gives
                                                    ' the code " A". A count of 0 or less passes this
                                                    ' check but adds no rows.
                                                    If Int32.TryParse(parts(0), nr) Then
                                                        If Functii.IsDBNullOrNothingOrEmpty(parts(1)) = False Then
                                                            For ii = 1 To nr
                                                                Dim newRow As DataRow = mDTmediaplan.NewRow
                                                                k += 1
                                                                newRow.Item("id") = k
                                                                newRow.Item("hasissues") = row.Item("hasissues")

                                                                newRow.Item("StartTime_orig") = row.Item("StartTime")
                                                                newRow.Item("StartTime_orig_Frm") = Functii.HMToFrm(row.Item("StartTime"), ":")
                                                                newRow.Item("EndTime_orig") = row.Item("EndTime")
                                                                newRow.Item("EndTime_orig_Frm") = Functii.HMToFrm(row.Item("EndTime"), ":")

                                                                mHM = row.Item("StartTime")
                                                                newRow.Item("StartTime") = mHM
                                                                newRow.Item("StartTime_Frm") = Functii.HMToFrm(mHM, ":")
                                                                mHM = row.Item("EndTime")
                                                                newRow.Item("EndTime") = mHM
                                                                newRow.Item("EndTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                                mDateCurent = FunctiiConvertMediaPlan.ParseDate01(lDateCols(col))

                                                                newRow.Item("Date_orig") = mDateCurent
                                                                newRow.Item("Date_orig_Ticks") = mDateCurent.Ticks
                                                                newRow.Item("Date") = mDateCurent
                                                                newRow.Item("Date_Ticks") = mDateCurent.Ticks

                                                                mDateMin = New DateTime(Math.Min(mDateCurent.Ticks, mDateMin.Ticks))
                                                                mDateMax = New DateTime(Math.Max(mDateCurent.Ticks, mDateMax.Ticks))

                                                                newRow.Item("Program") = row.Item("Program")
                                                                newRow.Item("BuyingRtg") = row.Item("BuyingRtg")
                                                                newRow.Item("BuyingGRP") = row.Item("BuyingGRP")
                                                                newRow.Item("Rtg") = row.Item("Rtg")
                                                                newRow.Item("TRP") = row.Item("TRP")

                                                                newRow.Item("SpotCode") = parts(1)
                                                                'need to add campaign code to read elements
                                                                newRow.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, parts(1))
                                                                newRow.Item("SpotDuration") = 30
                                                                newRow.Item("Notes") = Functii.IsNull(row.Item("Notes"), "") & " " & mStr
                                                                newRow.Item("status") = row.Item("status")

                                                                mDTmediaplan.Rows.Add(newRow)

                                                                Dim myresult = CheckSpotCode(arSpotList, parts(1))
                                                                If myresult.Value Is Nothing Then
                                                                    Dim k1 As clsSpotList = New clsSpotList(Functii.IsNull(newRow.Item("SpotName"), ""), Functii.IsNull(newRow.Item("SpotDuration"), "0"), Functii.IsNull(newRow.Item("SpotCode"), ""), "", "", False, 0, "", False, 0, "")
                                                                    mNewSpotIndex += 1
                                                                    arSpotList.Add(mNewSpotIndex, k1)
                                                                End If
                                                            Next
                                                        Else
                                                            row.Item("hasissues") = True
                                                            row.Item("issues") &= String.Format("'{0}' - wrong format; ", mStr)
                                                        End If
                                                    Else
                                                        row.Item("hasissues") = True
                                                        row.Item("issues") &= String.Format("'{0}' - wrong format; ", mStr)
                                                    End If
                                                Else
                                                    row.Item("hasissues") = True
                                                    row.Item("issues") &= String.Format("'{0}' - wrong format; ", mStr)
                                                End If
                                            Else
                                                row.Item("hasissues") = True
                                                row.Item("issues") &= String.Format("'{0}' - wrong format; ", mStr)
                                            End If
                                        Else
                                            'get number from from spotcode
                                            Dim nr As String = ""
                                            ' The all-numeric mode applies only when no day cell
                                            ' in the whole grid was text. Here each cell is a
                                            ' count for the default code "A": a cell "2" adds two
                                            ' rows with the code "A".
                                            If mNrSpotText = 0 And mNrSpotNum > 0 Then
                                                x = "A"
                                                nr = mStr
                                                ' A value that is not an integer, such as "2.5",
                                                ' makes Convert.ToInt32 throw. The Catch below flags
                                                ' the staging row.
                                                For ii = 1 To Convert.ToInt32(nr)
                                                    Dim newRow As DataRow = mDTmediaplan.NewRow
                                                    k += 1
                                                    newRow.Item("id") = k
                                                    newRow.Item("hasissues") = row.Item("hasissues")

                                                    newRow.Item("StartTime_orig") = row.Item("StartTime")
                                                    newRow.Item("StartTime_orig_Frm") = Functii.HMToFrm(row.Item("StartTime"), ":")
                                                    newRow.Item("EndTime_orig") = row.Item("EndTime")
                                                    newRow.Item("EndTime_orig_Frm") = Functii.HMToFrm(row.Item("EndTime"), ":")

                                                    mHM = row.Item("StartTime")
                                                    newRow.Item("StartTime") = mHM
                                                    newRow.Item("StartTime_Frm") = Functii.HMToFrm(mHM, ":")
                                                    mHM = row.Item("EndTime")
                                                    newRow.Item("EndTime") = mHM
                                                    newRow.Item("EndTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                    mDateCurent = FunctiiConvertMediaPlan.ParseDate01(lDateCols(col))

                                                    newRow.Item("Date_orig") = mDateCurent
                                                    newRow.Item("Date_orig_Ticks") = mDateCurent.Ticks
                                                    newRow.Item("Date") = mDateCurent
                                                    newRow.Item("Date_Ticks") = mDateCurent.Ticks

                                                    mDateMin = New DateTime(Math.Min(mDateCurent.Ticks, mDateMin.Ticks))
                                                    mDateMax = New DateTime(Math.Max(mDateCurent.Ticks, mDateMax.Ticks))

                                                    newRow.Item("Program") = row.Item("Program")
                                                    newRow.Item("BuyingRtg") = row.Item("BuyingRtg")
                                                    newRow.Item("BuyingGRP") = row.Item("BuyingGRP")
                                                    newRow.Item("Rtg") = row.Item("Rtg")
                                                    newRow.Item("TRP") = row.Item("TRP")

                                                    newRow.Item("SpotCode") = x
                                                    'need to add campaign code to read elements
                                                    newRow.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, x)
                                                    newRow.Item("SpotDuration") = 30
                                                    ' In this mode the notes get the generated code, not
                                                    ' the cell text.
                                                    newRow.Item("Notes") = Functii.IsNull(row.Item("Notes"), "") & " " & x
                                                    newRow.Item("status") = row.Item("status")

                                                    mDTmediaplan.Rows.Add(newRow)

                                                    Dim myresult = CheckSpotCode(arSpotList, x)
                                                    If myresult.Value Is Nothing Then
                                                        Dim k1 As clsSpotList = New clsSpotList(Functii.IsNull(newRow.Item("SpotName"), ""), Functii.IsNull(newRow.Item("SpotDuration"), "0"), Functii.IsNull(newRow.Item("SpotCode"), ""), "", "", False, 0, "", False, 0, "")
                                                        mNewSpotIndex += 1
                                                        arSpotList.Add(mNewSpotIndex, k1)
                                                    End If

                                                Next 'for ii = 1 To nr
                                            Else
                                                ' For mixed text, GetNrFromSpCode returns a count
                                                ' taken from the cell text. An empty return means
                                                ' the cell holds no count.
                                                nr = GetNrFromSpCode(mStr)
                                                If nr <> "" Then
                                                    ' The rest of the cell after as many characters as
                                                    ' the returned count has becomes the code. If it
                                                    ' returns "2" for "2X", two rows with the code "X"
                                                    ' are added.
                                                    x = mStr.Substring(nr.Length)
                                                    If x = "" Then
                                                        ' A cell that is only a number in this mode, for
                                                        ' example "4", leaves nothing after the count, so
                                                        ' the fixed code "COD" is used.
                                                        x = "COD"
                                                    End If
                                                    For ii = 1 To Convert.ToInt32(nr)
                                                        Dim newRow As DataRow = mDTmediaplan.NewRow
                                                        k += 1
                                                        newRow.Item("id") = k
                                                        newRow.Item("hasissues") = row.Item("hasissues")

                                                        newRow.Item("StartTime_orig") = row.Item("StartTime")
                                                        newRow.Item("StartTime_orig_Frm") = Functii.HMToFrm(row.Item("StartTime"), ":")
                                                        newRow.Item("EndTime_orig") = row.Item("EndTime")
                                                        newRow.Item("EndTime_orig_Frm") = Functii.HMToFrm(row.Item("EndTime"), ":")

                                                        mHM = row.Item("StartTime")
                                                        newRow.Item("StartTime") = mHM
                                                        newRow.Item("StartTime_Frm") = Functii.HMToFrm(mHM, ":")
                                                        mHM = row.Item("EndTime")
                                                        newRow.Item("EndTime") = mHM
                                                        newRow.Item("EndTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                        mDateCurent = FunctiiConvertMediaPlan.ParseDate01(lDateCols(col))

                                                        newRow.Item("Date_orig") = mDateCurent
                                                        newRow.Item("Date_orig_Ticks") = mDateCurent.Ticks
                                                        newRow.Item("Date") = mDateCurent
                                                        newRow.Item("Date_Ticks") = mDateCurent.Ticks

                                                        mDateMin = New DateTime(Math.Min(mDateCurent.Ticks, mDateMin.Ticks))
                                                        mDateMax = New DateTime(Math.Max(mDateCurent.Ticks, mDateMax.Ticks))

                                                        newRow.Item("Program") = row.Item("Program")
                                                        newRow.Item("BuyingRtg") = row.Item("BuyingRtg")
                                                        newRow.Item("BuyingGRP") = row.Item("BuyingGRP")
                                                        newRow.Item("Rtg") = row.Item("Rtg")
                                                        newRow.Item("TRP") = row.Item("TRP")

                                                        newRow.Item("SpotCode") = x
                                                        'need to add campaign code to read elements
                                                        newRow.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, x)
                                                        newRow.Item("SpotDuration") = 30
                                                        newRow.Item("Notes") = Functii.IsNull(row.Item("Notes"), "") & " " & mStr
                                                        newRow.Item("status") = row.Item("status")

                                                        mDTmediaplan.Rows.Add(newRow)

                                                        Dim myresult = CheckSpotCode(arSpotList, x)
                                                        If myresult.Value Is Nothing Then
                                                            Dim k1 As clsSpotList = New clsSpotList(Functii.IsNull(newRow.Item("SpotName"), ""), Functii.IsNull(newRow.Item("SpotDuration"), "0"), Functii.IsNull(newRow.Item("SpotCode"), ""), "", "", False, 0, "", False, 0, "")
                                                            mNewSpotIndex += 1
                                                            arSpotList.Add(mNewSpotIndex, k1)
                                                        End If

                                                    Next
                                                Else
                                                    'insert data 1 time without spot code
                                                    Dim newRow As DataRow = mDTmediaplan.NewRow
                                                    ' With no count found, exactly one row is added, and
                                                    ' the whole cell text is its spot code.
                                                    k += 1
                                                    newRow.Item("id") = k
                                                    newRow.Item("hasissues") = row.Item("hasissues")

                                                    newRow.Item("StartTime_orig") = row.Item("StartTime")
                                                    newRow.Item("StartTime_orig_Frm") = Functii.HMToFrm(row.Item("StartTime"), ":")
                                                    newRow.Item("EndTime_orig") = row.Item("EndTime")
                                                    newRow.Item("EndTime_orig_Frm") = Functii.HMToFrm(row.Item("EndTime"), ":")

                                                    mHM = row.Item("StartTime")
                                                    newRow.Item("StartTime") = mHM
                                                    newRow.Item("StartTime_Frm") = Functii.HMToFrm(mHM, ":")
                                                    mHM = row.Item("EndTime")
                                                    newRow.Item("EndTime") = mHM
                                                    newRow.Item("EndTime_Frm") = Functii.HMToFrm(mHM, ":")

                                                    mDateCurent = FunctiiConvertMediaPlan.ParseDate01(lDateCols(col))

                                                    newRow.Item("Date_orig") = mDateCurent
                                                    newRow.Item("Date_orig_Ticks") = mDateCurent.Ticks
                                                    newRow.Item("Date") = mDateCurent
                                                    newRow.Item("Date_Ticks") = mDateCurent.Ticks

                                                    mDateMin = New DateTime(Math.Min(mDateCurent.Ticks, mDateMin.Ticks))
                                                    mDateMax = New DateTime(Math.Max(mDateCurent.Ticks, mDateMax.Ticks))

                                                    newRow.Item("Program") = row.Item("Program")
                                                    newRow.Item("BuyingRtg") = row.Item("BuyingRtg")
                                                    newRow.Item("BuyingGRP") = row.Item("BuyingGRP")
                                                    newRow.Item("Rtg") = row.Item("Rtg")
                                                    newRow.Item("TRP") = row.Item("TRP")

                                                    newRow.Item("SpotCode") = mStr
                                                    'need to add campaign code to read elements
                                                    newRow.Item("SpotName") = String.Format("{0} {1}", UcSelectCampaign.DisplayText.Trim, mStr)
                                                    newRow.Item("SpotDuration") = 30
                                                    ' Here the notes do not get the cell text, because
                                                    ' the cell text is already the spot code.
                                                    newRow.Item("Notes") = Functii.IsNull(row.Item("Notes"), "")
                                                    newRow.Item("status") = row.Item("status")

                                                    mDTmediaplan.Rows.Add(newRow)

                                                    Dim myresult = CheckSpotCode(arSpotList, mStr)
                                                    If myresult.Value Is Nothing Then
                                                        Dim k1 As clsSpotList = New clsSpotList(Functii.IsNull(newRow.Item("SpotName"), ""), Functii.IsNull(newRow.Item("SpotDuration"), "0"), Functii.IsNull(newRow.Item("SpotCode"), ""), "", "", False, 0, "", False, 0, "")
                                                        mNewSpotIndex += 1
                                                        arSpotList.Add(mNewSpotIndex, k1)
                                                    End If

                                                End If

                                            End If 'numeric

                                        End If
                                    End If

                                Catch ex As Exception
                                    ' The full exception text is added to the staging row's
                                    ' issues, and the loop goes on with the next day column.
                                    row.Item("hasissues") = True
                                    row.Item("issues") &= String.Format("Error: {0}; ", ex.ToString)
                                End Try
                                ' Checked after every cell, so a flag set during expansion also
                                ' marks the result as failed.
                                If mExistError = False Then
                                    mExistError = row.Item("hasissues")
                                End If
                            Next
                        Next

                    End If

                    ' A flagged row from either pass puts a red warning in front of the whole
                    ' message. It is joined with "| " and not with the usual " | ".
                    If mExistError Then
                        wrkResults.HasError = True
                        wrkResults.Message = String.Format("<span style=""color:#F00;"">There are errors in field's values!</span>| {0}", wrkResults.Message)
                    End If
                    '################################################################end analyze spot codes and append the rows to dtPreview#########################################################################################################################
                    Functii.SetWaitDialogCaption("extract spots...")
                    '########################################
                    'add spots using the list
                    mNrRec = 0
                    ' Zero when the second pass was skipped. In that case the loop does not run,
                    ' so the progress division is never reached with a zero count.
                    mNrReadRecords = arSpotList.Count
                    For Each Kvp In arSpotList
                        mNrRec += 1
                        Functii.SetProgressWaitDialog((mNrRec * 100) / mNrReadRecords)
                        Dim newRow As DataRow = mDSspots.Tables("wrkSpots").NewRow
                        myid += 1
                        ' Sequential ID as text. When the code list already has this code, the ID
                        ' is replaced below by the ID from that list.
                        newRow.Item("SpID") = myid.ToString
                        newRow.Item("hasissues") = False
                        newRow.Item("SpCode") = Kvp.Value.Code
                        newRow.Item("SpName") = Kvp.Value.Name
                        newRow.Item("SpDuration") = Kvp.Value.Duration
                        ' The _old columns start as copies of the current name and duration.
                        newRow.Item("SpName_old") = newRow.Item("SpName")
                        newRow.Item("SpDuration_old") = newRow.Item("SpDuration")
                        newRow.Item("SpecialType") = 0
                        newRow.Item("SpIgnLg") = False
                        ' Every new spot gets the default spot type and PACID. The special type,
                        ' ignore flag and category start blank.
                        newRow.Item("SpTypeID") = mDefaSpTypeID
                        newRow.Item("PACID") = mDefaPACID
                        newRow.Item("as_cat_ID") = ""

                        'Check for existence of CTR.Broadcast.AttList.Id associated code.
                        If mCtrHaveAttSpots Then
                            ' Filters the code list by this spot's code. Single quotes are doubled
                            ' for the RowFilter literal, so the code O'K becomes 'O''K'.
                            mDSspotlistCtr.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", Replace(Kvp.Value.Code, "'", "''"))
                            ' A code that is not listed yet is added, with the arSpotList key as
                            ' its ID and the source marked as "New". Codes already listed are left
                            ' as they are.
                            If mDSspotlistCtr.Tables(0).DefaultView.Count = 0 Then
                                Dim dr As DataRow = mDSspotlistCtr.Tables(0).NewRow
                                dr("ID") = Kvp.Key
                                dr("mp_spotname") = String.Format("{0} [{1}] [{2}]", Kvp.Value.Name, Kvp.Value.Duration, Kvp.Value.Code)
                                dr("mp_spotduration") = Kvp.Value.Duration
                                dr("mp_spotcode") = Kvp.Value.Code
                                dr("mp_broadcast_id") = Kvp.Value.broadcast_id
                                dr("sursa") = "New"
                                mDSspotlistCtr.Tables(0).Rows.Add(dr)
                                ' AcceptChanges right after each add marks the new row as
                                ' unchanged in the table.
                                mDSspotlistCtr.Tables(0).AcceptChanges()
                            End If

                            ' The same filter is applied again so that it also finds a row added
                            ' just above. The first match then gives the spot its ID and
                            ' broadcast_id.
                            mDSspotlistCtr.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", Replace(Kvp.Value.Code, "'", "''"))
                            If mDSspotlistCtr.Tables(0).DefaultView.Count > 0 Then
                                newRow.Item("SpID") = mDSspotlistCtr.Tables(0).DefaultView(0).Item("ID")
                                newRow.Item("broadcast_id") = mDSspotlistCtr.Tables(0).DefaultView(0).Item("mp_broadcast_id")
                                ' Keeps the matching ID on the list entry as well. A null ID
                                ' becomes -1.
                                Kvp.Value.ID = Functii.IsNull(mDSspotlistCtr.Tables(0).DefaultView(0).Item("ID"), -1)
                            End If
                            ' The filter is cleared so that the next code, and any grid bound to
                            ' the default view, sees the full list.
                            mDSspotlistCtr.Tables(0).DefaultView.RowFilter = ""
                        Else
                            ' When the contract has no attached spots, a code list row is added
                            ' for every distinct spot, with no check for an existing code.
                            Dim dr As DataRow = mDSspotlistCtr.Tables(0).NewRow
                            dr("ID") = Kvp.Key
                            dr("mp_spotname") = String.Format("{0} [{1}] [{2}]", Kvp.Value.Name, Kvp.Value.Duration, Kvp.Value.Code)
                            dr("mp_spotduration") = Kvp.Value.Duration
                            dr("mp_spotcode") = Kvp.Value.Code
                            dr("mp_broadcast_id") = Kvp.Value.broadcast_id
                            dr("sursa") = "New"
                            mDSspotlistCtr.Tables(0).Rows.Add(dr)
                            mDSspotlistCtr.Tables(0).AcceptChanges()
                        End If
                        ' The spot row is added only after its SpID and broadcast_id may have been
                        ' taken from the code list.
                        mDSspots.Tables("wrkSpots").Rows.Add(newRow)
                    Next

                End If
            End If
            ' Runs after a normal read and when no columns could be mapped, but not when an
            ' exception reaches the Catch below.
            Update_spid()
        Catch ex As Exception
            ' Any exception left unhandled above marks the result as failed and is shown in an
            ' error box. Rows and spots added before the failure stay in the tables.
            wrkResults.HasError = True
            MyErrorBox(ex, 0)
        Finally
            ' Clears the filter again in case an exception happened while a spot code filter was
            ' applied.
            If Functii.IsDatasetUsableAndTableIndex(mDSspotlistCtr, 0) Then
                mDSspotlistCtr.Tables(0).DefaultView.RowFilter = ""
            End If
            Functii.CloseWaitDialog()
        End Try

        ' The result holds HasError and the joined HTML message. The caller reads the preview rows
        ' and the spot lists from the class fields set above.
        Return wrkResults
    End Function

End Class
