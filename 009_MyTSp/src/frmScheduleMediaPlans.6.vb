Imports DevExpress.XtraEditors
Imports MyLibUtils.MyMsgBox

Partial Public Class frmScheduleMediaPlans
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the agency's media plans of the chosen month (ReadData: tables mediaplans, spots,
    ''' byDay), relates each plan to its days and spots (relations "byDay" and "Spots" of the
    ''' grid's levels), loads the spots into DsScheduleSpots (mDTSpots, behind the summary pivot, the
    ''' position-in-break pivot and the charts), rebuilds the filter lists and focuses the plan
    ''' mID again when it is still there. When the read fails the screen is left empty.
    ''' </summary>
    Private Sub Populate(ByVal mID As String)
        Dim ds As DataSet = ReadData()
        ' As on the statistics screen, the list shows once data was read.
        PanelControlData.Visible = ds IsNot Nothing
        If ds Is Nothing Then ds = New DataSet
        For Each mName As String In {"mediaplans", "byDay", "spots"}
            If Not ds.Tables.Contains(mName) Then ds.Tables.Add(mName).Columns.Add("cm_ct_ID", GetType(String))
        Next
        ' Plans are matched to their days and spots by cm_ct_ID; no constraint, so a day or spot
        ' whose plan is not listed does not stop the read.
        ds.Relations.Add("byDay", ds.Tables("mediaplans").Columns("cm_ct_ID"), ds.Tables("byDay").Columns("cm_ct_ID"), False)
        ds.Relations.Add("Spots", ds.Tables("mediaplans").Columns("cm_ct_ID"), ds.Tables("spots").Columns("cm_ct_ID"), False)
        mDS = ds

        mDTSpots = DsScheduleSpots.prcSchedule_View_MediaPlans_Spots
        mDTSpots.DefaultView.RowFilter = ""
        mDTSpots.Clear()
        If ds.Tables("spots").Columns.Contains("sch_ID") Then mDTSpots.Load(ds.Tables("spots").CreateDataReader())

        GridControl_mediaplans.DataSource = mDS.Tables("mediaplans")
        GridControl_byDay.DataSource = mDS.Tables("byDay")
        GridControl_spots.DataSource = mDS.Tables("spots")
        ChartControl_mediaplan.DataSource = mDS.Tables("byDay")
        PivotGridControl_mediaplans.DataSource = mDTSpots
        PivotGridControl_PiB.DataSource = mDTSpots
        Init_ChartPiB()

        PopulateFilters(Nothing)

        ' Back on the plan that had focus (Refresh), else on the first one.
        Dim mRowHandle As Integer = 0
        If mID <> "" Then
            Dim mIndex As Integer = mDS.Tables("mediaplans").Rows.IndexOf(mDS.Tables("mediaplans").Select(String.Format("cm_ct_ID = '{0}'", mID.Replace("'", "''"))).FirstOrDefault())
            If mIndex >= 0 Then mRowHandle = mIndex
        End If
        If mDS.Tables("mediaplans").Rows.Count > 0 Then
            GridView_mediaplans.FocusedRowHandle = mRowHandle
            GridView_mediaplans_FocusedRowChanged(GridView_mediaplans, New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(-1, mRowHandle))
        End If
    End Sub

    ''' <summary>
    ''' Fills the filter list lst with the values of column mCol among the media plans that the
    ''' checks of the three other lists (columns mCol1..mCol3) let through, each once and sorted;
    ''' the values in checkedValues stay checked. Checking items here raises no refilter.
    ''' </summary>
    Private Sub PopulateFiler_X(ByVal lst As CheckedListBoxControl, ByVal lst1 As CheckedListBoxControl, ByVal lst2 As CheckedListBoxControl, ByVal lst3 As CheckedListBoxControl,
                                ByVal mCol As String, ByVal mCol1 As String, ByVal mCol2 As String, ByVal mCol3 As String, ByVal checkedValues As ArrayList)
        SetPopulateFilterFlag(lst, True)
        Try
            lst.Items.Clear()
            If IsDatasetUsableAndTableNameWithRecords(mDS, "mediaplans") Then
                Dim mFilter As String = String.Join(" And ", {CheckedFilter(lst1, mCol1), CheckedFilter(lst2, mCol2), CheckedFilter(lst3, mCol3)}.Where(Function(x) x <> ""))
                Dim mValues = mDS.Tables("mediaplans").Select(mFilter).Select(Function(r) IsNull(r(mCol), "").ToString()).Distinct().OrderBy(Function(x) x).ToList()
                For Each mValue As String In mValues
                    lst.Items.Add(mValue, checkedValues.Contains(mValue))
                Next
            End If
        Finally
            SetPopulateFilterFlag(lst, False)
        End Try
    End Sub

    ''' <summary>"(col = 'a' Or col = 'b')" for the items checked in lst; "" when none is.</summary>
    Private Shared Function CheckedFilter(ByVal lst As CheckedListBoxControl, ByVal mCol As String) As String
        Dim mParts As New List(Of String)
        For I As Integer = 0 To lst.CheckedItems.Count - 1
            mParts.Add(String.Format("{0} = '{1}'", mCol, lst.CheckedItems.Item(I).ToString().Replace("'", "''")))
        Next
        Return If(mParts.Count = 0, "", "(" & String.Join(" Or ", mParts) & ")")
    End Function

    Private Sub SetPopulateFilterFlag(ByVal lst As CheckedListBoxControl, ByVal mValue As Boolean)
        If lst Is lst_Media Then isPopulateFilter_Media = mValue
        If lst Is lst_Channels Then isPopulateFilter_Channels = mValue
        If lst Is lst_Advertisers Then isPopulateFilter_Advertisers = mValue
        If lst Is lst_Campaigns Then isPopulateFilter_Campaigns = mValue
    End Sub

End Class
