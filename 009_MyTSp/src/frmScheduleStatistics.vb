' Shows schedule statistics in a pivot grid for one company, a set of selected channels and a date
' range. On load it fills the company and channel selectors, defaults the period to the current
' month, and restores the saved pivot layout and the four totals toggles. Populate calls ReadData,
' which asks an API about each channel on each day in the range. Only for days whose status is OK
' does it run a stored procedure, and it appends every result into one table. Layout and toggles
' are stored per user through ModuleUtils, and double-clicking a cell opens a drill-down of that
' cell's rows.
Imports DevExpress.XtraBars
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Data.PivotGrid
Imports MyTSpLibObj
Imports MyTSpLibObj.Utils
Imports MyTSpLibP
Imports DBConnectorMsSQL
Imports MyLibUtils
Imports MyLibUtils.MyMsgBox

Public Class frmScheduleStatistics
    Private isLoading As Boolean
    ''' <summary>
    ''' mDS holds the dataset from the last ReadData call, and its first table is what the pivot
    ''' grid displays.
    ''' </summary>
    Private mDS As DataSet, mDSadv As DataSet, mDScmp As DataSet
    ''' <summary>
    ''' Refreshed from the channel dropdown on every Populate. ReadData treats each item as
    ''' clsObject4prop, using propID as the channel id and propValue1 in the skipped-day labels.
    ''' </summary>
    Private arChannels As ArrayList
    ''' <summary>
    ''' Remembers where the channel-name field sat before a single-channel run forced it into the
    ''' filter area, so a later multi-channel run can put it back. Nothing means there is nothing to
    ''' restore.
    ''' </summary>
    Private mChNameArea As PivotArea? = Nothing

    Private Sub frmScheduleStatistics_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        isLoading = True

        UcSelectCompany.oUser = oUser
        ' Non-admin users are fixed to their own company, which is assigned below after the list
        ' is filled, and the agency panel is hidden from them.
        If oUser.u_role_id <> UserRoles.Admin Then
            UcSelectCompany.IsReadOnly = True
            PanelControlAgency.Visible = False
        End If

        UcSelectCompany.Populate("0")
        If oUser.u_role_id <> UserRoles.Admin Then
            UcSelectCompany.EditValue = oUser.u_cy_id
        End If


        UcDropDownSelect1.SetUser(oUser)
        UcDropDownSelect1.Populate("0")
        UcDropDownSelect1.SortByExtra()

        ' Default period is the whole current month: AddMonths(1) lands on the first of next
        ' month, and one day back gives this month's last day, such as the 30th in a 30-day month.
        UcPeriodEx1.DateStart = New Date(Today.Year, Today.Month, 1)
        UcPeriodEx1.DateEnd = UcPeriodEx1.DateStart.AddMonths(1).AddDays(-1)

        Settings_Load()
        ' Pushes the checkbox states just restored by Settings_Load into the grid's totals
        ' options.
        ShowTotals_CheckedChanged()

        isLoading = False
        CloseWaitDialog()

    End Sub


    ''' <summary>
    ''' Returns False without querying when no channel is selected. It returns True only when
    ''' ReadData yields a dataset with a first table; otherwise the grid is cleared, including when
    ''' ReadData failed and returned Nothing.
    ''' </summary>
    Public Function Populate(Optional ByVal mSel As Integer = 0) As Boolean
        Dim myReturn As Boolean = False

        arChannels = UcDropDownSelect1.GetSelectedItems
        If arChannels.Count = 0 Then
            Return False
        End If

        mDS = ReadData()

        If MyFunctions.IsDatasetUsableAndTableIndex(mDS, 0) Then

            Me.PivotGridControl_summary.DataSource = mDS.Tables(0)
            ' With one channel the channel-name column carries no information, so it goes to the
            ' filter area. Its previous area is saved only when it is not already there, so
            ' repeated single-channel runs don't overwrite the saved area with FilterArea.
            If arChannels.Count = 1 Then
                If field_ch_name.Area <> PivotArea.FilterArea Then mChNameArea = field_ch_name.Area
                field_ch_name.Area = PivotArea.FilterArea
            ElseIf mChNameArea.HasValue Then
                field_ch_name.Area = mChNameArea.Value
                mChNameArea = Nothing
            End If
            Me.PivotGridControl_summary.BestFitRowArea()
            Me.PanelControlData.Visible = True
            Me.PivotGridControl_summary.BestFitColumnArea()
            myReturn = True
        Else
            Me.PivotGridControl_summary.DataSource = Nothing
        End If

        Return myReturn
    End Function

    ''' <summary>
    ''' One connection and one command serve every call. Fill with the table name "schedule" appends
    ''' each call's rows to the same table, so the result holds all channels and days together. Any
    ''' exception shows an error box and returns Nothing, and the Finally block disposes the
    ''' adapter, command and connection either way.
    ''' </summary>
    Private Function ReadData() As DataSet
        Dim CurrentDS As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        Dim cn As New SqlClient.SqlConnection
        Dim mCyId As Integer = UcSelectCompany.EditValue : Dim mChId As Integer = 0
        Dim dateStart As Long = UcPeriodEx1.DateStartTicks
        Dim dateEnd As Long = UcPeriodEx1.DateEndTicks
        ' These three filter values stay empty, so the procedure receives empty strings on every
        ' call.
        Dim sCln_ID As String = "", sCt_cl_id As String = "", sCt_pr_ID As String = ""

        Dim cmd As New SqlClient.SqlCommand

        Try
            cn.ConnectionString = oUser.mConnectString
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "prcSchedule_View_01"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = oUser.ConnectionTimeout
            cmd.Connection = cn
            ' @ch_id and @cm_date are created without values here and are set inside the loop
            ' before each Fill.
            cmd.Parameters.Add("@ch_id", SqlDbType.Int).Direction = ParameterDirection.Input
            With cmd.Parameters.Add("@cy_id", SqlDbType.Int)
                .Direction = ParameterDirection.Input
                .Value = mCyId
            End With
            cmd.Parameters.Add("@cm_date", SqlDbType.BigInt).Direction = ParameterDirection.Input

            With cmd.Parameters.Add("@cln_ID", SqlDbType.VarChar)
                .Direction = ParameterDirection.Input
                .Value = sCln_ID
            End With
            With cmd.Parameters.Add("@ct_cl_ID", SqlDbType.VarChar)
                .Direction = ParameterDirection.Input
                .Value = sCt_cl_id
            End With

            With cmd.Parameters.Add("@ct_pr_ID", SqlDbType.VarChar)
                .Direction = ParameterDirection.Input
                .Value = sCt_pr_ID
            End With

            Dim myDSObj As clsDayStatus
            Dim fData As Date
            Dim myInterval As System.TimeSpan = (UcPeriodEx1.DateEnd - UcPeriodEx1.DateStart)
            Dim dayStatusEr As New Dictionary(Of String, clsDayStatus)

            For Each oi As clsObject4prop In arChannels
                ' The range includes both ends: the 1st to the 31st gives TotalDays 30 and 31
                ' iterations. If the end date precedes the start, the loop body never runs, no
                ' table is filled, and Populate clears the grid.
                For i As Integer = 0 To CInt(myInterval.TotalDays)
                    fData = UcPeriodEx1.DateStart.AddDays(i)
                    mChId = oi.propID
                    ' One blocking API call per channel per day: three channels over 31 days make
                    ' 93 calls, each waiting on Task.Result before the next. Only an OK status
                    ' lets that channel-day be queried.
                    myDSObj = forIntegration.DaysStatus_GetOne_API(oUser.mAPIroot, mChId, fData.Ticks).Result
                    If myDSObj.isOK Then
                        cmd.Parameters("@cm_date").Value = fData.Ticks
                        cmd.Parameters("@ch_id").Value = mChId
                        da.SelectCommand = cmd
                        da.Fill(CurrentDS, "schedule")
                    Else
                        ' Skipped days are keyed by channel label and date. Dictionary.Add throws
                        ' on a repeated key, which would end in the Catch below and discard the
                        ' whole read.
                        dayStatusEr.Add($"{oi.propValue1} - {fData.ToString("dd.MM.yyyy")}", myDSObj)
                    End If
                Next
            Next

            cn.Close()
            ' Skipped days are reported once, in a single warning after all queries, rather than
            ' one message per day.
            If dayStatusEr.Count > 0 Then
                ModuleUtilsMsgBox.MyMsgBox("Days left out (closed):" & vbCrLf & String.Join(vbCrLf, dayStatusEr.Keys), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MyErrorBox(ex, 0)
            CurrentDS = Nothing
        Finally
            da.Dispose()
            cmd.Dispose()
            cn.Dispose()
        End Try

        Return CurrentDS
    End Function


    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        Populate()
    End Sub

    Private Sub barShowTotals_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles _
        barShowColumTotals.CheckedChanged, barShowColumGrandTotals.CheckedChanged,
        barShowRowTotals.CheckedChanged, barShowRowGrandTotals.CheckedChanged
        ShowTotals_CheckedChanged()
    End Sub

    ''' <summary>
    ''' Copies the four checkbox states into the grid options. It runs at load and whenever any of
    ''' the four checkboxes changes.
    ''' </summary>
    Private Sub ShowTotals_CheckedChanged()
        Me.PivotGridControl_summary.OptionsView.ShowColumnGrandTotals = barShowColumGrandTotals.Checked
        Me.PivotGridControl_summary.OptionsView.ShowColumnTotals = barShowColumTotals.Checked
        Me.PivotGridControl_summary.OptionsView.ShowRowGrandTotals = barShowRowGrandTotals.Checked
        Me.PivotGridControl_summary.OptionsView.ShowRowTotals = barShowRowTotals.Checked
    End Sub

    Private Sub barPercentView_PercentOfRowGrandTotal_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barPercentView_PercentOfRowGrandTotal.ItemClick
        ' Both percent fields always switch together, so they show the same kind of share.
        Me.field_MPsplg_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfRowGrandTotal
        Me.field_sch_ID_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfRowGrandTotal
    End Sub

    Private Sub barPercentView_PercentOfColumnGrandTotal_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barPercentView_PercentOfColumnGrandTotal.ItemClick
        Me.field_MPsplg_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfColumnGrandTotal
        Me.field_sch_ID_Percent.SummaryDisplayType = PivotSummaryDisplayType.PercentOfColumnGrandTotal
    End Sub

    Private Sub barLayoutSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLayoutSave.ItemClick
        Settings_Save()
    End Sub

    Private Sub barLayoutLoad_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLayoutLoad.ItemClick
        Settings_Load()
    End Sub

    ''' <summary>
    ''' Settings are stored per form name and user. Each checkbox is saved as lowercase "true" or
    ''' "false", and Settings_Load matches that lowercase text.
    ''' </summary>
    Private Sub Settings_Save()

        ModuleUtils.PivotGridControl_SaveLayout(oUser, PivotGridControl_summary, Me.Name, "PivotGridControl_summary", oUser.u_ID)

        ModuleUtils.LayoutWrite(oUser, Me.Name, "barShowColumGrandTotals", oUser.u_ID, barShowColumGrandTotals.Checked.ToString.ToLower)
        ModuleUtils.LayoutWrite(oUser, Me.Name, "barShowColumTotals", oUser.u_ID, barShowColumTotals.Checked.ToString.ToLower)
        ModuleUtils.LayoutWrite(oUser, Me.Name, "barShowRowGrandTotals", oUser.u_ID, barShowRowGrandTotals.Checked.ToString.ToLower)
        ModuleUtils.LayoutWrite(oUser, Me.Name, "barShowRowTotals", oUser.u_ID, barShowRowTotals.Checked.ToString.ToLower)
    End Sub

    Private Sub Settings_Load()

        ModuleUtils.PivotGridControl_ReadLayout(oUser, PivotGridControl_summary, Me.Name, "PivotGridControl_summary", oUser.u_ID)

        ' The rows read back have setare (setting name) and valoare (value) columns. Each checkbox
        ' is found by filtering the default view on its name.
        Dim myDs As DataSet = ModuleUtils.LayoutRead(oUser, Me.Name, oUser.u_ID)

        If MyFunctions.IsDatasetUsableAndTableIndexWithRecords(myDs, 0) Then
            myDs.Tables(0).DefaultView.RowFilter = "setare = 'barShowColumGrandTotals'"
            ' A missing setting leaves the checkbox as it was. Any stored value other than "true"
            ' unchecks it.
            If myDs.Tables(0).DefaultView.Count > 0 = True Then
                If myDs.Tables(0).DefaultView(0).Item("valoare") = "true" Then
                    barShowColumGrandTotals.Checked = True
                Else
                    barShowColumGrandTotals.Checked = False
                End If
            End If

            myDs.Tables(0).DefaultView.RowFilter = "setare = 'barShowColumTotals'"
            If myDs.Tables(0).DefaultView.Count > 0 = True Then
                If myDs.Tables(0).DefaultView(0).Item("valoare") = "true" Then
                    barShowColumTotals.Checked = True
                Else
                    barShowColumTotals.Checked = False
                End If
            End If
            myDs.Tables(0).DefaultView.RowFilter = "setare = 'barShowRowGrandTotals'"
            If myDs.Tables(0).DefaultView.Count > 0 = True Then
                If myDs.Tables(0).DefaultView(0).Item("valoare") = "true" Then
                    barShowRowGrandTotals.Checked = True
                Else
                    barShowRowGrandTotals.Checked = False
                End If
            End If
            myDs.Tables(0).DefaultView.RowFilter = "setare = 'barShowRowTotals'"
            If myDs.Tables(0).DefaultView.Count > 0 = True Then
                If myDs.Tables(0).DefaultView(0).Item("valoare") = "true" Then
                    barShowRowTotals.Checked = True
                Else
                    barShowRowTotals.Checked = False
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Each quick-period button sets the range and then refreshes the grid immediately.
    ''' </summary>
    Private Sub cmdToday_Click(sender As Object, e As EventArgs) Handles cmdToday.Click
        UcPeriodEx1.DateStart = Today
        UcPeriodEx1.DateEnd = Today
        Populate()
    End Sub

    Private Sub cmdTomorrow_Click(sender As Object, e As EventArgs) Handles cmdTomorrow.Click
        UcPeriodEx1.DateStart = Today.AddDays(1)
        UcPeriodEx1.DateEnd = Today.AddDays(1)
        Populate()
    End Sub

    Private Sub cmdThisMonth_Click(sender As Object, e As EventArgs) Handles cmdThisMonth.Click
        UcPeriodEx1.DateStart = New Date(Today.Year, Today.Month, 1)
        UcPeriodEx1.DateEnd = UcPeriodEx1.DateStart.AddMonths(1).AddDays(-1)
        Populate()
    End Sub

    Private Sub cmdLastMonth_Click(sender As Object, e As EventArgs) Handles cmdLastMonth.Click
        Dim dataStart1 = New Date(Today.Year, Today.Month, 1)
        ' AddMonths(-1) crosses the year boundary, so in January the range becomes the whole of
        ' the previous December.
        Dim dateStart2 As Date = dataStart1.AddMonths(-1)

        UcPeriodEx1.DateStart = dateStart2
        UcPeriodEx1.DateEnd = UcPeriodEx1.DateStart.AddMonths(1).AddDays(-1)
        Populate()
    End Sub

    Private Sub barExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barExport.ItemClick

        Try
            ' Headers are hidden only for the print preview. The Finally block turns them back on
            ' even if the preview throws.
            Me.PivotGridControl_summary.OptionsView.ShowDataHeaders = False
            Me.PivotGridControl_summary.OptionsView.ShowFilterHeaders = False
            Me.PivotGridControl_summary.OptionsView.ShowColumnHeaders = False

            Me.PivotGridControl_summary.ShowPrintPreview()
        Catch ex As Exception
            MyErrorBox(ex, 0)
        Finally
            Me.PivotGridControl_summary.OptionsView.ShowDataHeaders = True
            Me.PivotGridControl_summary.OptionsView.ShowFilterHeaders = True
            Me.PivotGridControl_summary.OptionsView.ShowColumnHeaders = True
        End Try
    End Sub

    Private Sub barSHfilter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barSHfilter.ItemClick
        ' Toggles the main split container's collapsed state, showing or hiding the selection
        ' panel.
        Me.SplitContainerControlMain.Collapsed = Not Me.SplitContainerControlMain.Collapsed
    End Sub

    Private Sub PivotGridControl_summary_CellDoubleClick(sender As Object, e As PivotCellEventArgs) Handles PivotGridControl_summary.CellDoubleClick
        ' The drill-down source holds the underlying rows behind the clicked cell. The dialog
        ' opens modally, centred on this form, and Using disposes it once closed.
        Using frm As New frmDrillDown(e.CreateDrillDownDataSource())
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
        End Using

    End Sub
End Class
