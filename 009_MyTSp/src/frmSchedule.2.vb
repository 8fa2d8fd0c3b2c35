' Partial form code that opens a schedule for one channel and day, either from constructor
' arguments, from an outside call, or from a node picked in the channels-and-dates panel. The
' form's load handler sets up menus, company selection, saved grid and pivot layouts, and the
' available schedule, and then opens any day passed to the constructor. Both open paths copy the
' channel, media and date into the shared mSel fields, then call Populate(0) and Set__lblChDate.
' NeedNotifyTV is a getter with side effects: it decides whether the TV station must be told about
' changes, and it sets the matching toolbar items and columns as it does so.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.BarCodes
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository
Imports MyTSp.GlobalCommon.Structures
Imports DevExpress.XtraGrid.Columns
Imports MyLibUtils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports MyTSp.clsSysSettings
Imports MyTSp.clsSysSettingsBrowser
Imports DevExpress.XtraGrid.Views.Grid
Imports MyTSp.clsSysSettingsGrid

Partial Public Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

#Region "declarations"
    ''' <summary>
    ''' Every code in this list is wrapped in commas, including the first and the last.
    ''' </summary>
    Dim mBreaksNo As String = ",TS,PR,SP,SOC,SAi,SAo,gri,sps," 'separate by ,
    ''' <summary>
    ''' Status is compared with 2 and 1 in NeedNotifyTV to decide which email and replacement
    ''' actions are shown.
    ''' </summary>
    Dim mDayStatus As New DBConnectorMsSQL.clsDayStatus
    Dim arTimebands_Advertiser As New ArrayList
    Dim arTimebands_Campaigns As New ArrayList
    ''' <summary>
    ''' Channel, media and date passed in by a caller; the load handler opens them only when both
    ''' the channel id and the date are non-zero.
    ''' </summary>
    Dim mCall_ch_id As Integer = 0
    Dim mCall_ch_name As String = ""
    ''' <summary>
    ''' Date held as ticks; it is copied straight into mSelDateTicks and read back through New
    ''' Date(ticks).
    ''' </summary>
    Dim mCall_date As Long = 0
    Dim mCall_m_id As Integer = 0
    Dim mCall_m_name As String = ""

    Dim hasTVemail As Boolean = False  'din optiuni replacement day oblicg notifica tv
    Dim hasEmail_Replacements As Boolean = False
    Dim hasEmail_Inventory As Boolean = False

    Private _mNeedSaveReplacements As Boolean = False

#End Region

#Region "properties"
    Private Property NeedSaveReplacements As Boolean
        Get
            Return _mNeedSaveReplacements
        End Get
        Set(value As Boolean)
            _mNeedSaveReplacements = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property also refreshes the toolbar, so callers use it both as a check and as a
    ''' UI update. It returns True only when the selected day is later than Today, mDayStatus.Status
    ''' is 2, and the replacement tree has nodes or the inventory tree has changes.
    ''' </summary>
    Private ReadOnly Property NeedNotifyTV As Boolean
        Get
            Dim b As Boolean = False
            Dim hasInventoryChanges As Boolean = False

            ' The inventory tree counts as changed when any top-level node has child nodes; one
            ' such node is enough, hence the Exit For.
            If TreeList_Inventory.Nodes.Count = 0 Then
                hasInventoryChanges = False
            Else
                For Each nd As TreeListNode In TreeList_Inventory.Nodes
                    If nd.Nodes.Count > 0 Then
                        hasInventoryChanges = True
                        Exit For
                    End If
                Next
            End If

            ' When there is something to report, the schedule split is expanded and the
            ' commercials toggle is shown, whatever the date or status.
            If TreeListReplace.Nodes.Count > 0 Or hasInventoryChanges Then
                b = False
                SplitContainerControlSchedule.Collapsed = False
                barShowHideCommercials.Visibility = BarItemVisibility.Always
                ' Today is midnight, so a selected day equal to today gives 0 here and is treated
                ' like a past day.
                If Date.Compare(New Date(mSelDateTicks), Today) > 0 Then
                    If mDayStatus.Status = 2 Then
                        barCreateemailtext.Visibility = BarItemVisibility.Always
                        barPreviewtextforemail.Visibility = BarItemVisibility.Always
                        barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Always
                        b = True
                    Else
                        barCreateemailtext.Visibility = BarItemVisibility.Never
                        barPreviewtextforemail.Visibility = BarItemVisibility.Never
                        barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Never
                    End If
                ElseIf mDayStatus.Status = 1 Then
                    For Each btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton In GroupControl_Replacements.CustomHeaderButtons
                        btn.Visible = False
                    Next
                End If
            Else
                ' With no replacements and no inventory changes, a future day ends with the email
                ' items hidden and b False.
                b = False
                If Date.Compare(New Date(mSelDateTicks), Today) > 0 Then
                    If mDayStatus.Status = 2 Then
                        If TreeListReplace.Nodes.Count > 0 Then
                            barCreateemailtext.Visibility = BarItemVisibility.Always
                            barPreviewtextforemail.Visibility = BarItemVisibility.Always
                            barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Always
                            b = True
                        Else
                            barCreateemailtext.Visibility = BarItemVisibility.Never
                            barPreviewtextforemail.Visibility = BarItemVisibility.Never
                            barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Never
                        End If
                    Else
                        barCreateemailtext.Visibility = BarItemVisibility.Never
                        barPreviewtextforemail.Visibility = BarItemVisibility.Never
                        barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Never
                    End If
                End If
            End If

            If b Then
                barNotifyTV.Visibility = BarItemVisibility.Always
                If Not hasTVemail Then
                    barNotifyTV.Caption = "You must notify TV station!"
                Else
                    barNotifyTV.Caption = "You must notify TV station!"
                    If hasEmail_Replacements Then
                        If hasEmail_Inventory Then
                            ' The two send times are compared as text formatted to the minute, so
                            ' sends within the same minute count as equal. In that case the
                            ' caption gets a single "email sent on" suffix; otherwise it gets
                            ' separate replacement and inventory suffixes.
                            If hasEmail_Inventory_Date.ToString("dd.MM.yyyy HH:mm") = hasEmail_Replacements_Date.ToString("dd.MM.yyyy HH:mm") Then
                                barNotifyTV.Caption &= " (email sent on " & hasEmail_Replacements_Date.ToString("dd.MM.yyyy HH:mm") & ")"
                            Else
                                barNotifyTV.Caption &= " (replacement email " & hasEmail_Replacements_Date.ToString("dd.MM.yyyy HH:mm") & ")"
                                barNotifyTV.Caption &= " (inventory email " & hasEmail_Inventory_Date.ToString("dd.MM.yyyy HH:mm") & ")"
                            End If
                        Else
                            barNotifyTV.Caption &= " (replacement email " & hasEmail_Replacements_Date.ToString("dd.MM.yyyy HH:mm") & ")"
                        End If
                    ElseIf hasEmail_Inventory Then
                        barNotifyTV.Caption &= " (inventory email " & hasEmail_Inventory_Date.ToString("dd.MM.yyyy HH:mm") & ")"
                    End If
                End If
            Else
                ' When no notification is needed, the Remove columns of both trees and the notify
                ' item are hidden.
                TreeListReplace.Columns("Remove").Visible = False
                TreeList_Inventory.Columns("Remove").Visible = False
                barNotifyTV.Visibility = BarItemVisibility.Never
            End If

            Return b
        End Get
    End Property
