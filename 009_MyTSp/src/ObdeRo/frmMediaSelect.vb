' Lets the user pick a media group and, on OK, stores the choice in m_id for the caller to read
' after the dialog closes. The load handler sets up the selector with the current user and clears
' any preselection.
Imports MyTSp
Imports ObdeRoLibObj
Imports ObdeRoLibP

Namespace Global.ObdeRo
Public Class frmMediaSelect
    Public m_id
    Private Sub frmMediaSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UcSelectMediaGroup.oUser = MainModule.oUser
        UcSelectMediaGroup.Populate("0")
        UcSelectMediaGroup.EditValue = Nothing
        UcSelectMediaGroup.Width = 300

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' m_id has no declared type, so it is an Object; with nothing selected the caller gets
        ' DBNull.Value, not Nothing.
        If UcSelectMediaGroup.EditValue Is Nothing Then m_id = DBNull.Value Else m_id = UcSelectMediaGroup.EditValue
        DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
