' Shows a dialog for changing one user's status and role, and writes both back to the sys_Users
' table. The constructor stores the user's current values. Load fills both combos from API lookups
' and then selects those values. While it does this, isLoading is set so the status handler does
' not overwrite the role. On Save the chosen values are written and copied back into the fields. A
' caller can read them through User_Status and User_Role once DialogResult is OK.
Imports DBConnectorMsSQL
Imports DBConnectorMsSQL.forIntegration
Imports DBConnectorMsSQL.forMyTSpFunctions
Public Class frmUserSetStatusRole

    ''' <summary>
    ''' Set only during Load, so the selections made there do not fire the status-to-role rule.
    ''' </summary>
    Dim isLoading As Boolean = False

    Private mUser_ID As Integer
    Public ReadOnly Property User_Status As Integer
        Get
            User_Status = Me.mUser_Status
        End Get
    End Property
    Public ReadOnly Property User_Role As Integer
        Get
            User_Role = Me.mUser_Role
        End Get
    End Property
    Private mUser_Status As Integer
    Private mUser_Role As Integer

    Public Sub New(ByVal u_id As Integer, ByVal u_Status As Integer, ByVal role_id As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        mUser_Status = u_Status
        mUser_Role = role_id
        mUser_ID = u_id
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Combos must be filled before EditValue is set, or the stored IDs would match no item.
    ''' </summary>
    Private Sub frmUserSetStatusRole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        isLoading = True

        PopulateCombos()
        cmb_u_Role.EditValue = mUser_Role
        cmb_u_Status.EditValue = mUser_Status

        isLoading = False

    End Sub

    Private Sub PopulateCombos()

        Dim oActionResult As clsActionResult
        Dim dsData As DataSet

        ' The role list is requested with the logged-in user's role, so the roles offered depend
        ' on who is editing.
        oActionResult = Get_Roles_API(MainModule.oUser.mAPIroot, MainModule.oUser.u_role_id)

        cmb_u_Role.Properties.Items.Clear()

        If Not (oActionResult.hasError) Then

            dsData = oActionResult.Result

            For Each dr As DataRow In dsData.Tables(0).Rows

                ' Each row adds its title with its integer ID, so EditValue works with IDs rather
                ' than titles.
                cmb_u_Role.Properties.Items.Add(dr("title"), Convert.ToInt32(dr("ID")))

            Next
            cmb_u_Role.SelectedIndex = 0
        End If

        'statuses:
        oActionResult = Get_UsersStatuses_API(MainModule.oUser.mAPIroot)
        cmb_u_Status.Properties.Items.Clear()

        If Not (oActionResult.hasError) Then

            dsData = oActionResult.Result

            For Each dr As DataRow In dsData.Tables(0).Rows

                cmb_u_Status.Properties.Items.Add(dr("title"), Convert.ToInt32(dr("ID")))

            Next
        End If
        cmb_u_Status.SelectedIndex = 0

    End Sub

    Private Sub cmb_u_Status_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_u_Status.SelectedIndexChanged
        If Not isLoading Then
            ' Statuses -4 through 0 count as non-active and force role 1 with the combo locked.
            ' Any other status, for example 2, resets the role to 4 and unlocks it.
            If ((cmb_u_Status.EditValue >= -4) And (cmb_u_Status.EditValue <= 0)) Then
                ' for non active statuses -> we set to collaborator role because will be read only
                cmb_u_Role.EditValue = 1
                cmb_u_Role.Enabled = False
            Else
                ' for other statuses the role is enabled
                cmb_u_Role.EditValue = 4
                cmb_u_Role.Enabled = True
            End If
        End If
    End Sub
    Private Sub cmb_u_Role_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_u_Role.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The update runs as one parameterized statement on a connection opened just for this click.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try
            ' update the status and the Role
            cn.ConnectionString = MainModule.oUser.mConnectString
            cn.Open()

            cmd.CommandText = "UPDATE dbo.sys_Users SET u_role = @u_role, u_status = @u_status WHERE u_id = @u_id"
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = MainModule.oUser.ConnectionTimeout
            cmd.Connection = cn

            ' Parameters are matched by name, so the order they are added in does not matter.
            Dim prmU_ID As SqlClient.SqlParameter = cmd.Parameters.Add("@u_id", SqlDbType.Int)
            prmU_ID.Direction = ParameterDirection.Input
            prmU_ID.Value = mUser_ID

            Dim prmStatus As SqlClient.SqlParameter = cmd.Parameters.Add("@u_role", SqlDbType.Int)
            prmStatus.Direction = ParameterDirection.Input
            prmStatus.Value = cmb_u_Role.EditValue

            Dim prmMotives As SqlClient.SqlParameter = cmd.Parameters.Add("@u_status", SqlDbType.Int)
            prmMotives.Direction = ParameterDirection.Input
            prmMotives.Value = cmb_u_Status.EditValue

            cmd.ExecuteNonQuery()
            cn.Close()

            ' Runs only after the update succeeds, so on failure the properties still report the
            ' values passed to the constructor.
            mUser_Role = CType(cmb_u_Role.EditValue, Integer)
            mUser_Status = CType(cmb_u_Status.EditValue, Integer)
            ' Setting DialogResult closes the modal dialog and signals success to the caller.
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception

            ' The error is reported and DialogResult is left unset, so the dialog stays open for
            ' another try.
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyErrorBox(ex, 0)

        Finally

            ' Disposal happens in Finally, so the connection is released whether or not the update
            ' succeeded.
            cmd.Dispose()

            cn.Dispose()

        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel leaves the fields unchanged, so the properties still hold the original status and
        ' role.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