#End Region

#Region "constructors"
    Public Sub New()
        InitializeComponent()
        ' Shows the channels-and-dates dock panel and keeps the value returned by that call, which
        ' FormClosing passes back.
        mDockPanel_ChannelsDatesVisibility = fMainForm.ShowHide_DockPanel_ChannelsDates(DevExpress.XtraBars.Docking.DockVisibility.Visible)
    End Sub

    ''' <summary>
    ''' Keeps the requested channel, date and media so that the load handler can open that day once
    ''' the form is set up.
    ''' </summary>
    Public Sub New(ByVal m_ch_ID As Integer, ByVal m_ch_name As String, ByVal m_date As Long, ByVal m_m_id As Integer, ByVal m_m_name As String)
        InitializeComponent()
        mDockPanel_ChannelsDatesVisibility = fMainForm.ShowHide_DockPanel_ChannelsDates(DevExpress.XtraBars.Docking.DockVisibility.Visible)
        mCall_ch_id = m_ch_ID
        mCall_ch_name = m_ch_name
        mCall_date = m_date
        mCall_m_id = m_m_id
        mCall_m_name = m_m_name
    End Sub
#End Region

#Region "frmSchedule_Load, FormClosing"
    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' isLoading stays True for the whole setup and is reset just before the wait dialog
        ' closes.
        isLoading = True

        SplitContainerControlCommercials.Collapsed = True
        SplitContainerControlSchedule.Collapsed = True

        barShowHideCommercials.Visibility = BarItemVisibility.Never
        barReplace.Visibility = BarItemVisibility.Never
        barCreateemailtext.Visibility = BarItemVisibility.Never
        barPreviewtextforemail.Visibility = BarItemVisibility.Never
        barSendchangerequestwithOutlook.Visibility = BarItemVisibility.Never

        Populate_ricmbPremium(ricmbPremium)
        Populate_ricmbPremium(ricmbPremiumProg)

        UcSelectCompany.oUser = oUser
        ' A user who is not an admin cannot change the company, and the agency panel is hidden.
        If oUser.u_role_id <> UserRoles.Admin Then
            UcSelectCompany.IsReadOnly = True
            PanelControl_Agency.Visible = False
        End If
        UcSelectCompany.Populate("0")
        ' Set after Populate("0") so that the user's own company is the final value.
        If oUser.u_role_id <> UserRoles.Admin Then UcSelectCompany.EditValue = oUser.u_cy_id 'reset value

        SetMenuItems()

        Call Settings_Load("grid")
        Call Settings_Load("pivot")

        UcScheduleChannelsDates1.PopulateAvailabeSchedule()

        ' Runs after the layouts and available schedule are loaded, so the requested day opens on
        ' a fully set-up form.
        If mCall_ch_id <> 0 And mCall_date <> 0 Then
            OpenChannelDate(mCall_ch_id, mCall_ch_name, mCall_date, mCall_m_id, mCall_m_name)
        End If
        Timer_CheckDayStatus.Enabled = True

        isLoading = False

        'aici inchidem waitdialogutl
        CloseWaitDialog()
    End Sub

    Private Sub frmSchedule_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        fMainForm.ShowHide_DockPanel_ChannelsDates(mDockPanel_ChannelsDatesVisibility)
    End Sub
