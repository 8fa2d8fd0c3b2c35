' Edits, creates or displays a single channel record held in an obChannels object, then reports
' back to its host through the OnClose event. The constructor loads the existing record or starts
' an empty one. The two Load handlers fill the media group selector and copy the record's values
' into the controls. Saving copies the control values back into obData, asks it to save, and
' raises OnClose only if the save succeeds.
Imports MyLibUtils.MyMsgBox

Public Class ucChannels
    Private Sub ucChannels_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UcSelectMediaGroup.oUser = oUser
        ' Both Load handlers run, so the media group list is filled here while SetEditControls
        ' fills the other controls.
        UcSelectMediaGroup.Populate("0")
    End Sub
    Public Event OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
    Public Sub New(ByVal _mAddNew As Boolean, ByVal _mId As Integer, ByVal _mReadonly As Boolean)
        InitializeComponent()
        mAddNew = _mAddNew
        mId = _mId
        mReadonly = _mReadonly
        If Not mAddNew Then
            obData = New obChannels(oUser)
            obData.ch_id.aValue = mId
            obData.ReadData()
            obData.SetMarker()
            lblAction.Text = "Edit"
        Else
            obData = New obChannels(oUser)
            obData.EmptyRec()
            lblAction.Text = "New"
        End If
        ' This caption is only provisional, because SetEditControls sets lblAction again when the
        ' control loads.
        If mReadonly Then lblAction.Text = "View"

    End Sub

    Private mAddNew As Boolean
    Private mReadonly As Boolean
    Private mId As Integer
    Private obData As obChannels
    Private Sub ucUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetEditControls()
    End Sub
    Private Sub PopulateCombos()
        cmb_ch_Status.Properties.Items.Clear()
        ' Each item pairs a caption with the value stored in ch_status, so 0 is Active and 1 is
        ' Disabled.
        cmb_ch_Status.Properties.Items.Add("Active", 0, -1)
        cmb_ch_Status.Properties.Items.Add("Disabled", 1, -1)
        cmb_ch_Status.SelectedIndex = 0
    End Sub

    Private Sub SetEditControls()
        Call PopulateCombos()
        If mAddNew Then
            txtID.Text = "new"
            lblAction.Text = "New"
        Else
            txtID.Text = obData.ch_id.aValue
            ' The creation and update dates are read only for an existing record, because a new
            ' record has not been saved yet.
            txtID.ToolTip = String.Format("Created: {0} Updated: {1}", CDate(obData.ch_cr_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"), CDate(obData.ch_md_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"))
            lblAction.Text = String.Format("Edit {0}", obData.ch_name.aValue)
        End If
        If mReadonly Then
            lblAction.Text = String.Format("View {0}", obData.ch_name.aValue)
        End If

        txt_ch_name.Text = obData.ch_name.aValue

        cmb_ch_Status.EditValue = obData.ch_status.aValue

        If mAddNew Then
            ' A new channel starts with no media group selected.
            UcSelectMediaGroup.EditValue = Nothing
        Else
            UcSelectMediaGroup.EditValue = obData.ch_m_id.aValue
        End If

        txt_ch_name.ReadOnly = mReadonly
        cmb_ch_Status.ReadOnly = mReadonly

        UcSelectMediaGroup.IsReadOnly = mReadonly
        cmdSave.Enabled = Not mReadonly
    End Sub

    Private Function GetDataFromControls() As Integer
        ' Failed validation returns -1, which cmdSave_Click checks before it tries to save.
        If Not ValidateData() Then Return -1

        obData.ch_name.aValue = txt_ch_name.Text
        obData.ch_status.aValue = cmb_ch_Status.EditValue
        obData.ch_m_id.aValue = UcSelectMediaGroup.EditValue

        Return 1
    End Function

    Private Function ValidateData() As Boolean
        If IsDBNullOrNothingOrEmpty(txt_ch_name.EditValue) Then
            MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If
        Return True

    End Function


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' For a new record, the id passed here is whatever EmptyRec left in ch_id.
        RaiseEvent OnClose(mAddNew, obData.ch_id.aValue, True)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If GetDataFromControls() = -1 Then Exit Sub
        ' If SaveData returns False, no event is raised and the control stays open.
        If obData.SaveData(mAddNew) Then
            RaiseEvent OnClose(mAddNew, obData.ch_id.aValue, False)
        End If
    End Sub

    Private Sub UcSelectMediaGroup_OnAddClick(sender As Object) Handles UcSelectMediaGroup.OnAddClick
        Using frmNew As New frmMediaAdd
            If frmNew.ShowDialog(Me) = DialogResult.OK Then
                Dim NewRecId As Integer = frmNew.NewID
                ' The list is refilled first so that the new media group exists before it is
                ' selected.
                UcSelectMediaGroup.Populate("0")
                UcSelectMediaGroup.EditValue = NewRecId
            End If
        End Using
    End Sub
End Class
