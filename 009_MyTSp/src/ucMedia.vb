Imports MyLibUtils.MyMsgBox

''' <summary>
''' Adds, edits or shows one media group (obMedia: name, status); ObdeRo.frmMediaAdd hosts it. Modelled
''' on ucChannels: OnClose tells the host the id and whether the user cancelled.
''' </summary>
Public Class ucMedia
    ''' <summary>
    ''' Raised with whether the record was new, its id and whether the user cancelled. Cancel raises
    ''' it with bCancel True, and a successful Save raises it with bCancel False.
    ''' </summary>
    Public Event OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)

    Private mAddNew As Boolean
    Private mReadonly As Boolean
    Private mId As Integer
    Private obData As obMedia

    ''' <summary>
    ''' For an existing record, the id is set before ReadData so that the read loads that record. A
    ''' new record starts from EmptyRec instead. The data is loaded here, before Load, so
    ''' SetEditControls finds obData filled.
    ''' </summary>
    Public Sub New(ByVal _mAddNew As Boolean, ByVal _mId As Integer, ByVal _mReadonly As Boolean)
        InitializeComponent()
        mAddNew = _mAddNew
        mId = _mId
        mReadonly = _mReadonly
        obData = New obMedia(oUser)
        If Not mAddNew Then
            obData.m_id.aValue = mId
            obData.ReadData()
        Else
            obData.EmptyRec()
        End If
    End Sub

    Private Sub ucMedia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetEditControls()
    End Sub

    ''' <summary>
    ''' The status items carry the values 0 (Active) and 1 (Disabled). Index 0 is picked first, and
    ''' SetEditControls then sets EditValue from the record's stored status.
    ''' </summary>
    Private Sub PopulateCombos()
        cmb_m_Status.Properties.Items.Clear()
        cmb_m_Status.Properties.Items.Add("Active", 0, -1)
        cmb_m_Status.Properties.Items.Add("Disabled", 1, -1)
        cmb_m_Status.SelectedIndex = 0
    End Sub

    Private Sub SetEditControls()
        Call PopulateCombos()
        If mAddNew Then
            txtID.Text = "new"
            lblAction.Text = "New"
        Else
            txtID.Text = obData.m_id.aValue
            txtID.ToolTip = String.Format("Created: {0} Updated: {1}", CDate(obData.m_cr_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"), CDate(obData.m_md_date.aValue).ToString("dd.MM.yyyy HH:mm:ss"))
            lblAction.Text = String.Format("Edit {0}", obData.m_name.aValue)
        End If
        ' Read-only mode replaces the New/Edit caption, so the View caption wins even for a new
        ' record.
        If mReadonly Then lblAction.Text = String.Format("View {0}", obData.m_name.aValue)

        txt_m_name.Text = obData.m_name.aValue
        cmb_m_Status.EditValue = obData.m_status.aValue

        txt_m_name.ReadOnly = mReadonly
        cmb_m_Status.ReadOnly = mReadonly
        cmdSave.Enabled = Not mReadonly
    End Sub

    ''' <summary>
    ''' Returns -1 when validation fails, after the user has already been warned. Otherwise it
    ''' copies the name and status into obData and returns 1. The caller only tests for -1.
    ''' </summary>
    Private Function GetDataFromControls() As Integer
        If Not ValidateData() Then Return -1
        obData.m_name.aValue = txt_m_name.Text
        obData.m_status.aValue = cmb_m_Status.EditValue
        Return 1
    End Function

    Private Function ValidateData() As Boolean
        If IsDBNullOrNothingOrEmpty(txt_m_name.EditValue) Then
            MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        RaiseEvent OnClose(mAddNew, obData.m_id.aValue, True)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If GetDataFromControls() = -1 Then Exit Sub
        ' OnClose is raised only when SaveData succeeds, so a failed save leaves the control open.
        ' The id is read after SaveData, so any id that SaveData puts into m_id reaches the host.
        If obData.SaveData(mAddNew) Then
            RaiseEvent OnClose(mAddNew, obData.m_id.aValue, False)
        End If
    End Sub
End Class
