''' <summary>
''' A dialog for choosing an auto-refresh time interval: the caller passes the current value in,
''' shows the dialog, then reads mTime if DialogResult is OK.
''' </summary>
Public Class frmScheduleChannelsDatesAutoRefreshSettings
    Public mTime As Integer = -1
    Sub New(ByVal pTime As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mTime = pTime
        Me.cmbTimeInterval.EditValue = pTime
    End Sub

    Private Sub frmScheduleChannelsDatesAutoRefreshSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        ' Only Set overwrites mTime, so after Cancel it still holds the constructor's value.
        mTime = Me.cmbTimeInterval.EditValue
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
