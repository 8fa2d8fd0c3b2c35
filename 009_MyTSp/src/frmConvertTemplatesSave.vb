' A dialog that loads a conversion-template settings object into an embedded edit control and, on
' Save, writes the edited values back and stores them. Save validates the name, copies the control
' values and the current user into the object, then asks the API whether that name already exists.
' With no match the object is saved with SaveData(True). With a match, only the user who created
' the existing template may overwrite it, after confirming.
Imports DevExpress.XtraEditors
Imports MyLibUtils.MyMsgBox

Public Class frmConvertTemplatesSave
    Private obData As obConvertTemplates_Settings
    Public Sub New(ByRef _obData As obConvertTemplates_Settings)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        obData = _obData
    End Sub

    Private Sub frmConvertTemplatesSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetEditControls()


    End Sub
    Private Sub SetEditControls()

        ' The ID box always shows "new", because the existing ID is only adopted later if the user
        ' confirms an overwrite.
        UcConvertTemplates_Edit1.m_txtID = "new"
        UcConvertTemplates_Edit1.m_txt_ctgl_name = obData.ctgl_name.aValue
        UcConvertTemplates_Edit1.m_txt_ctgl_description = obData.ctgl_description.aValue
        UcConvertTemplates_Edit1.m_cmb_ctgl_Status = obData.ctgl_status.aValue
        UcConvertTemplates_Edit1.m_ts_ctgl_Defa = obData.ctgl_defa.aValue
        UcConvertTemplates_Edit1.m_rg_ctgl_Public = obData.ctgl_public.aValue

    End Sub
    ''' <summary>
    ''' Returns -1 when validation fails and 1 once the values are copied; the caller only tests for
    ''' -1.
    ''' </summary>
    Private Function GetDataFromControls() As Integer

        Dim res As Integer

        If Not ValidateData() Then
            Return -1
        Else

            obData.ctgl_name.aValue = UcConvertTemplates_Edit1.m_txt_ctgl_name
            obData.ctgl_description.aValue = IsNull(UcConvertTemplates_Edit1.m_txt_ctgl_description, "")
            obData.ctgl_status.aValue = UcConvertTemplates_Edit1.m_cmb_ctgl_Status
            obData.ctgl_public.aValue = UcConvertTemplates_Edit1.m_rg_ctgl_Public
            obData.ctgl_defa.aValue = UcConvertTemplates_Edit1.m_ts_ctgl_Defa
            ' The created and updated fields are both stamped with the current user, even when an
            ' existing template is later overwritten.
            obData.ctgl_created_u_id.aValue = oUser.u_ID
            obData.ctgl_created_by.aValue = oUser.ULogginName

            obData.ctgl_updated_u_id.aValue = oUser.u_ID
            obData.ctgl_updated_by.aValue = oUser.ULogginName

            res = 1
        End If
        Return res
    End Function
    Private Function ValidateData() As Boolean

        Dim res As Boolean = True

        ' Only the name is required. Exit Function returns the Boolean default, False.
        If IsDBNullOrNothingOrEmpty(UcConvertTemplates_Edit1.m_txt_ctgl_name) Then
            MyMsgBox("No Name!", MsgBoxStyle.Critical)
            res = False

            Exit Function
        End If

        Return res
    End Function

''' <summary>
''' Setting DialogResult closes the dialog when it is shown modally.
''' </summary>
Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Dim res As Integer = 0

        res = GetDataFromControls()

        If res = -1 Then Exit Sub

        Dim oResult = DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplatesSettings_CheckName_API(oUser.mAPIroot, CStr(obData.ctgl_name.aValue))
        Dim dsCheck As DataSet = Nothing
        ' An API error leaves dsCheck as Nothing, which the next test treats like "no such name",
        ' so the save goes ahead.
        If Not oResult.hasError Then dsCheck = oResult.Result Else dsCheck = Nothing

        If Not IsDatasetUsableAndTableIndexWithRecords(dsCheck, 0) Then

            If obData.SaveData(True) Then
                Me.DialogResult = DialogResult.OK
            Else
                MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
            End If
            Exit Sub
        End If

        ' Only the first matching row is used, for the ID to overwrite and for the ownership
        ' check.
        Dim ctgl_ID As Integer = dsCheck.Tables(0).Rows(0).Item("ctgl_id")
        Dim ctgl_created_u_id As Integer = dsCheck.Tables(0).Rows(0).Item("ctgl_created_u_id")

        ' Declining the overwrite leaves the dialog open, so the name can be changed and saved
        ' again.
        If oUser.u_ID = ctgl_created_u_id Then
            If MyMsgBox(String.Format("Template name '{0}' already exists!" & vbCrLf & "Overwrite?", obData.ctgl_name.aValue), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                obData.ctgl_ID.aValue = ctgl_ID

                If obData.SaveData(False) Then
                    Me.DialogResult = DialogResult.OK
                Else
                    MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
                End If
            End If
        Else
            MyMsgBox(String.Format("Template name '{0}' already exists!", obData.ctgl_name.aValue), MsgBoxStyle.Critical)
        End If
    End Sub

End Class
