''' <summary>
''' Lists users from arUL as "row0 [row1]". A double-click stores the chosen index in nSel and
''' closes; otherwise nSel stays -1.
''' </summary>
Public Class frmUserSelect
    Public arUL(3, 1) As String
    Public nSel As Integer = -1
    Private Sub frmUserSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i

        For i = 0 To arUL.GetLength(1) - 2
            ListBoxControl1.Items.Add(arUL(0, i) & " [" & arUL(1, i) & "]")
        Next
    End Sub

    Private Sub ListBoxControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxControl1.DoubleClick
        If ListBoxControl1.SelectedIndex >= 0 Then
            nSel = ListBoxControl1.SelectedIndex
            Me.Close()
        End If
    End Sub
End Class
