' Converts the active worksheet of SpreadsheetControl1, a media plan laid out as one row per time
' slot with one column per day, into three tables. mDTmp holds one row per visible sheet row.
' mDTmpl holds one row per spot airing. mDTspots holds one row per distinct spot code. WorkOnGrid
' first resets the tables, then locates the header and date columns either from the file or from
' the template settings in mDTsettings. It checks required fields, reads each visible row field by
' field while collecting issues in the row, and then expands each day cell into airings. Problems
' are reported through a clsWizardResults whose Message is built from HTML-style segments joined
' by " | ".
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports MyLibUtils.MyMsgBox
Imports DevExpress.Office.Utils

Partial Public Class ucConvertMPGridToList
    Inherits XtraUserControl


    ''' <summary>
    ''' m1stColDate is the 1-based worksheet column of the first day column, since every loop starts
    ''' at m1stColDate - 1. In template mode the argument is ignored and the value comes from the
    ''' settings.
    ''' </summary>
    Private Function WorkOnGrid(Optional m1stColDate As Integer = -1) As clsWizardResults

        Dim iResults As New clsWizardResults
        ' Message starts empty so that each later segment can decide whether it needs a " | "
        ' separator in front of it.
        iResults.Message = ""

        Try

            ' The three tables are rebuilt on every call, so rows and ids from an earlier
            ' conversion never mix with this one. The day columns of mDTmp are added further down,
            ' after the range is known.
            mDTmp = Init_mDTmediaplan_Grid()
            mDTmpl = Init_mDTmediaplanList()
            mDTspots = Init_mDTspots()

            ' In template mode vDate is the date of the first day column, and each following
            ' column is one day later. Without the template the dates come from the sheet's header
            ' row instead.
            Dim vDate As Date = txtDateStart.DateTime
            ' dicCols maps a lower-case field name to a 1-based column number, which is why every
            ' cell read below subtracts 1.
            Dim dicCols As New Dictionary(Of String, Integer)
            Dim mHeaders As New List(Of String)
            If chkUseTemplate.Checked Then
                ' Template mode takes the first day column from the Date1st setting in row 0 of
                ' mDTsettings, which overrides the argument.
                m1stColDate = mDTsettings.Rows(0)("Date1st")
            End If

            ' The two GetColsFromFile overloads fill mHeaders and dicCols from the file or from
            ' the settings. If they return False, nothing else runs and iResults comes back with
            ' HasError False, an empty Message and empty tables.
            Dim isOK As Boolean = False
            If Not chkUseTemplate.Checked Then
                isOK = GetColsFromFile(m1stColDate, mHeaders, dicCols)
            Else
                isOK = GetColsFromFile(mDTsettings, mHeaders, dicCols)
            End If

            If isOK Then
                Dim mColsDate As New List(Of String)

                Dim HasOptional As Boolean = False
                Dim HasMandatory As Boolean = False
                Dim strOptional As String = "<b>Optional fields missing:</b> "
                Dim strMandatory As String = "<b>Mandatory fields missing:</b> "
                ' dicFields pairs each expected field name with True when the field is mandatory.
                ' The Contains test below is a case-sensitive match against the names in mHeaders.
                Dim dicFields As Dictionary(Of String, Boolean) = FunctiiData.Init_MPfields(chkUseTemplate.Checked, 0)


                ' A missing mandatory field sets HasError, and that skips the whole sheet reading
                ' further down. A missing optional field only adds its name to the message. For
                ' example, if StartTime were mandatory and Notes optional and both were absent,
                ' the Message would read "<b>Mandatory fields missing:</b> StartTime; |
                ' <b>Optional fields missing:</b> Notes; ".
                For Each MyKey As KeyValuePair(Of String, Boolean) In dicFields
                    If mHeaders.Contains(MyKey.Key) Then
                    Else
                        If MyKey.Value Then
                            iResults.HasError = True
                            strMandatory += String.Format("{0}; ", MyKey.Key)
                            HasMandatory = True
                        Else
                            strOptional += String.Format("{0}; ", MyKey.Key)
                            HasOptional = True
                        End If
                    End If
                Next
                ' The mandatory segment is appended before the optional one, so when both appear
                ' it always comes first.
                If HasMandatory Then
                    If iResults.Message = "" Then
                        iResults.Message &= String.Format("{0}{1}", "", strMandatory)
                    Else
                        iResults.Message &= String.Format("{0}{1}", " | ", strMandatory)
                    End If
                End If
                If HasOptional Then
                    If iResults.Message = "" Then
                        iResults.Message &= String.Format("{0}{1}", "", strOptional)
                    Else
                        iResults.Message &= String.Format("{0}{1}", " | ", strOptional)
                    End If
                End If

                Dim hasError As Boolean = False
                If Not iResults.HasError Then
                    ' The sheet read is always the active worksheet. Without the template the used
                    ' range of that sheet is taken. With the template the Range setting decides
                    ' which cells are read.
                    Dim xWS As Worksheet = SpreadsheetControl1.ActiveWorksheet
                    Dim xCellRange As CellRange = Nothing
                    If Not chkUseTemplate.Checked Then
                        xCellRange = xWS.GetUsedRange
                    Else
                        ' Range holds four integers separated by ";" in the order top row; left
                        ' column; bottom row; right column, all zero-based. They are reordered
                        ' here into FromLTRB's left, top, right, bottom. For example, "1;0;20;15"
                        ' selects rows 1 to 20 and columns 0 to 15. A part that is not an integer
                        ' makes Convert.ToInt32 throw into the outer Catch. Any count of parts
                        ' other than four leaves xCellRange as Nothing.
                        Dim strRange As String = Convert.ToString(mDTsettings.Rows(0)("Range"))
                        If Not IsDBNullOrNothingOrEmpty(strRange) Then
                            Dim mySeparator(0) As String
                            mySeparator(0) = ";"
                            Dim myStr As String() = strRange.Split(mySeparator, StringSplitOptions.None)
                            If myStr.Length = 4 Then
                                xCellRange = xWS.Range.FromLTRB(Convert.ToInt32(myStr(1).Trim), Convert.ToInt32(myStr(0).Trim), Convert.ToInt32(myStr(3).Trim), Convert.ToInt32(myStr(2).Trim))
                            End If
                        End If
                    End If

                    ' A missing or malformed Range ends the method here with an error segment
                    ' appended. The tables have their base columns but no rows at this point.
                    If xCellRange Is Nothing Then
                        iResults.HasError = True
                        iResults.Message = If(iResults.Message = "", "", iResults.Message & " | ") & "<b>Range setting is missing or invalid.</b>"
                        Return iResults
                    End If
                    ' RowCount and ColumnCount are kept as Object, so the index arithmetic on the
                    ' next lines is done late-bound. lastCell is the bottom-right cell of the
                    ' range.
                    Dim vNRows As Object = xCellRange.RowCount
                    Dim vNCols As Object = xCellRange.ColumnCount

                    Dim firstCell As Cell = xCellRange(0, 0)
                    Dim lastCell As Cell = xCellRange(vNRows - 1, vNCols - 1)
                    ' The row bounds end up half-open, covering rowIndex1 up to rowIndex2 - 1, in
                    ' absolute sheet rows. With the template, a range covering rows 1 to 20 gives
                    ' rowIndex1 = 1 and rowIndex2 = 21. Without it, row 0 is taken as the header
                    ' row and the data rows run from 1 to RowCount - 1, which assumes that the
                    ' used range starts at the top of the sheet.
                    Dim rowIndex1 As Integer = 0
                    If chkUseTemplate.Checked Then
                        rowIndex1 = firstCell.RowIndex
                    Else
                        rowIndex1 = 1
                    End If
                    Dim rowIndex2 As Integer = 0
                    Dim colIndex2 As Integer = 0
                    If chkUseTemplate.Checked Then
                        rowIndex2 = lastCell.RowIndex + 1
                        colIndex2 = lastCell.ColumnIndex + 1
                    Else
                        rowIndex2 = xCellRange.RowCount
                        colIndex2 = xCellRange.ColumnCount
                    End If

                    ' Each day column of mDTmp is named "M/D/YYYY" without zero padding. The same
                    ' name is rebuilt for every row below, so the two constructions must stay
                    ' identical. With m1stColDate = 8, sheet column index 7 gets vDate itself and
                    ' index 8 gets vDate plus one day. If two columns produce the same date,
                    ' Columns.Add throws a DuplicateNameException into the outer Catch.
                    If chkUseTemplate.Checked Then
                        For iCol As Integer = m1stColDate - 1 To colIndex2 - 1
                            Dim colDate As Date = vDate.AddDays(iCol - (m1stColDate - 1))
                            Dim colName As String = String.Format("{0}/{1}/{2}", colDate.Month, colDate.Day, colDate.Year)
                            mDTmp.Columns.Add(colName, Type.GetType("System.String"))
                            mColsDate.Add(colName)
                        Next
                    Else
                        ' Without the template the dates are read from the header cells in row 0
                        ' of those same columns.
                        For iCol As Integer = m1stColDate - 1 To colIndex2 - 1
                            Dim colDate As Date = xWS.Cells(0, iCol).Value.DateTimeValue
                            Dim colName As String = String.Format("{0}/{1}/{2}", colDate.Month, colDate.Day, colDate.Year)
                            mDTmp.Columns.Add(colName, Type.GetType("System.String"))
                            mColsDate.Add(colName)
                        Next
                    End If

                    ' Hidden sheet rows are skipped, not converted. They are counted and listed by
                    ' their 1-based sheet row number for the message.
                    Dim nRowsHidden As Integer = 0
                    Dim strRowsHidden As String = ""

                    For iRow As Integer = rowIndex1 To rowIndex2 - 1
                        Dim currCell As Cell = xWS.Cells(iRow, 0)
                        If xWS.Rows(currCell.RowIndex).Visible Then
                            Dim myRow As DataRow = mDTmp.NewRow
                            myRow("hasissues") = False
                            myRow("issues") = ""
                            myRow("errors") = ""
                            ' id is the 1-based sheet row number, so issues can be traced back to
                            ' the sheet. Skipped hidden rows leave gaps in the sequence.
                            myRow("id") = iRow + 1
                            ' The field names are lower-cased to match the keys in dicCols.
                            ' DataRow's name lookup is case-insensitive when no exact match
                            ' exists, so "starttime" still resolves to the StartTime column.
                            ' StartTime is read without a ContainsKey check, so a missing entry
                            ' throws and ends in the outer Catch.
                            Dim strCol As String = "StartTime".ToLower
                            If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsDateTime Then
                                    Try
                                        Dim currDate As Date = xWS.Cells(iRow, dicCols(strCol) - 1).Value.DateTimeValue
                                        ' A date or time cell is turned into zero-padded hours and
                                        ' minutes, so 9:05 becomes "09:05". A text cell is stored
                                        ' exactly as typed, with no validation.
                                        myRow(strCol) = String.Format("{0}:{1}", currDate.Hour.ToString.PadLeft(2, "0"), currDate.Minute.ToString.PadLeft(2, "0"))
                                    Catch ex As Exception
                                        myRow("hasissues") = True
                                        ' issues and errors collect "; "-terminated entries. Every
                                        ' problem in the row is appended instead of stopping at
                                        ' the first one, and errors also keeps the full exception
                                        ' text.
                                        myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                        myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                    End Try
                                ElseIf xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsText Then
                                    Dim str As String = xWS.Cells(iRow, dicCols(strCol) - 1).Value.TextValue
                                    myRow(strCol) = str
                                Else
                                    myRow("hasissues") = True
                                    myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                End If
                            Else
                                myRow("hasissues") = True
                                myRow("issues") += String.Format("'{0}' - mandatory; ", strCol)
                            End If

                            ' When an EndTime column exists it follows the same rules as
                            ' StartTime, except that an empty cell is reported as a missing
                            ' EndTime.
                            strCol = "EndTime".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsDateTime Then
                                        Try
                                            Dim currDate As Date = xWS.Cells(iRow, dicCols(strCol) - 1).Value.DateTimeValue
                                            myRow(strCol) = String.Format("{0}:{1}", currDate.Hour.ToString.PadLeft(2, "0"), currDate.Minute.ToString.PadLeft(2, "0"))
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    ElseIf xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsText Then
                                        Dim str As String = xWS.Cells(iRow, dicCols(strCol) - 1).Value.TextValue
                                        myRow(strCol) = str
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                Else
                                    myRow("hasissues") = True
                                    myRow("issues") += String.Format("'{0}' - missing EndTime; ", strCol)
                                End If
                            Else
                                ' Without an EndTime column, EndTime is derived from StartTime.
                                ' ProgDuration from the settings is multiplied by 60 * 25 and
                                ' added to the result of HMToFrm, and FrmToHM turns the sum back
                                ' into text. A ProgDuration of 30, for example, adds 45000. Any
                                ' exception raised here flags the row instead of aborting the
                                ' conversion.
                                Try
                                    Dim iMin As Object = HMToFrm(myRow("StartTime"), ":")
                                    iMin += mDTsettings.Rows(0)("ProgDuration") * 60 * 25
                                    myRow(strCol) = FrmToHM(iMin)
                                Catch ex As Exception
                                    myRow("hasissues") = True
                                    myRow("issues") += String.Format("'{0}' - error adding program minutes; ", strCol)
                                End Try
                            End If

                            ' Program accepts only text cells, and an empty cell is stored as "".
                            ' If the column is absent the field keeps the table's default value.
                            strCol = "Program".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsText Then
                                        Try
                                            myRow(strCol) = xWS.Cells(iRow, dicCols(strCol) - 1).Value.TextValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' - Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                Else
                                    myRow(strCol) = ""
                                End If
                            End If

                            ' BuyingRtg, BuyingGRP, Rtg and TRP all follow this pattern. Only
                            ' numeric cells are accepted, and they are stored as NumericValue. A
                            ' number typed as text is flagged as wrong format. An empty cell is
                            ' not flagged; the field simply keeps its default.
                            strCol = "BuyingRtg".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsNumeric Then
                                        Try
                                            myRow(strCol) = xWS.Cells(iRow, dicCols(strCol) - 1).Value.NumericValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                End If
                            End If
                            strCol = "BuyingGRP".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsNumeric Then
                                        Try
                                            myRow(strCol) = xWS.Cells(iRow, dicCols(strCol) - 1).Value.NumericValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                End If
                            End If
                            strCol = "Rtg".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsNumeric Then
                                        Try
                                            myRow(strCol) = xWS.Cells(iRow, dicCols(strCol) - 1).Value.NumericValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                End If
                            End If
                            strCol = "TRP".ToLower
                            If dicCols.ContainsKey(strCol) Then
                                If Not xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsEmpty Then
                                    If xWS.Cells(iRow, dicCols(strCol) - 1).Value.IsNumeric Then
                                        Try
                                            myRow(strCol) = xWS.Cells(iRow, dicCols(strCol) - 1).Value.NumericValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", strCol)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", strCol, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", strCol)
                                    End If
                                End If
                            End If
                            strCol = "Notes".ToLower
                            ' Notes is read through GetTextValue with the same row, column map and
                            ' sheet, so its rules are kept in that helper.
                            GetTextValue(strCol, myRow, dicCols, xWS, iRow)

                            ' The column name is rebuilt here exactly as it was when the columns
                            ' were created, so that it matches an existing mDTmp column. A day
                            ' cell must hold text. A spot count entered as a plain number, such as
                            ' 2, is flagged as wrong format. An empty cell becomes "".
                            For iCol As Integer = m1stColDate - 1 To colIndex2 - 1
                                Dim colDate As Date
                                Dim colName As String
                                If chkUseTemplate.Checked Then
                                    colDate = vDate.AddDays(iCol - (m1stColDate - 1))
                                    colName = String.Format("{0}/{1}/{2}", colDate.Month, colDate.Day, colDate.Year)
                                Else
                                    colDate = xWS.Cells(0, iCol).Value.DateTimeValue
                                    colName = String.Format("{0}/{1}/{2}", colDate.Month, colDate.Day, colDate.Year)
                                End If
                                If Not xWS.Cells(iRow, iCol).Value.IsEmpty Then
                                    If xWS.Cells(iRow, iCol).Value.IsText Then
                                        Try
                                            myRow(colName) = xWS.Cells(iRow, iCol).Value.TextValue
                                        Catch ex As Exception
                                            myRow("hasissues") = True
                                            myRow("issues") += String.Format("'{0}' - wrong value; ", colName)
                                            myRow("errors") += String.Format("'{0}' -Error: {1}; ", colName, ex.ToString)
                                        End Try
                                    Else
                                        myRow("hasissues") = True
                                        myRow("issues") += String.Format("'{0}' - wrong format; ", colName)
                                    End If
                                Else
                                    myRow(colName) = ""
                                End If
                            Next

                            ' hasError becomes True at the first row with issues and stays True.
                            ' Rows with issues are still added, so that the grid can show them
                            ' together with their issue text.
                            If Not hasError Then hasError = myRow("hasissues")
                            If myRow("hasissues") Then
                                Debug.Print("hasIssues")
                            End If
                            mDTmp.Rows.Add(myRow)
                        Else
                            nRowsHidden += 1
                            strRowsHidden += String.Format("{0}; ", currCell.RowIndex + 1)
                        End If
                    Next

                    ' For example, if sheet rows 5 and 9 are hidden, this appends "<b>Found 2
                    ' hidden rows:</b> 5; 9; ".
                    If nRowsHidden > 0 Then
                        If iResults.Message = "" Then
                            iResults.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", "", nRowsHidden, strRowsHidden)
                        Else
                            iResults.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", " | ", nRowsHidden, strRowsHidden)
                        End If
                    End If


                    ' The red banner is put in front of the whole existing message, separated only
                    ' by "| " without a leading space.
                    If hasError Then
                        iResults.HasError = True
                        iResults.Message = String.Format("<span style=""color:#F00;"">There are errors in file's fields!</span>| {0}", iResults.Message)
                    End If

#Region "Rows by Date"
                    ' Each non-empty day cell becomes spot airings in one of three forms. "A+B"
                    ' gives one airing per non-blank part. "N*CODE" gives N airings of CODE. Any
                    ' other text is taken whole as one code. A cell holding both "+" and "*" is
                    ' flagged. Issues flagged in this region are written to mDTmp rows after
                    ' hasError was taken, so the rows are checked again after the region.
                    Dim currID As Integer = 0

                    ' currID numbers the mDTmpl airings from 1 across every row and day, and
                    ' currID2 numbers the mDTspots rows. newSpots keeps each distinct code once,
                    ' in the order it is first seen, and the comparison is case-sensitive, so "a"
                    ' and "A" count as two spots.
                    Dim currID2 As Integer = 0
                    Dim newSpots As New List(Of String)
                    ' Rows are visited in the order they were added, which is visible sheet order,
                    ' and days in column order, so airing ids run row by row and then day by day.
                    ' Rows already flagged with issues are still expanded.
                    For Each myrowd As DataRow In mDTmp.Rows
                        For iCol As Integer = 0 To mColsDate.Count - 1
                            Dim strSpots As String = IsNull(myrowd(mColsDate(iCol)), "")
                            If strSpots <> "" Then
                                If strSpots.IndexOf("+") <> -1 Then
                                    If strSpots.IndexOf("*") = -1 Then
                                        ' Parts are checked and stored trimmed. "A + B"
                                        ' therefore yields the codes "A" and "B".
                                        Dim mySpots() As String = strSpots.Split("+")
                                        ' Blank parts are skipped without raising an issue, so
                                        ' "A++B" and "A+" give the same airings as "A+B" and "A".
                                        For iSpot As Integer = 0 To mySpots.Length - 1
                                            If mySpots(iSpot).Trim <> "" Then
                                                mySpots(iSpot) = mySpots(iSpot).Trim
                                                Dim newRow As DataRow = mDTmpl.NewRow
                                                currID += 1
                                                newRow("id") = currID
                                                newRow("StartTime") = myrowd("StartTime")
                                                newRow("EndTime") = myrowd("EndTime")
                                                newRow("Program") = myrowd("Program")
                                                newRow("BuyingRtg") = myrowd("BuyingRtg")
                                                newRow("BuyingGRP") = myrowd("BuyingGRP")
                                                newRow("Rtg") = myrowd("Rtg")
                                                newRow("TRP") = myrowd("TRP")
                                                ' The airing date is parsed back from the "M/D/YYYY"
                                                ' column name by ParseDate01, which is why that name
                                                ' format matters.
                                                newRow("Date") = ParseDate01(mColsDate(iCol))
                                                newRow("SpotCode") = mySpots(iSpot)
                                                newRow("SpotName") = String.Format("Spot {0}", mySpots(iSpot))
                                                ' Every airing, and every entry in mDTspots below,
                                                ' gets a fixed duration of 30 and a name formed as
                                                ' "Spot " followed by the code.
                                                newRow("SpotDuration") = 30
                                                ' Split and multiplied airings append the original
                                                ' cell text to the row's notes after a space. Notes
                                                ' "promo" with cell "A+B" therefore gives "promo
                                                ' A+B", and empty notes leave a leading space.
                                                newRow("Notes") = IsNull(myrowd("Notes"), "") & " " & strSpots
                                                mDTmpl.Rows.Add(newRow)
                                                If Not newSpots.Contains(mySpots(iSpot)) Then
                                                    newSpots.Add(mySpots(iSpot))
                                                End If
                                            End If
                                        Next
                                    Else
                                        ' A cell that mixes "+" and "*" produces no airings. Only
                                        ' the issue is recorded.
                                        myrowd("hasissues") = True
                                        myrowd("issues") += String.Format("'{0}' - wrong format; ", strSpots)
                                    End If
                                ElseIf strSpots.IndexOf("*") <> -1 Then
                                    If strSpots.IndexOf("+") = -1 Then
                                        Dim mySpots() As String = strSpots.Split("*")
                                        ' Exactly one "*" is required, and the count must parse as
                                        ' an Integer; surrounding spaces are allowed. "3*A" gives
                                        ' three airings of A. A count of 0 or below runs the loop
                                        ' zero times, so no airing and no issue are produced. The
                                        ' code part is stored trimmed.
                                        If mySpots.Length = 2 Then
                                            mySpots(1) = mySpots(1).Trim
                                            Dim iVal As Integer = 0
                                            If Integer.TryParse(mySpots(0), iVal) Then
                                                ' A count followed by a blank code, such as "3*", is
                                                ' flagged and produces no airings.
                                                If Not IsDBNullOrNothingOrEmpty(mySpots(1)) Then
                                                    For n As Integer = 1 To iVal
                                                        Dim newRow As DataRow = mDTmpl.NewRow
                                                        currID += 1
                                                        newRow("id") = currID
                                                        newRow("StartTime") = myrowd("StartTime")
                                                        newRow("EndTime") = myrowd("EndTime")
                                                        newRow("Program") = myrowd("Program")
                                                        newRow("BuyingRtg") = myrowd("BuyingRtg")
                                                        newRow("BuyingGRP") = myrowd("BuyingGRP")
                                                        newRow("Rtg") = myrowd("Rtg")
                                                        newRow("TRP") = myrowd("TRP")
                                                        newRow("Date") = ParseDate01(mColsDate(iCol))
                                                        newRow("SpotCode") = mySpots(1)
                                                        newRow("SpotName") = String.Format("Spot {0}", mySpots(1))
                                                        newRow("SpotDuration") = 30
                                                        newRow("Notes") = IsNull(myrowd("Notes"), "") & " " & strSpots
                                                        mDTmpl.Rows.Add(newRow)
                                                        If Not newSpots.Contains(mySpots(1)) Then
                                                            newSpots.Add(mySpots(1))
                                                        End If
                                                    Next
                                                Else
                                                    myrowd("hasissues") = True
                                                    myrowd("issues") += String.Format("'{0}' - wrong format; ", strSpots)
                                                End If
                                            Else
                                                ' A count that does not parse as an Integer, such as
                                                ' "x*A", is flagged.
                                                myrowd("hasissues") = True
                                                myrowd("issues") += String.Format("'{0}' - wrong format; ", strSpots)
                                            End If
                                        Else
                                            ' More than one "*", as in "2*A*B", splits into more
                                            ' than two parts and is flagged.
                                            myrowd("hasissues") = True
                                            myrowd("issues") += String.Format("'{0}' - wrong format; ", strSpots)
                                        End If
                                    Else
                                        myrowd("hasissues") = True
                                        myrowd("issues") += String.Format("'{0}' - wrong format; ", strSpots)
                                    End If
                                Else
                                    ' A plain cell is used untrimmed both as the code and for the
                                    ' distinct check. " A" and "A" therefore become separate
                                    ' spots. These airings get the row's notes without the cell
                                    ' text.
                                    Dim newRow As DataRow = mDTmpl.NewRow
                                    currID += 1
                                    newRow("id") = currID
                                    newRow("StartTime") = myrowd("StartTime")
                                    newRow("EndTime") = myrowd("EndTime")
                                    newRow("Program") = myrowd("Program")
                                    newRow("BuyingRtg") = myrowd("BuyingRtg")
                                    newRow("BuyingGRP") = myrowd("BuyingGRP")
                                    newRow("Rtg") = myrowd("Rtg")
                                    newRow("TRP") = myrowd("TRP")
                                    newRow("Date") = ParseDate01(mColsDate(iCol))
                                    newRow("SpotCode") = strSpots
                                    newRow("SpotName") = String.Format("Spot {0}", strSpots)
                                    newRow("SpotDuration") = 30
                                    newRow("Notes") = IsNull(myrowd("Notes"), "")
                                    mDTmpl.Rows.Add(newRow)
                                    If Not newSpots.Contains(strSpots) Then
                                        newSpots.Add(strSpots)
                                    End If
                                End If
                            End If
                        Next
                    Next
                    ' One mDTspots row is built for each distinct code, in first-seen order, and
                    ' starts with no issues.
                    For Each iSpot As String In newSpots
                        Dim newRow As DataRow = mDTspots.NewRow
                        currID2 += 1
                        newRow("id") = currID2
                        newRow("hasissues") = False
                        newRow("SpotCode") = iSpot
                        newRow("SpotName") = String.Format("Spot {0}", iSpot)
                        newRow("SpotDuration") = 30
                        mDTspots.Rows.Add(newRow)
                    Next
                    ' This second pass picks up issues that the spot parsing added after the first
                    ' check. The banner is added only while hasError is still False, so it appears
                    ' at most once in the message.
                    For Each rowChk As DataRow In mDTmp.Rows
                        If Not hasError AndAlso CBool(rowChk("hasissues")) Then
                            hasError = True
                            iResults.HasError = True
                            iResults.Message = String.Format("<span style=""color:#F00;"">There are errors in file's fields!</span>| {0}", iResults.Message)
                        End If
                    Next
#End Region

                End If

            End If

        Catch ex As Exception
            ' After any exception the error box is shown and iResults is returned with HasError
            ' set, and the tables keep whatever rows were added before the failure.
            iResults.HasError = True
            MyErrorBox(ex, 0)
        End Try
        ' When HasError is False and the column checks passed, mDTmp, mDTmpl and mDTspots hold the
        ' converted plan. Message may still carry notes about missing optional fields or hidden
        ' rows.
        Return iResults
    End Function

End Class
