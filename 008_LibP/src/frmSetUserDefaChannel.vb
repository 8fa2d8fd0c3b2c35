''' <summary>
''' Shows the rows of the DataSet's first table, sorted by ch_name, in a lookup preselected to the
''' given ID. OK closes the dialog only when the selection is not blank, and the caller then reads
''' the choice through ID.
''' </summary>
Public Class frmSetUserDefaChannel

    Private dsDC As DataSet
    Private mID As String

    Public Sub New(ByRef _dsDC As DataSet, _mID As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dsDC = _dsDC
        mID = _mID

    End Sub

    Public ReadOnly Property ID As String
        Get
            Return LookUpEdit1.EditValue
        End Get
    End Property

    Private Sub frmSetUserDefaChannel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The sort is set on the table's shared DefaultView, so it stays on that table after the
        ' dialog closes.
        dsDC.Tables(0).DefaultView.Sort = "ch_name"
        LookUpEdit1.Properties.DataSource = dsDC.Tables(0).DefaultView
        LookUpEdit1.EditValue = mID
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' A blank or whitespace-only value leaves DialogResult unset, so the dialog stays open.
        If ID Is Nothing OrElse ID.Trim = "" Then
            MsgBox("Nothing Selected!?", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
