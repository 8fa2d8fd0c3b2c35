' A user control that loads a media plan's items from an API call, binds the first returned table
' to a DevExpress grid, and formats the grid. Populate fetches the data, rebuilds the columns and
' runs Format_gridMediaPlanGrid inside a data-update bracket. The formatting step adds cell
' highlighting and sum footers, then calls SetColumns_gridMediaPlanGrid, which the two toggle
' buttons also call to switch between "_sp" columns and the others. The timeslot, program and id
' columns are skipped by the toggles, and id ends up hidden.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Public Class ucMediaPlanViewGrid

    ''' <summary>
    ''' Holds the data set from the last Populate; the grid is bound to its first table.
    ''' </summary>
    Private mDS As DataSet

    Private Sub ucMediaPlanViewGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Populate(ByVal mpc_id As Integer)
        Try
            ' Any failure lands in the catch and shows an error box, including a result with no
            ' tables or without timeslot, program or id columns. The grid may then stay bound with
            ' partly formatted columns.
            Dim aRes As DBConnectorMsSQL.forIntegration.clsActionResult = DBConnectorMsSQL.forMediaPlan.MediaPlan_Items_GridView_API(MainModule.oUser.mAPIroot, mpc_id)
            mDS = aRes.Result
            GridControl_MPV.DataSource = mDS.Tables(0)

            GridView_MPV.BeginDataUpdate()
            Try
                ' Columns are rebuilt on every call, so they follow whatever fields the API
                ' returns for this plan.
                GridView_MPV.Columns.Clear()
                GridView_MPV.PopulateColumns(mDS.Tables(0))
                Format_gridMediaPlanGrid(GridView_MPV)
            Finally
                GridView_MPV.EndDataUpdate()
            End Try

        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
        End Try
    End Sub
    Public Sub Export()
        GridView_MPV.ShowPrintPreview()
    End Sub

    ''' <summary>
    ''' Acts only for checked toggles. If both are checked, the second loop runs last and wins. If
    ''' neither is checked, visibility is left unchanged. For example, with barSpots checked,
    ''' "mon_sp" is shown and "mon" is hidden.
    ''' </summary>
    Protected Sub SetColumns_gridMediaPlanGrid(ByVal grid As GridView)
        If barSpots.Checked = True Then
            For ii As Integer = 0 To grid.Columns.Count - 1
                Dim col As GridColumn = grid.Columns(ii)
                If col.FieldName <> "timeslot" AndAlso col.FieldName <> "program" AndAlso col.FieldName <> "id" Then
                    ' Matches "_sp" anywhere in the field name, not only at the end.
                    If col.FieldName.IndexOf("_sp") = -1 Then
                        col.Visible = False
                    Else
                        col.Visible = True
                    End If
                End If
            Next
        End If
        If barNrSpots.Checked = True Then
            For ii As Integer = 0 To grid.Columns.Count - 1
                Dim col As GridColumn = grid.Columns(ii)
                If col.FieldName <> "timeslot" AndAlso col.FieldName <> "program" AndAlso col.FieldName <> "id" Then
                    If col.FieldName.IndexOf("_sp") = -1 Then
                        col.Visible = True
                    Else
                        col.Visible = False
                    End If
                End If
            Next
        End If
    End Sub
    Protected Sub Format_gridMediaPlanGrid(ByVal grid As GridView)
        grid.Columns("timeslot").Width = 120
        grid.Columns("program").Width = 250
        ' Cleared because Populate reruns this method, and rules would otherwise pile up.
        grid.FormatRules.Clear()

        For ii As Integer = 0 To grid.Columns.Count - 1
            Dim col As GridColumn = grid.Columns(ii)
            If col.FieldName <> "timeslot" AndAlso col.FieldName <> "program" AndAlso col.FieldName <> "id" Then

                Dim GridStyleFormat As GridFormatRule = New GridFormatRule()
                Dim GreaterThanCondition As FormatConditionRuleExpression = New FormatConditionRuleExpression()
                GridStyleFormat.Column = col
                ' The index keeps rule names unique within one pass.
                GridStyleFormat.Name = (String.Format("Format_{0}", ii))
                GreaterThanCondition.Appearance.BackColor = System.Drawing.Color.FromArgb(CType((CType(192, Byte)), Integer), CType((CType(255, Byte)), Integer), CType((CType(192, Byte)), Integer))
                GreaterThanCondition.Appearance.Options.UseBackColor = True
                ' Gives every non-null, non-empty cell a light green background (192, 255, 192).
                GreaterThanCondition.Expression = String.Format("IsNullOrEmpty([{0}]) == false", col.FieldName)
                GridStyleFormat.Rule = GreaterThanCondition
                grid.FormatRules.Add(GridStyleFormat)

                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                col.AppearanceCell.Options.UseTextOptions = True

                If col.FieldName.IndexOf("_sp") = -1 Then
                    col.Summary.AddRange(New GridSummaryItem() {New GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "", "{0:0.##}")})
                Else
                    ' A "_sp" column's footer sums its counterpart column, so the "mon_sp" footer
                    ' shows the total of "mon".
                    col.Summary.AddRange(New GridSummaryItem() {New GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, _
                 col.FieldName.Replace("_sp", ""), _
                 "{0:0.##}")})
                End If

            End If
        Next
        ' Visibility is applied after the summaries are set up, and id is hidden last whatever the
        ' toggles say.
        SetColumns_gridMediaPlanGrid(grid)
        grid.Columns("id").Visible = False
    End Sub
    Private Sub barExport_ItemClick(sender As System.Object,
                                           e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExport.ItemClick
        GridView_MPV.ShowPrintPreview()
    End Sub
    ''' <summary>
    ''' Both toggles share one routine, which reads both check states.
    ''' </summary>
    Private Sub barSpots_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSpots.CheckedChanged
        SetColumns_gridMediaPlanGrid(GridView_MPV)
    End Sub
    Private Sub barNrSpots_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barNrSpots.CheckedChanged
        SetColumns_gridMediaPlanGrid(GridView_MPV)
    End Sub
End Class
