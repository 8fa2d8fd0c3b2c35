Imports MyLibUtils.MyMsgBox

''' <summary>
''' A user control that shows one user record, lets the user edit it, checks the input and saves it,
''' then tells its host through OnClose. The constructor loads an existing record by id or starts an
''' empty one. On Load, SetEditControls fills the combos and copies the record into the controls.
''' Save runs GetDataFromControls, which calls ValidateData first, and then SaveData; Cancel skips
''' both steps. The shared oUser object supplies the API root plus the role and id that limit what
''' can be changed, and isSetEditControls stops the status handler from rewriting the role while the
''' controls are being filled.
''' </summary>
Public Class ucUser
    ''' <summary>
    ''' mNewId carries the record's id, or 0 when a cancelled record has none; bCancel is True only
    ''' from the Cancel button.
    ''' </summary>
    Public Event OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
    Private mAddNew As Boolean
    Private mReadonly As Boolean
    Private mId As Integer
    ''' <summary>
    ''' Assigned in both branches of the constructor, so every later method can use it without a
    ''' Nothing check.
    ''' </summary>
    Private obData As ob_sys_Users
    Public Sub New(_mAddNew As Boolean, _mId As Integer, _mReadonly As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mAddNew = _mAddNew
        mId = _mId
        mReadonly = _mReadonly
        ' Edit path: the key is set before ReadData so the read finds the right row.
        If Not mAddNew Then
            obData = New ob_sys_Users(oUser)
            obData.u_id.aValue = mId
            obData.ReadData()
            obData.SetMarker()
            lblAction.Text = "Edit"
        Else
            obData = New ob_sys_Users(oUser)
            obData.EmptyRec()
            lblAction.Text = "New"

        End If
        ' Read-only mode overrides the Edit/New label; SetEditControls later replaces these labels
        ' with versions that include the login.
        If mReadonly Then
            lblAction.Text = "View"
        End If

    End Sub
    ''' ''''''''''''''''''''''''''''''''''''''''''''
    ''' <summary>
    ''' Let you know when a user ctrl is loaded
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ucUser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetEditControls()
        ' Runs after the combos are filled, so the company combo keeps its value but a user whose
        ' role id is 3 cannot change it.
        If oUser.u_role_id = 3 Then cmb_u_cy_id.Enabled = False
    End Sub
    ''' ''''''''''''''''''''''''''''''''''''''''''''
    ''' <summary>
    ''' Fills the Role, Status and Company combos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateCombos()
        Dim fData As DBConnectorMsSQL.forIntegration.clsActionResult
        Dim rTable As DataSet

        'get roles
        fData = DBConnectorMsSQL.forMyTSpFunctions.Get_Roles_API(oUser.mAPIroot, oUser.u_role_id)
        ' Each lookup is handled on its own, and a failed call leaves its combo without a default
        ' selection. Roles are cleared only on success, so on error they keep any earlier items;
        ' statuses and companies are cleared first, so on error they end up empty.
        If Not fData.hasError Then
            rTable = CType(fData.Result, DataSet)
            cmb_u_Role.Properties.Items.Clear()
            For Each r As DataRow In rTable.Tables(0).Rows
                ' Each item shows the title and stores the ID as an Int32, so EditValue matches
                ' the integer fields of the record; -1 means the item has no image.
                cmb_u_Role.Properties.Items.Add(r("title"), Convert.ToInt32(r("ID")), -1)
            Next
            cmb_u_Role.SelectedIndex = 0
        End If
        'get status
        fData = DBConnectorMsSQL.forMyTSpFunctions.Get_UsersStatuses_API(oUser.mAPIroot)
        cmb_u_Status.Properties.Items.Clear()
        If Not fData.hasError Then
            rTable = CType(fData.Result, DataSet)
            For Each r As DataRow In rTable.Tables(0).Rows
                cmb_u_Status.Properties.Items.Add(r("title"), Convert.ToInt32(r("ID")), -1)
            Next
            cmb_u_Status.SelectedIndex = 0
        End If

        'get Companies
        fData = DBConnectorMsSQL.forIntegration.Companies_Get_ForCombo_API(oUser.mAPIroot, 1)
        cmb_u_cy_id.Properties.Items.Clear()
        If Not fData.hasError Then
            rTable = CType(fData.Result, DataSet)
            For Each r As DataRow In rTable.Tables(0).Rows
                cmb_u_cy_id.Properties.Items.Add(r("title"), Convert.ToInt32(r("ID")), -1)
            Next
            cmb_u_cy_id.SelectedIndex = 0
        End If


    End Sub
    ''' ''''''''''''''''''''''''''''''''''''''''''''
    '''
    ''' <summary>
    ''' Populates Edit Controls
    ''' </summary>
    ''' <remarks></remarks>
    Private isSetEditControls As Boolean = False
    ''' <summary>
    ''' The flag stays True for the whole fill, because PopulateCombos and the EditValue assignments
    ''' below would otherwise fire cmb_u_Status_SelectedIndexChanged and overwrite the record's
    ''' role.
    ''' </summary>
    Private Sub SetEditControls()
        isSetEditControls = True
        PopulateCombos()
        If mAddNew Then
            txtID.Text = "new"
            lblAction.Text = "New"
            txt_u_login.ReadOnly = False        'EmailAddress
            LayoutControlItem_Password.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            LayoutControlItem_Confirm.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            ' For an existing record, the password row is shown, read-only and decrypted, only
            ' when the current role is 2 or 3 and the record's role is 5; in every other case it
            ' is hidden.
            If (oUser.u_role_id = 2 Or oUser.u_role_id = 3) And obData.u_role.aValue = 5 Then
                LayoutControlItem_Password.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                txt_u_password.ReadOnly = True 'Password
                ' A password set before the role became 5 is a hash, which cannot be shown.
                Try
                    Dim p As String = CStr(DeciptPassword(obData.u_password.aValue))
                    txt_u_password.EditValue = p
                Catch ex As Security.Cryptography.CryptographicException
                End Try
            Else
                LayoutControlItem_Password.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
            LayoutControlItem_Confirm.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            txtID.Text = obData.u_id.aValue
            txtID.ToolTip = String.Format("Created: {0} Updated: {1}", CDate(obData.u_cr_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"), CDate(obData.u_md_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"))
            lblAction.Text = String.Format("Edit {0}", obData.u_login.aValue)
        End If
        ' In read-only mode the login-based label always wins, both for new and for existing
        ' records.
        If mReadonly Then lblAction.Text = String.Format("View {0}", obData.u_login.aValue)

        txt_u_login.Text = obData.u_login.aValue
        txt_u_first_name.Text = obData.u_first_name.aValue
        txt_u_last_name.Text = obData.u_last_name.aValue
        txt_u_phone.EditValue = obData.u_phone.aValue
        txt_u_cy_reg.Text = obData.u_cy_reg.aValue
        cmb_u_cy_id.EditValue = obData.u_cy_id.aValue
        cmb_u_Status.EditValue = obData.u_status.aValue
        cmb_u_Role.EditValue = obData.u_role.aValue

        txt_u_first_name.ReadOnly = mReadonly
        txt_u_last_name.ReadOnly = mReadonly
        txt_u_phone.isReadOnly = mReadonly
        cmb_u_cy_id.ReadOnly = mReadonly
        cmb_u_Role.ReadOnly = mReadonly
        cmb_u_Status.ReadOnly = mReadonly

        cmdSave.Enabled = Not mReadonly
        ' Users editing their own record cannot change their own role or status, even when the
        ' form is not read-only.
        If Not mAddNew Then
            If obData.u_id.aValue = oUser.u_ID Then
                cmb_u_Role.ReadOnly = True
                cmb_u_Status.ReadOnly = True
            End If
        End If

        isSetEditControls = False
    End Sub
    ''' <summary>
    ''' Trims the input, computes its SHA-512 digest and returns it as hex text, which cannot be
    ''' turned back into the password.
    ''' </summary>
    Private Function Get512(ByVal pass As String) As String
        Dim d As New Simple3Des.Data(pass.Trim)
        Dim h As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        h.Calculate(d)
        Return h.Value.Hex
    End Function
    '========================================
    Private Function EncriptPassword(ByVal pass As String)
        Dim key As String = "<ENCRYPTION_KEY>"
        Dim ns As New Simple3Des(key)
        Return ns.EncryptData(pass)
    End Function
    Private Function DeciptPassword(ByVal passencripted As String)
        Dim key As String = "<ENCRYPTION_KEY>"
        Dim ns As New Simple3Des(key)
        Return ns.DecryptData(passencripted)
    End Function
    '==========================================
    ''' <summary>
    ''' Gather data from the controls
    ''' </summary>
    ''' <returns>1 = OK, -1 = not valid</returns>
    ''' <remarks></remarks>
    Private Function GetDataFromControls() As Integer
        ' Returns before any field is written, so obData stays unchanged when the input is
        ' invalid.
        If Not ValidateData() Then Return -1

        obData.u_first_name.aValue = IsNull(txt_u_first_name.Text, "")
        obData.u_last_name.aValue = IsNull(txt_u_last_name.Text, "")
        obData.u_phone.aValue = IsNull(txt_u_phone.EditValue, "")
        obData.u_cy_id.aValue = cmb_u_cy_id.EditValue
        obData.u_role.aValue = cmb_u_Role.EditValue
        obData.u_status.aValue = cmb_u_Status.EditValue
        ' Login and password are written only for new records, so an edit never changes them. Role
        ' 5 stores the encrypted form, which SetEditControls can later show; every other role
        ' stores the SHA-512 hex.
        If mAddNew Then
            obData.u_login.aValue = txt_u_login.Text
            If obData.u_role.aValue = 5 Then
                obData.u_password.aValue = txt_u_password.Text
                obData.u_password.aValue = EncriptPassword(txt_u_password.Text)
            Else
                obData.u_password.aValue = Get512(txt_u_password.Text)
            End If

        End If

        Return 1
    End Function
    ''' <summary> 
    ''' Validate data before Save (checks for required data and constrain
    ''' </summary>
    ''' <returns>True = OK</returns>
    ''' <remarks></remarks>
    Private Function ValidateData() As Boolean

        ' The checks run in order: email empty, then '@', then '.', then password empty, then
        ' confirmation. The first failure shows a message, focuses the field and returns False.
        ' For example, "a@b" passes the '@' check but fails the '.' check.
        If mAddNew Then
            If IsDBNullOrNothingOrEmpty(txt_u_login.EditValue) Then
                MyMsgBox("eMail can't be empty!", MsgBoxStyle.Critical)
                txt_u_login.Focus()
                ValidateData = False
                Exit Function
            Else
                If txt_u_login.Text.IndexOf("@") = -1 Then
                    MyMsgBox("Wrong eMail address!", MsgBoxStyle.Critical)
                    txt_u_login.Focus()
                    ValidateData = False
                    Exit Function
                End If
                If txt_u_login.Text.IndexOf(".") = -1 Then
                    MyMsgBox("Wrong eMail address!", MsgBoxStyle.Critical)
                    txt_u_login.Focus()
                    ValidateData = False
                    Exit Function
                End If
            End If
            If IsDBNullOrNothingOrEmpty(txt_u_password.EditValue) Then
                MyMsgBox("Password can't be empty!", MsgBoxStyle.Critical)
                txt_u_password.Focus()
                ValidateData = False
                Exit Function
            End If
            ' An empty confirmation is compared as "", so a filled password with a blank
            ' confirmation fails here.
            If txt_u_password.EditValue <> IsNull(txt_u_password_confirm.EditValue, "") Then
                MyMsgBox("Password not confirmed!", MsgBoxStyle.Critical)
                txt_u_password_confirm.Focus()
                ValidateData = False
                Exit Function
            End If

        End If
        ' The phone is required for both new and existing records, and this chain is the only
        ' place that can return True.
        If IsDBNullOrNothingOrEmpty(txt_u_phone.EditValue) Then
            MyMsgBox("Phone can't be empty!", MsgBoxStyle.Critical)
            txt_u_phone.Focus()
            ValidateData = False
        ElseIf Not txt_u_phone.IsPhoneNumberValid Then
            MyMsgBox("Not a valid phone number!", MsgBoxStyle.Critical)
            txt_u_phone.Focus()
            ValidateData = False
        Else
            ValidateData = True
        End If

    End Function
    Private Sub txt_u_password_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txt_u_password.ButtonClick
        ' Toggles the mask between '*' and no mask character, which shows the plain text.
        If CStr(txt_u_password.Properties.PasswordChar) = "*" Then
            txt_u_password.Properties.PasswordChar = ControlChars.NullChar
        Else
            txt_u_password.Properties.PasswordChar = "*"c
        End If
    End Sub
    Private Sub txt_u_password_confirm_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txt_u_password_confirm.ButtonClick
        If CStr(txt_u_password_confirm.Properties.PasswordChar) = "*" Then
            txt_u_password_confirm.Properties.PasswordChar = ControlChars.NullChar
        Else
            txt_u_password_confirm.Properties.PasswordChar = "*"c
        End If
    End Sub
    Private Sub txt_u_password_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txt_u_password.EditValueChanged
        ' Removes spaces as they are typed. Setting Text raises this event again, but the second
        ' pass finds no spaces and stops. As a result, the Trim in Get512 never has anything to
        ' remove.
        txt_u_password.Text = txt_u_password.Text.Replace(" ", "")
    End Sub
    Private Sub txt_u_password_confirm_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txt_u_password_confirm.EditValueChanged
        txt_u_password_confirm.Text = txt_u_password_confirm.Text.Replace(" ", "")
    End Sub
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        'Returns previous Form
        If Not IsDBNullOrNothingOrEmpty(obData.u_id.aValue) Then
            RaiseEvent OnClose(mAddNew, CInt(obData.u_id.aValue), True)   'back to current Parent
        Else
            RaiseEvent OnClose(mAddNew, 0, True)    'back to current Parent 
        End If

    End Sub
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        If GetDataFromControls() <> -1 Then
            ' OnClose is raised only after SaveData succeeds; if validation or saving fails, the
            ' control stays open with its input intact. The id is read after the save, so a new
            ' record reports whatever id SaveData left in u_id.
            If obData.SaveData(mAddNew) Then RaiseEvent OnClose(mAddNew, CInt(obData.u_id.aValue), False)    'back to current Parent

        End If
    End Sub
    ''' ''''''''''''''''''''''''''''''''''''''''''''
    ''' <summary>
    ''' Select Role from status if this is a preregistration status
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmb_u_Status_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_u_Status.SelectedIndexChanged
        ' Ignores the changes made while SetEditControls fills the form.
        If isSetEditControls Then Exit Sub

        ' A status from -4 to 0 forces role 1 and locks the role combo. For any other status on an
        ' existing record, a combo still showing 1 goes back to the saved role, or to 4 if the
        ' saved role was also 1. For example, saved role 6 gives 6, and saved role 1 gives 4.
        If cmb_u_Status.EditValue >= -4 And cmb_u_Status.EditValue <= 0 Then
            cmb_u_Role.EditValue = 1  'customerPreregistration
            Me.cmb_u_Role.Enabled = False
        Else
            If Not mAddNew Then
                If cmb_u_Role.EditValue = 1 Then cmb_u_Role.EditValue = If(obData.u_role.aValue = 1, 4, obData.u_role.aValue)
            Else
                cmb_u_Role.EditValue = 4    'admin staff
            End If
            cmb_u_Role.Enabled = True
        End If
    End Sub

End Class
