''' <summary>
''' Shows a ucMediaPlanViewGrid filling the form, populated once in the constructor with the id
''' passed in; the Load handler does nothing.
''' </summary>
Public Class frmMediaPlanViewGrid
    Dim mpc_id As Integer = 0

    Public Sub New(_mpc_id As Integer)
        InitializeComponent()
        mpc_id = _mpc_id
        ucMPVG = New ucMediaPlanViewGrid()
        ucMPVG.Populate(mpc_id)
        ucMPVG.Dock = DockStyle.Fill
        Controls.Add(ucMPVG)
    End Sub

    Private Sub frmMediaPlanViewGrid_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
