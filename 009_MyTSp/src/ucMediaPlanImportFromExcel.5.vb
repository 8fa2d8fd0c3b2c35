' Part of a user control that imports media plans from spreadsheets. It builds the DataTable
' layouts for spots and for preview rows, copies worksheet text cells into preview rows while
' recording issues, and matches spots by code or by name and duration. Spot choices flow from
' mDSspots into a context menu that writes them onto the selected media plan rows, and
' broadcast_id edits on the spot grid spread to mDTmediaplan. Order matters: GetColsFromFile fills
' the column map that GetTextValue reads, Init_mDTpreview must be assigned to mDTpreview before
' AddCols_mDTmediaplan runs, and mDSspots must be loaded before the menu is populated. The
' remaining handlers drive zoom, clipboard copy and the collapsible header.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports MyLibUtils.MyMsgBox

Partial Public Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    'DataTables for settings, current mediaplan, preview and finally spots
    ''' <summary>
    ''' The menu opens only on a right click over a data row. Clicks on headers or empty space show
    ''' nothing.
    ''' </summary>
    Private Sub GridControl_GetData_MediaPlanList_MouseDown(sender As Object, e As MouseEventArgs) Handles GridControl_GetData_MediaPlanList.MouseDown
        ' The hit test takes the mouse position in the grid control's client coordinates.
        Dim HI As GridHitInfo = GridView_GetData_MediaPlanList.CalcHitInfo(New Drawing.Point(e.X, e.Y))
        If HI IsNot Nothing AndAlso e.Button = MouseButtons.Right Then
            If HI.InRow Then
                ' The grid is passed as owner, so the same client point places the menu right
                ' under the cursor.
                ContextMenuStripMediaPlanList.Show(Me.GridControl_GetData_MediaPlanList, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' An edited broadcast_id on the spot grid is copied to every mDTmediaplan row whose spid
    ''' equals the edited spot's SpID, so all media plan entries using that spot stay consistent.
    ''' </summary>
    Private Sub GridViewSp_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewSp.CellValueChanged
        Dim dr As DataRow = GridViewSp.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Return
        If e.Column.FieldName = "broadcast_id" Then
            Dim nCount As Integer = 0
            For Each row As DataRow In mDTmediaplan.Rows
                If row("spid") = dr("SpID") Then
                    row("broadcast_id") = e.Value
                    nCount += 1
                End If
            Next
            ' The count is shown even when it is 0, which tells the user that no media plan row
            ' uses this spot.
            MyMsgBox(String.Format("{0} entries modified", nCount))
        End If
    End Sub
    Private Sub ZoomTrackBarControl1_EditValueChanged_1(sender As Object, e As EventArgs) Handles ZoomTrackBarControl1.EditValueChanged
        ' The trackbar value is used directly as a percentage, e.g. 150 gives 150% zoom and the
        ' label "150%".
        SpreadsheetControl1.ActiveViewZoom = CType(ZoomTrackBarControl1, TrackBarControl).Value
        ' The n0 format shows no decimals and adds a group separator for large values.
        lblZoom1.Text = String.Format("{0:n0}%", CType(ZoomTrackBarControl1, TrackBarControl).Value)
    End Sub

    Private Sub GroupControl_Attention_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Attention.CustomButtonClick
        ' Copies the attention message as plain text: only <br/> becomes a line break and only <b>
        ' and </b> are removed, so any other markup in the template stays in the copied text.
        Dim sMsg As String = htmlGetDataMessage.HtmlTemplate.Template
        sMsg = sMsg.Replace("<br/>", vbCrLf)
        sMsg = sMsg.Replace("<b>", "")
        sMsg = sMsg.Replace("</b>", "")
        My.Computer.Clipboard.SetText(sMsg)
    End Sub

    Private Sub cmdBestFitColumnsSpots_Click(sender As Object, e As EventArgs) Handles cmdBestFitColumnsSpots.Click
        Me.GridViewSp.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Returns the run of digits at the start of a spot code, with no leading zero: "105AB" gives
    ''' "105", while "0123" and "A12" both give "". The result stays a string.
    ''' </summary>
    Private Function GetNrFromSpCode(ByVal mVal As String) As String
        Dim mChrs() As Char = mVal.ToCharArray
        Dim charCurrent As Char
        Dim mFoundNumbers As String = "2,3,4,5,6,7,8,9"
        Dim mResult As String = ""
        Dim nLast As Integer = -1

        For i As Integer = 0 To mChrs.Length - 1
            charCurrent = mChrs(i)
            ' The first character must be 1-9 and later ones 0-9, so a code that starts with 0
            ' yields an empty result.
            If i = 0 Then
                mFoundNumbers = "123456789"
            Else
                mFoundNumbers = "0123456789"
            End If
            ' The scan stops at the first character outside the allowed set.
            If Not mFoundNumbers.IndexOf(charCurrent.ToString) <> -1 Then
                Exit For
            End If
            If (nLast + 1) <> i Then
                Exit For
            End If
            mResult = mResult & charCurrent.ToString
            nLast = i
        Next i
        If Not mResult = "" Then
            ' The converted value is not kept; the call makes an over-long run such as
            ' "99999999999" raise an OverflowException instead of returning it.
            Convert.ToInt32(mResult)
        End If
        Return mResult
    End Function

    ''' <summary>
    ''' Copies one text cell into newrow_mp(mField). Settings hold 1-based column numbers and
    ''' worksheet cells are zero-based, hence the -1: setting 3 reads column index 2 (column C). The
    ''' target row needs hasissues, issues and errors columns, as the preview table has.
    ''' </summary>
    Private Sub GetTextValue(ByVal mField As String, ByRef newrow_mp As DataRow, ByVal dicColsNameIndex As Dictionary(Of String, Integer), ByRef mWS_Current As Worksheet, ByVal nRow As Integer)
        If dicColsNameIndex.ContainsKey(mField) Then
            ' An empty cell gives an empty string and no issue, because a blank optional field is
            ' valid.
            If Not mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.IsEmpty Then
                If mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.IsText Then
                    Try
                        ' If the assignment fails, the row is flagged with a "wrong value" issue
                        ' and the full exception text goes into errors, so the import continues.
                        newrow_mp.Item(mField) = mWS_Current.Cells(nRow, dicColsNameIndex(mField) - 1).Value.TextValue
                    Catch ex As Exception
                        newrow_mp("hasissues") = True
                        newrow_mp("issues") += String.Format("'{0}' - wrong value; ", mField)
                        newrow_mp("errors") += String.Format("'{0}' - Error: {1}; ", mField, ex.ToString)
                    End Try
                Else
                    ' A non-text cell, such as a number or a date, leaves the field unchanged and
                    ' adds a "wrong format" issue.
                    newrow_mp("hasissues") = True
                    newrow_mp("issues") += String.Format("'{0}' - wrong format; ", mField)
                    Exit Sub
                End If
            Else
                newrow_mp.Item(mField) = ""
                Exit Sub   'If it is empty than no point to make other checks
            End If
        Else
            ' A field with no mapped column is set to an empty string rather than left as DBNull.
            newrow_mp.Item(mField) = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds the list and map of mapped fields for the given ctgl_type from the first settings
    ''' row, whose column named after each field holds its 1-based worksheet column. The results
    ''' come back through the ByRef list and dictionary; the return value is the initial True. An
    ''' empty settings table makes Rows(0) throw.
    ''' </summary>
    Private Function GetColsFromFile(ByVal ctgl_type As Integer, ByRef mDTsettings As DataTable, ByRef lstColsName As List(Of String), ByRef dicColsNameIndex As Dictionary(Of String, Integer)) As Boolean
        Dim bIsOk As Boolean = True
        Dim mSettingsRow As DataRow = mDTsettings.Rows(0)
        Dim mKey As String = ""
        Dim mVal As Integer = 0

        Dim dicMPfields As Dictionary(Of String, Boolean) = FunctiiConvertMediaPlan.Init_MPfields(ctgl_type)

        For Each kvp As KeyValuePair(Of String, Boolean) In dicMPfields
            mKey = kvp.Key
            mVal = Functii.IsNull(mSettingsRow.Item(String.Format("{0}", mKey)), 0)
            ' A value of 0 or below means the field is not in the file, so it is left out of both
            ' collections.
            If mVal > 0 Then
                ' Keys are lowercased to match the lowercased column names made in
                ' Init_mDTpreview. Two fields that lowercase to the same key make Dictionary.Add
                ' throw an ArgumentException.
                lstColsName.Add(mKey.ToLower)
                dicColsNameIndex.Add(mKey.ToLower, mVal)
            End If
        Next
        Return bIsOk
    End Function
    ''' <summary>
    ''' Builds a DataSet holding one table, wrkSpots, for spot records. Columns given a DefaultValue
    ''' start as "" or 0 in new rows; all others start as DBNull.
    ''' </summary>
    Private Function Init_mDSspots() As DataSet
        Dim dtTable As DataTable
        Dim dcLocal As DataColumn

        dtTable = New DataTable("wrkSpots")
        dcLocal = New DataColumn("SpID", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpName", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpDuration", Type.GetType("System.Int32"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpName_old", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpDuration_old", Type.GetType("System.Int32"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpCode", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("PiB", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)


        dcLocal = New DataColumn("isTail", Type.GetType("System.Boolean"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpecialType", Type.GetType("System.Int32"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpIgnLg", Type.GetType("System.Boolean"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpTypeID", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("PACID", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)


        dcLocal = New DataColumn("Notes", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_tp_id", Type.GetType("System.String"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_tape", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_tci", Type.GetType("System.Int32"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_tco", Type.GetType("System.Int32"))
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_cat_ID", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        ' The empty default lets the menu click handler assign broadcast_id to a String even when
        ' no broadcast id was set.
        dcLocal = New DataColumn("broadcast_id", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpNameTmp", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpDurationTmp", Type.GetType("System.Int32"))
        dcLocal.DefaultValue = 0
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("SpName46", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)


        dcLocal = New DataColumn("sPiB", Type.GetType("System.Int32"))
        dcLocal.DefaultValue = 0
        dtTable.Columns.Add(dcLocal)

        dcLocal = New DataColumn("as_TVDID", Type.GetType("System.String"))
        dcLocal.DefaultValue = ""
        dtTable.Columns.Add(dcLocal)

        ' These two columns have no defaults, so new rows start with DBNull in both.
        dtTable.Columns.Add("hasissues", Type.GetType("System.Boolean"))
        dtTable.Columns.Add("issues", Type.GetType("System.String"))

        Dim ds As New DataSet
        ds.Tables.Add(dtTable)
        Return ds
    End Function

    ''' <summary>
    ''' Builds the preview table. Names pass through ToLower so that they equal the keys from
    ''' GetColsFromFile, e.g. "SpotName" becomes "spotname", which GetTextValue then writes by name.
    ''' </summary>
    Private Function Init_mDTpreview() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", Type.GetType("System.Int32"))
        dt.Columns.Add("status", Type.GetType("System.String"))
        dt.Columns.Add("statusSave", Type.GetType("System.Int32"))
        dt.Columns("statusSave").DefaultValue = 0

        dt.Columns.Add("hasissues", Type.GetType("System.Boolean"))
        dt.Columns.Add("issues", Type.GetType("System.String"))
        dt.Columns.Add("hasissuesSave", Type.GetType("System.Boolean"))
        dt.Columns("hasissuesSave").DefaultValue = False
        dt.Columns.Add("issuesSave", Type.GetType("System.String"))
        dt.Columns("issuesSave").DefaultValue = ""

        dt.Columns.Add("errors", Type.GetType("System.String"))

        dt.Columns.Add("rowlocation", Type.GetType("System.String"))

        dt.Columns.Add("Date".ToLower, Type.GetType("System.DateTime"))
        dt.Columns.Add("Date_Ticks".ToLower, Type.GetType("System.Int64"))
        dt.Columns.Add("StartTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("StartTime_Frm".ToLower, Type.GetType("System.Int64"))
        dt.Columns.Add("EndTime".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("EndTime_Frm".ToLower, Type.GetType("System.Int64"))
        dt.Columns.Add("Program".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SpotName".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SpotDuration".ToLower, Type.GetType("System.Int32"))
        dt.Columns.Add("SpotCode".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SpID".ToLower, Type.GetType("System.String"))

        dt.Columns.Add("Date_orig".ToLower, Type.GetType("System.DateTime"))
        dt.Columns.Add("StartTime_orig".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("EndTime_orig".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Date_orig_Ticks".ToLower, Type.GetType("System.Int64"))
        dt.Columns.Add("StartTime_orig_Frm".ToLower, Type.GetType("System.Int64"))
        dt.Columns.Add("EndTime_orig_Frm".ToLower, Type.GetType("System.Int64"))

        dt.Columns.Add("BuyingRtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("BuyingGRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("Rtg".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("TRP".ToLower, Type.GetType("System.Double"))
        dt.Columns.Add("PositionInBreak".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Tail".ToLower, Type.GetType("System.Int32"))
        ' The lookup by "Tail" finds the "tail" column because DataColumnCollection lookup by name
        ' ignores case when no two names differ only by case.
        dt.Columns("Tail").DefaultValue = 0

        dt.Columns.Add("TailNotes".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("ChooseBreak".ToLower, Type.GetType("System.Int32"))
        dt.Columns("ChooseBreak").DefaultValue = 0

        dt.Columns.Add("SoloSpot".ToLower, Type.GetType("System.Int32"))
        dt.Columns("SoloSpot").DefaultValue = 0

        dt.Columns.Add("SplitScreen".ToLower, Type.GetType("System.Int32"))
        dt.Columns("SplitScreen").DefaultValue = 0

        dt.Columns.Add("GraphicInsertion".ToLower, Type.GetType("System.Int32"))
        dt.Columns("GraphicInsertion").DefaultValue = 0

        dt.Columns.Add("NonPremiumProg".ToLower, Type.GetType("System.Int32"))
        dt.Columns("NonPremiumProg").DefaultValue = 0

        dt.Columns.Add("broadcast_id".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("SourceID".ToLower, Type.GetType("System.String"))
        dt.Columns.Add("Notes".ToLower, Type.GetType("System.String"))
        Return dt
    End Function

    ''' <summary>
    ''' Adds further columns to mDTpreview and returns silently if the table does not exist yet, so
    ''' it must run after Init_mDTpreview's result is assigned. A second call throws a
    ''' DuplicateNameException, because the columns already exist.
    ''' </summary>
    Private Sub AddCols_mDTmediaplan()
        Dim dc As DataColumn
        If mDTpreview Is Nothing Then Return
        dc = New DataColumn("forFuture", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("SpPrice", Type.GetType("System.Decimal"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("SpIgnLg", Type.GetType("System.Boolean"))
        dc.DefaultValue = False
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("sPiB", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("PACID", Type.GetType("System.String"))
        ' DefaultValue stores the value of mDefaPACID at this moment; later changes to that field
        ' do not reach new rows. The same holds for PEID and SpTypeID below.
        dc.DefaultValue = mDefaPACID
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("PEID", Type.GetType("System.String"))
        dc.DefaultValue = mDefaPEID
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("SpTypeID", Type.GetType("System.String"))
        dc.DefaultValue = mDefaSpTypeID
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("SpecialType", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("Break", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("BreakHour", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("BreakID", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("BreakParentID", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("ProgramSch", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("Closed", Type.GetType("System.Boolean"))
        dc.DefaultValue = False
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("Premium", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("RtgEstim", Type.GetType("System.Decimal"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("NrOptions", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("NrOptionsHow", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("extNotes", Type.GetType("System.String"))
        dc.DefaultValue = ""
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("YearMonth", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("Contract", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("cmf_ID", Type.GetType("System.Int64"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)

        dc = New DataColumn("as_status", Type.GetType("System.Int32"))
        dc.DefaultValue = 0
        mDTpreview.Columns.Add(dc)
    End Sub

    ''' <summary>
    ''' Linear scan for the first spot whose trimmed Code equals the trimmed pCode, case-sensitive.
    ''' With no match the result is the default pair, Key 0 and Value Nothing, so a miss shows as
    ''' Value being Nothing.
    ''' </summary>
    Private Function CheckSpotCode(ByVal parSpotList As Dictionary(Of Integer, clsSpotList), ByVal pCode As String) As KeyValuePair(Of Integer, clsSpotList)
        Dim kResult As New KeyValuePair(Of Integer, clsSpotList)

        For Each kvp As KeyValuePair(Of Integer, clsSpotList) In parSpotList
            If kvp.Value.Code.Trim = pCode.Trim Then
                kResult = kvp
                Exit For
            End If
        Next
        Return kResult
    End Function

    ''' <summary>
    ''' Matches a spot by its SpName46 text against "name | duration". For example, Name " Promo "
    ''' with Duration 30 is compared as "Promo | 30". On a match the found code is written back into
    ''' obSpot.Code, and the caller's object gets the code as a side effect.
    ''' </summary>
    Private Function CheckSpot(ByVal parSpotList As Dictionary(Of Integer, clsSpotList), ByRef obSpot As clsSpotList) As KeyValuePair(Of Integer, clsSpotList)
        Dim kResult As New KeyValuePair(Of Integer, clsSpotList)

        For Each kvp As KeyValuePair(Of Integer, clsSpotList) In parSpotList
            If kvp.Value.SpName46.Trim = String.Format("{0} | {1}", obSpot.Name.Trim, obSpot.Duration).Trim Then
                obSpot.Code = kvp.Value.Code
                kResult = kvp
                Exit For
            End If
        Next
        Return kResult
    End Function

    ''' <summary>
    ''' Appends one menu item per spot, ordered by SpName, and does nothing when mDSspots has no
    ''' usable table 0 or no rows. Items are never cleared here, so a second call adds the spots
    ''' again.
    ''' </summary>
    Private Sub Populate_ContextMenuStripMediaPlanList()

        If Not IsDatasetUsableAndTableIndexWithRecords(mDSspots, 0) Then Exit Sub

        ' Setting Sort on the DefaultView also reorders anything bound to that view.
        mDSspots.Tables(0).DefaultView.Sort = "SpName"
        Dim nCount As Integer = mDSspots.Tables(0).DefaultView.Count - 1
        Dim i As Integer = 0
        Do While i <= nCount
            Dim dr As DataRowView = mDSspots.Tables(0).DefaultView.Item(i)
            Dim tsi As New ToolStripMenuItem
            ' Items are numbered from 1 by their sorted position, not by SpID.
            tsi.Name = String.Format("Spot_{0}", i + 1)
            ' The text shows name, duration and code, e.g. "Promo [30] [105]". The Tag keeps SpID
            ' for the click handler.
            tsi.Text = String.Format("{0} [{1}] [{2}]", dr.Item("SpName"), dr.Item("SpDuration"), dr.Item("SpCode"))
            tsi.Tag = dr.Item("SpID")
            AddHandler tsi.Click, AddressOf ContextMenuStripMediaPlanListItem_Click

            Me.ContextMenuStripMediaPlanList.Items.Add(tsi)
            i += 1
        Loop
    End Sub

    ''' <summary>
    ''' Writes the chosen spot's name, code, duration and broadcast id onto every selected media
    ''' plan row. Nothing changes when no rows are selected or when no spot row has that SpID.
    ''' </summary>
    Private Sub ContextMenuStripMediaPlanListItem_Click(sender As Object, e As EventArgs)
        Dim mnuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The Tag holds SpID from the spot table, so that value must be numeric or Convert.ToInt32
        ' throws a FormatException.
        Dim nSpotID As Integer = Convert.ToInt32(mnuItem.Tag)
        Dim SelectedRowHandles() As Integer = Me.GridView_GetData_MediaPlanList.GetSelectedRows
        If SelectedRowHandles.Length > 0 Then
            'Find Spot values
            Dim mSpName As String = ""
            Dim mSpCode As String = ""
            Dim mSpDuration As Integer = 0
            Dim mBroadcast_ID As String = ""
            Dim bFoundRow As Boolean = False
            ' The first spot row whose SpID matches is used.
            For Each drw As DataRow In mDSspots.Tables(0).Rows
                If drw.Item("SpID") = nSpotID Then
                    mSpName = drw.Item("SpName")
                    mSpCode = drw.Item("SpCode")
                    mSpDuration = drw.Item("SpDuration")
                    mBroadcast_ID = drw.Item("broadcast_id")
                    bFoundRow = True
                    Exit For
                End If
            Next
            If Not bFoundRow Then
                Exit Sub
            End If
            'Update values to all selected rows
            For Each nRowHandle As Integer In SelectedRowHandles
                Dim dr As DataRow = Me.GridView_GetData_MediaPlanList.GetDataRow(nRowHandle)
                ' These lowercase names are the preview table's column names, found through the
                ' grid's bound row.
                dr.Item("spotname") = mSpName
                dr.Item("spotcode") = mSpCode
                dr.Item("spotduration") = mSpDuration
                dr.Item("broadcast_id") = mBroadcast_ID
            Next
        End If
    End Sub

    Private Sub rgUpdateOptions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgUpdateOptions.SelectedIndexChanged
        ' The date editor is enabled only while option 1 is selected.
        Me.txtUpdateOptionsDate.Enabled = (Me.rgUpdateOptions.EditValue = 1)
    End Sub

    ''' <summary>
    ''' Setting this property resizes the header as well as storing the flag, so toggling it has a
    ''' visible effect.
    ''' </summary>
    Public Property GroupControlHeader_Expanded As Boolean
        Get
            Return Me._groupControlHeader_Expanded
        End Get
        Set(value As Boolean)
            ' The field is set before resizing, so the SizeChanged handler sees the new state
            ' during the resize.
            Me._groupControlHeader_Expanded = value
            GroupControlExpanded(value)
        End Set
    End Property

    Private Sub GroupControlExpanded(bOnOff As Boolean)
        If bOnOff Then
            Me.GroupControlHeader.Height = Me.mGroupControlHeaderExpandSize
        Else
            ' The collapsed height is fixed at 21 pixels, enough for the caption bar alone.
            Me.GroupControlHeader.Height = 21
        End If
    End Sub

    Private Sub GroupControlHeader_Click(sender As Object, e As EventArgs) Handles GroupControlHeader.Click
        GroupControlHeader_Expanded = Not GroupControlHeader_Expanded
    End Sub

    ''' <summary>
    ''' The height is remembered only while expanded, so collapsing to 21 does not overwrite the
    ''' stored height; expanding again restores the last height the user gave it.
    ''' </summary>
    Private Sub GroupControlHeader_SizeChanged(sender As Object, e As EventArgs) Handles GroupControlHeader.SizeChanged
        If GroupControlHeader_Expanded Then
            mGroupControlHeaderExpandSize = Me.GroupControlHeader.Height
        End If
    End Sub

    Private Sub GroupControlHeader_MouseEnter(sender As Object, e As EventArgs) Handles GroupControlHeader.MouseEnter
        ' On hover the whole caption, hint included, is bold; on leaving, only the title stays
        ' bold.
        Me.GroupControlHeader.Text = "<b>Media Plan Header (click to expand/collapse)</b>"
    End Sub
    Private Sub GroupControlHeader_MouseLeave(sender As Object, e As EventArgs) Handles GroupControlHeader.MouseLeave
        Me.GroupControlHeader.Text = "<b>Media Plan Header</b> (click to expand/collapse)"
    End Sub

End Class
