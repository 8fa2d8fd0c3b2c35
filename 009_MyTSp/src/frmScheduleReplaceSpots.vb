' Lets the user pick replacement spots, from a spot list or from the schedule, to fill the seconds
' freed by the spots being replaced. The constructor works on copies of the spot list and
' schedule, marks spots already in the to-replace list, and binds four grids. Each add handler
' copies a row into mDTSpotsReplace and adds its length to mSecondsReplace. Each remove goes
' through RemovePicked, which subtracts the length and shows the schedule row again. UpdateInfo
' runs after every change and enables Replace only while the picked total is above zero and not
' above mSeconds.
Imports MyLibUtils.MyMsgBox

Public Class frmScheduleReplaceSpots
    ''' <summary>
    ''' Seconds freed by the spots being replaced; the picked total is measured against this target.
    ''' </summary>
    Dim mSeconds As Integer
    ''' <summary>
    ''' Running sum of MPsplg over the rows in mDTSpotsReplace; each add raises it by a row's length
    ''' and RemovePicked lowers it by the same amount.
    ''' </summary>
    Dim mSecondsReplace As Integer = 0
    Dim mDTspots As DataTable
    ''' <summary>
    ''' Private copy of the schedule; only Tables(0) is used, and its "replaced" column hides rows
    ''' already picked.
    ''' </summary>
    Dim mDS As DataSet
    ''' <summary>
    ''' Spots chosen as replacements; public so the picked rows can be read from outside the form.
    ''' </summary>
    Public mDTSpotsReplace As DataTable
    Public Sub New(ByVal _mSeconds As Integer, ByRef _mDTspots As DataTable, ByRef _mDTspotsToReplace As DataTable, _mDS As DataSet)
        ' This call is required by the designer.
        InitializeComponent()

        ' Copies keep the added column, the filters and the replaced flags out of the caller's
        ' tables, while the to-replace table is bound without a copy.
        mDTspots = _mDTspots.Copy
        mDS = _mDS.Copy
        GridControl_SpotsToReplace.DataSource = _mDTspotsToReplace
        Dim NoRows As Integer = _mDTspotsToReplace.Rows.Count

        ' The new column starts as DBNull in every row, and only rows matched below are set to 1.
        mDTspots.Columns.Add("inList", Type.GetType("System.Int32"))
        'verific daca spotul e in lista 
        For Each row1 As DataRow In _mDTspotsToReplace.Rows
            ' A spot counts as listed when name, length, as_code, as_TVDID and broadcast_id all
            ' match; Exit For stops at the first match, so each to-replace row marks at most one
            ' spot.
            For Each row2 As DataRow In mDTspots.Rows
                If row2.Item("MPspname") = row1.Item("MPspname") And row2.Item("MPsplg") = row1.Item("MPsplg") And row2.Item("as_code") = row1.Item("as_code") And row2.Item("as_TVDID") = row1.Item("as_TVDID") And row2.Item("broadcast_id") = row1.Item("broadcast_id") Then
                    row2.Item("inList") = 1
                    Exit For
                End If
            Next
        Next

        ' Only spots no longer than the freed time are offered: with 30 seconds, a 30-second spot
        ' shows and a 35-second spot is hidden.
        mDTspots.DefaultView.RowFilter = String.Format("MPsplg <= {0}", _mSeconds)
        GridControl_Spots.DataSource = mDTspots.DefaultView
        mSeconds = _mSeconds
        GroupControl1.Text = String.Format("Commercials to be replaced - {0} seconds", mSeconds)

        'replace spots
        mDTSpotsReplace = Init_mDTspots()
        GridControl_SpotsReplace.DataSource = mDTSpotsReplace

        ' Only OUT rows that are not yet replaced and have cm_ignlg 0 can be picked; riAddSch sets
        ' replaced to 2, so a picked row drops out of this view.
        mDS.Tables(0).DefaultView.RowFilter = "InOut = 'OUT' AND replaced = 0 and cm_ignlg = 0"
        GridControl_schedule.DataSource = mDS.Tables(0).DefaultView
        GridView_schedule.BestFitColumns()
        ' With nothing picked yet, this shows the full seconds and leaves Replace disabled.
        UpdateInfo()
    End Sub

    Private Sub frmScheduleReplaceSpots_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView_Spots.BestFitColumns()
        GridView_SpotsToReplace.BestFitColumns()
        GridView_SpotsReplace.BestFitColumns()
        cmdReplace.Enabled = False
    End Sub
    Private Sub frmScheduleReplaceSpots_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Keeps the two halves of the inner split equal whenever the form is resized.
        SplitContainerControl2.SplitterPosition = Me.SplitContainerControl2.Width / 2
    End Sub
    ''' <summary>
    ''' Builds the empty schema for picked spots. cm_ID is filled only for rows taken from the
    ''' schedule, and RemovePicked relies on that to decide whether a schedule row must be restored.
    ''' </summary>
    Private Function Init_mDTspots() As DataTable
        Init_mDTspots = New DataTable
        With Init_mDTspots
            .Columns.Add("SpID", Type.GetType("System.String"))
            .Columns.Add("MPspname", Type.GetType("System.String"))
            .Columns.Add("MPsplg", Type.GetType("System.Int32"))
            .Columns.Add("cl_name", Type.GetType("System.String"))
            .Columns.Add("pr_name", Type.GetType("System.String"))
            .Columns.Add("as_code", Type.GetType("System.String"))
            .Columns.Add("as_TVDID", Type.GetType("System.String"))
            .Columns.Add("broadcast_id", Type.GetType("System.String"))
            .Columns.Add("ct_cl_ID", Type.GetType("System.String"))
            .Columns.Add("ct_pr_ID", Type.GetType("System.String"))
            .Columns.Add("cm_ID", Type.GetType("System.String"))
            .Columns.Add("cm_ct_nr", Type.GetType("System.Int32"))
        End With
    End Function
    Private Sub riAdd_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riAdd.ButtonClick
        ' Acts on the focused row of the spot list.
        Dim row As DataRow = GridView_Spots.GetDataRow(GridView_Spots.FocusedRowHandle)
        If Not row Is Nothing Then
            Dim dr As DataRow = mDTSpotsReplace.NewRow
            dr("MPspname") = row.Item("MPspname")
            dr("MPsplg") = row.Item("MPsplg")
            dr("cl_name") = row.Item("cl_name")
            dr("pr_name") = row.Item("pr_name")
            dr("as_code") = row.Item("as_code")
            dr("as_TVDID") = row.Item("as_TVDID")
            dr("broadcast_id") = row.Item("broadcast_id")
            dr("ct_cl_ID") = row.Item("ct_cl_ID")
            dr("ct_pr_ID") = row.Item("ct_pr_ID")
            dr("cm_ct_nr") = row.Item("cm_ct_nr")
            mDTSpotsReplace.Rows.Add(dr)
            mSecondsReplace += row.Item("MPsplg")
            UpdateInfo()
        End If
    End Sub
    Private Sub riAddSch_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riAddSch.ButtonClick
        Dim row As DataRow = GridView_schedule.GetDataRow(GridView_schedule.FocusedRowHandle)
        If Not row Is Nothing Then
            Dim dr As DataRow = mDTSpotsReplace.NewRow
            dr("MPspname") = row.Item("MPspname")
            dr("MPsplg") = row.Item("MPsplg")
            dr("cl_name") = row.Item("cl_name")
            dr("pr_name") = row.Item("pr_name")
            dr("as_code") = row.Item("as_code")
            dr("as_TVDID") = row.Item("as_TVDID")
            dr("broadcast_id") = row.Item("broadcast_id")
            dr("ct_cl_ID") = row.Item("ct_cl_ID")
            dr("ct_pr_ID") = row.Item("ct_pr_ID")
            ' cm_ID is copied only on this path, which lets RemovePicked find this schedule row
            ' again.
            dr("cm_ID") = row.Item("cm_ID")
            dr("cm_ct_nr") = row.Item("cm_ct_nr")
            mDTSpotsReplace.Rows.Add(dr)
            ' The value 2 fails the replaced = 0 filter, so the row vanishes from the schedule
            ' grid and cannot be picked twice.
            row.Item("replaced") = 2
            mSecondsReplace += row.Item("MPsplg")
            UpdateInfo()
        End If
    End Sub
    Private Sub ribeRemove_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeRemove.ButtonClick
        Dim row As DataRow = GridView_SpotsReplace.GetDataRow(GridView_SpotsReplace.FocusedRowHandle)
        If Not row Is Nothing Then RemovePicked(row)
    End Sub
    ''' <summary>Takes a picked spot off the replace list and shows its schedule row again.</summary>
    Private Sub RemovePicked(ByVal row As DataRow)
        ' Rows without a cm_ID came from the spot list and have no schedule row to restore.
        If Not IsDBNullOrNothingOrEmpty(row.Item("cm_ID")) Then
            Dim mRF As String = mDS.Tables(0).DefaultView.RowFilter
            GridView_schedule.BeginDataUpdate()
            ' The normal filter hides rows whose replaced flag is 2, so the view is briefly
            ' narrowed to this cm_ID to reach the row. The saved filter is put back afterwards,
            ' and Begin/EndDataUpdate hold the grid's refresh until the swap is done.
            mDS.Tables(0).DefaultView.RowFilter = String.Format("cm_ID = '{0}'", row.Item("cm_ID"))
            If mDS.Tables(0).DefaultView.Count > 0 Then
                mDS.Tables(0).DefaultView(0).Item("replaced") = 0
                ' Commits every pending edit in the copied table, including earlier replaced = 2
                ' marks, not just this reset.
                mDS.Tables(0).AcceptChanges()
            End If
            mDS.Tables(0).DefaultView.RowFilter = mRF
            GridView_schedule.EndDataUpdate()
        End If
        ' Subtracting the removed row's length keeps mSecondsReplace equal to the sum of the rows
        ' still picked.
        mSecondsReplace -= row.Item("MPsplg")
        mDTSpotsReplace.Rows.Remove(row)
        UpdateInfo()
    End Sub
    Private Sub UpdateInfo()
        ' There are three states: nothing picked; a total at or under the target (green, Replace
        ' enabled); and a total over it (red, disabled). With a target of 30, picks of 20 show
        ' Rest 10, 30 shows no Rest line, and 45 shows Rest -15 in red.
        If mSecondsReplace = 0 Then
            lblInfo.Text = String.Format("Seconds to replace: <b>{0}</b>", mSeconds)
            lblInfo.BackColor = Color.Transparent
            lblInfo.ForeColor = Color.Black
            cmdReplace.Enabled = False
        Else
            If mSeconds >= mSecondsReplace Then
                If mSeconds = mSecondsReplace Then
                    lblInfo.Text = String.Format("Seconds to replace: <b>{1}</b>{0} Replaced: <b>{2}</b>", vbCrLf, mSeconds, mSecondsReplace)
                Else
                    lblInfo.Text = String.Format("Seconds to replace: <b>{1}</b>{0} Replaced: <b>{2}</b>{0} Rest: <b>{3}</b>", vbCrLf, mSeconds, mSecondsReplace, mSeconds - mSecondsReplace)
                End If
                lblInfo.BackColor = Color.Green
                lblInfo.ForeColor = Color.White
                cmdReplace.Enabled = True
            Else
                lblInfo.Text = String.Format("Seconds to replace: <b>{1}</b>{0} Replaced: <b>{2}</b>{0} Rest: <b>{3}</b>", vbCrLf, mSeconds, mSecondsReplace, mSeconds - mSecondsReplace)
                lblInfo.BackColor = Color.Red
                lblInfo.ForeColor = Color.White
                cmdReplace.Enabled = False
            End If
        End If
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdReplace_Click(sender As Object, e As EventArgs) Handles cmdReplace.Click
        ' The total is checked again even though UpdateInfo already disables the button when it is
        ' over the target; setting DialogResult to OK closes the modal form.
        If mSeconds >= mSecondsReplace Then
            Me.DialogResult = DialogResult.OK
        Else
            MyMsgBox(String.Format("Seconds to replace with is greater than seconds to be replaced!\n {0} >= {1}", mSecondsReplace, mSeconds))
        End If
    End Sub
    Private Sub GridView_Spots_DoubleClick(sender As Object, e As EventArgs) Handles GridView_Spots.DoubleClick
        ' Hit testing at the mouse position takes the row actually double-clicked, so clicks on
        ' headers or empty space add nothing.
        Dim EA As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
        Dim ME_EA As MouseEventArgs = EA
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(ME_EA.Location)
        Dim dr As DataRow

        If info.InRow OrElse info.InRowCell Then
            dr = view.GetDataRow(info.RowHandle)
            If Not dr Is Nothing Then
                Dim row As DataRow = mDTSpotsReplace.NewRow
                ' Unlike the add button, this path also copies SpID.
                row.Item("SpID") = dr.Item("SpID")
                row.Item("MPspname") = dr.Item("MPspname")
                row.Item("MPsplg") = dr.Item("MPsplg")
                row.Item("cl_name") = dr.Item("cl_name")
                row.Item("pr_name") = dr.Item("pr_name")
                row.Item("as_code") = dr.Item("as_code")
                row.Item("as_TVDID") = dr.Item("as_TVDID")
                row.Item("broadcast_id") = dr.Item("broadcast_id")
                row.Item("ct_cl_ID") = dr.Item("ct_cl_ID")
                row.Item("ct_pr_ID") = dr.Item("ct_pr_ID")
                row.Item("cm_ct_nr") = dr.Item("cm_ct_nr")
                mDTSpotsReplace.Rows.Add(row)
                mSecondsReplace += dr.Item("MPsplg")
                UpdateInfo()
            End If
        End If
    End Sub
    Private Sub GridView_SpotsReplace_DoubleClick(sender As Object, e As EventArgs) Handles GridView_SpotsReplace.DoubleClick
        ' Double-clicking a picked row removes it the same way as the remove button, through
        ' RemovePicked.
        Dim EA As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
        Dim ME_EA As MouseEventArgs = EA
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(ME_EA.Location)
        Dim dr As DataRow

        If info.InRow OrElse info.InRowCell Then
            dr = view.GetDataRow(info.RowHandle)
            If Not dr Is Nothing Then RemovePicked(dr)
        End If
    End Sub
End Class
