' Lists media plans filtered by company, advertiser, campaign, year range and an "only mine" flag,
' reading them through a stored procedure into a grid. Load fills the selectors while isLoading is
' set, so the company-change handler does not run. Show collapses the filter panel and calls
' Populate, which calls ReadData. The focused or first selected row drives the other actions: the
' actions side grid, the edit or view control hosted on a hidden tab, the status buttons in a
' cell, and deletion through an API call followed by a refresh that reselects the same mpi_id.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports MyLibUtils.MyMsgBox
Imports MyTSpLibObj

Public Class frmMediaPlans
	''' <summary>
	''' Holds the result of the last ReadData call. Each Populate replaces it, and it is Nothing
	''' after a failed read.
	''' </summary>
	Dim mDS As DataSet
	''' <summary>
	''' Holds the actions of the row last loaded for the side grid. It is replaced each time the row
	''' or the toggle changes.
	''' </summary>
	Dim mDSactions As DataSet


	''' <summary>
	''' True only while the form loads, so that setting selector values does not set off the cascade
	''' in UcSelectCompany_EditValueChanged.
	''' </summary>
	Private isLoading As Boolean


	''' <summary>
	''' Name of the stored procedure that ReadData calls with the filter parameters.
	''' </summary>
	Dim mprcView As String = "prc_mediaplan_view_for_filter"

	Private Sub frmMediaPlans_Load(sender As Object, e As EventArgs) Handles Me.Load
		' Set first, so the EditValue assigned to the company selector further down does not
		' repopulate the other lists that were already limited to the user's company.
		isLoading = True

		' With the tab headers hidden, only EnterAE and ucEditOnClose switch between the list and
		' properties pages.
		Me.XtraTabControl_Main.ShowTabHeader = DefaultBoolean.False
		' The details split stays hidden until Populate gets a usable table.
		Me.SplitContainerControl1.Visible = False : Me.SplitContainerControl1.Collapsed = True
		Me.GridView_actions.BestFitColumns()

		' Setting the start year also raises txtYearStart_EditValueChanged, which copies it into
		' txtYearEnd, so the default range is the whole current year.
		Me.txtYearStart.Value = Today.Year

		Me.UcSelectCompany.oUser = MainModule.oUser
		Me.UcSelectCampaigns.oUser = MainModule.oUser
		Me.UcSelectAdvertisers.oUser = MainModule.oUser

		' Non-admin users cannot change the company, and their campaign and advertiser lists are
		' limited to their own company.
		If MainModule.oUser.u_role_id <> UserRoles.Admin Then
			Me.UcSelectCompany.IsReadOnly = True

			Me.UcSelectCampaigns.ForCompany = MainModule.oUser.u_cy_id
			Me.UcSelectAdvertisers.ForCompany = MainModule.oUser.u_cy_id
		End If

		Me.UcSelectCompany.Populate("0")

		Me.UcSelectCampaigns.Populate("0")
		Me.UcSelectAdvertisers.Populate("0")

		' Assigned after Populate, so the company already exists in the list. Because isLoading is
		' still true, the change handler does not run again.
		If MainModule.oUser.u_role_id <> UserRoles.Admin Then
			Me.UcSelectCompany.EditValue = MainModule.oUser.u_cy_id
		End If

		Me.UcSelectCompany.Width = 250
		Me.UcSelectCampaigns.Width = 250
		Me.UcSelectAdvertisers.Width = 250

		isLoading = False

		CloseWaitDialog()
	End Sub

	''' <summary>
	''' Runs only on user changes after load. It rebuilds both dependent lists for the chosen
	''' company.
	''' </summary>
	Private Sub UcSelectCompany_EditValueChanged(sender As Object, e As EventArgs) Handles UcSelectCompany.EditValueChanged
		If Not isLoading Then
			' AndAlso keeps the numeric comparison from running on Nothing. A cleared or zero
			' company falls to the Else branch, which lifts the company limit.
			If UcSelectCompany.EditValue IsNot Nothing AndAlso UcSelectCompany.EditValue > 0 Then
				' ForUser is switched off so the lists follow the chosen company.
				UcSelectAdvertisers.ForUser = False
				UcSelectAdvertisers.ForCompany = UcSelectCompany.EditValue
				UcSelectAdvertisers.Populate("0")

				UcSelectCampaigns.ForUser = False
				UcSelectCampaigns.ForCompany = UcSelectCompany.EditValue
				UcSelectCampaigns.Populate("0")
			Else
				UcSelectCampaigns.ForCompany = 0
				UcSelectAdvertisers.ForCompany = 0

				UcSelectCampaigns.Populate("0")
				UcSelectAdvertisers.Populate("0")
			End If
		End If
	End Sub

	''' <summary>
	''' mSel is an mpi_id to refocus after loading. Zero means no row is reselected.
	''' </summary>
	Private Sub Populate(Optional mSel As Long = 0)
		mDS = ReadData()

		' When ReadData returns Nothing or a dataset with no table, the grid is cleared and the
		' details area is hidden.
		If IsDatasetUsableAndTableIndex(mDS, 0) Then
			Me.GridControl_mediaplans.DataSource = mDS.Tables(0)
			Me.GridView_mediaplans.BestFitColumns()

			Me.SplitContainerControl1.Visible = True
			If mSel <> 0 Then FindRecord(Me.GridView_mediaplans, "mpi_id", mSel)
		Else
			Me.GridControl_mediaplans.DataSource = Nothing

			Me.SplitContainerControl1.Visible = False
		End If
	End Sub

	''' <summary>
	''' Builds one stored-procedure call from the current filter values. Empty selectors are sent as
	''' 0.
	''' </summary>
	Private Function ReadData() As DataSet
		Dim dsMain As New DataSet
		Dim daMain As New SqlDataAdapter
		Dim oParam As SqlParameter
		Dim cnnProv As New SqlConnection
		Dim comProv As New SqlCommand

		Try
			cnnProv.ConnectionString = MainModule.oUser.mConnectString
			cnnProv.Open()

			comProv.CommandText = mprcView


			comProv.Connection = cnnProv
			comProv.CommandType = CommandType.StoredProcedure
			comProv.CommandTimeout = oUser.ConnectionTimeout
			comProv.Connection = cnnProv


			oParam = comProv.Parameters.Add("@mpi_cy_id", SqlDbType.Int)
			oParam.Direction = ParameterDirection.Input
			If Me.UcSelectCompany.EditValue IsNot Nothing Then
				oParam.Value = Me.UcSelectCompany.EditValue
			Else
				oParam.Value = 0
			End If


			oParam = comProv.Parameters.Add("@mpi_adv_id", SqlDbType.Int)
			oParam.Direction = ParameterDirection.Input
			If Me.UcSelectAdvertisers.EditValue IsNot Nothing Then
				oParam.Value = Me.UcSelectAdvertisers.EditValue
			Else
				oParam.Value = 0
			End If


			oParam = comProv.Parameters.Add("@mpi_cmp_id", SqlDbType.Int)
			oParam.Direction = ParameterDirection.Input
			If Me.UcSelectCampaigns.EditValue IsNot Nothing Then
				oParam.Value = Me.UcSelectCampaigns.EditValue
			Else
				oParam.Value = 0
			End If

			' With no start year, both bounds are sent as 0.
			If Me.txtYearStart.EditValue Is Nothing Then
				oParam = comProv.Parameters.Add("@mpi_ym_start", SqlDbType.Int)
				oParam.Direction = ParameterDirection.Input
				oParam.Value = 0

				oParam = comProv.Parameters.Add("@mpi_ym_end", SqlDbType.Int)
				oParam.Direction = ParameterDirection.Input
				oParam.Value = 0
			Else
				' An empty end year takes the start year, so a single year is queried.
				If Me.txtYearStart.EditValue IsNot Nothing And Me.txtYearEnd.EditValue Is Nothing Then Me.txtYearEnd.EditValue = Me.txtYearStart.EditValue
				If Me.txtYearStart.EditValue Is Nothing And Me.txtYearEnd.EditValue IsNot Nothing Then Me.txtYearStart.EditValue = Me.txtYearEnd.EditValue

				oParam = comProv.Parameters.Add("@mpi_ym_start", SqlDbType.Int)
				oParam.Direction = ParameterDirection.Input
				' Year and month are packed as yyyymm. Start 2023 and end 2024 give 202301 to
				' 202412.
				oParam.Value = Me.txtYearStart.EditValue * 100 + 1

				oParam = comProv.Parameters.Add("@mpi_ym_end", SqlDbType.Int)
				oParam.Direction = ParameterDirection.Input
				oParam.Value = Me.txtYearEnd.EditValue * 100 + 12
			End If

			' Sends the current user's u_ID when the box is checked, and 0 otherwise.
			oParam = comProv.Parameters.Add("@only_mine", SqlDbType.Int)
			oParam.Direction = ParameterDirection.Input
			If Me.chkShowOnlyMine.Checked Then
				oParam.Value = MainModule.oUser.u_ID
			Else
				oParam.Value = 0
			End If

			daMain.SelectCommand = comProv
			daMain.Fill(dsMain)

			cnnProv.Close()

		Catch ex As Exception
			MyMsgBox(ex.Message, vbCritical)
			dsMain = Nothing
		Finally
			' Finally disposes the adapter, command and connection on both success and failure.
			daMain.Dispose()
			comProv.Dispose()
			cnnProv.Dispose()
		End Try

		Return dsMain
	End Function

	''' <summary>
	''' Loads the action history of one media plan channel (mpc_id) with a parameterized text query.
	''' It has the same error contract as ReadData.
	''' </summary>
	Private Function ReadDataActions(ByVal mpc_id As Integer) As DataSet
		Dim dsMain As New DataSet
		Dim daMain As New SqlDataAdapter

		Dim cnnProv As New SqlConnection
		Dim comProv As New SqlCommand

		Try
			cnnProv.ConnectionString = MainModule.oUser.mConnectString
			cnnProv.Open()

			comProv.CommandText = "SELECT mpa_id, mpa_cr_date, mpa_created_by, mpa_action, mpa_file, mpa_notes FROM MediaPlans_actions WHERE (mpa_mpc_id = @mpc_id)"
			comProv.Parameters.Add("@mpc_id", SqlDbType.Int).Value = mpc_id

			comProv.Connection = cnnProv
			comProv.CommandType = CommandType.Text
			comProv.CommandTimeout = oUser.ConnectionTimeout
			comProv.Connection = cnnProv

			daMain.SelectCommand = comProv
			daMain.Fill(dsMain)

			cnnProv.Close()

		Catch ex As Exception
			MyMsgBox(ex.Message, vbCritical)
			dsMain = Nothing
		Finally
			daMain.Dispose()
			comProv.Dispose()
			cnnProv.Dispose()
		End Try

		Return dsMain
	End Function


	Private Sub barFilter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barFilter.ItemClick
		' Toggles the filter panel open or closed.
		Me.SplitContainerControlMain.Collapsed = Not Me.SplitContainerControlMain.Collapsed
	End Sub

	Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
		' The filter panel is collapsed before loading so the grid gets the space.
		Me.SplitContainerControlMain.Collapsed = True
		Me.Populate()
	End Sub

	Private Sub barImportMediaPlan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barImportMediaPlan.ItemClick
		' The import dialog is modal, and Using disposes it when it closes.
		Using frm As New frmMediaPlanImportFromExcel
			frm.ShowDialog(Me)
		End Using

	End Sub


	Private Sub barViewMediaPlan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barViewMediaPlan.ItemClick
		' GetDataRow gives Nothing when no data row is focused, for example on an empty grid.
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel Is Nothing Then Exit Sub

		' The viewer gets the mpc_id of the focused row.
		Using frm As New frmMediaPlanViewGrid(drSel("mpc_id"))
			frm.ShowDialog(Me)
		End Using
	End Sub

	Private Sub barInfoActions_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles barInfoActions.CheckedChanged
		' The toggle both shows the actions panel and, when checked, loads the actions of the
		' first selected row.
		Me.SplitContainerControl1.Collapsed = Not Me.barInfoActions.Checked

		If Me.barInfoActions.Checked Then
			Dim mSelRowsHandle() As Integer = Me.GridView_mediaplans.GetSelectedRows()
			If mSelRowsHandle.Length > 0 Then
				Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(mSelRowsHandle(0))
				If drSel IsNot Nothing Then
					mDSactions = ReadDataActions(drSel("mpc_id"))

					If IsDatasetUsableAndTableIndex(mDSactions, 0) Then
						Me.GridControl_actions.DataSource = mDSactions.Tables(0)
						Me.GridView_actions.BestFitColumns()
					Else
						Me.GridControl_actions.DataSource = Nothing
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Repeats the actions load on each focus change while the toggle is checked, so the side grid
	''' follows the current row.
	''' </summary>
	Private Sub GridView_mediaplans_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridView_mediaplans.FocusedRowChanged
		If Me.barInfoActions.Checked Then
			If Me.barInfoActions.Checked Then
				Dim mSelRowsHandle() As Integer = Me.GridView_mediaplans.GetSelectedRows()
				If mSelRowsHandle.Length > 0 Then
					Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(mSelRowsHandle(0))
					If drSel IsNot Nothing Then
						mDSactions = ReadDataActions(drSel("mpc_id"))

						If IsDatasetUsableAndTableIndex(mDSactions, 0) Then
							Me.GridControl_actions.DataSource = mDSactions.Tables(0)
							Me.GridView_actions.BestFitColumns()
						Else
							Me.GridControl_actions.DataSource = Nothing
						End If
					End If
				End If
			End If
		End If
	End Sub

	Private Sub txtYearStart_EditValueChanged(sender As Object, e As EventArgs) Handles txtYearStart.EditValueChanged
		' Any change of the start year, including clearing it, overwrites the end year. An end
		' year different from the start has to be picked after the start.
		Me.txtYearEnd.EditValue = Me.txtYearStart.EditValue
	End Sub

	Private Sub barEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barEdit.ItemClick
		EnterAE(False)
	End Sub
	Private Sub barView_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barView.ItemClick
		EnterAE(True)
	End Sub
	''' <summary>
	''' _mReadOnly is True when called from View and False from Edit or a double-click. A new
	''' ucMediaPlan is built for the first selected row and hosted on the properties page.
	''' </summary>
	Private Sub EnterAE(_mReadOnly As Boolean)
		Dim mSelRowsHandle() As Integer = Me.GridView_mediaplans.GetSelectedRows()
		If mSelRowsHandle.Length > 0 Then
			Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(mSelRowsHandle(0))
			If drSel IsNot Nothing Then
				ucEdit = New ucMediaPlan(drSel("mpi_id"), drSel("mpc_id"), _mReadOnly)
				ucEdit.Dock = DockStyle.Fill
				Me.XtraTabPage_Properties.Controls.Add(ucEdit)
				Me.XtraTabControl_Main.SelectedTabPage = Me.XtraTabPage_Properties
			End If
		End If
	End Sub
	''' <summary>
	''' Declared WithEvents so ucEditOnClose can handle the control's OnClose event.
	''' </summary>
	Friend WithEvents ucEdit As ucMediaPlan
	Private Sub ucEditOnClose() Handles ucEdit.OnClose
		' The control is removed from the page before it is disposed, and then the list page is
		' shown again.
		Me.XtraTabPage_Properties.Controls.Clear()
		ucEdit.Dispose()

		Me.XtraTabControl_Main.SelectedTabPage = Me.XtraTabPage_List
	End Sub

	Private Sub barSHcolumns_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barSHcolumns.ItemClick
		' Opens the grid's column chooser.
		Me.GridView_mediaplans.ShowCustomization()
	End Sub

	Private Sub GridView_mediaplans_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView_mediaplans.CustomColumnDisplayText
	End Sub


	''' <summary>
	''' Fills the unbound status column from mpc_status. Status 2 is refined by import counts: with
	''' nr_items 10, imported 10 gives "imported", 4 gives "partially imported", and 0 leaves
	''' "received".
	''' </summary>
	Private Sub GridView_mediaplans_CustomUnboundColumnData(sender As Object, e As CustomColumnDataEventArgs) Handles GridView_mediaplans.CustomUnboundColumnData
		If e.Column.FieldName = "mpc_status_unbound" Then
			Dim drSel As DataRowView = CType(e.Row, DataRowView)

			Select Case CType(drSel("mpc_status"), Integer)
				Case 0
					e.Value = "in progress"
				Case 1
					e.Value = "broadcast ready"
				Case 2
					e.Value = "received"

					If drSel IsNot Nothing Then
						Dim nrArts As Integer = IsNull(drSel("nr_items"), 0)
						Dim nrImpo As Integer = IsNull(drSel("nr_items_imported"), 0)

						If nrImpo <> 0 Then
							If nrArts = nrImpo Then
								e.Value = "imported"
							Else
								e.Value = "partially imported"
							End If
						End If
					End If
				' Any status other than 0, 1 or 2 shows "empty".
				Case Else
					e.Value = "empty"
			End Select
		End If
	End Sub

	''' <summary>
	''' Picks the cell button editor from the row's status. A null status is treated as 0, which
	''' offers the set-ready action.
	''' </summary>
	Private Sub GridView_mediaplans_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles GridView_mediaplans.CustomRowCellEdit
		If e.Column.FieldName = "mpc_status_actions" Then
			Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(e.RowHandle)
			If drSel IsNot Nothing Then
				Select Case CType(IsNull(drSel("mpc_status"), 0), Integer)
					Case 0
						e.RepositoryItem = Me.riAsetready
					Case 1
						e.RepositoryItem = Me.riAwhoready
					Case 2
						e.RepositoryItem = Me.riAwhoreceived
					Case Else
						e.RepositoryItem = Me.riAtext
				End Select
			End If
		End If
	End Sub

	''' <summary>
	''' After confirmation, the API call marks the plan broadcast ready. On a positive result the
	''' local row is updated so the grid shows the new status without a reload.
	''' </summary>
	Private Sub riAsetready_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riAsetready.ButtonClick
		If MyMsgBox("Set this as Broadcast Ready?", vbYesNo Or vbQuestion) = MsgBoxResult.No Then Exit Sub

		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel IsNot Nothing Then
			' BeginDataUpdate and EndDataUpdate wrap the row edits so the grid refreshes once. The
			' unbound status and the cell editor change with mpc_status.
			Me.GridView_mediaplans.BeginDataUpdate()

			If DBConnectorMsSQL.forMediaPlan.MediaPlan_Channels_UpdateStatus_broadcastready_API(MainModule.oUser.mAPIroot, drSel("mpi_id"), drSel("mpc_id"), MainModule.oUser.u_ID, MainModule.oUser.ULogginName).Result > 0 Then
				drSel("mpc_status") = 1 'broadcast ready
				drSel("broadcastready_by") = MainModule.oUser.ULogginName
				drSel("broadcastready_at") = Now
				drSel("broadcastready_by_u_id") = MainModule.oUser.u_ID
			End If

			Me.GridView_mediaplans.EndDataUpdate()
		End If
	End Sub

	''' <summary>
	''' Shows who marked the row ready and, when stored, when. A missing name shows "???".
	''' </summary>
	Private Sub riAwhoready_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riAwhoready.ButtonClick
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel IsNot Nothing Then
			If Not IsDBNullOrNothing(drSel("broadcastready_at")) Then
				MyMsgBox(String.Format("Broadcast ready by {0} at {1}", IsNull(drSel("broadcastready_by"), "???"), CDate(drSel("broadcastready_at")).ToString("dd.MM.yyyy HH:mm:ss")), MsgBoxStyle.Information)
			Else
				MyMsgBox(String.Format("Broadcast ready by {0}", IsNull(drSel("broadcastready_by"), "???")), MsgBoxStyle.Information)
			End If
		End If
	End Sub

	''' <summary>
	''' Shows who received the row and, when stored, when, in the same format as the ready button.
	''' </summary>
	Private Sub riAwhoreceived_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riAwhoreceived.ButtonClick
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel IsNot Nothing Then
			If Not IsDBNullOrNothing(drSel("received_at")) Then
				MyMsgBox(String.Format("Received by {0} at {1}", IsNull(drSel("received_by"), "???"), CDate(drSel("received_at")).ToString("dd.MM.yyyy HH:mm:ss")), MsgBoxStyle.Information)
			Else
				MyMsgBox(String.Format("Received by {0}", IsNull(drSel("received_by"), "???")), MsgBoxStyle.Information)
			End If
		End If
	End Sub

	Private Sub barBestfitcolumns_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barBestfitcolumns.ItemClick
		Me.GridView_mediaplans.BestFitColumns()
	End Sub

	Private Sub barRefresh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barRefresh.ItemClick
		RefreshData()
	End Sub
	''' <summary>
	''' Reloads with the current filters and passes the focused mpi_id so the same plan stays
	''' selected.
	''' </summary>
	Private Sub RefreshData()
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel IsNot Nothing Then
			Populate(drSel("mpi_id"))
		Else
			Populate()
		End If
	End Sub

	Private Sub txtYearStart_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtYearStart.ButtonClick
		' Button index 1 clears the year. Clearing the start also clears the end through the
		' EditValueChanged handler, so ReadData sends both bounds as 0.
		If e.Button.Index = 1 Then
			Me.txtYearStart.EditValue = Nothing
		End If
	End Sub
	Private Sub txtYearEnd_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtYearEnd.ButtonClick
		If e.Button.Index = 1 Then
			Me.txtYearEnd.EditValue = Nothing
		End If
	End Sub

	''' <summary>
	''' Deletion is refused once any item is imported. Otherwise it is confirmed and sent to the API
	''' for this plan and channel.
	''' </summary>
	Private Sub barDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barDelete.ItemClick
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(Me.GridView_mediaplans.FocusedRowHandle)
		If drSel IsNot Nothing Then
			Dim nrArts As Integer = IsNull(drSel("nr_items"), 0)
			Dim nrImpo As Integer = IsNull(drSel("nr_items_imported"), 0)

			If nrImpo <> 0 Then
				Dim strSt As String = ""
				If nrArts = nrImpo Then
					strSt = "imported"
				Else
					strSt = "partially imported"
				End If

				MyMsgBox(String.Format("Can't delete!\nThis media plan has been {0}.", strSt), vbCritical)
			Else
				If MyMsgBox(String.Format("Delete campaign '{0}' from '{1}'?", drSel("cmp_name"), drSel("ch_name")), vbYesNo Or vbQuestion) = MsgBoxResult.No Then Exit Sub
				Dim mID As Integer = drSel("mpi_id")
				Dim mpc_id As Integer = drSel("mpc_id")

				Dim mAR As DBConnectorMsSQL.forIntegration.clsActionResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Channels_Delete_API(MainModule.MyTSpAPIroot, mID, mpc_id)
				If mAR.Result > 0 Then
					' A result of 2 is reported as the whole media plan deleted. Any other
					' positive result is reported as only the channel's plan deleted.
					If mAR.Result = 2 Then
						MyMsgBox("Media Plan has been deleted.", vbInformation)
					Else
						MyMsgBox("Media Plan for channel has been deleted.", vbInformation)
					End If
				Else
					MyMsgBox("Error deleting!", vbCritical)
				End If

				' Refreshes even after an error, so the grid matches the server.
				RefreshData()
			End If
		End If
	End Sub

	''' <summary>
	''' Opens the editable view only when the double-click lands on a row or cell, not on headers or
	''' empty space.
	''' </summary>
	Private Sub GridView_mediaplans_DoubleClick(sender As Object, e As EventArgs) Handles GridView_mediaplans.DoubleClick
		Dim ee As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)

		Dim View As GridView = TryCast(sender, GridView)
		Dim info As GridHitInfo = View.CalcHitInfo(ee.Location)

		If info.InRow OrElse info.InRowCell Then
			EnterAE(False)
		End If
	End Sub

	''' <summary>
	''' Marks the row indicator "new" for plans whose mpi_cr_date is today.
	''' </summary>
	Private Sub GridView_mediaplans_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView_mediaplans.CustomDrawRowIndicator
		Dim drSel As DataRow = Me.GridView_mediaplans.GetDataRow(e.RowHandle)

		If drSel IsNot Nothing Then
			If CDate(drSel("mpi_cr_date")).Date = Today Then e.Info.DisplayText = "new"
		End If
	End Sub
End Class
