' Shows user log-in and log-out records in a master-detail grid, with users on top and each user's
' log entries beneath. Load and Refresh both go through Populate, which asks GetUsersLog for a
' fresh DataSet and binds it only if the call succeeded. Populate keeps that DataSet in mDS, which
' the detail-row handler searches. Admins see users grouped by company. When a detail row is
' focused, its paired entry is found and the time between the two is shown on a bar item.
Option Explicit On

Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmUsersLogLogInOut

    ''' <summary>
    ''' Last loaded DataSet. Table 1 holds the log rows that the detail focus handler scans.
    ''' </summary>
    Dim mDS as DataSet
    Dim m_u_id As Integer = 0

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        barLoggTime.Caption = ""
        ' The elapsed-time item stays hidden until a detail row with a partner entry is focused.
        barLoggTime.Visibility = BarItemVisibility.Never
    End Sub

    Public Sub New(ByVal p_u_id As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        barLoggTime.Caption = ""
        barLoggTime.Visibility = BarItemVisibility.Never
        m_u_id = p_u_id
    End Sub

    Private Sub frmUsersLogLogInOut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Populate()
        ' Admins get rows grouped by cy_name and expanded, with widths refit after grouping.
        ' Everyone else gets a flat list.
        If oUser.u_role_id = UserRoles.Admin Then
            GridView_users.OptionsView.ShowGroupPanel = True
            GridView_users.Columns("cy_name").GroupIndex = 0
            GridView_users.ExpandAllGroups()
            GridView_users.BestFitColumns()
        Else
            GridView_users.OptionsView.ShowGroupPanel = False
            GridView_users.ClearGrouping()
        End If
        Functii.CloseWaitDialog()
    End Sub

    Private Sub Populate(Optional ByVal mSel As Integer = 0)
        Dim newDS As DataSet = GetUsersLog()
        ' On failure GetUsersLog has already shown the error and returns Nothing, so the grid
        ' keeps its previous data and mDS is not replaced.
        If newDS Is Nothing Then Return
        mDS = newDS
        GridControl_users.DataSource = mDS.Tables(0)
        GridView_users.BestFitColumns()
        GridView_details.BestFitColumns()

        ' mSel is the ulog_u_id remembered by Refresh. A value of 0 skips the search.
        If mSel <> 0 Then Functii.FindRecord(GridView_users, "ulog_u_id", mSel)
    End Sub

    Private Function GetUsersLog() As DataSet
        Dim Ds As New DataSet
        Dim Cmd As New SqlCommand
        Dim Cnn As New SqlConnection
        Dim Da As New SqlDataAdapter
        Dim param As SqlParameter
        Try
            Cnn.ConnectionString = oUser.mConnectString
            Cnn.Open()

            Cmd = New SqlCommand
            Cmd.CommandText = "prcUsers_LogginOut"
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = oUser.ConnectionTimeout
            Cmd.Connection = Cnn

            'Parameters
            'U_ID
            param = Cmd.Parameters.Add("@u_id", SqlDbType.Int)
            param.Direction = ParameterDirection.Input
            param.Value = m_u_id
            'CY_ID
            param = Cmd.Parameters.Add("@cy_id", SqlDbType.Int)
            param.Direction = ParameterDirection.Input
            ' Admins pass 0. A non-admin viewing all users passes their own company id. A
            ' non-admin viewing one user passes 0, leaving @u_id as the filter.
            If oUser.u_role_id = UserRoles.Admin Then
                param.Value = 0
            Else
                If m_u_id = 0 Then 'Toti utilizatorii firmei
                    param.Value = oUser.u_cy_id
                Else
                    param.Value = 0
                End If
            End If

            Da.SelectCommand = Cmd
            Da.Fill(Ds)
            Cnn.Close()
            ' The Details relation links the two tables on ulog_u_id. It is added only when table
            ' 0 has rows and table 1 exists, so an empty result binds without a relation.
            If Functii.IsDatasetUsableAndTableIndexWithRecords(Ds, 0) And Functii.IsDatasetUsableAndTableIndex(Ds, 1) Then
                Ds.Relations.Add("Details", Ds.Tables(0).Columns("ulog_u_id"), Ds.Tables(1).Columns("ulog_u_id"))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Ds = Nothing
        Finally
            Cmd.Dispose()
            Cnn.Dispose()
        End Try
        Return Ds
    End Function

    Private Sub GridView_details_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridView_details.FocusedRowChanged
        barLoggTime.Caption = ""
        barLoggTime.Visibility = BarItemVisibility.Never
        Dim mRow As DataRow = CType(sender, GridView).GetDataRow(e.FocusedRowHandle)
        If Not mRow Is Nothing Then
            ' Feeds the focused ulog_log_id to the Format_ulog_log_id rule so that rows sharing
            ' that value take its formatting. The value -1 is used below when no row is focused.
            CType(GridView_details.FormatRules("Format_ulog_log_id").Rule, DevExpress.XtraEditors.FormatConditionRuleValue).Value1 = CLng(mRow.Item("ulog_log_id"))

            ' Scans all detail rows for the first other entry, with a different ulog_id, that
            ' shares this ulog_log_id.
            For Each r As DataRow In mDS.Tables(1).Rows
                If r.Item("ulog_log_id") = mRow.Item("ulog_log_id") And r.Item("ulog_id") <> mRow.Item("ulog_id") Then
                    ' The subtraction order depends on the focused row: for IN (1) it is the
                    ' partner's date minus the focused date, and for 2 it is the reverse.
                    If mRow.Item("ulog_inout") = 1 Then 'IN
                        Dim mTimeSpend As TimeSpan = CType(r.Item("ulog_cr_date"), Date).Subtract(CType(mRow.Item("ulog_cr_date"), Date))
                        ' Rebuilding the TimeSpan from its parts drops fractional seconds, so 1
                        ' day 2:03:04.7 shows as 1.02:03:04.
                        barLoggTime.Caption = String.Format("Spent time: {0}", New TimeSpan(mTimeSpend.Days, mTimeSpend.Hours, mTimeSpend.Minutes, mTimeSpend.Seconds).ToString)
                        barLoggTime.Visibility = BarItemVisibility.Always
                    ElseIf mRow.Item("ulog_inout") = 2 Then
                        Dim mTimeSpend As TimeSpan = CType(mRow.Item("ulog_cr_date"), Date).Subtract(CType(r.Item("ulog_cr_date"), Date))
                        barLoggTime.Caption = String.Format("Spent time: {0}", New TimeSpan(mTimeSpend.Days, mTimeSpend.Hours, mTimeSpend.Minutes, mTimeSpend.Seconds).ToString)
                        barLoggTime.Visibility = BarItemVisibility.Always
                    Else
                        barLoggTime.Caption = ""
                        barLoggTime.Visibility = BarItemVisibility.Never
                    End If
                    Exit For
                End If
            Next
        Else
            CType(GridView_details.FormatRules("Format_ulog_log_id").Rule, DevExpress.XtraEditors.FormatConditionRuleValue).Value1 = CLng(-1)
            barLoggTime.Caption = ""
            barLoggTime.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub barRefresh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barRefresh.ItemClick
        ' Passes the focused user's ulog_u_id to Populate for Functii.FindRecord after reloading.
        ' With no focused row, it reloads without a search.
        Dim mRow As DataRow = GridView_users.GetDataRow(GridView_users.FocusedRowHandle)
        If Not mRow Is Nothing Then
            Populate(CInt(mRow.Item("ulog_u_id")))
        Else
            Populate()
        End If
    End Sub

    ''' <summary>
    ''' Grouping exists only in the admin layout set up in Load.
    ''' </summary>
    Private Sub barAexpandAllGroups_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barAexpandAllGroups.ItemClick
        GridView_users.ExpandAllGroups()
    End Sub

    Private Sub barCollapseAllGroups_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barCollapseAllGroups.ItemClick
        GridView_users.CollapseAllGroups()
    End Sub
End Class
