Public Class frmMediaPlanImport
    Dim mpi_id As Long = 0
    Dim mpc_id As Long = 0
    Dim mFile As String = ""
    Public Sub New()

        ' Apel necesar Windows Form Designer.
        InitializeComponent()

        ' Adaugaţi orice iniţializări după apelul InitializeComponent().

    End Sub
    Public Sub New(ByVal pFile As String)

        ' Apel necesar Windows Form Designer.
        InitializeComponent()

        ' Adaugaţi orice iniţializări după apelul InitializeComponent().
        mFile = pFile
    End Sub
    Public Sub New(ByVal _mpi_id As Long, ByVal _mpc_id As Long)

        ' Apel necesar Windows Form Designer.
        InitializeComponent()

        ' Adaugaţi orice iniţializări după apelul InitializeComponent().
        mpi_id = _mpi_id
        mpc_id = _mpc_id
    End Sub

    Private Sub frmMediaPlanImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty path imports by plan and campaign ids, which stay zero after the parameterless
        ' constructor.
        If mFile = "" Then
            UcMediaPlanImport1 = New ucMediaPlanImport(mpi_id, mpc_id, "")
        Else
            UcMediaPlanImport1 = New ucMediaPlanImport(0, 0, mFile)
        End If

        UcMediaPlanImport1.Dock = DockStyle.Fill
        Me.Controls.Add(UcMediaPlanImport1)
        Functii.CloseWaitDialog()

    End Sub

    ''' <summary>
    ''' These handlers attach only when Load assigns the WithEvents field. Finishing and cancelling
    ''' both close the form.
    ''' </summary>
    Private Sub UcMediaPlanImport1_OnCloseCancel() Handles UcMediaPlanImport1.OnCloseCancel
        Me.Close()
    End Sub

    Private Sub UcMediaPlanImport1_OnCloseFinish() Handles UcMediaPlanImport1.OnCloseFinish
        Me.Close()

    End Sub
End Class
