' Loads media plans, their spots and their per-day statistics for the chosen company and month,
' shows them in linked grids, and narrows them with four checked-list filters that affect each
' other. ReadData runs three stored procedures over one connection into named tables. Focusing a
' media plan row then filters the spots and byDay tables by its cm_ct_ID. The month combo is
' filled from an API call, and changing the month or the company calls Populate("") unless
' isLoading is set. PopulateFilters refreshes the filter lists around the one the user changed,
' then applies the expression from GetFilter to the data views.
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports MyTSp.Utils
Imports MyTSp.clsExportExcel
Imports DevExpress.Data
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports MyLibUtils.MyMsgBox

Partial Public Class frmScheduleMediaPlans
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function ReadData() As DataSet
        Dim ds As New DataSet
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        Dim CN As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim CM As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim prm As SqlClient.SqlParameter
        Try
            Dim n As Integer = 0
            ' There are three steps, one per procedure, so the wait dialog moves through about
            ' 33.3, 66.7 and 100 percent. The / operator is floating division in VB, so the values
            ' are not truncated.
            Dim total As Integer = 2 + 1

            ' The month text is passed unchanged as @mYM. The value "All" comes from
            ' Populate_barcmbMonth and also selects the grouping applied below.
            Dim mMonthYear As String = CStr(barcmbMonth.EditValue)

            CN.ConnectionString = oUser.mConnectString
            CN.Open()

            SetWaitDialogCaption("get mediaplans")
            n += 1
            SetProgressWaitDialog(n * 100 / total)
            CM.Connection = CN
            CM.CommandText = "prcSchedule_View_MediaPlans"
            CM.CommandType = CommandType.StoredProcedure
            CM.CommandTimeout = oUser.ConnectionTimeout

            CM.Connection = CN
            prm = CM.Parameters.Add("@cy_id", SqlDbType.Int)
            prm.Direction = ParameterDirection.Input
            prm.Value = IsNull(UcSelectCompany.EditValue, 0)
            prm = CM.Parameters.Add("@mYM", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = mMonthYear
            da.SelectCommand = CM
            ' FocusedRowChanged looks up the "byDay" and "spots" tables by name, so these table
            ' names must stay in step with that handler.
            da.Fill(ds, "mediaplans")

            SetWaitDialogCaption("get spots")
            n += 1
            SetProgressWaitDialog(n * 100 / total)
            ' A new command is created for each procedure because parameters accumulate on a
            ' command, and reusing it would add a second @cy_id and @mYM.
            CM = New SqlClient.SqlCommand
            CM.Connection = CN
            CM.CommandText = "prcSchedule_View_MediaPlans_Spots"
            CM.CommandType = CommandType.StoredProcedure
            CM.CommandTimeout = oUser.ConnectionTimeout

            CM.Connection = CN
            prm = CM.Parameters.Add("@cy_id", SqlDbType.Int)
            prm.Direction = ParameterDirection.Input
            prm.Value = IsNull(UcSelectCompany.EditValue, 0)
            prm = CM.Parameters.Add("@mYM", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = mMonthYear
            da.SelectCommand = CM
            da.Fill(ds, "spots")

            SetWaitDialogCaption("get statistics")
            n += 1
            SetProgressWaitDialog(n * 100 / total)
            CM = New SqlClient.SqlCommand
            CM.Connection = CN
            CM.CommandText = "prcSchedule_View_MediaPlans_byDay"
            CM.CommandType = CommandType.StoredProcedure
            CM.CommandTimeout = oUser.ConnectionTimeout

            CM.Connection = CN
            prm = CM.Parameters.Add("@cy_id", SqlDbType.Int)
            prm.Direction = ParameterDirection.Input
            prm.Value = IsNull(UcSelectCompany.EditValue, 0)
            prm = CM.Parameters.Add("@mYM", SqlDbType.VarChar)
            prm.Direction = ParameterDirection.Input
            prm.Value = mMonthYear
            da.SelectCommand = CM
            da.Fill(ds, "byDay")

            ' The connection is closed once all three fills succeed. The Finally block disposes
            ' the adapter, command and connection on both the success path and the error path.
            CN.Close()

            ' Existing group indexes are cleared first so that earlier settings do not stay
            ' behind. With "All", rows are grouped by month, then media, then channel. With a
            ' single month, the month level is left out because every row has the same month.
            GridView_mediaplans.ClearGrouping()
            If mMonthYear = "All" Then
                GridView_mediaplans.Columns("mpMonthYear").GroupIndex = 0
                GridView_mediaplans.Columns("m_name").GroupIndex = 1
                GridView_mediaplans.Columns("ch_name").GroupIndex = 2
            Else
                GridView_mediaplans.Columns("m_name").GroupIndex = 0
                GridView_mediaplans.Columns("ch_name").GroupIndex = 1
            End If
        Catch ex As Exception
            ' Any partially filled data is dropped, so the caller never receives a half-loaded
            ' set.
            ds = Nothing
            MyErrorBox(ex, 0)
        Finally
            da.Dispose()
            CM.Dispose()
            CN.Dispose()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Adds one combo item per mpMonthYear row from the API's first table, appends "All" last, and
    ''' then selects item 0. For example, rows A and B give the items A, B, All with A selected.
    ''' Each EditValue assignment can raise barcmbMonth_EditValueChanged, which calls Populate
    ''' unless isLoading is set.
    ''' </summary>
    Private Sub Populate_barcmbMonth()
        Dim ds As New DataSet
        Try
            Dim oRez As DBConnectorMsSQL.forIntegration.clsActionResult = DBConnectorMsSQL.forIntegration.Schedule_GetMonthYear_API(oUser.mAPIroot)
            ' When the API reports an error, ds stays an empty DataSet, so the Else branch runs
            ' and "All" becomes the only item and the selection.
            If Not oRez.hasError Then ds = oRez.Result
            ricmbMonths.Items.Clear()
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                Dim n As Integer
                n = ds.Tables(0).Rows.Count - 1
                For i As Integer = 0 To n
                    ricmbMonths.Items.Add(CStr(ds.Tables(0).Rows(i)("mpMonthYear")), ds.Tables(0).Rows(i)("mpMonthYear"), -1)
                    barcmbMonth.EditValue = ds.Tables(0).Rows(i)("mpMonthYear")
                Next
                ricmbMonths.Items.Add("All", "All", -1)
            Else
                ricmbMonths.Items.Add("All", "All", -1)
                barcmbMonth.EditValue = "All"
            End If
            ' This overrides the EditValue set inside the loop, so the selection always ends on
            ' the first item and never on the last row.
            If ricmbMonths.Items.Count > 0 Then
                barcmbMonth.EditValue = ricmbMonths.Items(0).Value
            End If
        Catch ex As Exception
            MyErrorBox(ex, 0)
        Finally
            ds.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Changing the company reloads the form through Populate(""); the isLoading guard stops this
    ''' during startup.
    ''' </summary>
    Private Sub UcSelectCompany_EditValueChanged(sender As Object, e As EventArgs) Handles UcSelectCompany.EditValueChanged
        Dim o As Object = UcSelectCompany.EditValue
        If isLoading Then Exit Sub
        Populate("")
    End Sub

    ''' <summary>
    ''' The detail view comes from the expanded row handle and relation. Its columns are fitted only
    ''' after it is shown.
    ''' </summary>
    Private Sub GridView_mediaplans_MasterRowExpanded(sender As Object, e As CustomMasterRowEventArgs) Handles GridView_mediaplans.MasterRowExpanded
        Dim view As GridView = sender
        Dim detailView As GridView = view.GetDetailView(e.RowHandle, e.RelationIndex)
        detailView.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Group rows have no DataRow, so focusing one leaves the filters unchanged. For a data row,
    ''' both detail tables are filtered to its cm_ct_ID inside Begin/EndDataUpdate, so each grid
    ''' refreshes once rather than on each filter change.
    ''' </summary>
    Private Sub GridView_mediaplans_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView_mediaplans.FocusedRowChanged
        Dim dr As DataRow = GridView_mediaplans.GetDataRow(e.FocusedRowHandle)
        If dr Is Nothing Then Exit Sub
        Dim cm_ct_ID As String = CStr(dr("cm_ct_ID"))
        GridView_byDay.BeginDataUpdate()
        GridView_spots.BeginDataUpdate()
        ' The ID is compared as a quoted string literal in the DataView expression, so cm_ct_ID is
        ' treated as text and not as a number.
        mDS.Tables("byDay").DefaultView.RowFilter = String.Format("cm_ct_ID = '{0}'", cm_ct_ID)
        mDS.Tables("spots").DefaultView.RowFilter = String.Format("cm_ct_ID = '{0}'", cm_ct_ID)
        ' If cm_ct_nr is numeric, the custom format splits its digits. For example, 123456789
        ' becomes "1234 56 789". A string value is shown as it is.
        GroupControl_mediaplan.Text = String.Format("{0:#### ## ###} | {1} | {2} | {3}", dr("cm_ct_nr"), dr("cl_name"), dr("pr_name"), dr("ch_name"))
        GridView_byDay.EndDataUpdate()
        GridView_spots.EndDataUpdate()
        GridView_byDay.BestFitColumns()
        GridView_spots.BestFitColumns()
    End Sub

    Private Sub barcmbMonth_EditValueChanged(sender As Object, e As EventArgs) Handles barcmbMonth.EditValueChanged
        If isLoading Then Exit Sub
        Populate("")
    End Sub

    ''' <summary>
    ''' The pivot's data, filter and column headers are hidden only for the print preview. Finally
    ''' turns them back on, even when the preview throws.
    ''' </summary>
    Private Sub barExportSummary_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportSummary.ItemClick
        Try
            PivotGridControl_mediaplans.OptionsView.ShowDataHeaders = False
            PivotGridControl_mediaplans.OptionsView.ShowFilterHeaders = False
            PivotGridControl_mediaplans.OptionsView.ShowColumnHeaders = False
            PivotGridControl_mediaplans.ShowPrintPreview()
        Catch ex As Exception
            MyErrorBox(ex, 0)
        Finally
            PivotGridControl_mediaplans.OptionsView.ShowDataHeaders = True
            PivotGridControl_mediaplans.OptionsView.ShowFilterHeaders = True
            PivotGridControl_mediaplans.OptionsView.ShowColumnHeaders = True
        End Try
    End Sub

    Private Sub barExportList_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportList.ItemClick
        GridView_mediaplans.ShowPrintPreview()
    End Sub

    ''' <summary>
    ''' Only the byDay and spots tabs are handled here. The chart and PiB tabs can be printed only
    ''' through the tab header button.
    ''' </summary>
    Private Sub barExportDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportDetails.ItemClick
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_byDay Then
            GridView_byDay.ShowPrintPreview()
        End If
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_spots Then
            GridView_spots.ShowPrintPreview()
        End If
    End Sub

    Private Sub XtraTabControl1_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_byDay Then
            GridView_byDay.ShowPrintPreview()
        End If
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_spots Then
            GridView_spots.ShowPrintPreview()
        End If
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_chart Then
            ChartControl_mediaplan.ShowPrintPreview()
        End If
        ' PiB uses the same hide, preview and restore pattern as the summary export, so its
        ' headers come back even after an error.
        If XtraTabControl1.SelectedTabPage Is XtraTabPage_PiB Then
            Try
                PivotGridControl_PiB.OptionsView.ShowDataHeaders = False
                PivotGridControl_PiB.OptionsView.ShowFilterHeaders = False
                PivotGridControl_PiB.OptionsView.ShowColumnHeaders = False
                PivotGridControl_PiB.ShowPrintPreview()
            Catch ex As Exception
                MyErrorBox(ex, 0)
            Finally
                PivotGridControl_PiB.OptionsView.ShowDataHeaders = True
                PivotGridControl_PiB.OptionsView.ShowFilterHeaders = True
                PivotGridControl_PiB.OptionsView.ShowColumnHeaders = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a DataView filter from the four checked lists. Values within one list are joined with
    ''' Or, and lists are joined with And. Lists with nothing checked are skipped. For example,
    ''' media A and B plus channel X give roughly " ((m_name = 'A')  Or (m_name = 'B'))  And
    ''' ((ch_name = 'X')) ".
    ''' </summary>
    Private Function GetFilter() As clsFilter
        Dim rez As New clsFilter
        If False = IsDatasetUsableAndTableNameWithRecords(mDS, "mediaplans") Then
            ' When there are no media plans, an unmodified clsFilter is returned and no list is
            ' read.
            Return rez
        End If

        Dim mFilter As String, mFilterNice As String

        Dim mCheckedItemCollection As DevExpress.XtraEditors.BaseCheckedListBoxControl.CheckedItemCollection
        'media
        mCheckedItemCollection = lst_Media.CheckedItems
        mFilter = ""
        For I As Integer = 0 To mCheckedItemCollection.Count - 1
            If mFilter = "" Then
                ' Single quotes are doubled so that a name with an apostrophe stays a valid string
                ' literal in the filter expression.
                mFilter = String.Format(" (m_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            Else
                mFilter &= String.Format(" Or (m_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            End If
        Next

        'channels
        mCheckedItemCollection = lst_Channels.CheckedItems
        ' Despite its name, mFilterNice holds the channel clause here; the readable text is built
        ' only at the end.
        mFilterNice = ""
        For I As Integer = 0 To mCheckedItemCollection.Count - 1
            If mFilterNice = "" Then
                mFilterNice = String.Format(" (ch_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            Else
                mFilterNice &= String.Format(" Or (ch_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            End If
        Next

        'advertisers
        mCheckedItemCollection = lst_Advertisers.CheckedItems
        Dim mFilterNice2 As String = ""
        For I As Integer = 0 To mCheckedItemCollection.Count - 1
            If mFilterNice2 = "" Then
                mFilterNice2 = String.Format(" (cl_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            Else
                mFilterNice2 &= String.Format(" Or (cl_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            End If
        Next

        'campaigns
        mCheckedItemCollection = lst_Campaigns.CheckedItems
        Dim mFilterNice3 As String = ""
        For I As Integer = 0 To mCheckedItemCollection.Count - 1
            If mFilterNice3 = "" Then
                mFilterNice3 = String.Format(" (pr_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            Else
                mFilterNice3 &= String.Format(" Or (pr_name = '{0}') ", mCheckedItemCollection.Item(I).ToString().Replace("'", "''"))
            End If
        Next

        'media
        If mFilter <> "" Then
            ' The first non-empty clause starts the expression, and each later clause is appended
            ' with And, so the order is always media, channel, advertiser, campaign.
            If rez.mFilter = "" Then
                rez.mFilter = String.Format(" ({0}) ", mFilter.Trim)
            Else
                rez.mFilter &= String.Format(" And ({0}) ", mFilter.Trim)
            End If
        End If

        'channels
        If mFilterNice <> "" Then
            If rez.mFilter = "" Then
                rez.mFilter = String.Format(" ({0}) ", mFilterNice.Trim)
            Else
                rez.mFilter &= String.Format(" And ({0}) ", mFilterNice.Trim)
            End If
        End If

        'advertisers
        If mFilterNice2 <> "" Then
            If rez.mFilter = "" Then
                rez.mFilter = String.Format(" ({0}) ", mFilterNice2.Trim)
            Else
                rez.mFilter &= String.Format(" And ({0}) ", mFilterNice2.Trim)
            End If
        End If

        'campaigns
        If mFilterNice3 <> "" Then
            If rez.mFilter = "" Then
                rez.mFilter = String.Format(" ({0}) ", mFilterNice3.Trim)
            Else
                rez.mFilter &= String.Format(" And ({0}) ", mFilterNice3.Trim)
            End If
        End If

        ' The readable form swaps column names for labels, for example " ((Media = 'A')) ". Quote
        ' doubling and the Or/And structure stay as they are.
        rez.mFilterNice = rez.mFilter.Replace("m_name", "Media").Replace("ch_name", "Channel").Replace("cl_name", "Advertiser").Replace("pr_name", "Campaign")

        Return rez
    End Function

    ''' <summary>
    ''' With list = Nothing, all four lists are rebuilt in a fixed order, and every call gets the
    ''' same empty ArrayList. With a list given, the current checks of all four lists are captured
    ''' first. The other three lists are then repopulated, and the given list is repopulated only
    ''' when bClearSelection is True. Each PopulateFiler_X call takes the list to fill and its
    ''' column first, then the other three lists and their columns, and last the captured items for
    ''' the target list.
    ''' </summary>
    Private Sub PopulateFilters(list As CheckedListBoxControl, Optional bClearSelection As Boolean = False)
        If list Is Nothing Then
            Dim checkedValues As New ArrayList
            PopulateFiler_X(lst_Media, lst_Channels, lst_Advertisers, lst_Campaigns, "m_name", "ch_name", "cl_name", "pr_name", checkedValues)
            PopulateFiler_X(lst_Channels, lst_Media, lst_Advertisers, lst_Campaigns, "ch_name", "m_name", "cl_name", "pr_name", checkedValues)
            PopulateFiler_X(lst_Advertisers, lst_Media, lst_Channels, lst_Campaigns, "cl_name", "m_name", "ch_name", "pr_name", checkedValues)
            PopulateFiler_X(lst_Campaigns, lst_Advertisers, lst_Media, lst_Channels, "pr_name", "cl_name", "m_name", "ch_name", checkedValues)
        Else
            Dim I As Integer
            Dim mCheckedItemCollection As DevExpress.XtraEditors.BaseCheckedListBoxControl.CheckedItemCollection

            ' Checked items of all four lists are copied before any repopulation call, so every
            ' later call gets the selection as it stood before the first call ran.
            Dim mMedia As New ArrayList
            mCheckedItemCollection = lst_Media.CheckedItems
            For I = 0 To mCheckedItemCollection.Count - 1
                mMedia.Add(mCheckedItemCollection.Item(I))
            Next
            Dim mChannels As New ArrayList
            mCheckedItemCollection = lst_Channels.CheckedItems
            For I = 0 To mCheckedItemCollection.Count - 1
                mChannels.Add(mCheckedItemCollection.Item(I))
            Next
            Dim mAdvertisers As New ArrayList
            mCheckedItemCollection = lst_Advertisers.CheckedItems
            For I = 0 To mCheckedItemCollection.Count - 1
                mAdvertisers.Add(mCheckedItemCollection.Item(I))
            Next
            Dim mCampaigns As New ArrayList
            mCheckedItemCollection = lst_Campaigns.CheckedItems
            For I = 0 To mCheckedItemCollection.Count - 1
                mCampaigns.Add(mCheckedItemCollection.Item(I))
            Next

            ' Only the list the user acted on loses its captured checks, and only when
            ' bClearSelection is set. The other three keep theirs.
            If list Is lst_Media And bClearSelection Then mMedia = New ArrayList
            If list Is lst_Channels And bClearSelection Then mChannels = New ArrayList
            If list Is lst_Advertisers And bClearSelection Then mAdvertisers = New ArrayList
            If list Is lst_Campaigns And bClearSelection Then mCampaigns = New ArrayList

            ' isPopulateFilters stays True while the lists are repopulated. It is reset after the
            ' branch as well, so both paths end with it False.
            isPopulateFilters = True
            If list Is lst_Media Then
                If bClearSelection Then PopulateFiler_X(lst_Media, lst_Channels, lst_Advertisers, lst_Campaigns, "m_name", "ch_name", "cl_name", "pr_name", mMedia)
                PopulateFiler_X(lst_Channels, lst_Media, lst_Advertisers, lst_Campaigns, "ch_name", "m_name", "cl_name", "pr_name", mChannels)
                PopulateFiler_X(lst_Advertisers, lst_Media, lst_Channels, lst_Campaigns, "cl_name", "m_name", "ch_name", "pr_name", mAdvertisers)
                PopulateFiler_X(lst_Campaigns, lst_Advertisers, lst_Media, lst_Channels, "pr_name", "cl_name", "m_name", "ch_name", mCampaigns)
            End If

            If list Is lst_Channels Then
                If bClearSelection Then PopulateFiler_X(lst_Channels, lst_Media, lst_Advertisers, lst_Campaigns, "ch_name", "m_name", "cl_name", "pr_name", mChannels)
                PopulateFiler_X(lst_Media, lst_Channels, lst_Advertisers, lst_Campaigns, "m_name", "ch_name", "cl_name", "pr_name", mMedia)
                PopulateFiler_X(lst_Advertisers, lst_Media, lst_Channels, lst_Campaigns, "cl_name", "m_name", "ch_name", "pr_name", mAdvertisers)
                PopulateFiler_X(lst_Campaigns, lst_Advertisers, lst_Media, lst_Channels, "pr_name", "cl_name", "m_name", "ch_name", mCampaigns)
            End If

            If list Is lst_Advertisers Then
                If bClearSelection Then PopulateFiler_X(lst_Advertisers, lst_Media, lst_Channels, lst_Campaigns, "cl_name", "m_name", "ch_name", "pr_name", mAdvertisers)
                PopulateFiler_X(lst_Media, lst_Channels, lst_Advertisers, lst_Campaigns, "m_name", "ch_name", "cl_name", "pr_name", mMedia)
                PopulateFiler_X(lst_Channels, lst_Media, lst_Advertisers, lst_Campaigns, "ch_name", "m_name", "cl_name", "pr_name", mChannels)
                PopulateFiler_X(lst_Campaigns, lst_Advertisers, lst_Media, lst_Channels, "pr_name", "cl_name", "m_name", "ch_name", mCampaigns)
            End If

            If list Is lst_Campaigns Then
                If bClearSelection Then PopulateFiler_X(lst_Campaigns, lst_Advertisers, lst_Media, lst_Channels, "pr_name", "cl_name", "m_name", "ch_name", mCampaigns)
                PopulateFiler_X(lst_Media, lst_Channels, lst_Advertisers, lst_Campaigns, "m_name", "ch_name", "cl_name", "pr_name", mMedia)
                PopulateFiler_X(lst_Channels, lst_Media, lst_Advertisers, lst_Campaigns, "ch_name", "m_name", "cl_name", "pr_name", mChannels)
                PopulateFiler_X(lst_Advertisers, lst_Media, lst_Channels, lst_Campaigns, "cl_name", "m_name", "ch_name", "pr_name", mAdvertisers)
            End If

            isPopulateFilters = False
        End If
        isPopulateFilters = False

        ' The combined expression is applied to the first table of mDS and, if it exists, to
        ' mDTSpots. txtFilter shows the readable form and is hidden when no filter is active.
        Dim oFilter As clsFilter = GetFilter()
        mDS.Tables(0).DefaultView.RowFilter = oFilter.mFilter
        If mDTSpots IsNot Nothing Then mDTSpots.DefaultView.RowFilter = oFilter.mFilter
        txtFilter.Text = oFilter.mFilterNice
        If oFilter.mFilterNice <> "" Then
            txtFilter.Visible = True
        Else
            txtFilter.Visible = False
        End If
    End Sub

End Class
