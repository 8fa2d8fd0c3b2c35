' Highlights the worksheet columns chosen in the first settings row and shades the matching
' vertical-grid rows with the same colours. Clicking the link clears the earlier highlights,
' reloads the field-to-colour map into arColors, and colours each column whose setting is filled
' in. It then repaints the grid so RecordCellStyle can read the same arColors and mDTsettings.
Imports System.Collections.Generic
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events

Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Delegate Sub OnCloseCancelEventHandler()
    Public Delegate Sub OnCloseFinishEventHandler()

    Private Sub lbl_colorit_Click(sender As Object, e As EventArgs) Handles lbl_colorit.Click
        If mDTsettings IsNot Nothing AndAlso mDTsettings.Rows.Count > 0 Then

            ' Old highlights must be cleared before arColored is replaced, or columns no longer
            ' mapped would stay coloured.
            If arColored.Count > 0 Then
                For i As Integer = 0 To arColored.Count - 1
                    ExcelClearColorColumn(arColored(i))
                Next
            End If


            arColored = New ArrayList
            arColors = FunctiiData.Init_MPfields_all_colors()
            For Each item In arColors
                ' The first-row value for a field names the worksheet column, so empty fields are
                ' skipped.
                If Not Functii.IsDBNullOrNothing(mDTsettings.Rows(0).Item(item.Key)) Then
                    ExcelColorColumn(mDTsettings.Rows(0).Item(item.Key), item.Value)
                    arColored.Add(mDTsettings.Rows(0).Item(item.Key))
                End If
            Next

            ' Invalidate makes RecordCellStyle run again with the new colours.
            VGridControl1.Invalidate()
        End If

        lbl_colorit.LinkVisited = False
    End Sub

    ' Set the style for specified record appearance.
    Private Sub VGridControl1_RecordCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.GetCustomRowCellStyleEventArgs) Handles VGridControl1.RecordCellStyle
        If arColors.Count > 0 Then
            Dim ix = e.RecordIndex
            Dim fn As String = e.Row.Properties.FieldName

            ' A grid row is shaded only if its field is in the colour map and has a first-row
            ' setting.
            If arColors.ContainsKey(fn) AndAlso mDTsettings IsNot Nothing AndAlso mDTsettings.Rows.Count > 0 AndAlso Not Functii.IsDBNullOrNothing(mDTsettings.Rows(0).Item(fn)) Then
                e.Appearance.BackColor = arColors(fn)
            End If
        Else
            e.Appearance.BackColor = Nothing
        End If
    End Sub

    Private Class clsWizardResults
        Public HasError As Boolean

        Public Message As String = ""
    End Class
End Class
