''' <summary>
''' A login dialog that exposes the trimmed user and password text. It pre-fills the user name from
''' the current Windows account and closes with OK on Enter or Cancel on Escape.
''' </summary>
Public Class frmUsrPwd

    Public ReadOnly Property cPassword() As String
        Get
            Return Trim(txtPassword.Text)
        End Get
    End Property

    Public Property cUser() As String
        Get
            Return Trim(txtUser.Text)
        End Get
        Set(ByVal value As String)
            txtUser.Text = value
        End Set
    End Property

    Private Sub frmUsrPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The account name has the form DOMAIN\USER, and the last part of the backslash split
        ' leaves just USER, upper-cased; a name without a backslash is kept whole.
        Dim cUsr = System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString().ToUpper
        Dim arW As String()
        arW = cUsr.Split("\"c)
        If Not arW Is Nothing Then
            If arW.GetLength(0) > 0 Then
                cUsr = arW(arW.GetLength(0) - 1)
            End If
        End If

        Me.cUser = cUsr
    End Sub

    Private Sub frmUsrPwd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape : Me.DialogResult = Windows.Forms.DialogResult.Cancel : Me.Close()
            Case Keys.Enter
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select

    End Sub
End Class
