''' <summary>
''' The Excel import of a media plan (a new plan, or more spots for channel entry mpc_id of plan
''' mpi_id). Its wizard, ucMediaPlanImportFromExcel, comes with the Excel import issue; until it is in
''' the build this form says so and closes.
''' </summary>
Public Class frmMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        Me.New(0, 0)
    End Sub

    Public Sub New(ByVal _mpi_id As Long, ByVal _mpc_id As Long)
        Text = "Import Media Plan"
    End Sub

    Private Sub frmMediaPlanImportFromExcel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("The Excel import is not in this build.", MsgBoxStyle.Information)
        DialogResult = DialogResult.Cancel
    End Sub
End Class
