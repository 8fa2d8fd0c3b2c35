' Saves the media plan rows held in mDTmediaplan to the server through API calls, and can also
' show the same rows as JSON. When mpi_id or mpc_id is zero, it first creates the plan and then
' its channel entry, and writes the new IDs back to those fields. It then inserts the items in one
' of three modes: first import, add, or replace from a date. After that it refreshes the plan info
' and records an action with the file path and notes. A tab header button builds a JSON object
' from the same table and the selector controls, and shows it without saving anything.
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils
Imports DevExpress.Utils.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.FieldList
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList.Data
Imports MyLibUtils.MyMsgBox
Imports MyTSpAPInetFobjects.MediaPlanExportToExcelFileModule
Imports MyTSpAPInetFobjects.MediaPlanImport
Imports MyTSpAPInetFobjects.MediaPlanImport.clsJSON_mediaplan
Imports MyTSpLibP
Imports MyTSpLibP.SQLfunctions
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Security.Permissions

Partial Public Class ucMediaPlanImportFromExcel
    Inherits XtraUserControl

#Region "module Import MediaPlan"

    '    Save MediaPlan
    Protected Sub ImportMediaPlan()
        ' The Finally block closes the wait dialog on every path, including the early Exit Sub
        ' returns below.
        Try

            CreateWaitDialog("working....", "Import MediaPlan", True)
            ' Company, advertiser and campaign IDs are sent only when a new plan is created.
            ' ChannelId is used for a new channel entry and is also sent with every item insert.
            Dim CompanyId As Long = UcSelectCompany.EditValue
            Dim AdvertiserId As Long = UcSelectAdvertiser.EditValue
            Dim CampaignId As Long = UcSelectCampaign.EditValue
            Dim ChannelId As Long = UcSelectChannel.EditValue
            Dim notesText As String = IsNull(txtNotes.Text, "")

            Dim AvalDate As Date
            ' The value stays -1 (first import) whenever mpc_id is not positive at entry, so the
            ' radio group is read only for a channel entry that already exists.
            Dim mRgUpdateOptions As Integer = -1 'insert data
            'only from import module
            If (mpc_id > 0) Then
                '0-Add ; 1-Replace;
                mRgUpdateOptions = rgUpdateOptions.EditValue
                ' Replace mode needs a date. If the date editor is empty, the method returns
                ' quietly and nothing is saved or reported.
                If mRgUpdateOptions = 1 Then
                    If (Not IsDBNullOrNothingOrEmptyOrNull(txtUpdateOptionsDate.EditValue)) Then
                        AvalDate = txtUpdateOptionsDate.DateTime
                    Else
                        Exit Sub
                    End If
                End If
            End If
            Dim res As Integer = 0
            Dim ECategoryID As Integer = -1
            ' An empty table returns before any API call, so no plan or channel entry is created.
            If (mDTmediaplan.Rows.Count = 0) Then Exit Sub

            Dim oUseru_ID As Long = oUser.u_ID
            Dim oUseraid_name = oUser.ULogginName

            Dim oResult As DBConnectorMsSQL.forIntegration.clsActionResult
            ' The new plan ID is kept in mpi_id. If the API returns zero or less, every later step
            ' is skipped without an error message.
            If (mpi_id = 0) Then
                SetWaitDialogCaption("Create MediaPlan")
                'new MediaPlan
                oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_API(oUser.mAPIroot, CompanyId, CampaignId, AdvertiserId, oUseru_ID)
                mpi_id = oResult.Result
            End If
            If (mpi_id > 0) Then
                ' The channel entry is created only once the plan ID is positive. Its ID stays in
                ' mpc_id, so a later run reads the update mode from the radio group instead of
                ' doing a first import.
                If (mpc_id = 0) Then
                    'cream entry-ul de channel
                    SetWaitDialogCaption("Add Channel")
                    oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Channels_Insert_API(oUser.mAPIroot, mpi_id, ChannelId, oUseru_ID)
                    mpc_id = oResult.Result
                End If
                If (mpc_id > 0) Then

                    'ImportMedia Plan
                    If (mRgUpdateOptions = -1) Then
                        '' ------------------------------------------------------------------------------------
                        '' ------------------------------------------------------------------------------------
                        SetWaitDialogCaption("Save items")

                        Dim toti As Integer = mDTmediaplan.Rows.Count
                        ' This branch passes an empty flag, while the add and replace branches
                        ' pass "A". How the flag is used is decided by the API.
                        oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_items_API(oUser.mAPIroot, mpi_id, ChannelId, mpc_id, 0, mDTmediaplan, "", oUseru_ID, oUseraid_name)
                        ' Only a positive result counts as success. Zero or a negative value
                        ' throws, so UpdateInfo and the action log are skipped and the error is
                        ' shown by the Catch block.
                        If oResult.Result > 0 Then
                            Select Case mMediaPlanType_WorkMode
                            End Select
                        Else
                            Throw New Exception("Save items returned " & oResult.Result.ToString())

                        End If

                        SetWaitDialogCaption("finalize...")
                        ' This runs only after the items were saved. Its result goes into res and
                        ' is then replaced by the result of the action log call.
                        Dim res_ = DBConnectorMsSQL.forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id)
                        res = res_.Result

                        Dim filePath = txtFile.Text
                        ' Records the action as "first import", together with the source file path
                        ' from txtFile and the user's notes.
                        res = DBConnectorMsSQL.forMediaPlan.MediaPlan_Actions_Insert_API(oUser.mAPIroot, mpi_id, mpc_id, oUseru_ID, oUseraid_name, "first import", filePath, notesText).Result


                    ElseIf (mRgUpdateOptions = 0) Then
                        '' ------------------------------------------------------------------------------------
                        SetWaitDialogCaption("Save items")

                        ' Add mode appends the new rows to the channel entry without deleting
                        ' anything first.
                        oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_items_API(oUser.mAPIroot, mpi_id, ChannelId, mpc_id, 0, mDTmediaplan, "A", oUseru_ID, oUseraid_name)
                        If oResult.Result > 0 Then
                            Select Case mMediaPlanType_WorkMode
                            End Select
                        Else
                            Throw New Exception("Save items returned " & oResult.Result.ToString())

                        End If

                        Dim toti As Integer = mDTmediaplan.Rows.Count

                        SetWaitDialogCaption("finalize...")
                        Dim res_ = DBConnectorMsSQL.forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id)
                        res = res_.Result

                        Dim filePath = txtFile.Text
                        res = DBConnectorMsSQL.forMediaPlan.MediaPlan_Actions_Insert_API(oUser.mAPIroot, mpi_id, mpc_id, oUseru_ID, oUseraid_name, "import - Add", filePath, notesText).Result

                    Else
                        '' ------------------------------------------------------------------------------------
                        SetWaitDialogCaption("Delete entries")
                        ' Replace mode deletes, or marks as deleted, the channel's items from
                        ' AvalDate before inserting. A negative result stops the run before any
                        ' insert, while zero is accepted: a result of 0 continues, and -1 throws.
                        oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Items_DeleteOrMarkAsDeleted_API(oUser.mAPIroot, mpc_id, oUseru_ID, oUseraid_name, Convert.ToDateTime(AvalDate))
                        If oResult.Result < 0 Then
                            Throw New Exception("Delete entries returned " & oResult.Result.ToString())

                        End If
                        SetWaitDialogCaption("Save items")
                        ' The replacement rows use the same "A" flag as add mode, so replace
                        ' differs from add only by the delete call above.
                        oResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_items_API(oUser.mAPIroot, mpi_id, ChannelId, mpc_id, 0, mDTmediaplan, "A", oUseru_ID, oUseraid_name)
                        If oResult.Result > 0 Then
                            Select Case mMediaPlanType_WorkMode
                            End Select
                        Else
                            Throw New Exception("Save items returned " & oResult.Result.ToString())

                        End If

                        SetWaitDialogCaption("finalize...")
                        Dim res_ = DBConnectorMsSQL.forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id)
                        res = res_.Result
                        Dim filePath = txtFile.Text
                        ' The action label includes the replace date as day.month.four-digit year,
                        ' each part padded with zeros.
                        res = DBConnectorMsSQL.forMediaPlan.MediaPlan_Actions_Insert_API(oUser.mAPIroot, mpi_id, mpc_id, oUseru_ID, oUseraid_name, $"import - Replace with  {Convert.ToDateTime(AvalDate).ToString("dd.MM.yyyy")}", filePath, notesText).Result

                    End If

                End If
            End If
        Catch ex As Exception
            ' The plan and channel IDs set before a failure are kept in mpi_id and mpc_id. A retry
            ' therefore reuses them instead of creating duplicates.
            MyErrorBox(ex, 0)
        Finally
            CloseWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The handler reacts only to a header button whose Tag is "json"; other buttons do nothing.
    ''' </summary>
    Private Sub XtraTabControl_Results_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl_Results.CustomHeaderButtonClick
        Try

            If (IsNull(e.Button.Tag, "") = "json") Then
                ' create json string
                Dim obj As New clsMediaPlanImport

                obj.mediaplan = New List(Of clsJSON_mediaplan)
                ' When the table is Nothing, no JSON is built and no message appears.
                If Not mDTmediaplan Is Nothing Then
                    Dim mpItem As clsJSON_mediaplan
                    For Each row As DataRow In mDTmediaplan.Rows
                        mpItem = New clsJSON_mediaplan
                        ' The Date value is cast directly, so a null date throws and the Catch
                        ' block reports it. The date is written month first, with slashes.
                        mpItem.mpDate = CType(row("Date"), Date).ToString("MM/dd/yyyy")
                        ' Text columns fall back to an empty string when null and are trimmed.
                        mpItem.mpBroadcast_id = IsNull(row("broadcast_id"), "").ToString.Trim
                        mpItem.mpStartTime = IsNull(row("StartTime"), "").ToString.Trim
                        mpItem.mpEndTime = IsNull(row("EndTime"), "").ToString.Trim
                        mpItem.mpSpotName = IsNull(row("SpotName"), "").ToString.Trim
                        ' Numeric and flag columns fall back to 0 when null and are not converted
                        ' any further here.
                        mpItem.mpSpotDuration = IsNull(row("SpotDuration"), 0)
                        mpItem.mpSpotCode = IsNull(row("SpotCode"), "").ToString.Trim
                        mpItem.mpBuyingRtg = IsNull(row("BuyingRtg"), 0)
                        mpItem.mpBuyingGRP = IsNull(row("BuyingGRP"), 0)
                        mpItem.mpRtg = IsNull(row("Rtg"), 0)
                        mpItem.mpTRP = IsNull(row("TRP"), 0)
                        mpItem.mpPositionInBreak = IsNull(row("PositionInBreak"), 0)
                        mpItem.mpTail = IsNull(row("Tail"), 0)
                        mpItem.mpTailNotes = IsNull(row("TailNotes"), "").ToString.Trim
                        mpItem.mpChooseBreak = IsNull(row("ChooseBreak"), 0)
                        mpItem.mpSoloSpot = IsNull(row("SoloSpot"), 0)
                        mpItem.mpSplitScreen = IsNull(row("SplitScreen"), 0)
                        mpItem.mpGraphicInsertion = IsNull(row("GraphicInsertion"), 0)
                        mpItem.mpNonPremiumProg = IsNull(row("NonPremiumProg"), 0)
                        mpItem.mpSourceID = IsNull(row("SourceID"), "").ToString.Trim
                        mpItem.mpNotes = IsNull(row("Notes"), "").ToString.Trim
                        obj.mediaplan.Add(mpItem)
                    Next

                    ' Header IDs come from each selector's EditValue, and the names come from the
                    ' text each selector shows.
                    obj.agency_id = UcSelectCompany.EditValue
                    obj.agency_name = UcSelectCompany.DisplayText
                    obj.client_id = UcSelectAdvertiser.EditValue
                    obj.client_name = UcSelectAdvertiser.DisplayText
                    obj.campaign_id = UcSelectCampaign.EditValue
                    obj.campaign_name = UcSelectCampaign.DisplayText
                    obj.channel_id = UcSelectChannel.EditValue
                    obj.channel_name = UcSelectChannel.DisplayText

                    ' The object is serialized with Json.NET default settings, so the text is
                    ' compact, and it is shown in a memo message box.
                    MyMsgBoxMemo(Newtonsoft.Json.JsonConvert.SerializeObject(obj))

                End If
            End If

        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Holds three text values that are all given together when an instance is created.
    ''' </summary>
    Private Class clsLog
        Sub New(_col1 As String, _col2 As String, _col3 As String)
            col1 = _col1
            col2 = _col2
            col3 = _col3
        End Sub
        ''' <summary>
        ''' The empty-string defaults are overwritten by the constructor, the only way to create an
        ''' instance.
        ''' </summary>
        Public col1 As String = ""
        Public col2 As String = ""
        Public col3 As String = ""
    End Class

    ''' <summary>
    ''' Carries the outcome of a step: an error flag plus a message that defaults to empty.
    ''' </summary>
    Private Class clsWizardResults
        Public HasError As Boolean
        Public Message As String = ""
    End Class

    ''' <summary>
    ''' Delegate type for handlers that take no arguments and return nothing.
    ''' </summary>
    Public Delegate Sub OnCloseEventHandler()
End Class
