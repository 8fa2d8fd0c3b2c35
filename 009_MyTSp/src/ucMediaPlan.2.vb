' Edits one media plan channel, identified by the mpi_id and mpc_id given to the constructor, with
' an optional read-only mode. On load, the company, advertiser, campaign and channel selectors are
' set up by user role and filled. Populate then calls ReadData to fetch the item and spot
' datasets, binds both grids, and fills the header from the view API. Toolbar and header actions
' call the media plan API or the database and then reload through RefreshData, which keeps the
' focused item. The datasets mDSmp and mDSspots are shared by Populate, the spot editor and the
' imported-item checks.
Option Explicit On

Imports System.Data.SqlClient

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DBConnectorMsSQL
Imports DBConnectorMsSQL.forIntegration

Partial Public Class ucMediaPlan
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Number of item rows with mp_imported = 1, recounted on each successful Populate.
    ''' </summary>
    Private nrImported As Integer = 0

    ''' <summary>
    ''' Only stores the identifiers and the read-only flag; the Load handler uses them to fetch and
    ''' lock the data.
    ''' </summary>
    Public Sub New(ByVal _mpi_id As Int64, ByVal _mpc_id As Int64, ByVal _mReadOnly As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        mpi_id = _mpi_id
        mpc_id = _mpc_id
        mReadOnly = _mReadOnly
    End Sub
    ''' <summary>
    ''' The selectors get the current user before their lists are filled, because Populate on them
    ''' may depend on the user and on the company filters set just below.
    ''' </summary>
    Private Sub ucMediaPlan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SplitContainerControlMain.Dock = DockStyle.Fill

        UcSelectCompany.oUser = oUser
        UcSelectAdvertiser.oUser = oUser
        UcSelectCampaign.oUser = oUser
        UcSelectChannel.oUser = oUser

        ' Non-admin users keep their own company, and the advertiser and campaign lists are
        ' narrowed to that company instead of to the user.
        If (oUser.u_role_id <> UserRoles.Admin) Then
            UcSelectCompany.IsReadOnly = True
            UcSelectAdvertiser.ForUser = False
            UcSelectAdvertiser.ForCompany = oUser.u_cy_id
            UcSelectCampaign.ForUser = False
            UcSelectCampaign.ForCompany = oUser.u_cy_id
        End If

        UcSelectCompany.Populate("0")
        UcSelectAdvertiser.Populate("0")
        UcSelectCampaign.Populate("0")
        UcSelectChannel.Populate("0")

        If (oUser.u_role_id <> UserRoles.Admin) Then
            UcSelectCompany.EditValue = oUser.u_cy_id
        End If

        UcSelectCompany.Width = 300
        UcSelectAdvertiser.Width = 300
        UcSelectCampaign.Width = 300
        UcSelectChannel.Width = 300

        ' Read-only locking runs after Populate, so it also overrides the channel lock that
        ' Populate sets only when items are imported.
        Populate()
        If mReadOnly Then
            barDeleteSelected.Enabled = False
            barDeleteBetween.enabled = False
            barSetFieldValues.Enabled = False
            barImportMP.Enabled = False

            UcSelectCompany.IsReadOnly = True
            UcSelectAdvertiser.IsReadOnly = True
            UcSelectCampaign.IsReadOnly = True
            UcSelectChannel.IsReadOnly = True
            txtNotes.ReadOnly = True
            GridView_spots.OptionsBehavior.Editable = False
            ' The first header button is the one whose click runs GroupControl1_CustomButtonClick,
            ' which saves the header, so hiding it blocks saving.
            GroupControl1.CustomHeaderButtons(0).Visible = False
        End If

        barShowHideDeleted.Checked = True
    End Sub

    ''' <summary>
    ''' Returns 1 when ReadData succeeded and the grids were rebound, else 0. A non-zero mSel is an
    ''' mp_id to focus again after rebinding; 0 skips that step.
    ''' </summary>
    Private Function Populate(Optional ByVal mSel As Int64 = 0) As Integer
        Dim success As Integer = 0

        If ReadData() > 0 Then
            GridControl_mediaplan.DataSource = mDSmp.Tables(0)
            GridControl_spots.DataSource = mDSspots.Tables(0)
            GridView_mediaplan.BestFitColumns()
            GridView_spots.BestFitColumns()
            UcMediaPlanViewGrid1.Populate(mpc_id)

            ' IsNull turns a DBNull result from Compute into 0.
            nrImported = IsNull(mDSmp.Tables(0).Compute("COUNT(mp_ID)", "mp_imported = 1"), 0)

            If (mSel <> 0) Then
                FindRecord(GridView_mediaplan, "mp_id", Convert.ToInt64(mSel))
            End If

            ' The header is read from its own view call; when it returns no rows, the selectors
            ' keep whatever values they already had.
            Dim _ds As DataSet = forMediaPlan.MediaPlan_View_API(oUser.mAPIroot, mpc_id).Result
            If IsDatasetUsableAndTableIndexWithRecords(_ds, 0) Then
                Dim r As DataRow = _ds.Tables(0).Rows(0)

                ' Company is assigned before advertiser and campaign; if the selector raises
                ' EditValueChanged here, the handler below clears those two, so setting them
                ' afterwards keeps the stored values.
                UcSelectCompany.EditValue = r("mpi_cy_id")
                UcSelectAdvertiser.EditValue = r("mpi_adv_id")
                UcSelectCampaign.EditValue = r("mpi_cmp_id")
                UcSelectChannel.EditValue = r("mpc_ch_id")
                txtNotes.Text = IsNull(r("mpc_notes"), "")

                ' Once any item has been imported, the channel is locked and the label gets "(*)";
                ' the tooltip shows, for example, "3 from 10 items".
                If r("nr_items_imported") > 0 Then
                    UcSelectChannel.IsReadOnly = True
                    lblChannel.Text = "Channel(*):"
                    lblChannel.ToolTip = (String.Format("This Media Plan has been imported by TV ({0} from {1} items), there for you cannot change Channel", r("nr_items_imported"), r("nr_items")))
                Else
                    lblChannel.Text = "Channel:"
                    lblChannel.ToolTip = ("")
                End If
            End If

            success = 1
        End If
        Return success
    End Function

    ''' <summary>
    ''' Loads the item dataset, then the spot dataset, and returns 1. Any exception is shown to the
    ''' user and gives -9, which makes Populate skip rebinding; mDSmp may already be replaced if
    ''' only the second call failed.
    ''' </summary>
    Private Function ReadData() As Integer

        Try
            Dim _ActionResult As clsActionResult

            _ActionResult = forMediaPlan.MediaPlan_ItemsGet_API(oUser.mAPIroot, mpi_id, mpc_id)
            mDSmp = _ActionResult.Result

            _ActionResult = forMediaPlan.MediaPlan_Items_SpotsIndex_API(oUser.mAPIroot, mpc_id)
            mDSspots = _ActionResult.Result


            Return 1


        Catch ex As Exception
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Return -9
        End Try
    End Function

    ''' <summary>
    ''' Captures the focused mp_id before reloading so Populate can focus the same item again.
    ''' </summary>
    Private Sub RefreshData()
        Dim mSel As Integer = -1
        mSel = GetSelectedRecordID(GridView_mediaplan, "mp_id")
        Populate(mSel)
    End Sub

    Private Sub barClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barClose.ItemClick
        ' Asks the server to recompute the plan's summary info for mpi_id before the host is told
        ' to close this control.
        Dim nr As Integer = forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id).Result
        RaiseEvent OnClose()
    End Sub

    Private Sub barExportMediaPlan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportMediaPlanList.ItemClick
        GridView_mediaplan.ShowPrintPreview()
    End Sub

    Private Sub barExportMediaPlanGrid_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportMediaPlanGrid.ItemClick
        UcMediaPlanViewGrid1.Export()
    End Sub

    Private Sub barRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barRefresh.ItemClick
        RefreshData()
    End Sub

    ''' <summary>
    ''' Deletes the selected items one API call at a time and tallies each result code: 1 deleted, 2
    ''' marked as deleted, -1 not deleted from media, anything else an error.
    ''' </summary>
    Private Sub barDeleteSelected_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barDeleteSelected.ItemClick
        ' Row handles are captured once; the grid is not rebound until after the loop, so every
        ' handle still points at its row.
        Dim sel() As Integer = GridView_mediaplan.GetSelectedRows()
        If sel.Length <= 0 Then Exit Sub
        If MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox(String.Format("Delete {0} entries?" & vbCrLf & "ATTENTION: if you delete all items, the media plan will be deleted!", sel.Length), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim nrOK As Integer = 0
        Dim nrFOK As Integer = 0
        Dim nrD As Integer = 0
        Dim nrE As Integer = 0

        Dim cnt As Integer = sel.Length


        CreateWaitDialog("working...", "Delete", True)

        Dim nr As Integer = 0
        For i As Integer = 0 To sel.Length - 1
            nr += 1
            ' "/" is floating division, so with 3 of 8 rows done the progress is 37.5.
            SetProgressWaitDialog(((nr * 100) / cnt))
            Dim mDR As DataRow = GridView_mediaplan.GetDataRow(sel(i))
            Dim mActionResult As clsActionResult = forMediaPlan.MediaPlan_Items_DeleteOne_API(oUser.mAPIroot, mDR("mp_id"), oUser.u_ID, oUser.ULogginName)
            If mActionResult.Result = 1 Then
                nrOK = nrOK + 1
            ElseIf mActionResult.Result = 2 Then
                nrD = nrD + 1
            ElseIf mActionResult.Result = -1 Then
                nrFOK = nrFOK + 1
            Else
                nrE = nrE + 1
            End If
        Next

        ' Plan info is recomputed once after all deletions, and before the refresh, so the
        ' reloaded header reflects the new item counts.
        Dim nr_items_imported As Integer = forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id).Result

        CloseWaitDialog()


        RefreshData()
        Dim ms As String = ""
        ms &= String.Format("{0} deleted; ", nrOK)
        If nrFOK <> 0 Then ms &= String.Format("{0} Not deleted (from Media); ", nrFOK)
        If nrD <> 0 Then ms &= String.Format("{0} marked as deleted; ", nrD)
        If nrE <> 0 Then ms &= String.Format("{0} ERROR; ", nrE)

        ' For example: "5 deleted; 1 marked as deleted; ". Only the deleted count is always shown;
        ' the other counts appear only when non-zero.
        MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox(ms, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Saves header changes. If the comparison dataset has no rows, the method exits without saving
    ''' or any message.
    ''' </summary>
    Private Sub GroupControl1_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonClick
        If ValidateHeader() = False Then
            Exit Sub
        End If

        ' Freshly stored values and display names are read here and used as the "before" side of
        ' the change log.
        Dim ds As DataSet = forMediaPlan.MediaPlan_ViewForCompare_API(oUser.mAPIroot, mpc_id).Result

        If Not IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
            Exit Sub
        End If

        Dim l1 As String = ""
        Dim l2 As String = ""
        Dim l3 As String = ""
        Dim lc As String = ""
        Dim lp As String = ""

        ' These conversions rely on ValidateHeader having rejected empty selectors.
        Dim new_cy_id As Integer = UcSelectCompany.EditValue
        Dim new_cmp_id As Integer = UcSelectCampaign.EditValue
        Dim new_adv_id As Integer = UcSelectAdvertiser.EditValue
        Dim new_ch_id As Integer = UcSelectChannel.EditValue
        Dim new_notes As String = txtNotes.Text

        Dim r As DataRow = ds.Tables(0).Rows(0)

        ' Each changed field adds a "Field: 'old' -> 'new'; " fragment; l2 holds advertiser and l3
        ' campaign.
        If new_cy_id <> r("mpi_cy_id") Then
            l1 = String.Format("Company: '{0}' -> '{1}'; ", r("cy_name"), UcSelectCompany.DisplayText)
        End If
        If new_cmp_id <> r("mpi_cmp_id") Then
            l3 = String.Format("Campaign: '{0}' -> '{1}'; ", r("cmp_name"), UcSelectCampaign.DisplayText)
        End If
        If new_adv_id <> r("mpi_adv_id") Then
            l2 = String.Format("Advertiser: '{0}' -> '{1}'; ", r("adv_name"), UcSelectAdvertiser.DisplayText)
        End If
        If new_ch_id <> r("mpc_ch_id") Then
            lc = String.Format("Channel: '{0}' -> '{1}'; ", r("ch_name"), UcSelectChannel.DisplayText)
        End If

        If new_notes <> IsNull(r("mpc_notes"), "") Then
            lp = String.Format("Notes: '{0}' -> '{1}'; ",
                               IsNull(r("mpc_notes"), ""),
                               txtNotes.Text)
        End If

        Dim oUserID As Integer = oUser.u_ID
        Dim oUserName As String = oUser.ULogginName

        ' Unlike the other calls here, the update goes through the connection string rather than
        ' the API root; a positive return counts as saved.
        Dim nr As Integer = forMediaPlan.MediaPlan_Update(oUser.mConnectString,
                                                          mpi_id,
                                                          new_cy_id,
                                                          new_cmp_id,
                                                          new_adv_id,
                                                          new_ch_id,
                                                          mpc_id,
                                                          new_notes,
                                                          oUserID)

        If nr > 0 Then
            ' An action log entry is written only when at least one field differs, combining
            ' company, advertiser, campaign, channel and notes in that order.
            If l1 <> "" Or l2 <> "" Or l3 <> "" Or lc <> "" Or lp <> "" Then

                Dim _action As String = ""
                _action = String.Format("{0}{1}{2}{3}{4}", l1, l2, l3, lc, lp)
                Dim nr1 As Integer = forMediaPlan.MediaPlan_Actions_Insert_API(
                    oUser.mAPIroot,
                    mpi_id, mpc_id,
                    oUserID, oUserName,
                    "Media Plan Header Changed",
                    "",
                    _action).Result
            End If

            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Saved", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
        Else
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("NOT Saved", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Checks company, campaign, advertiser and channel in that order and reports only the first
    ''' empty one.
    ''' </summary>
    Private Function ValidateHeader() As Boolean
        If IsDBNullOrNothingOrEmpty(UcSelectCompany.EditValue) = True Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Please, select Company!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Return False
        End If
        If IsDBNullOrNothingOrEmpty(UcSelectCampaign.EditValue) = True Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Please, select Campaign!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Return False
        End If
        If IsDBNullOrNothingOrEmpty(UcSelectAdvertiser.EditValue) = True Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Please, select Advertiser!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Return False
        End If
        If IsDBNullOrNothingOrEmpty(UcSelectChannel.EditValue) = True Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Please, select Channel!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Return False
        End If

        Return True
    End Function

    Private Sub barImportMP_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barImportMP.ItemClick
        ' The import dialog gets this plan's identifiers, and the grids reload only when it closes
        ' with OK.
        Using frm As New frmMediaPlanImportFromExcel(mpi_id, mpc_id)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                RefreshData()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Changing company refilters and refills both dependent lists, using 0 when no company is
    ''' chosen, then clears their selections so a choice from another company is not kept.
    ''' </summary>
    Private Sub UcSelectCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcSelectCompany.EditValueChanged
        If IsDBNullOrNothing(UcSelectCompany.EditValue) = False Then
            UcSelectAdvertiser.ForCompany = UcSelectCompany.EditValue
            UcSelectCampaign.ForCompany = UcSelectCompany.EditValue
        Else
            UcSelectAdvertiser.ForCompany = 0
            UcSelectCampaign.ForCompany = 0
        End If
        UcSelectAdvertiser.Populate("0")
        UcSelectCampaign.Populate("0")

        UcSelectAdvertiser.EditValue = Nothing
        UcSelectCampaign.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' The add dialog gets the current company, or 0 if none. On OK, the list is refilled so the
    ''' new campaign exists before it is selected.
    ''' </summary>
    Private Sub UcSelectCampaign_OnAddClick(ByVal sender As Object) Handles UcSelectCampaign.OnAddClick
        Dim ForCompany As Integer = 0
        If IsDBNullOrNothing(UcSelectCompany.EditValue) Then
            ForCompany = 0
        Else
            ForCompany = UcSelectCompany.EditValue
        End If
        Using frm As New frmCampaignsAdd(ForCompany)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim mNewID As Integer = frm.NewID
                UcSelectCampaign.Populate("0")
                UcSelectCampaign.EditValue = mNewID
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as adding a campaign, but for advertisers.
    ''' </summary>
    Private Sub UcSelectAdvertiser_OnAddClick(ByVal sender As Object) Handles UcSelectAdvertiser.OnAddClick
        Dim ForCompany As Integer = 0
        If IsDBNullOrNothing(UcSelectCompany.EditValue) Then
            ForCompany = 0
        Else
            ForCompany = UcSelectCompany.EditValue
        End If
        Using frm As New frmAdvertisersAdd(ForCompany)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim mNewID As Integer = frm.NewID
                UcSelectAdvertiser.Populate("0")
                UcSelectAdvertiser.EditValue = mNewID
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Edits a spot's name, duration and broadcast id for every item that shares its spot code.
    ''' </summary>
    Private Sub riEditSpots_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles riEditSpots.ButtonClick
        Dim r As DataRow = GridView_spots.GetDataRow(GridView_spots.FocusedRowHandle)

        If r Is Nothing Then Exit Sub

        Dim mp_spotcode As String = r("mp_spotcode")
        ' Quotes are doubled for the DataTable expression, so O'Neil becomes 'O''Neil'.
        Dim selStr As String = String.Format("mp_spotcode = '{0}' and mp_imported = 1", mp_spotcode.Replace("'", "''"))

        ' The edit is refused when any item with this spot code has been imported.
        If IsNull(mDSmp.Tables(0).Compute("COUNT(mp_ID)", selStr), 0) <> 0 Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Can't edit! This spot is used in imported by TV records!", MsgBoxStyle.Critical)
            Exit Sub
        End If


        ' The dialog gets defaults when a column is null: an empty name, a duration of 30 and an
        ' empty broadcast id.
        Using frm As New frmEditSpot01(r("mp_spotcode"),
                                       IsNull(r("mp_spotname"), ""),
                                       IsNull(r("mp_spotduration"), 30),
                                       IsNull(r("mp_broadcast_id"), ""),
                                       False)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim nSpotName As String = frm.SpotName
                Dim nSpotDuration As Integer = frm.SpotDuration
                Dim nbroadcast_ID As String = frm.broadcast_id


                ' Any result of 0 or more counts as success; only then are the local rows changed.
                If forMediaPlan.MediaPlan_Items_Update_spots_by_code_API(MyTSpAPIroot, mpc_id, nSpotName, nSpotDuration, mp_spotcode, nbroadcast_ID, oUser.u_ID, oUser.ULogginName).Result >= 0 Then
                    ' Updating the spot row in place refreshes the spots grid without a full
                    ' reload.
                    r("mp_spotname") = nSpotName
                    r("mp_spotduration") = nSpotDuration
                    r("mp_broadcast_id") = nbroadcast_ID

                    ' Grid updates are suspended while the table's view filter is changed
                    ' temporarily, so the grid does not redraw between steps.
                    GridView_mediaplan.BeginDataUpdate()

                    ' The media plan grid is bound to this table, so this filter also narrows the
                    ' grid's rows; the previous filter is restored before EndDataUpdate.
                    Dim oldFilter As String = mDSmp.Tables(0).DefaultView.RowFilter
                    mDSmp.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", mp_spotcode.Replace("'", "''"))

                    ' The filtered view holds exactly the item rows with this spot code, so each
                    ' one gets the new values, matching the server-side update by code.
                    For i As Integer = 0 To mDSmp.Tables(0).DefaultView.Count - 1
                        mDSmp.Tables(0).DefaultView.Item(i)("mp_spotname") = nSpotName
                        mDSmp.Tables(0).DefaultView.Item(i)("mp_spotduration") = nSpotDuration
                        mDSmp.Tables(0).DefaultView.Item(i)("mp_broadcast_id") = nbroadcast_ID
                    Next
                    mDSmp.Tables(0).DefaultView.RowFilter = oldFilter
                    GridView_mediaplan.EndDataUpdate()
                    GridView_spots.BestFitColumns()
                Else
                    MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Error updating spots by code")
                End If
            End If
        End Using
    End Sub

End Class
