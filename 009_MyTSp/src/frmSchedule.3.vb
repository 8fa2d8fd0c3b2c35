' Reloads the schedule for the selected channel and date, binds it to the schedule grid and
' summary pivot, and rebuilds the dependent combos, statistics, charts, replacement tree and
' inventory tree. Populate reads the data first and then fetches the day status from the API.
' Later steps decide from that status whether replacement data is loaded and whether the replace
' bar is shown. PopulateInventory merges inventory rows from the database with "done" state
' returned by the API. SetToEmpty clears every binding and disables the filters when no usable
' table comes back. DecodeJSON turns the API's placeholder tokens back into JSON before either
' payload is deserialized.
Imports System.Linq
Imports System.Xml.Serialization
Imports DBConnectorMsSQL
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports MyLibUtils.MyMsgBox
Imports MyTSpAPInetFobjects
Imports MyTSpLibObj
Imports MyTSpLibP

Partial Public Class frmSchedule
  Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

#End Region

  ''' <summary>
  ''' Returns True only when table 0 of the freshly read dataset is usable and no exception occurs.
  ''' A nonzero mSel selects the schedule row whose cmp_id equals it, and 0 means no selection.
  ''' </summary>
  Public Function Populate(Optional mSel As Integer = 0) As Boolean
    Populate = False

    ' The flag stays set for the whole reload, and the Finally block clears it again even when an
    ' error is raised.
    isPopulating = True
    Try
      mDS = ReadData()

      If IsDatasetUsableAndTableIndex(mDS, 0) Then
        If Not IsDBNullOrNothingOrEmpty(mSelChannelID) Then
          Dim ar = forIntegration.DaysStatus_GetOne_API(oUser.mAPIroot, CInt(mSelChannelID), mSelDateTicks)
          mDayStatus = CType(ar.Result, clsDayStatus)
        Else
          mDayStatus.isOK = False
          mDayStatus.Status = -1
        End If


        mDSpriceindex = ReadDataPriceIndex()
        GridControl_schedule.DataSource = mDS.Tables(0)
        GridView_schedule.BestFitColumns()
        PivotGridControl_summary.DataSource = mDS.Tables(0)
        PivotGridControl_summary.BestFitRowArea()
        PivotGridControl_summary.BestFitColumnArea()

        If mSel <> 0 Then
          FindRecord(GridView_schedule, "cmp_id", mSel)
        End If

        PopulateAdvertisersGroups()
        PopulateAdvertisers()
        PopulateCampaigns()
        ComputeStatistics()

        ' The timeband lists are recreated before the chart helpers run, so each reload starts
        ' them empty.
        arTimebands_Advertiser = New ArrayList()
        arTimebands_Campaigns = New ArrayList()
        ForChartByAdvertiser()
        ForChartByCampaign()

        hasTVemail = CheckForExistingEmail()

        PanelControlData.Visible = True

        ' The filter combos and Show button are enabled only when table 0 has rows. Otherwise they
        ' are cleared and the replace bar is hidden.
        If IsDatasetUsableAndTableIndexWithRecords(mDS, 0) Then
          cmbAdvertiserGroup.Enabled = True
          cmbAdvertiser.Enabled = True
          cmbCampaigns.Enabled = True
          cmdShow.Enabled = True
        Else
          cmbAdvertiserGroup.Enabled = False
          cmbAdvertiser.Enabled = False
          cmbCampaigns.Enabled = False
          cmdShow.Enabled = False
          cmbAdvertiserGroup.EditValue = System.DBNull.Value
          cmbAdvertiser.EditValue = System.DBNull.Value
          cmbCampaigns.EditValue = System.DBNull.Value
          barReplace.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If

        ' The replacement tree is only filled while it has no nodes, so later reloads keep what it
        ' already shows. It loads for a selected channel when the date is after today or the day
        ' status is 1 or 2. For example, tomorrow's date with status 0 still qualifies.
        If TreeListReplace.Nodes.Count = 0 Then
          If Not IsDBNullOrNothingOrEmpty(mSelChannelID) AndAlso (New Date(mSelDateTicks) > Today Or mDayStatus.Status = 1 Or mDayStatus.Status = 2) Then
            Dim mStr As String = ""
            Dim ar = forIntegration.ScheduleReplace_GetOne_API(oUser.mAPIroot, oUser.u_cy_id, oUser.u_ID, mSelDateTicks, CInt(mSelChannelID), enmRequests.Replace)
            mStr = CStr(ar.Result)
            If mStr <> "" Then
              ' The payload arrives with placeholder tokens, so it must be decoded before Json.NET
              ' can parse it. A Nothing result leaves the tree untouched.
              mStr = DecodeJSON(mStr)

              Dim mObject = Newtonsoft.Json.JsonConvert.DeserializeObject(Of clsScheduleReplace)(mStr)
              If mObject IsNot Nothing Then
                PopulateScheduleReplaceTree(mObject)
                TreeListReplace.ExpandAll()
                TreeListReplace.BestFitColumns()
                Dim ms = 0
              Else
                Dim ms = 0
              End If
            Else
              Dim ms = 0
            End If
          Else
            Dim ms = 0
          End If
        Else
          Dim ms = 0
        End If

        PopulateInventory("")

        If NeedNotifyTV Then
        End If
        Populate = True
      Else
        SetToEmpty()
      End If

      ' Select Case True runs the first case that holds. If all three combos are empty, the bar is
      ' hidden. Otherwise, for a future date, the bar is shown only when status is 2. For today or
      ' a past date with a combo filled, neither case matches, so the visibility stays as it was.
      Select Case True
        Case CStr(isNull(cmbAdvertiserGroup.EditValue, "")) = "" And
             CStr(isNull(cmbAdvertiser.EditValue, "")) = "" And
             CStr(isNull(cmbCampaigns.EditValue, "")) = ""
          barReplace.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Case New Date(mSelDateTicks) > Today
          If mDayStatus.Status = 2 Then
            barReplace.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
          Else
            barReplace.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
          End If
      End Select
    Catch ex As Exception
      ' Errors are reported here, and Populate keeps its initial False result.
      MyErrorBox(ex, 0)
    Finally
      isPopulating = False
    End Try

  End Function


  ''' <summary>
  ''' The tokens are replaced in a fixed order. "*ghi*" becomes an escaped quote, and the last
  ''' Replace collapses a doubled backslash before a quote into a single one. For example,
  ''' "*curlyo**quot*a*quot**points*1*curlyc*" decodes to {"a":1}.
  ''' </summary>
  Private Function DecodeJSON(schr_json As String)
    Return schr_json.Replace("*curlyo*", "{").Replace("*curlyc*", "}").Replace("*braketo*", "[").Replace("*braketc*", "]").Replace("*quot*", """").Replace("*ghi*", "\""").Replace("*points*", ":").Replace("\\""", "\""")
  End Function

  ''' <summary>
  ''' The refresh timer is switched off while the tree is rebuilt. The Finally block switches it
  ''' back on at every exit, including the no-rows branch. A non-empty mSel selects the node whose
  ''' ID matches it.
  ''' </summary>
  Private Sub PopulateInventory(Optional mSel As String = "")
    TimerInventory.Enabled = False
    Try
      Dim mDay As clsScheduleInventory = Nothing
      Dim isPresentInDB As Boolean = False
      mDSinventory = ReadDataInventory()

      If IsDatasetUsableAndTableIndexWithRecords(mDSinventory, 0) Then

        'get inventory status

        Dim mStr As String = ""
        ' If the API returns an empty string or nothing deserializable, isPresentInDB stays False
        ' and every row gets the default not-done values.
        Dim ar = forIntegration.ScheduleReplace_GetOne_API(oUser.mAPIroot, oUser.u_cy_id, oUser.u_ID, mSelDateTicks, CInt(mSelChannelID), enmRequests.Inventory)
        mStr = CStr(ar.Result)
        If mStr <> "" Then
          mStr = DecodeJSON(mStr)

          Dim mObject = Newtonsoft.Json.JsonConvert.DeserializeObject(Of clsScheduleInventory)(mStr)
          If mObject IsNot Nothing Then
            mDay = mObject
            isPresentInDB = True
          Else
            Dim ms = 0
          End If
        Else
          Dim ms = 0
        End If

        ' Columns("done") returns Nothing when the column is absent, so the four tracking columns
        ' are only added when the query did not return them.
        If IsDBNullOrNothing(mDSinventory.Tables(0).Columns("done")) Then
          mDSinventory.Tables(0).Columns.Add("done", GetType(Integer))
          mDSinventory.Tables(0).Columns.Add("done_by", GetType(String))
          mDSinventory.Tables(0).Columns.Add("done_date", GetType(Long))
          mDSinventory.Tables(0).Columns.Add("doneAt", GetType(Date))
          For Each dr As DataRow In mDSinventory.Tables(0).Rows
            If Not isPresentInDB Then
              dr("done") = 0
              dr("done_by") = ""
              dr("done_date") = 0
              dr("doneAt") = DBNull.Value
            Else
              ' Only 'S' rows are matched against the API items by so_dpp_ID, and the first match
              ' wins. An 'S' row with no match is left with null tracking values. A done_date of 0
              ' means not done. Any other value is treated as ticks and converted to doneAt.
              If dr("what") = "S" Then
                Dim ms = 0
                For Each mItem In mDay.inventory_items
                  If mItem.so_dpp_ID = dr("so_dpp_ID") Then
                    dr("done") = mItem.done
                    dr("done_by") = mItem.done_by
                    If mItem.done_date = 0 Then
                      dr("done_date") = 0
                      dr("doneAt") = DBNull.Value
                    Else
                      dr("done_date") = mItem.done_date
                      dr("doneAt") = New Date(mItem.done_date)
                    End If
                    Exit For
                  End If
                Next
              Else
                dr("done") = 0
                dr("done_by") = ""
                dr("done_date") = 0
                dr("doneAt") = DBNull.Value
              End If
            End If
          Next

        Else
          ' When the query already supplies the columns, doneAt is rebuilt from the stored
          ' done_date ticks.
          For Each dr As DataRow In mDSinventory.Tables(0).Rows
            If Not IsDBNullOrNothing(dr("done_date")) Then
              dr("doneAt") = New Date(CLng(dr("done_date")))
            End If
          Next
        End If

        ' 'P' rows are shown only when so_delta is at least 10, so a 'P' row with delta 9 is
        ' hidden, while every 'S' row stays. Rows are ordered by so_dpp_hmin and then by
        ' so_dpp_prog.
        mDSinventory.Tables(0).DefaultView.RowFilter = "(what = 'P' AND so_delta >= 10) OR what = 'S'"
        mDSinventory.Tables(0).DefaultView.Sort = "so_dpp_hmin, so_dpp_prog"

        ' The first load is detected by an empty DataSource. Column widths are set only then, and
        ' later reloads just refresh and repaint, so widths the user changed are kept.
        Dim isFirstLoad As Boolean = IsDBNullOrNothingOrEmpty(TreeList_Inventory.DataSource)
        TreeList_Inventory.DataSource = mDSinventory.Tables(0).DefaultView
        TreeList_Inventory.ExpandAll()

        If isFirstLoad Then
          TreeList_Inventory.Columns("so_dpp_prog").Width = 200
          For Each mColumn As TreeListColumn In TreeList_Inventory.Columns
            If mColumn.FieldName <> "so_dpp_prog" Then
              mColumn.BestFit()
            End If
          Next
          TreeList_Inventory.Columns("Remove").Width = 50
          Dim ms = 0
        Else
          TreeList_Inventory.RefreshDataSource()
          TreeList_Inventory.Invalidate()
        End If
        If mSel <> "" Then
          FindRecord(TreeList_Inventory, "ID", mSel)
        End If
        barShowInventory.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        XtraTabControl_ReplacementsSoldOut.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
      Else
        ' With no inventory rows, the tab header is hidden and the Replacements page is forced to
        ' the front.
        TreeList_Inventory.DataSource = Nothing
        barShowInventory.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        XtraTabControl_ReplacementsSoldOut.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        XtraTabControl_ReplacementsSoldOut.SelectedTabPage = XtraTabPage_Replacements
        TimerInventory.Enabled = False
      End If

      ' The caption records the time of this refresh, whether or not rows were found.
      GroupControl_inventory.Text = $"Available inventory at {Now.ToString("HH:mm:ss")}"
    Catch ex As Exception
      MyErrorBox(ex, 0)
    Finally
      TimerInventory.Enabled = True
    End Try
  End Sub

  ''' <summary>
  ''' Unbinds all grids and trees, resets the filters and bars, and empties the two chart tables.
  ''' The rows are cleared rather than the datasets dropped, so the chart tables themselves stay in
  ''' place. isSetToEmpty is raised only for the duration of this reset.
  ''' </summary>
  Private Sub SetToEmpty()
    isSetToEmpty = True
    GridControl_schedule.DataSource = Nothing

    TreeList_Inventory.DataSource = Nothing
    TimerInventory.Enabled = False

    PivotGridControl_summary.DataSource = Nothing

    cmbAdvertiserGroup.Enabled = False
    cmbAdvertiser.Enabled = False
    cmbCampaigns.Enabled = False
    cmdShow.Enabled = False
    cmbAdvertiserGroup.EditValue = DBNull.Value
    cmbAdvertiser.EditValue = DBNull.Value
    cmbCampaigns.EditValue = DBNull.Value
    barReplace.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

    barShowInventory.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    XtraTabControl_ReplacementsSoldOut.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
    XtraTabControl_ReplacementsSoldOut.SelectedTabPage = XtraTabPage_Replacements


    GridControl_Spots.DataSource = Nothing
    If IsDatasetUsableAndTableIndex(mDSchart_Advertiser, 0) Then
      mDSchart_Advertiser.Tables(0).Rows.Clear()
    End If
    If IsDatasetUsableAndTableIndex(mDSchart_Campaigns, 0) Then
      mDSchart_Campaigns.Tables(0).Rows.Clear()
    End If

    DetachDragDrop()
    isSetToEmpty = False
  End Sub

End Class
