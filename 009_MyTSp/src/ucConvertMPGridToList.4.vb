' Turns the active spreadsheet of a media plan into three data tables: one row per visible sheet
' row (mDTmp), a plan list built from those rows (mDTmpl), and one entry per distinct spot code
' (mDTspots). WorkOnList first checks the header columns against the required field set, then
' parses each visible row field by field, then copies the parsed rows into the list shape and
' collects spot codes. The tables and the template settings in mDTsettings are state shared with
' the rest of the control. Problems are gathered into the returned message rather than thrown,
' except where the outer handler takes over.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports MyTSpLibP
Imports icsDesktopShortcut

Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Gets its result in three passes and reports through a clsWizardResults whose Message is
    ''' HTML-like text, with parts joined by " | ". HasError is set by a missing mandatory column,
    ''' by a missing spot name and spot code column, by any row with issues, or by an exception. Row
    ''' parsing only runs when the header check left HasError False. Rows with issues are still
    ''' added to the tables, so the caller must check HasError before using them.
    ''' </summary>
    Private Function WorkOnList() As clsWizardResults
        Dim ReturnObj As New clsWizardResults
        ReturnObj.Message = ""

        Try

            'init tables
            mDTmp = Init_mDTmediaplan_List()
            ' The three tables are rebuilt on every call, so a second run never appends to the
            ' first run's rows.
            mDTmpl = Init_mDTmediaplanList()
            mDTspots = Init_mDTspots()

            Dim mDSd As Date = txtDateStart.DateTime

            'read columns
            Dim idx As New Dictionary(Of String, Integer)
            ' ValStr gets the header names and idx maps each name to a column position. Both are
            ' filled by GetColsFromFile. Further down, every idx value has 1 subtracted before it
            ' is used as a zero-based column in cSheet.Cells, so idx positions are one-based.
            Dim ValStr As New List(Of String)
            Dim ReadSuccessful As Boolean = False

            ' Without a template the plain overload reads the headers. With a template, the
            ' overload that takes mDTsettings is used, so the template's settings decide where the
            ' columns are.
            If Not chkUseTemplate.Checked Then
                ReadSuccessful = GetColsFromFile(ValStr, idx)
            Else
                ReadSuccessful = GetColsFromFile(mDTsettings, ValStr, idx)
            End If

            ' When the headers cannot be read, nothing else runs, and the caller gets HasError
            ' False with an empty Message.
            If ReadSuccessful Then
                'check fields
                Dim isOptional As Boolean = False
                Dim hasIssues As Boolean = False
                Dim MessageH As String = "<b>Mandatory fields missing:</b> "
                Dim MessageF As String = "<b>Optional fields missing:</b> "

                ' Each entry pairs a field name with a flag: True means mandatory, False means
                ' optional. A missing mandatory field sets HasError and is added to MessageH. A
                ' missing optional field only adds a note to MessageF.
                Dim fStruct As Dictionary(Of String, Boolean) = FunctiiData.Init_MPfields(chkUseTemplate.Checked, 1)

                For Each de As KeyValuePair(Of String, Boolean) In fStruct
                    ' The match is exact and case-sensitive, so the names from Init_MPfields must
                    ' be written the same way as the names GetColsFromFile puts in ValStr (the
                    ' lookups below use lower-case keys).
                    If ValStr.Contains(de.Key) Then
                        'OK
                    Else
                        'missing field
                        If de.Value Then
                            'is mandatory
                            ReturnObj.HasError = True
                            MessageH &= String.Format("{0}; ", de.Key)
                            hasIssues = True
                        Else
                            'optional
                            MessageF &= String.Format("{0}; ", de.Key)
                            isOptional = True
                        End If
                    End If
                Next

                'check spot name or spot code
                Dim isSpotName As Boolean = False
                Dim isSpotCode As Boolean = False

                ' "Spot".ToLower gives "spot" and "Code".ToLower gives "code". The file needs at
                ' least one of these two columns, and only when both are absent is it an error.
                If ValStr.Contains("Spot".ToLower) Then
                    isSpotName = True
                End If
                If ValStr.Contains("Code".ToLower) Then
                    isSpotCode = True
                End If

                If Not (isSpotName Or isSpotCode) Then
                    ReturnObj.HasError = True
                    MessageH &= "Spot Name and Spot Code"
                    hasIssues = True
                End If

                ' The mandatory part goes first and the optional part after it. Each part gets the
                ' " | " separator only when Message already has text, so both missing gives
                ' "<b>Mandatory fields missing:</b> x; | <b>Optional fields missing:</b> y; ".
                If hasIssues Then
                    If ReturnObj.Message = "" Then
                        ReturnObj.Message &= String.Format("{0}{1}", "", MessageH)
                    Else
                        ReturnObj.Message &= String.Format("{0}{1}", " | ", MessageH)
                    End If
                End If

                If isOptional Then
                    If ReturnObj.Message = "" Then
                        ReturnObj.Message &= String.Format("{0}{1}", "", MessageF)
                    Else
                        ReturnObj.Message &= String.Format("{0}{1}", " | ", MessageF)
                    End If
                End If

                Dim hasRowIssues As Boolean = False

                ' Parsing starts only when no mandatory column is missing. Missing optional
                ' columns still allow it.
                If Not ReturnObj.HasError Then

                    'datagrid structure

                    'interogam datagrid
                    Dim cSheet As DevExpress.Spreadsheet.Worksheet = SpreadsheetControl1.ActiveWorksheet
                    Dim rUsed As DevExpress.Spreadsheet.CellRange = Nothing

                    ' Without a template the whole used range is read. With a template, the Range
                    ' setting can narrow it to a fixed block.
                    If Not chkUseTemplate.Checked Then
                        rUsed = cSheet.GetUsedRange()
                    Else
                        'get Range
                        Dim rng As String = Convert.ToString(mDTsettings.Rows(0).Item("Range"))
                        If Not IsDBNullOrNothingOrEmpty(rng) Then
                            'decode range;- format starts at 0
                            'A1:B5 => 0; 0; 4; 1
                            Dim sep(0) As String
                            sep(0) = ";"
                            Dim data() As String = rng.Split(sep, StringSplitOptions.None)
                            If data.Length = 4 Then
                                ' The setting is stored as top row; left column; bottom row; right
                                ' column, all zero-based, and FromLTRB takes left, top, right,
                                ' bottom. For A1:B5 stored as 0;0;4;1 this gives FromLTRB(0, 0, 1,
                                ' 4). A part that is not a whole number makes Convert.ToInt32
                                ' throw, and the outer Catch handles it.
                                rUsed = cSheet.Range.FromLTRB(Convert.ToInt32(data(1).Trim), Convert.ToInt32(data(0).Trim), Convert.ToInt32(data(3).Trim), Convert.ToInt32(data(2).Trim))
                            Else
                                'got with whole table cSheet.UsedRange
                            End If
                        End If
                    End If

                    ' A template's Range that is empty or does not split into exactly four
                    ' parts reads the whole used range.
                    If rUsed Is Nothing Then rUsed = cSheet.GetUsedRange()
                    ' With a template, FromC and ToC are the first and last cells of this range,
                    ' and only their row indexes are used below. The column limits are not used,
                    ' because every field is looked up through idx.
                    Dim RCount = rUsed.RowCount
                    Dim CCount = rUsed.ColumnCount

                    Dim FromC As DevExpress.Spreadsheet.Cell = rUsed(0, 0)
                    Dim ToC As DevExpress.Spreadsheet.Cell = rUsed(RCount - 1, CCount - 1)

                    'read file
                    Dim Rinceput, Rsfarsit, Cinceput, Csfarsit As Integer
                    ' A template's range starts at its own first row, and that row is read as
                    ' data. Without a template, sheet row 0 is skipped as the header row and
                    ' reading starts at row 1.
                    If chkUseTemplate.Checked Then
                        Rinceput = FromC.RowIndex
                    Else
                        Rinceput = 1
                    End If
                    ' Rsfarsit is an exclusive end. A template range ending on row index 9 gives
                    ' 10, so rows up to 9 are read. Without a template it is the used range's row
                    ' count, which equals the last row index plus one when the used range starts
                    ' at row 0.
                    If chkUseTemplate.Checked Then
                        Rsfarsit = ToC.RowIndex + 1
                        Csfarsit = ToC.ColumnIndex + 1
                    Else
                        'complete parsare
                        Rsfarsit = rUsed.RowCount
                        Csfarsit = rUsed.ColumnCount
                    End If

                    ' Hidden rows are counted and listed rather than parsed. A row hidden by a
                    ' filter is therefore left out of every table.
                    Dim NoVisibleRecords As Integer = 0
                    Dim VisibleList As String = ""

                    'parse data
                    For r As Integer = Rinceput To Rsfarsit - 1

                        ' This column-0 cell is only used to get the row index for the visibility
                        ' test and the hidden-row list.
                        Dim cField As DevExpress.Spreadsheet.Cell = cSheet.Cells(r, 0)
                        If cSheet.Rows(cField.RowIndex).Visible Then

                            Dim newRow As DataRow = mDTmp.NewRow
                            newRow.Item("hasissues") = False
                            newRow.Item("issues") = ""
                            newRow.Item("errors") = ""
                            ' The id is the one-based row number shown in the spreadsheet, for
                            ' example 2 when r is 1, so issues can be traced back to the visible
                            ' row.
                            newRow.Item("id") = r + 1

                            'Date
                            Dim FieldName As String = "Date1st".ToLower
                            ' Date1st, StartTime, Length and Code are looked up in idx without
                            ' ContainsKey. When such a column is absent, the lookup throws
                            ' KeyNotFoundException and the outer Catch ends the whole method.
                            If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsDateTime Then
                                    'case 1: date time => normal date
                                    Try
                                        newRow.Item(FieldName) = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.DateTimeValue.ToString("MM/dd/yyyy")
                                    Catch ex As Exception
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                        newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                    End Try
                                Else
                                    'test text value text
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        ' A text date is parsed with the DateFormat and
                                        ' DateSeparator settings into a tick count. A result of 0
                                        ' or below counts as a failed parse. These settings are
                                        ' read from mDTsettings.Rows(0) even when no template is
                                        ' used, so that row must exist.
                                        Dim TmpDeb As Long = FunctiiGen.ParseDate02(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue, mDTsettings.Rows(0).Item("DateFormat"), mDTsettings.Rows(0).Item("DateSeparator"))
                                        If TmpDeb > 0 Then
                                            newRow.Item(FieldName) = New Date(TmpDeb)
                                        Else
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                        End If
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            Else
                                newRow.Item("hasissues") = True
                                newRow.Item("issues") += String.Format("'{0}' - mandatory; ", FieldName)
                            End If

                            'Start Time
                            FieldName = "StartTime".ToLower
                            If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsDateTime Then
                                    Try
                                        Dim tmpDate As Date = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.DateTimeValue
                                        ' Only hour and minute are kept, each padded to two
                                        ' digits, so a cell time of 9:05:40 becomes "09:05".
                                        newRow.Item(FieldName) = $"{tmpDate.Hour.ToString.PadLeft(2, "0"c)}:{tmpDate.Minute.ToString.PadLeft(2, "0"c)}"
                                    Catch ex As Exception
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                        newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                    End Try
                                Else
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        Dim tmp As String = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                        ' A text time is passed to ParseTime02 with the TimeFormat
                                        ' setting, and whatever it returns is stored. This branch
                                        ' raises no issue of its own.
                                        newRow.Item(FieldName) = FunctiiGen.ParseTime02(tmp, mDTsettings.Rows(0).Item("TimeFormat"))
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            Else
                                newRow.Item("hasissues") = True
                                newRow.Item("issues") += String.Format("'{0}' - mandatory; ", FieldName)
                            End If

                            'Spot Duration
                            FieldName = "Length".ToLower
                            If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                    Try
                                        ' Assigning NumericValue to an Integer under Option Strict
                                        ' Off rounds to the nearest even number at .5. So 30 stays
                                        ' 30, 29.5 becomes 30, and 30.5 becomes 30.
                                        Dim tmp As Integer = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue
                                        newRow.Item(FieldName) = tmp
                                    Catch ex As Exception
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                        newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                    End Try
                                Else
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        Try
                                            ' A text length is converted to an Integer and then
                                            ' stored back as a string, so "30" becomes "30". Text
                                            ' such as "30s" makes Convert.ToInt32 throw, and the
                                            ' row is flagged 'wrong value'.
                                            Dim tmp As String = Convert.ToInt32(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue)
                                            newRow.Item(FieldName) = tmp
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; mandatory; ", FieldName)
                                    End If
                                End If
                            Else
                                newRow.Item("hasissues") = True
                                newRow.Item("issues") += String.Format("'{0}' - mandatory; ", FieldName)
                            End If

                            'Spot Code
                            FieldName = "Code".ToLower
                            If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                ' Only a text cell is accepted as the code. A numeric cell such as
                                ' 12345 does not pass the IsText tests and is flagged 'wrong
                                ' format; mandatory'.
                                If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                    Try
                                        Dim tmp As String = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                        newRow.Item(FieldName) = tmp
                                    Catch ex As Exception
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                        newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                    End Try
                                Else
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        Dim tmp As String = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                        newRow.Item(FieldName) = tmp
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; mandatory; ", FieldName)
                                    End If
                                End If
                            Else
                                newRow.Item("hasissues") = True
                                newRow.Item("issues") += String.Format("'{0}' - mandatory; ", FieldName)
                            End If

                            'End Time
                            FieldName = "EndTime".ToLower
                            ' With an EndTime column, it is parsed the same way as StartTime, and
                            ' an empty cell is flagged. Without the column, the end time is worked
                            ' out from StartTime and the ProgDuration setting.
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsDateTime Then
                                        Try
                                            Dim tmpDate As Date = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.DateTimeValue
                                            newRow.Item(FieldName) = $"{tmpDate.Hour.ToString.PadLeft(2, "0"c)}:{tmpDate.Minute.ToString.PadLeft(2, "0"c)}"
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                            Dim tmp As String = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                            newRow.Item(FieldName) = FunctiiGen.ParseTime02(tmp, mDTsettings.Rows(0).Item("TimeFormat"))
                                        Else
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                        End If
                                    End If
                                Else
                                    newRow.Item("hasissues") = True
                                    newRow.Item("issues") += String.Format("'{0}' - missing EndTime; ", FieldName)
                                End If
                            Else
                                'EndTime
                                Try
                                    Dim veris As Object = Functii.HMToFrm(newRow.Item("StartTime"), ":")
                                    ' HMToFrm turns "HH:mm" into a count, ProgDuration × 60 × 25
                                    ' is added to it, and FrmToHM converts the result back. For
                                    ' example, a ProgDuration of 30 adds 45000. Any exception
                                    ' here, including one caused by an unusable StartTime, is
                                    ' recorded as an issue and does not stop the row.
                                    veris += (mDTsettings.Rows(0).Item("ProgDuration") * 60) * 25
                                    newRow.Item(FieldName) = Functii.FrmToHM(veris)
                                Catch ex As Exception
                                    newRow.Item("hasissues") = True
                                    newRow.Item("issues") += String.Format("'{0}' - error adding program minutes; ", FieldName)
                                End Try
                            End If

                            'Spot Name
                            FieldName = "Spot".ToLower
                            ' GetTextValue takes the same arguments for every plain text field.
                            ' The optional text columns below all go through it instead of
                            ' repeating the checks used for Program.
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'Program / Film Name
                            FieldName = "Program".ToLower
                            ' Program is optional. An absent column leaves the field unset, and an
                            ' empty cell stores "", so a blank program is not an issue.
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        Try
                                            newRow.Item(FieldName) = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                Else
                                    newRow.Item(FieldName) = ""
                                End If
                            End If

                            'Buying Rating
                            FieldName = "BuyingRtg".ToLower
                            If idx.ContainsKey(FieldName) Then
                                ' The four numeric columns (BuyingRtg, BuyingGRP, Rtg, TRP) use
                                ' the same rule. An empty cell leaves the field unset without an
                                ' issue. Only a numeric cell is accepted, so a number typed as
                                ' text, such as "1.5", is flagged 'wrong format'.
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                        Try
                                            newRow.Item(FieldName) = Convert.ToDouble(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            End If

                            'Buying GRP
                            FieldName = "BuyingGRP".ToLower
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                        Try
                                            newRow.Item(FieldName) = Convert.ToDouble(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            End If

                            'Rating
                            FieldName = "Rtg".ToLower
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                        Try
                                            newRow.Item(FieldName) = Convert.ToDouble(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            End If

                            'TRP
                            FieldName = "TRP".ToLower
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                        Try
                                            newRow.Item(FieldName) = Convert.ToDouble(cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue)
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' -Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                End If
                            End If

                            'PositionInBreak
                            FieldName = "PositionInBreak".ToLower
                            If idx.ContainsKey(FieldName) Then
                                If Not cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsEmpty Then
                                    If cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsText Then
                                        Try
                                            newRow.Item(FieldName) = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.TextValue
                                            ' CheckPiB validates the stored text. A failure is
                                            ' recorded with the value and the allowed characters,
                                            ' and the value itself is still kept in the row.
                                            If Not CheckPiB(newRow.Item(FieldName)) Then
                                                newRow.Item("hasissues") = True
                                                newRow.Item("issues") += String.Format("'{0}' - wrong value: '{1}' - allowed values: combination of '1', '2', 'u', 'p', '3', 'a'; ", FieldName, newRow.Item(FieldName))
                                            End If
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    ElseIf cSheet.Cells(r, idx.Item(FieldName) - 1).Value.IsNumeric Then
                                        Try
                                            ' A numeric cell is turned into its string form before
                                            ' validation, so 12 is checked as "12".
                                            newRow.Item(FieldName) = cSheet.Cells(r, idx.Item(FieldName) - 1).Value.NumericValue.ToString
                                            If Not CheckPiB(newRow.Item(FieldName)) Then
                                                newRow.Item("hasissues") = True
                                                newRow.Item("issues") += String.Format("'{0}' - wrong value: '{1}' - allowed values: combination of '1', '2', 'u', 'p', '3', 'a'; ", FieldName, newRow.Item(FieldName))
                                            End If
                                        Catch ex As Exception
                                            newRow.Item("hasissues") = True
                                            newRow.Item("issues") += String.Format("'{0}' - wrong value; ", FieldName)
                                            newRow.Item("errors") += String.Format("'{0}' - Error: {1}; ", FieldName, ex.ToString)
                                        End Try
                                    Else
                                        newRow.Item("hasissues") = True
                                        newRow.Item("issues") += String.Format("'{0}' - wrong format; ", FieldName)
                                    End If
                                Else
                                    newRow.Item(FieldName) = ""
                                End If
                            End If

                            'Tail
                            FieldName = "Tail".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'TailNotes
                            FieldName = "TailNotes".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'Choose Break
                            FieldName = "ChooseBreak".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'SoloSpot
                            FieldName = "SoloSpot".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'SplitScreen
                            FieldName = "SplitScreen".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'GraphicInsertion
                            FieldName = "GraphicInsertion".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'NonPremiumProg
                            FieldName = "NonPremiumProg".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'Notes
                            FieldName = "Notes".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'Broadcast ID
                            FieldName = "broadcast_id".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'Source ID
                            FieldName = "SourceID".ToLower
                            GetTextValue(FieldName, newRow, idx, cSheet, r)

                            'check hasissues
                            If Not hasRowIssues Then
                                ' hasRowIssues latches: once any row has an issue it stays True,
                                ' and later clean rows do not reset it.
                                hasRowIssues = newRow.Item("hasissues")
                            End If

                            ' Every visible row is added whatever its issues are. The per-row
                            ' hasissues, issues and errors columns carry the details for display.
                            mDTmp.Rows.Add(newRow)
                        Else
                            NoVisibleRecords += 1
                            ' Hidden rows are listed by their one-based sheet numbers. Rows 4 and
                            ' 7 hidden gives "Found 2 hidden rows: 4; 7; ".
                            VisibleList &= $"{cField.RowIndex + 1}; "
                        End If
                    Next
                    'check structure

                    If NoVisibleRecords > 0 Then
                        If ReturnObj.Message = "" Then
                            ' The hidden-row note is only informational: it adds to Message but
                            ' never sets HasError.
                            ReturnObj.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", "", NoVisibleRecords, VisibleList)
                        Else
                            ReturnObj.Message &= String.Format("{0}<b>Found {1} hidden rows:</b> {2}", " | ", NoVisibleRecords, VisibleList)
                        End If
                    End If

                    If hasRowIssues Then
                        ReturnObj.HasError = True
                        ' The red warning is put in front of the existing Message, so it shows
                        ' first. HasError is set, but the list and spot tables are still built
                        ' below.
                        ReturnObj.Message = $"<span style=""color:#F00;"">There are errors in file's fields!</span>| {ReturnObj.Message}"
                    End If

                    Dim CntSpots As Integer = 0
                    Dim CntProg As Integer = 0

                    Dim LstSpotCode As New List(Of String)

                    For Each currow As DataRow In mDTmp.Rows
                        Dim newRow As DataRow = mDTmpl.NewRow
                        CntProg += 1
                        ' List ids run 1, 2, 3 in table order and ignore the sheet row numbers.
                        ' Date1st passes through ParseDate01, because it may hold either a
                        ' "MM/dd/yyyy" string or a Date, depending on how the cell was read.
                        newRow.Item("id") = CntProg

                        'Date, 
                        newRow.Item("Date") = ParseDate01(currow.Item("Date1st"))
                        newRow.Item("StartTime") = currow.Item("StartTime")
                        newRow.Item("EndTime") = currow.Item("EndTime")
                        newRow.Item("Program") = currow.Item("Program")
                        newRow.Item("SpotName") = currow.Item("Spot")
                        newRow.Item("SpotCode") = currow.Item("Code")
                        newRow.Item("SpotDuration") = currow.Item("Length")
                        newRow.Item("BuyingRtg") = currow.Item("BuyingRtg")
                        newRow.Item("BuyingGRP") = currow.Item("BuyingGRP")
                        newRow.Item("Rtg") = currow.Item("Rtg")
                        newRow.Item("TRP") = currow.Item("TRP")
                        newRow.Item("PositionInBreak") = currow.Item("PositionInBreak")

                        ' Tail, SoloSpot, SplitScreen, GraphicInsertion and NonPremiumProg become
                        ' 1/0 flags: any non-empty text, such as "x" or "no", gives 1, and an
                        ' empty cell gives 0.
                        If Not IsDBNullOrNothingOrEmpty(currow.Item("Tail")) Then
                            newRow.Item("Tail") = 1
                        Else
                            newRow.Item("Tail") = 0
                        End If
                        newRow.Item("TailNotes") = currow.Item("TailNotes")

                        If Not IsDBNullOrNothingOrEmpty(currow.Item("SoloSpot")) Then
                            newRow.Item("SoloSpot") = 1
                        Else
                            newRow.Item("SoloSpot") = 0
                        End If
                        If Not IsDBNullOrNothingOrEmpty(currow.Item("SplitScreen")) Then
                            newRow.Item("SplitScreen") = 1
                        Else
                            newRow.Item("SplitScreen") = 0
                        End If
                        If Not IsDBNullOrNothingOrEmpty(currow.Item("GraphicInsertion")) Then
                            newRow.Item("GraphicInsertion") = 1
                        Else
                            newRow.Item("GraphicInsertion") = 0
                        End If
                        If Not IsDBNullOrNothingOrEmpty(currow.Item("NonPremiumProg")) Then
                            newRow.Item("NonPremiumProg") = 1
                        Else
                            newRow.Item("NonPremiumProg") = 0
                        End If

                        newRow.Item("Notes") = currow.Item("Notes")
                        ' ChooseBreak and broadcast_id, read from the sheet above, are not copied
                        ' into the list row.
                        newRow.Item("SourceID") = currow.Item("SourceID")

                        mDTmpl.Rows.Add(newRow)

                        'add spot code
                        If Not IsDBNullOrNothingOrEmpty(currow.Item("Code")) AndAlso Not LstSpotCode.Contains(currow.Item("Code")) Then
                            ' LstSpotCode keeps distinct, non-empty codes in first-seen order. The
                            ' comparison is case-sensitive, so "A1" and "a1" are both kept.
                            LstSpotCode.Add(currow.Item("Code"))
                        End If
                    Next

                    'add spots
                    Dim nrspots As Integer = 0
                    ' Each distinct code becomes one spot with ids from 1 and a generated name, so
                    ' "A1" gives "Spot A1".
                    For Each spotCode As String In LstSpotCode
                        Dim newRow As DataRow = mDTspots.NewRow
                        nrspots += 1
                        newRow.Item("id") = nrspots
                        newRow.Item("hasissues") = False
                        newRow.Item("SpotCode") = spotCode
                        newRow.Item("SpotName") = $"Spot {spotCode}"
                        ' Spot durations are set to 30 here and are not taken from the rows'
                        ' Length values.
                        newRow.Item("SpotDuration") = 30
                        mDTspots.Rows.Add(newRow)
                    Next

                End If

            End If

        Catch ex As Exception
            ' After an exception the partly filled tables remain. HasError is set so the caller
            ' does not go on with them.
            ReturnObj.HasError = True
            ' The error box shows the exception. Message keeps whatever text was built before the
            ' failure.
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyErrorBox(ex, 0)
        End Try

        ' The tables are filled as module state, so only the flag and message travel back in
        ' ReturnObj.
        Return ReturnObj

    End Function

End Class
