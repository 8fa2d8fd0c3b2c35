''' <summary>
''' Shown by CUser.LockRecord when another session holds the record: Retry asks the server again,
''' Ignore opens the record read-only (offered when bReadOnly), Cancel gives up.
''' </summary>
Public Class frmLock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The caller sets these before ShowDialog; the Load handler reads ULoggin, UWhen and bReadOnly
    ''' once, so later changes do not update the message or the Read only button.
    ''' </summary>
    Public Property ULoggin As String = ""
    Public Property UWhen As Date
    Public Property UCookie As String = ""
    Public Property fromUCookie As String = ""
    Public Property fromULoggin As String = ""
    Public Property cn As SqlClient.SqlConnection
    Public Property bReadOnly As Boolean

    Friend lblMsg As New DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRetry As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReadOnly As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As New DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        Text = "Record locked"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(330, 120)
        lblMsg.Name = "lblMsg"
        lblMsg.AutoSize = True
        lblMsg.Location = New Point(15, 15)
        cmdRetry.Text = "Retry" : cmdRetry.SetBounds(78, 85, 75, 23) : cmdRetry.DialogResult = DialogResult.Retry
        ' Read only closes with Ignore, so the caller tells the three choices apart by
        ' DialogResult alone.
        cmdReadOnly.Text = "Read only" : cmdReadOnly.SetBounds(161, 85, 75, 23) : cmdReadOnly.DialogResult = DialogResult.Ignore
        cmdCancel.Text = "Cancel" : cmdCancel.SetBounds(244, 85, 75, 23) : cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lblMsg, cmdRetry, cmdReadOnly, cmdCancel})
        AcceptButton = cmdRetry
        CancelButton = cmdCancel
    End Sub

    Private Sub frmLock_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' UWhen prints with the current culture's date and time; an unset UWhen shows the default
        ' Date value.
        lblMsg.Text = "Record locked !" & vbCrLf & vbCrLf & "By: " & ULoggin & vbCrLf & "At: " & UWhen.ToString
        ' Without bReadOnly the only choices left are Retry, also taken by Enter, and Cancel, also
        ' taken by Esc.
        cmdReadOnly.Visible = bReadOnly
    End Sub
End Class
