' Handles user actions on a media plan control: changing a spot's broadcast identifier, deleting
' plan entries in a date range, and setting notes, position in break and on/off flags on the
' selected plan rows. Each edit goes first to a DBConnectorMsSQL.forMediaPlan API call. Only when
' that call returns a non-negative Result is the change copied into the local DataRows, so the
' grid shows what the server accepted. Plan rows are held in the first table of mDSmp. Its
' DefaultView.RowFilter is shared by the show/hide-deleted toggle and the broadcast_id update. The
' date-range delete does not edit rows locally; it reloads everything through RefreshData.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Partial Public Class ucMediaPlan
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variables"

    ''' <summary>
    ''' Signature for a close callback that takes no arguments and returns nothing.
    ''' </summary>
    Public Delegate Sub OnCloseEventHandler()

#End Region

#Region "Grid mediaplan + spots"


    ''' <summary>
    ''' Sends the new identifier to the server first. Only if that succeeds is it copied to the spot
    ''' row and to every mediaplan row with the same spot code. A cancelled dialog or a failed call
    ''' leaves local data unchanged.
    ''' </summary>
    Private Sub riEditbroadcast_id_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles riEditbroadcast_id.ButtonClick
        'modifica broadcast_id
        Dim _newrow As DataRow

        ' With no focused spot row, GetDataRow returns Nothing and the handler quits before any
        ' dialog opens.
        _newrow = GridView_spots.GetDataRow(GridView_spots.FocusedRowHandle)
        If _newrow Is Nothing Then
            Exit Sub
        End If

        Dim oldSpotcode As String = _newrow("mp_spotcode")
        ' The dialog is prefilled from the row, showing a missing name, duration or broadcast_id
        ' as empty text, 0 or empty text. The Using block disposes the form on every path.
        Using oForm As New frmEditSpot01(_newrow("mp_spotcode"), IsNull(_newrow("mp_spotname"), ""), IsNull(_newrow("mp_spotduration"), 0), IsNull(_newrow("mp_broadcast_id"), ""), True)
            If oForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Dim _newBC_id As String = IsNull(oForm.broadcast_id, "")
                ' Name, duration and spot code are resent unchanged; only broadcast_id carries the
                ' new value. A negative Result means the server rejected the change.
                If DBConnectorMsSQL.forMediaPlan.MediaPlan_Items_Update_broadcast_id_API(MyTSpAPIroot, mpc_id, IsNull(_newrow("mp_spotname"), ""), IsNull(_newrow("mp_spotduration"), 0), _newrow("mp_spotcode"), _newBC_id, oUser.u_ID, oUser.ULogginName).Result >= 0 Then
                    _newrow("mp_broadcast_id") = _newBC_id
                    '
                    GridView_mediaplan.BeginDataUpdate()
                    ' Every plan entry of this spot takes the new broadcast_id, not just the
                    ' focused spot row. The filter selects them by the spot code saved before the
                    ' dialog, and the previous filter is restored right after.
                    Dim oldFilter As String = mDSmp.Tables(0).DefaultView.RowFilter
                    ' The spot code is placed inside single quotes, so the filter compares it as
                    ' text.
                    mDSmp.Tables(0).DefaultView.RowFilter = String.Format("mp_spotcode = '{0}'", oldSpotcode)
                    For i = 0 To mDSmp.Tables(0).DefaultView.Count - 1
                        mDSmp.Tables(0).DefaultView(i).Item("mp_broadcast_id") = _newBC_id
                    Next i
                    mDSmp.Tables(0).DefaultView.RowFilter = oldFilter
                    ' Pairs with BeginDataUpdate so the grid redraws once after all matching rows
                    ' change, rather than once per row.
                    GridView_mediaplan.EndDataUpdate()
                    '
                    GridView_spots.BestFitColumns()
                Else
                    ' Reached only when the server call fails; the dialog is already closed and no
                    ' local row was changed.
                    MyLibUtils.MyMsgBox.MyMsgBox("Error updating broadcast_id")
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Prefills the From/To editors before the popup opens. The default range is the full date span
    ''' of the loaded plan, with today used for either end when the table is empty. One selected row
    ''' moves only From to that row's date and leaves To at the plan's last date. Several selected
    ''' rows narrow both ends, for example to days 5 and 12 when those are the earliest and latest
    ''' selected dates in a plan spanning days 1 to 30.
    ''' </summary>
    Private Sub PopupControlContainerDeleteBetween_BeforePopup(sender As Object, e As CancelEventArgs) Handles PopupControlContainerDeleteBetween.BeforePopup
        Dim minDate As Date
        Dim maxDate As Date

        ' Compute over an empty table gives DBNull instead of a date, hence the check before
        ' assigning.
        Dim ovalue As Object = mDSmp.Tables(0).Compute("MIN(mp_date)", "")
        If Not MyLibUtils.MyFunctions.IsDBNullOrNothing(ovalue) Then
            minDate = ovalue
        Else
            minDate = Today
        End If
        ovalue = mDSmp.Tables(0).Compute("MAX(mp_date)", "")
        If Not MyLibUtils.MyFunctions.IsDBNullOrNothing(ovalue) Then
            maxDate = ovalue
        Else
            maxDate = Today
        End If

        If GridView_mediaplan.SelectedRowsCount = 1 Then
            ' O singura linie
            Dim selRow As DataRow = GridView_mediaplan.GetDataRow(GridView_mediaplan.FocusedRowHandle)
            If selRow IsNot Nothing Then
                minDate = selRow("mp_date")
            End If
        ElseIf GridView_mediaplan.SelectedRowsCount > 1 Then
            ' Mai multea linii
            Dim selrowHandles() As Integer = GridView_mediaplan.GetSelectedRows
            Dim r As DataRow
            ' Both values start at opposite extremes so the first row's ticks replace them. If no
            ' selected handle yields a row, From becomes Date.MaxValue and To becomes
            ' Date.MinValue.
            Dim minTicks As Int64 = Date.MaxValue.Ticks
            Dim maxTicks As Int64 = Date.MinValue.Ticks

            For i As Integer = 0 To selrowHandles.Length - 1
                r = GridView_mediaplan.GetDataRow(selrowHandles(i))
                If r IsNot Nothing Then
                    minTicks = Math.Min(CDate(r("mp_date")).Ticks, minTicks)
                    maxTicks = Math.Max(CDate(r("mp_date")).Ticks, maxTicks)
                End If
            Next
            minDate = New Date(minTicks)
            maxDate = New Date(maxTicks)
        End If

        txtDeleteFrom.DateTime = minDate
        txtDeleteTo.DateTime = maxDate
    End Sub

    Private Sub cmdCancelDeleteBetween_Click(sender As Object, e As EventArgs) Handles cmdCancelDeleteBetween.Click
        PopupControlContainerDeleteBetween.HidePopup()
    End Sub

    ''' <summary>
    ''' Counts matching local entries, asks for confirmation, then deletes on the server with the
    ''' same From/To bounds and reloads. Any answer other than No goes ahead. DataTable.Compute
    ''' reads the whole table, so the count shown includes rows hidden by the view filter.
    ''' </summary>
    Private Sub cmdDeleteBetween_Click(sender As Object, e As EventArgs) Handles cmdDeleteBetween.Click
        Dim oCnt As Object
        Dim filterStr As String

        ' Both ends are inclusive. The dates are formatted into the expression as text and parsed
        ' again by the DataTable expression engine.
        filterStr = String.Format("mp_date >= '{0}' AND mp_date <= '{1}'", txtDeleteFrom.DateTime, txtDeleteTo.DateTime)
        oCnt = mDSmp.Tables(0).Compute("COUNT(mp_id)", filterStr)
        ' A null count or zero matches skips the server call and reports nothing to delete.
        If Not MyLibUtils.MyFunctions.IsDBNullOrNothing(oCnt) AndAlso CInt(oCnt) > 0 Then
            If MyLibUtils.MyMsgBox.MyMsgBox(String.Format("Delete {0} entries?" + vbCrLf + "ATTENTION: if you delete all items, the media plan will be deleted!", oCnt), MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.No Then
                ' The popup is hidden before the server call, so it does not stay over the
                ' confirmation and result messages.
                PopupControlContainerDeleteBetween.HidePopup()

                Dim oRes As DBConnectorMsSQL.forIntegration.clsActionResult
                oRes = DBConnectorMsSQL.forMediaPlan.MediaPlan_Items_DeleteOrMarkAsDeletedBetween_API(oUser.mAPIroot, mpc_id, oUser.u_ID, oUser.ULogginName, txtDeleteFrom.DateTime, txtDeleteTo.DateTime)
                If oRes.Result >= 0 Then
                    ' Recomputes the plan's summary info on the server through mpi_id before
                    ' RefreshData reloads the rows.
                    Dim _totalCnt As Integer = DBConnectorMsSQL.forMediaPlan.MediaPlan_UpdateInfo_API(oUser.mAPIroot, mpi_id).Result

                    RefreshData()
                    ' oRes.Result is used here as the number of records the server deleted.
                    MyLibUtils.MyMsgBox.MyMsgBox($"{oRes.Result} records has been deleted!")
                Else
                    MyLibUtils.MyMsgBox.MyMsgBox("Error delete!", MsgBoxStyle.Critical)
                End If
            End If
        Else
            MyLibUtils.MyMsgBox.MyMsgBox("Nothing to delete!", MsgBoxStyle.Critical)
        End If
    End Sub

#End Region

#Region "Bars MATRIX + selected details"



    ''' <summary>
    ''' Writes the bar editor's text to mp_tail_notes on each selected plan row. Imported rows are
    ''' not sent and count as failed, as do rows the server rejects. A summary appears only when at
    ''' least one row failed: with 5 selected and 2 imported, it reads "2 not modified! 3 modified."
    ''' </summary>
    Private Sub bar_TailNotes_EditValueChanged(sender As Object, e As EventArgs) Handles bar_TailNotes.EditValueChanged
        Dim oValue As String = CType(sender, DevExpress.XtraBars.BarEditItem).EditValue.ToString()
        Dim fieldName As String = "mp_tail_notes"

        Dim selrowHandles() As Integer = GridView_mediaplan.GetSelectedRows
        Dim updated As Integer = 0
        Dim failed As Integer = 0
        If selrowHandles.Length > 0 Then
            Dim mpi_item_row As DataRow
            For i As Integer = 0 To selrowHandles.Length - 1
                mpi_item_row = GridView_mediaplan.GetDataRow(selrowHandles(i))

                ' Only rows whose mp_imported is 0 are sent; the other bar handlers below use the
                ' same check.
                If mpi_item_row("mp_imported") = 0 Then
                    If DBConnectorMsSQL.forMediaPlan.MediaPlan_items_update_field_API(MyTSpAPIroot, CLng(mpi_item_row("mp_id")), fieldName, oValue.ToString()).Result >= 0 Then
                        mpi_item_row(fieldName) = oValue
                        updated = updated + 1
                    Else
                        failed = failed + 1
                    End If
                Else
                    failed = failed + 1
                End If
            Next
            If failed <> 0 Then
                MyLibUtils.MyMsgBox.MyMsgBox(String.Format("{0} not modified! {1} modified.", failed, updated), MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Text that is empty or only whitespace passes validation, so the position can be cleared.
    ''' Otherwise each character must occur in "1,2,3,a,u,p", with case mattering. For example, "1a"
    ''' passes, while "4" or "A" stops the handler before any row is touched. After validation it
    ''' runs the same update loop as the tail notes handler.
    ''' </summary>
    Private Sub bar_PiB_EditValueChanged(sender As Object, e As EventArgs) Handles bar_PiB.EditValueChanged
        Dim oValue As String = CType(sender, DevExpress.XtraBars.BarEditItem).EditValue.ToString()
        If oValue.Trim = "" Then
            ' aici lasam posibilitatea de a sterge Positon in Break
        Else
            Dim charsOfstring As Char() = oValue.ToArray
            For Each c As Char In charsOfstring
                If "1,2,3,a,u,p".IndexOf(c) = -1 Then
                    MyLibUtils.MyMsgBox.MyMsgBox("Wrong postion! Allowed valus: 1,2,3,a,u,p.")
                    Exit Sub
                End If
            Next
        End If
        Dim fieldName As String = "mp_pib"

        Dim selrowHandles() As Integer = GridView_mediaplan.GetSelectedRows
        Dim updated As Integer = 0
        Dim failed As Integer = 0
        If selrowHandles.Length > 0 Then
            Dim mpi_item_row As DataRow
            For i As Integer = 0 To selrowHandles.Length - 1
                mpi_item_row = GridView_mediaplan.GetDataRow(selrowHandles(i))

                If mpi_item_row("mp_imported") = 0 Then
                    If DBConnectorMsSQL.forMediaPlan.MediaPlan_items_update_field_API(MyTSpAPIroot, CLng(mpi_item_row("mp_id")), fieldName, oValue.ToString()).Result >= 0 Then
                        mpi_item_row(fieldName) = oValue
                        updated = updated + 1
                    Else
                        failed = failed + 1
                    End If
                Else
                    failed = failed + 1
                End If
            Next
            If failed <> 0 Then
                MyLibUtils.MyMsgBox.MyMsgBox(String.Format("{0} not modified! {1} modified.", failed, updated), MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the tail notes handler, writing to mp_notes.
    ''' </summary>
    Private Sub bar_Notes_EditValueChanged(sender As Object, e As EventArgs) Handles bar_Notes.EditValueChanged
        Dim oValue As String = CType(sender, DevExpress.XtraBars.BarEditItem).EditValue.ToString()
        Dim fieldName As String = "mp_notes"

        Dim selrowHandles() As Integer = GridView_mediaplan.GetSelectedRows
        Dim updated As Integer = 0
        Dim failed As Integer = 0
        If selrowHandles.Length > 0 Then
            Dim mpi_item_row As DataRow
            For i As Integer = 0 To selrowHandles.Length - 1
                mpi_item_row = GridView_mediaplan.GetDataRow(selrowHandles(i))

                If mpi_item_row("mp_imported") = 0 Then
                    If DBConnectorMsSQL.forMediaPlan.MediaPlan_items_update_field_API(MyTSpAPIroot, CLng(mpi_item_row("mp_id")), fieldName, oValue.ToString()).Result >= 0 Then
                        mpi_item_row(fieldName) = oValue
                        updated = updated + 1
                    Else
                        failed = failed + 1
                    End If
                Else
                    failed = failed + 1
                End If
            Next
            If failed <> 0 Then
                MyLibUtils.MyMsgBox.MyMsgBox(String.Format("{0} not modified! {1} modified.", failed, updated), MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves all twelve on/off bar items, taking both field and value from the
    ''' item name. For example, "bar_splitscreen_Off" splits into bar, splitscreen and Off, which
    ''' gives field mp_splitscreen and value 0. This relies on every handled item name having the
    ''' word at index 1 and On/Off at index 2.
    ''' </summary>
    Private Sub bar_choosebreak_ON_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bar_choosebreak_ON.ItemClick, bar_choosebreak_Off.ItemClick, bar_solospot_ON.ItemClick, bar_solospot_Off.ItemClick, bar_splitscreen_ON.ItemClick, bar_splitscreen_Off.ItemClick, bar_graphicinsertion_ON.ItemClick, bar_graphicinsertion_Off.ItemClick, bar_nonpremiumprog_ON.ItemClick, bar_nonpremiumprog_Off.ItemClick, bar_tail_ON.ItemClick, bar_tail_Off.ItemClick
        Dim aName As String() = e.Item.Name.Split("_"c)
        '
        ' Trebuie deduis field-ul
        Dim fieldName As String = "mp_" + aName(1)
        ' The column has an extra underscore that the item name cannot carry, since an underscore
        ' there would shift On/Off out of index 2.
        If fieldName = "mp_choosebreak" Then
            ' field name e special
            fieldName = "mp_choose_break"
        End If
        Dim oValue As Integer = 1
        If aName(2).ToLower = "on" Then
            oValue = 1
        Else
            oValue = 0
        End If
        '
        Dim selrowHandles() As Integer = GridView_mediaplan.GetSelectedRows
        Dim updated As Integer = 0
        Dim failed As Integer = 0
        If selrowHandles.Length > 0 Then
            Dim mpi_item_row As DataRow
            For i As Integer = 0 To selrowHandles.Length - 1
                mpi_item_row = GridView_mediaplan.GetDataRow(selrowHandles(i))

                If mpi_item_row("mp_imported") = 0 Then
                    ' The server receives the text "1" or "0", while the local row is given the
                    ' integer.
                    If DBConnectorMsSQL.forMediaPlan.MediaPlan_items_update_field_API(MyTSpAPIroot, CLng(mpi_item_row("mp_id")), fieldName, oValue.ToString()).Result >= 0 Then
                        mpi_item_row(fieldName) = oValue
                        updated = updated + 1
                    Else
                        failed = failed + 1
                    End If
                Else
                    failed = failed + 1
                End If
            Next
            If failed <> 0 Then
                MyLibUtils.MyMsgBox.MyMsgBox(String.Format("{0} not modified! {1} modified.", failed, updated), MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads all data through RefreshData, the same reload that follows a date-range delete.
    ''' </summary>
    Private Sub barRefreshJos_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barRefreshJos.ItemClick
        RefreshData()
    End Sub

    ''' <summary>
    ''' When checked, hides deleted rows by filtering on mp_deleted &lt;&gt; 1; when unchecked,
    ''' clears the filter. Setting RowFilter replaces any filter set before. If mDSmp is not loaded
    ''' yet, nothing happens, and filter errors are shown in a message box rather than thrown.
    ''' </summary>
    Private Sub barShowHideDeleted_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barShowHideDeleted.CheckedChanged
        If Not mDSmp Is Nothing Then
            Try
                If barShowHideDeleted.Checked Then
                    mDSmp.Tables(0).DefaultView.RowFilter = "mp_deleted <> 1"
                Else
                    mDSmp.Tables(0).DefaultView.RowFilter = ""
                End If
            Catch ex As Exception
                MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            End Try
        End If
    End Sub

#End Region


End Class
