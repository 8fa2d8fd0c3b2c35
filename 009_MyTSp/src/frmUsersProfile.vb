' Form that lets the signed-in user edit their own first name, last name and phone. The
' constructor loads that user's record into obData, and Load copies its values into the edit
' boxes. Save checks the phone, writes the edited values back through obData.SaveData(False) and
' sets DialogResult from the result. Both Save and Cancel call oUser.RefreshUserData. SaveUserData
' updates only the two name columns with its own parameterized SQL command.
Imports System.Data.SqlClient
Imports MyLibUtils.MyMsgBox
Public Class frmUsersProfile
    ''' <summary>
    ''' Record of the current user, filled by the constructor and shared by Load and Save, with
    ''' values passed through each field's aValue.
    ''' </summary>
    Dim obData As ob_sys_Users
    Public ReadOnly Property u_first_name()
        Get
            Return IsNull(txt_u_first_name.EditValue, "")
        End Get
    End Property
    Public ReadOnly Property u_last_name()
        Get
            Return IsNull(txt_u_last_name.EditValue, "")
        End Get
    End Property
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        obData = New ob_sys_Users(oUser)
        ' The key must be set before ReadData so the record for the current user is the one read.
        obData.u_id.aValue = oUser.u_ID
        obData.ReadData()
        obData.SetMarker()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmUsersFirstLastName_Load(sender As Object, e As EventArgs) Handles Me.Load
        txt_u_first_name.Text = obData.u_first_name.aValue
        txt_u_last_name.Text = obData.u_last_name.aValue
        txt_u_phone.EditValue = obData.u_phone.aValue
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' The user data is refreshed even when nothing was saved.
        oUser.RefreshUserData()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Empty input is caught before the format check so it gets its own message, and each
        ' failure returns focus without setting DialogResult, so the form stays open.
        If IsDBNullOrNothingOrEmpty(txt_u_phone.EditValue) Then
            MyMsgBox("Phone can't be empty!", MsgBoxStyle.Critical)
            txt_u_phone.Focus()
            Exit Sub
        End If

        If txt_u_phone.IsPhoneNumberValid = False Then
            MyMsgBox("Not a valid phone number!", MsgBoxStyle.Critical)
            txt_u_phone.Focus()
            Exit Sub
        End If

        obData.u_first_name.aValue = txt_u_first_name.Text
        obData.u_last_name.aValue = txt_u_last_name.Text
        obData.u_phone.aValue = txt_u_phone.EditValue
        ' A failed save reports Cancel, and setting DialogResult closes a modal form in either
        ' case.
        If obData.SaveData(False) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
        oUser.RefreshUserData()
    End Sub
    ''' <summary>
    ''' Returns 0 before any work, 1 once the update has run, and -9 if opening or executing throws,
    ''' while Finally disposes the command and connection on every path.
    ''' </summary>
    Private Function SaveUserData() As Integer
        SaveUserData = 0
        Dim cn As SqlConnection = New SqlConnection
        Dim cmd As SqlCommand = New SqlCommand

        Try

            cn.ConnectionString = oUser.mConnectString
            cn.Open()

            cmd.CommandText = "UPDATE dbo.sys_Users SET u_first_name = @u_first_name, u_last_name = @u_last_name WHERE u_id = @u_id"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = oUser.ConnectionTimeout
            cmd.Connection = cn
            Dim mParam As SqlParameter

            ' Parameters are matched by name, so the order of Add calls need not follow the
            ' placeholders in the SQL text.
            mParam = cmd.Parameters.Add("@u_id", SqlDbType.Int)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = oUser.u_ID

            mParam = cmd.Parameters.Add("@u_first_name", SqlDbType.VarChar)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = IsNull(txt_u_first_name.EditValue, "")

            mParam = cmd.Parameters.Add("@u_last_name", SqlDbType.VarChar)
            mParam.Direction = ParameterDirection.Input
            mParam.Value = IsNull(txt_u_last_name.EditValue, "")

            cmd.ExecuteNonQuery()
            cn.Close()
            SaveUserData = 1
        Catch ex As Exception
            SaveUserData = -9
        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try
    End Function
End Class
