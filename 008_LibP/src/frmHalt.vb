''' <summary>Licence notice of CUser.IsLdata: days left before the expiry date, or expired.</summary>
Public Class frmHalt
    Inherits DevExpress.XtraEditors.XtraForm

    Friend lblMsg As New DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdOk As New DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Any nDays above zero gives the days-left message, and zero or below gives the expired one,
    ''' so nDays 0 reads as expired on eDate.
    ''' </summary>
    Public Sub New(ByVal nDays As Integer, ByVal eDate As Date)
        Text = Application.ProductName & " - Licence"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 110)
        If nDays > 0 Then
            ' The d format writes eDate as the current culture's short date, dropping the time.
            lblMsg.Text = String.Format("The licence expires in {0} day(s), on {1:d}.", nDays, eDate)
        Else
            lblMsg.Text = String.Format("The licence expired on {0:d}." & vbCrLf & "Please contact your supplier.", eDate)
        End If
        lblMsg.Name = "lblMsg"
        lblMsg.AutoSize = True
        lblMsg.Location = New Point(15, 20)
        ' The only button, so Enter or a click closes the notice with OK.
        cmdOk.Text = "OK" : cmdOk.SetBounds(270, 75, 75, 23) : cmdOk.DialogResult = DialogResult.OK
        Controls.AddRange(New Control() {lblMsg, cmdOk})
        AcceptButton = cmdOk
    End Sub
End Class
