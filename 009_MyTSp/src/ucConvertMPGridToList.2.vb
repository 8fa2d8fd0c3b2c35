' Lets toolbar items set one flag column to on or off for every selected row of the media plan
' grid, taking the column name and value from the clicked item's name.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub bar_choosebreak_ON_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bar_choosebreak_ON.ItemClick, bar_choosebreak_Off.ItemClick, bar_solospot_ON.ItemClick, bar_solospot_Off.ItemClick, bar_splitscreen_ON.ItemClick, bar_splitscreen_Off.ItemClick, bar_graphicinsertion_ON.ItemClick, bar_graphicinsertion_Off.ItemClick, bar_nonpremiumprog_ON.ItemClick, bar_nonpremiumprog_Off.ItemClick, bar_tail_ON.ItemClick, bar_tail_Off.ItemClick
        ' Item names follow prefix_field_state, so bar_tail_ON splits into bar, tail and ON.
        Dim array_elements() As String = e.Item.Name.Split("_"c)
        Dim field_name As String = array_elements(1)
        Dim field_value As Integer = 1
        ' The comparison ignores case, and any state other than on writes 0.
        Select Case array_elements(2).ToLower
            Case "on"
                field_value = 1
            Case Else
                field_value = 0
        End Select
        Dim selectedRowIndexes As Integer() = GridView_GetData_MediaPlanList.GetSelectedRows
        If selectedRowIndexes.Length > 0 Then
            For i As Integer = 0 To selectedRowIndexes.Length - 1
                ' Writes straight to the underlying DataRow, so bar_solospot_Off sets column
                ' solospot to 0.
                GridView_GetData_MediaPlanList.GetDataRow(selectedRowIndexes(i)).Item(field_name) = field_value  'SETTER
            Next
        End If
    End Sub

End Class
