' A user control that creates, edits or views one campaign record held in an obCampaign object.
' The constructor either loads the stored row by id or starts an empty record. On load,
' SetEditControls fills the status list, copies the record into the editors and locks them in view
' mode. Save validates the input, copies the editor values back and calls SaveData. OnClose then
' reports the mode, the record id and whether the user cancelled.
Imports MyTSpLibObj
Imports MyTSpLibP.Functii
Imports MyTSpLibP

Public Class ucCampaign
    Event OnClose(ByVal bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
    Private mAddNew As Boolean
    Private mReadonly As Boolean
    Private mId As Integer
    Private mCyId As Integer
    Private obData As obCampaign
    ''' <summary>
    ''' Gives the company selector the current user and fills its list, so SetEditControls has
    ''' entries to select and lock.
    ''' </summary>
    Private Sub ucAdvertiser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        UcSelectCompany.oUser = oUser
        UcSelectCompany.Populate("0")
    End Sub
    Public Sub New(_mAddNew As Boolean, _mId As Integer, _mReadonly As Boolean, _mCyId As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mAddNew = _mAddNew
        mId = _mId
        mCyId = _mCyId
        mReadonly = _mReadonly

        ' Editing reads the stored row by id and marks it; adding starts from an empty record.
        ' Read-only mode overrides either label.
        If Not mAddNew Then
            obData = New obCampaign(oUser)
            obData.cmp_id.aValue = mId
            obData.ReadData()
            obData.SetMarker()
            lblAction.Text = "Edit"
        Else
            obData = New obCampaign(oUser)
            obData.EmptyRec()
            lblAction.Text = "New"
        End If
        If mReadonly Then
            lblAction.Text = "View"
        End If
    End Sub

    Private Sub ucUser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetEditControls()
    End Sub

    Private Sub PopulateCombos()
        cmb_cmp_Status.Properties.Items.Clear()
        ' Item values 0 and 1 are what cmp_status holds, so assigning EditValue later selects the
        ' matching entry.
        cmb_cmp_Status.Properties.Items.Add("Active", 0, -1)
        cmb_cmp_Status.Properties.Items.Add("Disabled", 1, -1)
        cmb_cmp_Status.SelectedIndex = 0
    End Sub
    Private Sub SetEditControls()
        PopulateCombos()
        If mAddNew Then
            txtID.Text = "new"
            lblAction.Text = "New"

        Else
            txtID.Text = obData.cmp_id.aValue
            txtID.ToolTip = String.Format("Created: {0} Updated: {1}", CDate(obData.cmp_cr_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"), CDate(obData.cmp_md_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"))
            lblAction.Text = String.Format("Edit {0}", obData.cmp_name.aValue)
        End If
        If mReadonly Then
            lblAction.Text = String.Format("View {0}", obData.cmp_name.aValue)
        End If

        txt_cmp_name.Text = obData.cmp_name.aValue
        cmb_cmp_Status.EditValue = obData.cmp_status.aValue
        ' A new record takes the company passed to the constructor, with 0 meaning none
        ' preselected. An existing record keeps its stored company.
        If mAddNew Then
            If mCyId = 0 Then
                UcSelectCompany.EditValue = Nothing
            Else
                UcSelectCompany.EditValue = mCyId
            End If
        Else
            UcSelectCompany.EditValue = obData.cmp_cy_id.aValue
        End If

        txt_cmp_name.ReadOnly = mReadonly
        cmb_cmp_Status.ReadOnly = mReadonly
        ' Only admins may choose the company. Other users are forced to their own company,
        ' overriding any value set above.
        If oUser.u_role_id = UserRoles.Admin Then

            UcSelectCompany.IsReadOnly = mReadonly
        Else
            UcSelectCompany.EditValue = oUser.u_cy_id
            UcSelectCompany.IsReadOnly = True

        End If
        cmdSave.Enabled = Not mReadonly
    End Sub
    ''' <summary>
    ''' Returns -1 when validation fails, so cmdSave_Click stops before saving; otherwise it returns
    ''' 1 after the record is filled.
    ''' </summary>
    Private Function GetDataFromControls() As Integer
        If Not ValidateData() Then
            Return -1
        End If
        obData.cmp_name.aValue = txt_cmp_name.Text
        obData.cmp_status.aValue = cmb_cmp_Status.EditValue
        obData.cmp_cy_id.aValue = UcSelectCompany.EditValue
        Return 1
    End Function
    Private Function ValidateData() As Boolean
        If IsDBNullOrNothingOrEmpty(txt_cmp_name.EditValue) Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If
        If IsDBNullOrNothingOrEmpty(UcSelectCompany.EditValue) Then
            MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyMsgBox("No Agency!", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel reports the record id, or 0 when it has none, with bCancel set to True.
        RaiseEvent OnClose(mAddNew, IsNull(obData.cmp_id.aValue, 0), True)
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim n As Integer
        n = GetDataFromControls()
        If n = -1 Then Return
        ' OnClose is raised only when SaveData succeeds. For a new record, the id sent is whatever
        ' cmp_id holds after saving.
        If obData.SaveData(mAddNew) Then
            RaiseEvent OnClose(mAddNew, IsNull(obData.cmp_id.aValue, 0), False)
        End If
    End Sub
End Class
