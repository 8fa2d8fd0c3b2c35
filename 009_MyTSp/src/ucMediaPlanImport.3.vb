' Reads the active worksheet of the spreadsheet control as a media plan. Row 0 holds the column
' names, and every following row becomes one row of mDTmp along with the results of checking each
' of its cells. The header is cleaned, mapped to column indexes and checked against the field list
' from InitMPfields. A missing mandatory field stops all row processing, while a missing optional
' field only adds a warning. Each data row records its problems in its own hasissues, issues and
' errors columns instead of stopping the import, and the caller gets a summary in the returned
' clsWizardResults. Afterwards mDTmp is passed to CheckSpots, whose result goes into mDTspots and
' is scanned for flagged rows.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Spreadsheet
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq


Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Builds mDTmp from the sheet and returns a result whose HasError and Message sum up header
    ''' problems, row problems, an unexpected exception or flagged rows in mDTspots. Message parts
    ''' are joined with vbCrLf, and within this method HasError is only ever set to True, never back
    ''' to False.
    ''' </summary>
    Private Function GetDataFromFile() As clsWizardResults

        Dim lResults As New clsWizardResults
        ' Starting from "" lets the code further down test Message <> "" to decide whether a blank
        ' separator line is needed before the optional-field warning.
        lResults.Message = ""

        ' mDTmp is reassigned before anything is read. Each row built below is added to this
        ' table, and the table is handed to CheckSpots at the end even if reading stops part way.
        mDTmp = Init_mDTmediaplanList()

        Try

            ' Row index 0 is the header, so data starts at index 1.
            Dim startline = 1
            Dim ws As Worksheet = Me.SpreadsheetControlFileToImport.ActiveWorksheet

            ' The counts come from the used range, while cells are addressed from row 0 and column
            ' 0 of the sheet. With the header in the first sheet row, index r is spreadsheet row
            ' r+1.
            Dim range As CellRange = ws.GetUsedRange()
            Dim columncount As Integer = range.ColumnCount
            Dim rowcount As Integer = range.RowCount

            ' Get the header - COLUMN NAMES and put them in a Generic dictionary
            Dim generic_headers As New Dictionary(Of String, Integer)
            Dim generic_list As New List(Of String)

            Dim tmp_string As String

            ' Builds two views of the header: generic_list keeps the names in column order for the
            ' presence check, and generic_headers maps each name to its column index for reading
            ' cells.
            For i = 0 To columncount - 1
                If (ws.Cells(0, i).Value.IsText) Then
                    tmp_string = ws.Cells(0, i).Value.TextValue
                    ' Spaces are removed anywhere in the name, so "Spot Name", "SpotName" and
                    ' "Spot Name " all end up as the key "spotname".
                    tmp_string = tmp_string.Replace(" ", "")
                    If ws.Cells(0, i).Value.TextValue <> tmp_string Then
                        ' The cleaned name is written back into the header cell, so the sheet
                        ' shown in the control changes too, and the reads just below see the
                        ' cleaned text.
                        ws.Cells(0, i).Value = tmp_string
                    End If

                    ' Reading TextValue again after the write-back means the list receives the
                    ' cleaned, lowercased name rather than the original text.
                    generic_list.Add(ws.Cells(0, i).Value.TextValue.ToLower)
                    ' Keys are lowercase, so header matching ignores case. Dictionary.Add throws
                    ' on a repeated key. Two headers that become equal after removing spaces and
                    ' lowercasing end the whole import in the outer Catch with an ERROR message.
                    generic_headers.Add(ws.Cells(0, i).Value.TextValue.ToLower, i)
                Else
                    ' Non-text header cells such as numbers, dates or blanks get placeholder
                    ' entries. The dictionary key includes the column index so several such
                    ' columns don't collide, for example keys "wrong value 3" and "wrong value 5".
                    generic_list.Add("wrong value")
                    generic_headers.Add(String.Format("wrong value {0}", i), i)
                End If

            Next


            ' Check for mandatory fields
            Dim list_of_sourceids As New List(Of String)
            ' These two flags decide which of the two message blocks below are written.
            Dim missing_fields_optlist As Boolean = False
            Dim missing_fields_reqlist As Boolean = False

            Dim error_missing_fields As String = "MANDATORY fields missing: "
            Dim warning_missing_fields As String = "OPTIONAL fields missing: "
            ' InitMPfields supplies each field name with a mandatory flag. Contains below is
            ' case-sensitive against the lowercased headers, so a key containing uppercase letters
            ' would always be reported as missing.
            Dim dict_fields As Dictionary(Of String, Boolean) = InitMPfields()


            For Each kvp As KeyValuePair(Of String, Boolean) In dict_fields
                If Not generic_list.Contains(kvp.Key) Then
                    ' Only a missing mandatory field sets HasError, and that later skips all row
                    ' processing. A missing optional field only extends the warning text.
                    If kvp.Value Then
                        ' mandatory
                        lResults.HasError = True
                        error_missing_fields &= vbCrLf & String.Format("{0}", kvp.Key)
                        missing_fields_reqlist = True
                    Else
                        ' optional
                        warning_missing_fields &= vbCrLf & String.Format("{0}", kvp.Key)
                        missing_fields_optlist = True
                    End If

                End If

            Next

            ' notify only for mandatory fields
            If missing_fields_reqlist Then
                ' The format puts the list first and vbCrLf after it. For example, missing "date"
                ' and "spotname" give "MANDATORY fields missing: " followed by each name on its
                ' own line, then a line break.
                lResults.Message &= String.Format("{1}{0}", vbCrLf, error_missing_fields)
            End If

            ' =====================================================================
            ' Verify & populate
            Dim row As DataRow

            Dim current_row As Integer

            Dim field_name As String

            ' When the mandatory block was written, this extra vbCrLf leaves a blank line before
            ' the optional-field warning.
            If (lResults.Message <> "") Then
                lResults.Message &= vbCrLf
            End If
            If missing_fields_optlist Then
                ' The optional list is added even when processing goes on. In that case it reaches
                ' the caller as a warning, and HasError stays False unless rows or the later
                ' checks set it.
                lResults.Message &= String.Format("{1}{0}", vbCrLf, warning_missing_fields)
            End If

            ' Becomes True once any row has hasissues and never goes back to False.
            Dim output_has_errors = False

            ' The row loop runs only when every mandatory field was found in the header.
            If lResults.HasError = False Then ' only if there are no "mandatory fields" errors

                ' rowcount - 1 is the last used row index. A sheet with only a header row gives no
                ' iterations and leaves mDTmp without rows.
                For current_row = startline To rowcount - 1

                    ' NewRow only creates a row with the table's columns. The row joins mDTmp at
                    ' the Add after all its fields are read.
                    row = mDTmp.NewRow

                    row("hasissues") = False
                    ' issues and errors start as empty strings because each problem below is
                    ' appended with +=, building text such as "'date' - wrong format; 'spotname' -
                    ' mandatory; ".
                    row("issues") = ""
                    row("errors") = ""

                    ' id is the 1-based sheet row number: data index 1, the second sheet row, gets
                    ' id 2, so each issue can be traced to the row the user sees.
                    row("id") = current_row + 1


                    ' ========================================================================
                    ' START of fillings fields
                    ' check data type for each column and validate
                    ' ========================================================================

                    ' ---------------------------------------------------
                    ' Date -----------------------------------------------
                    field_name = "Date".ToLower

                    ' Date, StartTime, EndTime, SpotName and SpotDuration are read through
                    ' generic_headers.Item without ContainsKey, so their headers must exist. A
                    ' missing one throws KeyNotFoundException, which the outer Catch turns into an
                    ' ERROR message for the whole import. An empty Date cell only adds a per-row
                    ' "mandatory" issue, and the row is still added.
                    If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                        ' field: Date
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsDateTime Then

                            ' ok, it's datetime value
                            Try
                                ' Only real date cells are accepted. A date typed as text falls
                                ' through to "wrong format", unlike StartTime and EndTime, which
                                ' accept text.
                                row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.DateTimeValue
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                ' ex.ToString includes the exception type, message and stack
                                ' trace, so errors can grow long while issues keeps the short
                                ' label.
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try


                        Else
                            ' it's not datetime value

                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)

                        End If

                    Else
                        row("hasissues") = True
                        row("issues") += String.Format("'{0}' - mandatory; ", field_name)

                    End If
                    ' ---------------------------------------------------
                    ' StartTime ------------------------------------------
                    field_name = "StartTime".ToLower

                    ' An empty StartTime cell is a per-row "mandatory" issue, the same as Date.
                    If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                        ' field: StartTime
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsDateTime Then

                            ' ok, it's datetime value
                            Try
                                Dim tmp_datetime As DateTime = ws.Cells(current_row, generic_headers.Item(field_name)).Value.DateTimeValue
                                ' The time is cut down to zero-padded hours and minutes, and the
                                ' seconds and date part are dropped. For example, a cell holding
                                ' 9:05:30 becomes "09:05".
                                row(field_name) = String.Format("{0}:{1}", tmp_datetime.Hour.ToString.PadLeft(2, "0"c), tmp_datetime.Minute.ToString.PadLeft(2, "0"c))
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        ElseIf (ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText) Then

                            Dim tmp_datetime As String = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                            ' Text is stored exactly as typed, with no check of its format, so
                            ' "9.05" or "morning" pass here.
                            row(field_name) = tmp_datetime

                        Else
                            ' it's not datetime value (neither string)

                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)

                        End If

                    Else
                        row("hasissues") = True
                        row("issues") += String.Format("'{0}' - mandatory; ", field_name)
                    End If


                    ' ---------------------------------------------------
                    ' EndTime --------------------------------------------
                    field_name = "EndTime".ToLower

                    ' EndTime follows the same rules as StartTime: empty is "mandatory", and
                    ' anything other than a date or text is "wrong format".
                    If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                        ' field: EndTime
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsDateTime Then

                            ' ok, it's datetime value
                            Try
                                Dim tmp_datetime As DateTime = ws.Cells(current_row, generic_headers.Item(field_name)).Value.DateTimeValue
                                ' For example, 23:59:45 becomes "23:59".
                                row(field_name) = String.Format("{0}:{1}", tmp_datetime.Hour.ToString.PadLeft(2, "0"c), tmp_datetime.Minute.ToString.PadLeft(2, "0"c))
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        ElseIf (ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText) Then

                            Dim tmp_datetime As String = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                            ' EndTime text is not checked here either.
                            row(field_name) = tmp_datetime

                        Else
                            ' it's not datetime value (neither string)

                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)

                        End If

                    Else
                        row("hasissues") = True
                        row("issues") += String.Format("'{0}' - mandatory; ", field_name)
                    End If
                    ' ---------------------------------------------------
                    ' Program --------------------------------------------
                    field_name = "Program".ToLower
                    ' Program is optional. When the column is absent the field is left unassigned,
                    ' and an empty cell stores "" without an issue.
                    If generic_headers.ContainsKey(field_name) Then
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            ' field: Program
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                ' ok, it's string value
                                Try
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue
                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            Else
                                row("hasissues") = True
                                ' A numeric program name is rejected as "wrong format" rather than
                                ' converted to text.
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)

                            End If
                        Else
                            row(field_name) = ""
                        End If
                    End If

                    ' ---------------------------------------------------
                    ' SpotName -------------------------------------------
                    field_name = "SpotName".ToLower
                    ' SpotName must be non-empty text in every row. Numbers and dates are "wrong
                    ' format".
                    If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                        ' field: SpotName
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                            ' ok, it's string value
                            Try
                                row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try
                        Else
                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                        End If
                    Else
                        row("hasissues") = True
                        row("issues") += String.Format("'{0}' - mandatory; ", field_name)
                    End If

                    ' ---------------------------------------------------
                    ' SpotDuration ---------------------------------------
                    field_name = "SpotDuration".ToLower
                    If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                        ' field: SpotDuration
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then

                            Try
                                ' Convert.ToInt32 rounds a fractional duration to the nearest
                                ' integer, with halves going to the even number: 30.4 and 30.5
                                ' give 30, and 31.5 gives 32. Values beyond the Int32 range throw
                                ' OverflowException, which is recorded as "wrong value".
                                row(field_name) = Convert.ToInt32(ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue)
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        Else
                            ' Text durations are not parsed, so "30" typed as text is "wrong
                            ' format".
                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                        End If
                    Else
                        row("hasissues") = True
                        row("issues") += String.Format("'{0}' - mandatory; ", field_name)
                    End If

                    ' ---------------------------------------------------
                    ' SpotCode -------------------------------------------
                    field_name = "SpotCode".ToLower
                    ' The SpotCode column itself is optional, but once it exists every row needs a
                    ' value. An empty cell and whitespace-only text both give "missing value".
                    If generic_headers.ContainsKey(field_name) Then
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            ' field: SpotCode
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                ' ok, it's string value. BUT do not accept empty strings

                                If ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim <> "" Then

                                    Try
                                        ' Trim is used only for the blank test, so the stored code
                                        ' keeps any surrounding spaces.
                                        row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                                    Catch ex As Exception

                                        row("hasissues") = True
                                        row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                        row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                    End Try

                                Else
                                    ' not acceptable empty strings
                                    row(field_name) = ""

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - missing value; ", field_name)
                                End If
                            Else
                                row("hasissues") = True
                                ' A numeric spot code is rejected as "wrong format" rather than
                                ' converted.
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If

                        Else
                            ' empty value for SpotCode
                            row(field_name) = ""

                            ' The field still gets "" so it is not left unassigned.
                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - missing value; ", field_name)
                        End If
                    End If

                    ' ---------------------------------------------------
                    ' broadcast_id ----------------------------------------
                    field_name = "broadcast_id".ToLower

                    ' broadcast_id accepts only text. An empty cell becomes "" with no issue, and
                    ' a number is "wrong format", unlike SourceID, which converts numbers.
                    If generic_headers.ContainsKey(field_name) Then

                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            ' field: broadcast_id
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                ' ok, it's string value
                                Try
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try

                            Else
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If
                        Else
                            ' empty value for broadcast_id
                            row(field_name) = ""
                        End If

                    End If

                    ' ---------------------------------------------------
                    ' Source ID -----------------------------------------------
                    ' can be CONVERTED from integer or double to string
                    '   NOTE: the SourecID must remain the SAME (identical) between two (or more) mediaplan versions (when the party modifies the original XLS an sends it back)
                    '         so it needs to be a "string" value (starting digit may be "0")
                    field_name = "SourceID".ToLower

                    ' The text and numeric SourceID branches differ only in how the string is
                    ' obtained. Both apply the same duplicate check.
                    If generic_headers.ContainsKey(field_name) Then
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            ' field:  SourceID
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                ' ok

                                Try
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                                    ' checks for duplicates (if the field is not void)
                                    If Not CStr(row(field_name)).Trim = "" Then
                                        ' The comparison ignores case, so "AB1" after "ab1" counts
                                        ' as a duplicate. The first occurrence stays clean and
                                        ' only later rows are flagged. Blank or whitespace-only
                                        ' IDs are never compared and never flagged.
                                        If Not list_of_sourceids.Contains(row(field_name).ToString.ToLower) Then
                                            list_of_sourceids.Add(row(field_name).ToString.ToLower)
                                        Else
                                            row("hasissues") = True
                                            ' The message quotes the ID in the casing of the
                                            ' flagged row, not the lowercased form used for
                                            ' matching.
                                            row("issues") += String.Format("Duplicate SourceID: '{0}'; ", row(field_name))
                                        End If
                                    End If

                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try

                            ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then
                                ' ok, CONVERTED from integer or double to string

                                Try
                                    ' Numeric cells become text through Double.ToString under the
                                    ' current culture. A number displayed as 007 holds 7 and
                                    ' yields "7", so leading zeros survive only when the cell is
                                    ' text, and 12.5 may become "12.5" or "12,5" depending on
                                    ' culture.
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue.ToString

                                    ' checks for duplicates (if the field is not void)
                                    If Not CStr(row(field_name)).Trim = "" Then
                                        If Not list_of_sourceids.Contains(row(field_name).ToString.ToLower) Then
                                            list_of_sourceids.Add(row(field_name).ToString.ToLower)
                                        Else
                                            row("hasissues") = True
                                            row("issues") += String.Format("Duplicate SourceID: '{0}'; ", row(field_name))
                                        End If
                                    End If

                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            Else
                                ' Dates, booleans and other non-text, non-numeric SourceID values
                                ' are "wrong format".
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If
                        Else
                            ' empty value for SourceID
                            row(field_name) = ""
                        End If
                    End If


                    ' ---------------------------------------------------
                    ' Notes  ---------------------------------------------
                    field_name = "Notes".ToLower
                    ' Notes is optional and text only. An empty cell stores "" without an issue.
                    If generic_headers.ContainsKey(field_name) Then
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            ' field: Notes
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                ' ok
                                Try
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue
                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            Else    ' "notes" does NOT contain any strings
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If

                        Else
                            row(field_name) = ""
                        End If

                    End If

                    ' ---------------------------------------------------
                    ' BuyingRtg ------------------------------------------
                    field_name = "BuyingRtg".ToLower
                    ' BuyingRtg, BuyingGRP, Rtg and TRP share these rules: numbers are stored as
                    ' Double, non-empty text is parsed, and an empty cell leaves the field
                    ' unassigned without an issue.
                    If generic_headers.ContainsKey(field_name) Then

                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then

                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then

                                Try
                                    row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue)
                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try

                            ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then

                                If ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue <> "" Then
                                    Try
                                        ' Text is parsed with the current culture's number format,
                                        ' so "1,5" and "1.5" can give different numbers or fail,
                                        ' depending on the machine's settings.
                                        row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue)
                                    Catch ex As Exception

                                        row("hasissues") = True
                                        row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                        row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                    End Try
                                End If

                            Else
                                ' Dates, booleans and error values are "wrong format".
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If

                        End If

                    End If

                    ' ---------------------------------------------------
                    ' BuyingGRP ------------------------------------------
                    field_name = "BuyingGRP".ToLower
                    ' BuyingGRP follows the same rules as BuyingRtg.
                    If generic_headers.ContainsKey(field_name) Then

                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then
                                Try
                                    row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue)
                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try

                            ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then
                                If ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue <> "" Then
                                    Try
                                        ' Parsed with the current culture, as with BuyingRtg.
                                        row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue)
                                    Catch ex As Exception

                                        row("hasissues") = True
                                        row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                        row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                    End Try
                                End If
                            Else
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If
                        End If

                    End If

                    ' ---------------------------------------------------
                    ' Rtg ------------------------------------------------
                    field_name = "Rtg".ToLower
                    ' AndAlso stops before generic_headers.Item when the column is absent, so a
                    ' missing Rtg column neither throws nor adds an issue. A missing column and an
                    ' empty cell both leave the field unassigned.
                    If generic_headers.ContainsKey(field_name) AndAlso Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then

                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then

                            Try
                                row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue)
                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then

                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue <> "" Then
                                Try
                                    ' Whitespace-only text throws here and is recorded as "wrong
                                    ' value".
                                    row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue)
                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            End If
                        Else
                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                        End If

                    End If

                    ' ---------------------------------------------------
                    ' TRP ------------------------------------------------
                    field_name = "TRP".ToLower
                    ' TRP follows the same rules as Rtg, with the presence and emptiness tests
                    ' joined by AndAlso.
                    If generic_headers.ContainsKey(field_name) AndAlso Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then

                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then

                            Try
                                row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue)

                            Catch ex As Exception

                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then

                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue <> "" Then
                                Try
                                    row(field_name) = Convert.ToDouble(ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue)

                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            End If
                        Else
                            row("hasissues") = True
                            row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                        End If

                    End If

                    ' ---------------------------------------------------
                    ' PositionInBreak (pib)
                    field_name = "PositionInBreak".ToLower
                    ' NO MANDATORY FIELD

                    If generic_headers.ContainsKey(field_name) Then

                        ' An empty PositionInBreak cell stores "" and is not an issue.
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then

                            ' WARNING 20230203, in this case when PIB is numeric, the real value in XLS file MUST BE VERIFIED!

                            Try
                                ' Two copies are kept: tmp_pib_value is what gets validated and
                                ' stored, and tmp_pib_value_orig is what the cell held. If they
                                ' differ at the end, a warning is added.
                                Dim tmp_pib_value As String = ""
                                Dim tmp_pib_value_orig As String = ""

                                If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsNumeric Then

                                    ' A numeric cell becomes its Double.ToString text. For
                                    ' example, 12 gives "12", which then passes the character
                                    ' check as '1' and '2'.
                                    tmp_pib_value = ws.Cells(current_row, generic_headers.Item(field_name)).Value.NumericValue.ToString.Trim
                                    tmp_pib_value_orig = tmp_pib_value

                                ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then

                                    tmp_pib_value = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim
                                    ' Both copies are trimmed, so surrounding spaces alone never
                                    ' trigger the difference warning.
                                    tmp_pib_value_orig = tmp_pib_value

                                Else
                                    tmp_pib_value_orig = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim
                                    tmp_pib_value = ""

                                    row("hasissues") = True
                                    ' Other cell kinds are flagged. Clearing tmp_pib_value skips
                                    ' validation, and nothing is stored for this field.
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                End If

                                If tmp_pib_value <> "" Then

                                    ' normalize the string: let's put the PositionInBreak string into lower case, in order to do a comparison with not case sensitive characters
                                    tmp_pib_value = tmp_pib_value.ToLower

                                    ' let's distinguish when it's "x", or one of combination of "1, 2, 3, a, p, u", or something else
                                    ' can be CONVERTED from integer to string
                                    ' "x" = position not paid
                                    ' "u", "ua", "a", "au", "ap", "pa", "up", "pu" = a combination of "1, 2, 3, a, p, u"
                                    ' "3pu" = a combination of "1, 2, 3, a, p, u"
                                    If tmp_pib_value = "x" Then ' position not paid
                                        ' "x" is accepted only on its own. "x" mixed with other
                                        ' characters fails the character check below, because x is
                                        ' not in the list.
                                        row(field_name) = tmp_pib_value

                                    Else

                                        ' Converting the string into a char() array
                                        Dim tmp_ar_chars() As Char = tmp_pib_value.ToCharArray()
                                        Dim tmp_compare_chars As Boolean = False

                                        ' Each character is wrapped in commas before it is
                                        ' searched for in this list, so a match means that exact
                                        ' single character is allowed. For example, "3pu" looks up
                                        ' ",3,", ",p," and ",u,", all found, so it is stored. "4a"
                                        ' fails on ",4,", and a comma in the value becomes ",,,",
                                        ' which is not found. Repeats and order are not checked,
                                        ' so "uu" and "pa3" pass.
                                        Dim list_of_accepted_chars As String = ",1,2,3,a,p,u,"

                                        Dim tmp_check_char As String
                                        For Each tmp_ As Char In tmp_ar_chars
                                            tmp_check_char = String.Format(",{0},", tmp_)
                                            If list_of_accepted_chars.IndexOf(tmp_check_char) = -1 Then
                                                ' The first rejected character ends the loop.
                                                ' tmp_compare_chars = True means a character outside
                                                ' the list was found.
                                                tmp_compare_chars = True
                                                Exit For
                                            End If
                                        Next

                                        If Not tmp_compare_chars Then
                                            row(field_name) = tmp_pib_value
                                        Else
                                            row("hasissues") = True
                                            ' A rejected value is not stored, so the field is left
                                            ' unassigned.
                                            row("issues") += String.Format("'{0}' - wrong value (PositionInBreak must be a combination of '1', '2', 'u', 'p', '3', 'a' or value 'x' for not paying for positions); ", field_name)

                                        End If

                                    End If
                                End If

                                ' Only lowercasing can make the two copies differ for accepted
                                ' text or numbers. So any value with uppercase letters triggers
                                ' this even when accepted: "3PU" is stored as "3pu", and the row
                                ' still gets hasissues with this warning.
                                If tmp_pib_value <> tmp_pib_value_orig Then
                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - warning: original value: {1} is different than compute value: {2}; ", field_name, tmp_pib_value_orig, tmp_pib_value)
                                End If

                            Catch ex As Exception

                                ' Any exception in this block, including one from reading the
                                ' cell, gives "wrong value" with the details in errors.
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                            End Try

                        Else
                            ' "positioninbreak" field is void BUT NOT mandatory
                            row(field_name) = ""
                        End If

                    End If
                    ' ----------------------------------------------------------------------------------------
                    ' Tail
                    field_name = "Tail".ToLower

                    ' Tail and the flag columns after it turn any content into 1 and only blank
                    ' content into 0. An empty cell or whitespace-only text gives 0, while "no",
                    ' the number 0 or FALSE in the cell all give 1. A missing column leaves the
                    ' field unassigned.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' TailNotes
                    field_name = "TailNotes".ToLower

                    ' TailNotes is optional and text only. An empty cell stores "" without an
                    ' issue.
                    If generic_headers.ContainsKey(field_name) Then
                        If Not ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText Then

                                Try
                                    row(field_name) = ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue

                                Catch ex As Exception

                                    row("hasissues") = True
                                    row("issues") += String.Format("'{0}' - wrong value; ", field_name)
                                    row("errors") += String.Format("'{0}' -Error: {1}; ", field_name, ex.ToString)

                                End Try
                            Else
                                row("hasissues") = True
                                row("issues") += String.Format("'{0}' - wrong format; ", field_name)
                            End If
                        Else
                            row(field_name) = ""
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' ChooseBreak
                    field_name = "ChooseBreak".ToLower

                    ' ChooseBreak uses the same blank-gives-0, anything-else-gives-1 rule as Tail.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' SoloSpot
                    field_name = "SoloSpot".ToLower

                    ' SoloSpot uses the same rule as Tail.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' SplitScreen
                    field_name = "SplitScreen".ToLower

                    ' SplitScreen uses the same rule as Tail.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' GraphicInsertion
                    field_name = "GraphicInsertion".ToLower

                    ' GraphicInsertion uses the same rule as Tail.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If

                    ' ----------------------------------------------------------------------------------------
                    ' NonPremiumProg
                    field_name = "NonPremiumProg".ToLower

                    ' NonPremiumProg uses the same rule as Tail.
                    If generic_headers.ContainsKey(field_name) Then
                        If ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsEmpty Then
                            row(field_name) = 0

                        ElseIf ws.Cells(current_row, generic_headers.Item(field_name)).Value.IsText AndAlso ws.Cells(current_row, generic_headers.Item(field_name)).Value.TextValue.Trim = "" Then
                            row(field_name) = 0

                        Else
                            row(field_name) = 1
                        End If
                    End If


                    ' ==================================
                    ' ADDING THE ROW TO THE MEDIAPLAN

                    ' =========================================================
                    ' adds to the results table

                    If output_has_errors = False Then output_has_errors = CBool(row("hasissues"))
                    ' Rows are added whether or not they have issues, so mDTmp holds every data
                    ' row, and the hasissues column marks the ones to fix. output_has_errors only
                    ' records whether at least one row was flagged.
                    mDTmp.Rows.Add(row)

                Next

                ' The headline is put in front of any earlier text, so optional-field warnings
                ' built from the header are kept after it.
                If output_has_errors = True Then
                    lResults.HasError = True
                    lResults.Message = String.Format("There are errors in file's fields! {0}", lResults.Message)
                End If

            End If


        Catch ex As Exception
            ' The message is replaced entirely, dropping any header lists built so far. Rows
            ' already added stay in mDTmp.
            lResults.HasError = True
            lResults.Message = String.Format("ERROR! {0}", ex.ToString)
        End Try

        ' CheckSpots runs on every path, including after a mandatory-field failure or an
        ' exception, so mDTspots is always reassigned, possibly from a table with no rows.
        mDTspots = CheckSpots(mDTmp)

        ' Filtering the default view counts the rows of mDTspots whose hasissues is True, whatever
        ' set that value.
        mDTspots.DefaultView.RowFilter = "hasissues = true"

        ' verifies if there are duplicates "SpotCode or broadcast_id"
        If mDTspots.DefaultView.Count > 0 Then
            lResults.HasError = True
            ' This text is appended without a separator, directly after any earlier message text.
            lResults.Message &= "SpotCode or broadcast_id errors (duplicates)"
        End If

        ' Clearing the filter leaves mDTspots.DefaultView showing all rows for the code that uses
        ' it next.
        mDTspots.DefaultView.RowFilter = ""

        Return lResults

    End Function


End Class
