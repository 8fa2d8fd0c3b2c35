' A user control for creating, editing or viewing one advertiser record. The constructor either
' reads the existing record by id or starts an empty one, and the Load handlers fill the company
' selector and the edit controls from it. Save validates the inputs, copies them back into the
' record, saves it and raises OnClose; Cancel raises OnClose straight away. Read-only mode locks
' the inputs and disables Save.
Imports MyLibUtils.MyMsgBox

Public Class ucAdvertiser
    ''' <summary>
    ''' bAddNew echoes the mode, mNewId is the record's adv_id (0 when null), and bCancel is True
    ''' only from Cancel.
    ''' </summary>
    Public Event OnClose(ByVal bAddNew As Boolean, ByVal mNewId As Integer, ByVal bCancel As Boolean)
    Dim mAddNew As Boolean, mReadonly As Boolean, mId As Integer, mCyId As Integer
    Dim obData As obAdvertiser


    Public Sub New(ByVal _mAddNew As Boolean, _mId As Integer, _mReadonly As Boolean, _mCyId As Integer)

        ' Acest apel este cerut de proiectantul formularelor Windows.
        InitializeComponent()

        mAddNew = _mAddNew
        mId = _mId
        mCyId = _mCyId
        mReadonly = _mReadonly


        ' An existing record is read by id and SetMarker is called after the read; a new record
        ' starts from EmptyRec.
        If mAddNew = False Then
            obData = New obAdvertiser(oUser)
            obData.adv_id.aValue = mId
            obData.ReadData()
            obData.SetMarker()
            lblAction.Text = "Edit"
        Else
            obData = New obAdvertiser(oUser)
            obData.EmptyRec()
            lblAction.Text = "New"
        End If

        ' Read-only mode overrides the Edit/New label whichever branch ran.
        If mReadonly Then
            lblAction.Text = "View"
        End If
    End Sub

    Private Sub ucAdvertiser_Load(sender As Object, e As EventArgs) Handles Me.Load
        UcSelectCompany.oUser = oUser
        UcSelectCompany.Populate("0")
    End Sub

    Private Sub ucUser_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetEditControls()
    End Sub

    Private Sub PopulateCombos()
        cmb_adv_Status.Properties.Items.Clear()
        cmb_adv_Status.Properties.Items.Add("Active", 0, -1)
        cmb_adv_Status.Properties.Items.Add("Disabled", 1, -1)
        cmb_adv_Status.SelectedIndex = 0
    End Sub


    Private Sub SetEditControls()
        ' Status items are added first, so EditValue 0 or 1 can match "Active" or "Disabled".
        PopulateCombos()

        If mAddNew Then
            txtID.Text = "new"
            lblAction.Text = "New"
        Else
            txtID.Text = obData.adv_id.aValue
            ' CDate requires both date fields to hold convertible values.
            txtID.ToolTip = String.Format("Created: {0} Updated: {1}", CDate(obData.adv_cr_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"), CDate(obData.adv_md_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"))
            lblAction.Text = String.Format("Edit {0}", obData.adv_name.aValue)
        End If

        If mReadonly Then
            lblAction.Text = String.Format("View {0}", obData.adv_name.aValue)
        End If

        txt_adv_name.Text = obData.adv_name.aValue

        cmb_adv_Status.EditValue = obData.adv_status.aValue

        If mAddNew Then
            ' mCyId 0 means no company is preselected, so the selector stays empty.
            If mCyId = 0 Then
                UcSelectCompany.EditValue = Nothing
            Else
                UcSelectCompany.EditValue = mCyId
            End If
        Else
            UcSelectCompany.EditValue = obData.adv_cy_id.aValue
        End If


        txt_adv_name.ReadOnly = mReadonly
        cmb_adv_Status.ReadOnly = mReadonly

        ' For non-admins, the user's own company replaces any value set above and the selector is
        ' locked.
        If oUser.u_role_id = UserRoles.Admin Then
            UcSelectCompany.IsReadOnly = mReadonly
        Else
            UcSelectCompany.EditValue = oUser.u_cy_id
            UcSelectCompany.IsReadOnly = True
        End If


        cmdSave.Enabled = Not mReadonly
    End Sub


    ''' <summary>
    ''' Returns -1 when validation fails, leaving the record untouched; otherwise it returns 1.
    ''' </summary>
    Private Function GetDataFromControls() As Integer
        If ValidateData() = False Then
            Return -1
        End If

        obData.adv_name.aValue = txt_adv_name.Text
        obData.adv_status.aValue = cmb_adv_Status.EditValue
        obData.adv_cy_id.aValue = UcSelectCompany.EditValue

        Return 1

    End Function

    Private Function ValidateData() As Boolean

        ' For example, an empty name stops the save before the company is checked.
        If IsDBNullOrNothingOrEmpty(txt_adv_name.EditValue) Then
            MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If

        If IsDBNullOrNothingOrEmpty(UcSelectCompany.EditValue) Then
            MyMsgBox("No Agency!", MsgBoxStyle.Critical)
            Return False
        End If

        Return True
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        RaiseEvent OnClose(mAddNew, IsNull(obData.adv_id.aValue, 0), True)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If GetDataFromControls() = -1 Then
        Else
            ' OnClose is raised only when SaveData returns True; otherwise the control stays open.
            If obData.SaveData(mAddNew) Then
                RaiseEvent OnClose(mAddNew, IsNull(obData.adv_id.aValue, 0), False)
            End If
        End If
    End Sub

End Class
