Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports SimpleAES
Imports Simple3Des
Imports System.Net
Imports DevExpress.XtraGrid

Public Class frmPassword
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Consts/Params"
    Dim cApplication As String = ""
    Private Const mprcUsers_Password As String = "prcUsers_Password"
    Private Const mprcUsers_PasswordNoApp As String = "prcUsers_PasswordNoApp"
    Private Const mprcUsers_UpdatePassList As String = "prcUsers_UpdatePassList"
    Private mResetPass As Boolean = False
    Public cLogin As String
    Public cID As String
    Public coUser As CUser
    Public cResult As String = ""
    Public cPass As String = ""
#End Region
#Region "Constructor"
    Public Sub New(ByVal _cApplication As String)
        InitializeComponent()
        cApplication = _cApplication
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New(ByVal _mResetPass As Boolean, ByVal _cApplication As String)
        InitializeComponent()
        mResetPass = _mResetPass
        cApplication = _cApplication
    End Sub
#End Region
    ''' <summary>
    ''' Runs before the form is shown, so the caller must already have set cID and coUser; a missing
    ''' coUser fails here when it reads mConnectString. It hands the user ID and connection string
    ''' to txtPass1 and turns on history so that the control's policy and history checks can query
    ''' the database for this user.
    ''' </summary>
    Private Sub frmPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtPass1.mID = cID
        txtPass1.mConnString = coUser.mConnectString
        txtPass1.withHistory = True

        txtPass1.ReadPaswordPolicy()

        ' In reset mode the old-password box is locked, and CheckOldPass skips its comparison.
        If mResetPass = True Then
            txtPass0.Enabled = False
        End If

        IsCAPSon()
    End Sub
    Private Sub frmPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.CapsLock Then
            IsCAPSon()
        End If
    End Sub
    ''' <summary>
    ''' Checks in order: old password, then old versus new, then the control's policy check. Each
    ''' failure sets its message on the related box and stops the later checks. Both boxes' errors
    ''' are cleared first, so a message left from an earlier click does not linger.
    ''' </summary>
    Private Function ValidateEnties() As Boolean
        ValidateEnties = True

        ErrorProvider1.SetError(txtPass0, "")
        ErrorProvider1.SetError(txtPass1, "")


        If CheckOldPass() = False Then
            ErrorProvider1.SetError(txtPass0, "Old password is wrong!")
            Return False
        End If
        ' Both sides are trimmed, so "abc " and "abc" count as the same password. This matches the
        ' trimmed text that SavePassData and UpdatePassList hash.
        If Trim(txtPass0.Text) = Trim(txtPass1.Text) Then
            ErrorProvider1.SetError(txtPass1, "Old and New password can't be the same!")
            Return False
        End If

        If txtPass1.CheckValid Then
            ' A valid new password is confirmed in frmConfirmPass (again once it was changed).
            If txtPass1.isValid AndAlso txtPass1.isConfirmed(Not txtPass1.isConfirmed) Then
                ValidateEnties = True
            Else
                ValidateEnties = False
            End If
        Else
            ValidateEnties = False
        End If

    End Function
    Private Function SavePassData() As Boolean
        Dim intResult As Integer = Nothing
        Dim coAdaparm As SqlParameter
        Dim strMsg As String = ""
        Dim coCommand As SqlCommand

        SavePassData = False

        Try
            coCommand = New SqlCommand(mprcUsers_Password, coUser.Conn)
            coCommand.CommandType = System.Data.CommandType.StoredProcedure
            coCommand.CommandTimeout = coUser.ConnectionTimeout

            coAdaparm = coCommand.Parameters.Add("@UID", SqlDbType.VarChar)
            coAdaparm.Direction = ParameterDirection.Input
            coAdaparm.Value = cID

            coAdaparm = coCommand.Parameters.Add("@new", SqlDbType.VarChar)
            coAdaparm.Direction = ParameterDirection.Input
            Dim mPass As New Simple3Des.Data(txtPass1.Text.Trim)
            Dim mPassHash As New Hash(Simple3Des.Hash.Provider.SHA512)
            mPassHash.Calculate(mPass)
            ' Only the hex digest is sent to the server, never the typed text.
            coAdaparm.Value = mPassHash.Value.Hex

            coAdaparm = coCommand.Parameters.Add("@mApp", SqlDbType.VarChar)
            coAdaparm.Direction = ParameterDirection.Input
            ' The application name passed to the constructor goes to the procedure as @mApp.
            coAdaparm.Value = cApplication

            coAdaparm = coCommand.Parameters.Add("@mHost", SqlDbType.VarChar)
            coAdaparm.Direction = ParameterDirection.Input
            ' The host name is upper-cased, so the same machine is always sent with the same
            ' casing.
            Dim mHost As String = Dns.GetHostName().ToUpper()
            coAdaparm.Value = mHost

            coAdaparm = coCommand.Parameters.Add("@Result", SqlDbType.Int)
            coAdaparm.Direction = ParameterDirection.Output
            intResult = -1

            coCommand.ExecuteNonQuery()
            ' An output parameter is only filled after ExecuteNonQuery returns, so it is read
            ' after the call.
            intResult = coCommand.Parameters("@Result").Value

            If intResult = 1 Then
                SavePassData = True
                ErrorProvider1.SetError(cmdOk, "")
            Else
                SavePassData = False
                ErrorProvider1.SetError(cmdOk, "Unknown error!")
            End If
        Catch ex As SqlException
            ' SQL Server numbers 8144 (too many arguments) and 201 (expected parameter not
            ' supplied) mean the procedure's signature does not match this call. In that case the
            ' save is retried once with the variant that takes no @mApp. Any other SQL error is
            ' reported directly.
            If ex.Number = 8144 Or ex.Number = 201 Then
                Try
                    ' The parameters are the same as above minus @mApp. The same success rule
                    ' applies: @Result must be 1.
                    coCommand = New SqlCommand(mprcUsers_PasswordNoApp, coUser.Conn)
                    coCommand.CommandType = System.Data.CommandType.StoredProcedure
                    coCommand.CommandTimeout = coUser.ConnectionTimeout

                    coAdaparm = coCommand.Parameters.Add("@UID", SqlDbType.VarChar)
                    coAdaparm.Direction = ParameterDirection.Input
                    coAdaparm.Value = cID

                    coAdaparm = coCommand.Parameters.Add("@new", SqlDbType.VarChar)
                    coAdaparm.Direction = ParameterDirection.Input
                    Dim mPass As New Simple3Des.Data(txtPass1.Text.Trim)
                    Dim mPassHash As New Hash(Simple3Des.Hash.Provider.SHA512)
                    mPassHash.Calculate(mPass)
                    coAdaparm.Value = mPassHash.Value.Hex

                    coAdaparm = coCommand.Parameters.Add("@mHost", SqlDbType.VarChar)
                    coAdaparm.Direction = ParameterDirection.Input
                    Dim mHost As String = Dns.GetHostName().ToUpper()
                    coAdaparm.Value = mHost

                    coAdaparm = coCommand.Parameters.Add("@Result", SqlDbType.Int)
                    coAdaparm.Direction = ParameterDirection.Output
                    intResult = -1

                    coCommand.ExecuteNonQuery()
                    intResult = coCommand.Parameters("@Result").Value

                    If intResult = 1 Then
                        SavePassData = True
                        ErrorProvider1.SetError(cmdOk, "")
                    Else
                        SavePassData = False
                        ErrorProvider1.SetError(cmdOk, "Unknown error!")
                    End If
                Catch exx As SqlException
                    Dim i As Integer
                    ' Each SqlError in the collection becomes three lines. For example, two errors
                    ' give "Index #0 / Message / ErrNumber" followed by "Index #1 / ...", and the
                    ' whole text is shown as the error on cmdOk.
                    For i = 0 To exx.Errors.Count - 1
                        strMsg = strMsg & "Index #" & i.ToString() & vbCrLf & _
                        "Message: " & exx.Errors(i).Message & vbCrLf & _
                        "ErrNumber: " & exx.Errors(i).Number & vbCrLf
                    Next i
                    ErrorProvider1.SetError(cmdOk, strMsg)
                End Try

            Else
                Dim i As Integer
                For i = 0 To ex.Errors.Count - 1
                    strMsg = strMsg & "Index #" & i.ToString() & vbCrLf & _
                    "Message: " & ex.Errors(i).Message & vbCrLf & _
                    "ErrNumber: " & ex.Errors(i).Number & vbCrLf
                Next i
                ErrorProvider1.SetError(cmdOk, strMsg)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Records the hash of the previous password from txtPass0 in the history table, so that
    ''' txtPass1's history check can later reject reuse. It runs only after a successful save. A
    ''' failure here is reported but does not stop the dialog from closing with OK.
    ''' </summary>
    Private Sub UpdatePassList()
        Dim intResult As Integer = Nothing
        Dim coParameter As SqlParameter
        Dim strMsg As String = ""
        Dim coCommand As New SqlCommand

        Try
            coCommand = New SqlCommand(mprcUsers_UpdatePassList, coUser.Conn)
            coCommand.CommandType = System.Data.CommandType.StoredProcedure
            coCommand.CommandTimeout = coUser.ConnectionTimeout

            coParameter = coCommand.Parameters.Add("@UID", SqlDbType.VarChar)
            coParameter.Direction = ParameterDirection.Input
            coParameter.Value = cID

            coParameter = coCommand.Parameters.Add("@UPass", SqlDbType.VarChar)
            coParameter.Direction = ParameterDirection.Input
            ' The old password is hashed exactly as the new one is in SavePassData: trimmed text,
            ' SHA-512, then hex. History entries can only match when both use the same form.
            Dim mPass As New Simple3Des.Data(txtPass0.Text.Trim)
            Dim mPassHash As New Hash(Simple3Des.Hash.Provider.SHA512)
            mPassHash.Calculate(mPass)
            coParameter.Value = mPassHash.Value.Hex


            coParameter = coCommand.Parameters.Add("@Result", SqlDbType.Int)
            ' Unlike SavePassData, the status here comes from the procedure's RETURN value, and
            ' success is 0 rather than 1.
            coParameter.Direction = ParameterDirection.ReturnValue
            intResult = -1

            coCommand.ExecuteNonQuery()
            intResult = coCommand.Parameters("@Result").Value
            If intResult = 0 Then
                ErrorProvider1.SetError(cmdOk, "")
            Else
                ErrorProvider1.SetError(cmdOk, "Unknown error!")
            End If
        Catch ex As SqlException
            Dim i As Integer
            For i = 0 To ex.Errors.Count - 1
                strMsg = strMsg & "Index #" & i.ToString() & vbCrLf & _
                "Message: " & ex.Errors(i).Message & vbCrLf & _
                "ErrNumber: " & ex.Errors(i).Number & vbCrLf
            Next i
            ErrorProvider1.SetError(cmdOk, strMsg)
            ' A message box is shown as well, because the form closes right after this call and
            ' the error on cmdOk would not be seen.
            coUser.MyMsgBox("Password history could not be updated." & vbCrLf & strMsg, MsgBoxStyle.Exclamation, "Change Password")
        Finally
            ' The command is disposed on both success and failure. The shared connection in
            ' coUser.Conn is left open for other callers.
            coCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The save happens only after validation passes, and history is written only after the save
    ''' succeeds. The results are then published in cResult and cPass before the dialog returns OK.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If ValidateEnties() Then
            If SavePassData() = True Then
                'Post password in Table PassList to check old passwords
                UpdatePassList()

                Try
                    ' cResult holds the hex SHA-512 of the new password's text for the caller. If
                    ' hashing throws, only the error is set, and the dialog still closes with OK.
                    Dim mNewPass As New Simple3Des.Data(txtPass1.Text)
                    ' Create a hash algorithm and calculate the hash value for the cypher data...
                    Dim mNewPassHash As New Hash(Simple3Des.Hash.Provider.SHA512)
                    mNewPassHash.Calculate(mNewPass)
                    cResult = mNewPassHash.Value.Hex
                Catch ex As Exception
                    ErrorProvider1.SetError(cmdOk, ex.Message)
                End Try

                ' The plain new password is handed back through cPass; a cancel clears it to "".
                cPass = txtPass1.Text
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub txtPass1_HasChanged() Handles txtPass1.HasChanged
        If txtPass1.CheckValid Then
        End If
    End Sub
    Private Sub txtPass1_passError(ByVal cMsg As String) Handles txtPass1.passError
    End Sub
    ''' <summary>
    ''' Hashes the trimmed old-password text the same way new passwords are stored. It then compares
    ''' the hex string to coUser.UPassword with ordinary case-sensitive equality, so the stored
    ''' value must use the same hex casing. A hashing error counts as a wrong password.
    ''' </summary>
    Private Function CheckOldPass() As Boolean
        ErrorProvider1.SetError(txtPass0, "")
        ' A reset has no old password to prove, so the check always passes.
        If mResetPass Then Return True

        Dim newPassword As String = ""
        Try
            Dim mNewPass As New Simple3Des.Data(txtPass0.Text.Trim)
            ' Create a hash algorithm and calculate the hash value for the cypher data...
            Dim mNewPassHash As New Hash(Simple3Des.Hash.Provider.SHA512)
            mNewPassHash.Calculate(mNewPass)
            newPassword = mNewPassHash.Value.Hex
        Catch ex As Exception
            ErrorProvider1.SetError(cmdOk, ex.Message)
            Return False
        End Try


        If coUser.UPassword = newPassword Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        cPass = ""
        ' Setting DialogResult on a modal form closes it, so no Close call is needed here.
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Called on load and whenever Caps Lock is pressed. When Caps Lock is on, it shows a hint on
    ''' txtPass1 and marks the group caption; when it is off, it restores the normal caption.
    ''' </summary>
    Private Function IsCAPSon() As Boolean
        If Control.IsKeyLocked(Keys.Capital) Then
            IsCAPSon = True
            Dim toolTipInfo As DevExpress.Utils.ToolTipControlInfo
            toolTipInfo = New DevExpress.Utils.ToolTipControlInfo(txtPass1, "CAPS LOCK is on")
            ToolTipController1.ShowHint(toolTipInfo)
            GroupControl1.Text = "CHANGE PASSWORD [CAPS LOCK is ON]"
        Else
            GroupControl1.Text = "Change Password"
            IsCAPSon = False
        End If
    End Function
End Class