#End Region

#Region "open channel date from outside (eg: call for schedule by an email)"
    ''' <summary>
    ''' Can be called on a form that is already open. The arguments are always stored, but the day
    ''' opens only when the channel id and date are both non-zero.
    ''' </summary>
    Sub OpenChannelDate(ByVal m_ch_ID As Integer, ByVal m_ch_name As String, ByVal m_date As Long, ByVal m_m_id As Integer, ByVal m_m_name As String)
        mCall_ch_id = m_ch_ID
        mCall_ch_name = m_ch_name
        mCall_date = m_date
        mCall_m_id = m_m_id
        mCall_m_name = m_m_name

        If mCall_ch_id <> 0 And mCall_date <> 0 Then
            mSelDateTicks = mCall_date
            mSelChannelID = mCall_ch_id
            mSelChannelName = mCall_ch_name
            mSelMediaID = mCall_m_id
            mSelMediaName = mCall_m_name

            Populate(0)
            Set__lblChDate()

            'aici trb sa setam ucscheduleChannelDates1 byprogramatic
            UcScheduleChannelsDates1.FindChannelDate(mCall_ch_id, mCall_date, mCall_m_id, mCall_m_name)

            DockPanel_ChannelsDates.Visibility = DockVisibility.AutoHide
        End If

    End Sub
    ''' <summary>
    ''' Handler path for a node picked in the channels-and-dates panel; nodes with channel id 0 and
    ''' closed days are refused before any state changes.
    ''' </summary>
    Private Sub OpenChannelDate_FromChannelsDates(ByVal mShDate As clsScheduleChannelsDates)
        If mShDate.ChannelID = 0 Then Exit Sub 'for "Year" node

        ' Status 0 marks a closed day: the user gets a message and the current selection is kept.
        If mShDate.Status = 0 Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("Day is closed!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        DockPanel_ChannelsDates.Visibility = DockVisibility.AutoHide

        mSelDateTicks = mShDate.Data
        mSelChannelID = mShDate.ChannelID
        mSelChannelName = mShDate.ChannelName
        mSelMediaID = mShDate.MediaID
        mSelMediaName = mShDate.MediaName

        ' The advertiser group, advertiser and campaign selections are cleared while isLoading is
        ' True, so the new day starts without the previous day's selections.
        isLoading = True
        cmbAdvertiserGroup.EditValue = Nothing
        cmbAdvertiser.EditValue = Nothing
        cmbCampaigns.EditValue = Nothing
        isLoading = False

        Populate(0)

        Set__lblChDate()

        DockPanel_ChannelsDates.Visibility = DockVisibility.AutoHide
        ' The day-status timer is switched back on for the newly opened day.
        Timer_CheckDayStatus.Enabled = True

    End Sub
#End Region

End Class
