''' <summary>
''' Edits one spot of a media plan: its name, duration and broadcast id (the code is shown, not
''' changed). With _onlyBroadcastID only the broadcast id can be changed. OK hands the values back
''' through SpotName, SpotDuration and broadcast_id.
''' </summary>
Public Class frmEditSpot01
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The code is only shown. The read-only editor keeps the user from changing it, and no
    ''' property hands it back.
    ''' </summary>
    Private ReadOnly txtCode As New DevExpress.XtraEditors.TextEdit With {.ReadOnly = True}
    Private ReadOnly txtName As New DevExpress.XtraEditors.TextEdit
    Private ReadOnly txtDuration As New DevExpress.XtraEditors.SpinEdit
    Private ReadOnly txtBroadcastID As New DevExpress.XtraEditors.TextEdit

    Public Sub New(ByVal _code As String, ByVal _name As String, ByVal _duration As Integer, ByVal _broadcast_id As String, ByVal _onlyBroadcastID As Boolean)
        Text = "Spot"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(380, 180)

        ' The spin editor's range of 0 to 3600 bounds the duration the user can enter.
        txtDuration.Properties.MinValue = 0
        txtDuration.Properties.MaxValue = 3600
        txtCode.Text = _code
        txtName.Text = _name
        txtDuration.Value = _duration
        txtBroadcastID.Text = _broadcast_id
        ' With _onlyBroadcastID the name cannot be typed in and the duration is disabled, so
        ' SpinName and SpotDuration hand back the values passed in and only broadcast_id can
        ' differ.
        txtName.ReadOnly = _onlyBroadcastID
        txtDuration.Enabled = Not _onlyBroadcastID

        ' The CType on the first pair makes the array's element type (String, Control), so the
        ' TextEdit and SpinEdit editors of the other pairs fit into it.
        Dim rows = {("Code:", CType(txtCode, Control)), ("Name:", txtName), ("Duration:", txtDuration), ("Broadcast ID:", txtBroadcastID)}
        For i As Integer = 0 To rows.Length - 1
            ' Row i sits 30 pixels below row i-1. Broadcast ID, row 3, has its editor at y 102 and
            ' its label at 105, 3 pixels lower, and the last editor ends at 126, above the buttons
            ' at 140.
            Controls.Add(New Label With {.Text = rows(i).Item1, .Location = New Point(12, 15 + i * 30), .AutoSize = True})
            rows(i).Item2.SetBounds(110, 12 + i * 30, 255, 24)
            Controls.Add(rows(i).Item2)
        Next
        ' Each button's DialogResult closes the modal dialog with that result without a handler,
        ' and AcceptButton and CancelButton tie them to Enter and Esc.
        Dim cmdOK As New DevExpress.XtraEditors.SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(204, 140), .Size = New Size(75, 28)}
        Dim cmdCancel As New DevExpress.XtraEditors.SimpleButton With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(290, 140), .Size = New Size(75, 28)}
        Controls.AddRange(New Control() {cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub

    Public ReadOnly Property SpotName As String
        Get
            Return txtName.Text
        End Get
    End Property

    Public ReadOnly Property SpotDuration As Integer
        Get
            Return CInt(txtDuration.Value)
        End Get
    End Property

    Public ReadOnly Property broadcast_id As String
        Get
            Return txtBroadcastID.Text
        End Get
    End Property
End Class
