''' <summary>Asks for the new password once more; txtPassword compares TextBox1 with its own text.</summary>
Public Class frmConfirmPass
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can read the typed confirmation after ShowDialog
    ''' returns; the form exposes no property for it.
    ''' </summary>
    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents cmdOk As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As New DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        Text = "Confirm password"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 80)
        TextBox1.Name = "TextBox1"
        TextBox1.SetBounds(15, 12, 230, 20)
        TextBox1.PasswordChar = "*"c
        ' Each button's DialogResult closes the dialog with that result without a click handler;
        ' AcceptButton and CancelButton below tie Enter and Esc to them.
        cmdOk.Text = "OK" : cmdOk.SetBounds(89, 45, 75, 23) : cmdOk.DialogResult = DialogResult.OK
        cmdCancel.Text = "Cancel" : cmdCancel.SetBounds(170, 45, 75, 23) : cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {TextBox1, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
    End Sub
End Class
