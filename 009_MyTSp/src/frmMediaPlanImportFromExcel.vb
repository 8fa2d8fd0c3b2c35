''' <summary>
''' Hosts the Excel import wizard: a new plan (no ids) or more items for a plan's channel
''' (its ids). Closes with OK once the wizard has imported.
''' </summary>
Public Class frmMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraForm

    Private mpi_id As Long = 0
    Private mpc_id As Long = 0
    Friend WithEvents UcMediaPlanImportFromExcel1 As ucMediaPlanImportFromExcel

    Public Sub New()
        Me.New(0, 0)
    End Sub

    Public Sub New(ByVal _mpi_id As Long, ByVal _mpc_id As Long)
        mpi_id = _mpi_id
        mpc_id = _mpc_id
        Text = If(mpi_id = 0, " Import Media Plan", " Import more items")
        IconOptions.Image = My.Resources.Resources.importmap_16x16
        ClientSize = New Size(1200, 800)
        StartPosition = FormStartPosition.CenterParent
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmMediaPlanImportFromExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UcMediaPlanImportFromExcel1 = New ucMediaPlanImportFromExcel(mpi_id, mpc_id) With {.Dock = DockStyle.Fill, .Name = "UcMediaPlanImportFromExcel1"}
        Me.Controls.Add(UcMediaPlanImportFromExcel1)
    End Sub

    Private Sub UcMediaPlanImportFromExcel1_OnClose() Handles UcMediaPlanImportFromExcel1.OnClose
        DialogResult = If(UcMediaPlanImportFromExcel1.Imported, DialogResult.OK, DialogResult.Cancel)
        Me.Close()
    End Sub
End Class
