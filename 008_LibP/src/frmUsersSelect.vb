''' <summary>
''' Lists users from arUL as "row0 [row1]" and, on double-click, stores the chosen index in nSel and
''' closes the form; nSel stays -1 if no item is double-clicked.
''' </summary>
Public Class frmUsersSelect
    Public arUL(3, 1) As String
    Public nSel As Integer = -1
    Private Sub frmUsersSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i

        ' Stops one column short, so the last column never shows; with the default two columns
        ' only column 0 appears.
        For i = 0 To arUL.GetLength(1) - 2
            ListBox1.Items.Add(arUL(0, i) & " [" & arUL(1, i) & "]")
        Next
    End Sub


    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedIndex >= 0 Then
            nSel = ListBox1.SelectedIndex
            Me.Close()
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
