' Saves a conversion template to the database from a settings object and a preview bitmap that the
' caller passes in. On load it can copy some fields from an existing template record into that
' object, then fills the embedded editor control. The editor's Save event inserts a new record
' when the entered name is unused, or overwrites a same-named record the current user created
' after a Yes. Its Overwrite event updates the template picked in the editor instead. Both paths
' store the picture as BMP bytes and set DialogResult to OK on success, which closes the dialog.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MyLibUtils.MyMsgBox

Public Class frmConvertTemplates_Save
    ''' <summary>
    ''' Settings object that Load, the editor fields and the Save handler all write into before it
    ''' is saved.
    ''' </summary>
    Dim obData As obConvertTemplates_Settings
    ''' <summary>
    ''' Template to preload from. Nothing and "" both skip the preload, because VB compares Nothing
    ''' as an empty string.
    ''' </summary>
    Dim ctgl_ID_sel As String = Nothing
    Dim mDStemplates As DataSet

    Sub New(ByRef _obData As obConvertTemplates_Settings, p_ctgl_ID_sel As String, p_Img As Bitmap)
        ' La aceste componente proiectate Sub New() se trage apel obligatoriu
        InitializeComponent()
        obData = _obData
        ctgl_ID_sel = p_ctgl_ID_sel
        PictureEdit1.Image = p_Img
    End Sub


    Private Sub frmConvertTemplates_Save_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ctgl_ID_sel <> "" Then
            Dim obj = New obConvertTemplates_Settings(oUser)
            obj.ctgl_ID.aValue = ctgl_ID_sel
            obj.ReadData()
            ' Only description, default flag and type are copied. Name, status and public keep the
            ' values the caller supplied.
            obData.ctgl_description.aValue = obj.ctgl_description.aValue
            obData.ctgl_defa.aValue = obj.ctgl_defa.aValue
            obData.ctgl_type.aValue = obj.ctgl_type.aValue
        End If

        UcConvertTemplates_Edit1.PopulateDescriptionTokens(oUser)
        UcConvertTemplates_Edit1.TShowImages_ReadSettings()
        ' Runs after the preload, so the template list is filtered by the type just read.
        UcConvertTemplates_Edit1.PopulateTemplates(oUser, ctgl_ID_sel, obData.ctgl_type.aValue)
        SetEditControls()
    End Sub

    Private Sub SetEditControls()
        ' The ID box only ever shows "new". No save path reads it back.
        UcConvertTemplates_Edit1.m_txtID = "new"
        UcConvertTemplates_Edit1.m_txt_ctgl_name = obData.ctgl_name.aValue
        UcConvertTemplates_Edit1.m_txt_ctgl_description = obData.ctgl_description.aValue
        UcConvertTemplates_Edit1.m_cmb_ctgl_Status = obData.ctgl_status.aValue
        UcConvertTemplates_Edit1.m_ts_ctgl_Defa = obData.ctgl_defa.aValue
        UcConvertTemplates_Edit1.m_rg_ctgl_Public = obData.ctgl_public.aValue
        UcConvertTemplates_Edit1.m_cmb_ctgl_Type = obData.ctgl_type.aValue
    End Sub

    ''' <summary>
    ''' Returns -1 when validation fails and 1 otherwise. The Save handler only tests for -1.
    ''' </summary>
    Private Function GetDataFromControls() As Integer
        If Not ValidateData() Then
            Return -1
        End If
        obData.ctgl_name.aValue = UcConvertTemplates_Edit1.m_txt_ctgl_name
        obData.ctgl_description.aValue = IsNull(UcConvertTemplates_Edit1.m_txt_ctgl_description, "")
        obData.ctgl_status.aValue = UcConvertTemplates_Edit1.m_cmb_ctgl_Status
        obData.ctgl_public.aValue = UcConvertTemplates_Edit1.m_rg_ctgl_Public
        obData.ctgl_defa.aValue = UcConvertTemplates_Edit1.m_ts_ctgl_Defa

        ' A copy of the shown image is encoded as uncompressed BMP. For example, a 100x100 image
        ' at 4 bytes per pixel gives about 40,000 bytes plus headers.
        Dim ms = New System.IO.MemoryStream()
        Dim bmpPhoto = New Bitmap(PictureEdit1.Image)
        bmpPhoto.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
        Dim bmpBytes As Byte() = ms.ToArray()
        bmpPhoto.Dispose()
        ms.Dispose()
        obData.ctgl_image.aValue = bmpBytes

        ' The creator is always set to the current user, which the owner check in the Save handler
        ' relies on.
        obData.ctgl_created_u_id.aValue = oUser.u_ID

        Return 1
    End Function

    Private Function ValidateData() As Boolean
        If IsDBNullOrNothingOrEmpty(UcConvertTemplates_Edit1.m_txt_ctgl_name) Then
            ModuleUtilsMsgBox.MyMsgBox("No Name!", MsgBoxStyle.Critical)
            Return False
        End If

        Return True
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes a modal form, so the caller sees Cancel.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub UcConvertTemplates_Edit1_OnClickSave() Handles UcConvertTemplates_Edit1.OnClickSave
        If GetDataFromControls() = -1 Then Exit Sub

        ' Looks up templates by name. A row in table 0 means the name is taken, and that row
        ' supplies the existing ID and its creator.
        Dim mDs = ConvertTemplatesSettings_CheckName(oUser, obData.ctgl_name.aValue, "")
        If Not IsDatasetUsableAndTableIndexWithRecords(mDs, 0) Then
            'nu exista deja un template cu numele respectiv
            If obData.SaveData(True) Then
                MyMsgBox("Template added!")
                DialogResult = DialogResult.OK
            Else
                MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
            End If
            Exit Sub
        End If

        Dim ctgl_ID As String
        Dim ctgl_ID_userID As String
        ctgl_ID = mDs.Tables(0).Rows(0).Item("ctgl_id")
        ctgl_ID_userID = mDs.Tables(0).Rows(0).Item("ctgl_created_u_id")
        ' Only the creator of the same-named template may overwrite it. Anyone else gets an error,
        ' and the dialog stays open so the name can be changed.
        If oUser.u_ID = ctgl_ID_userID Then
            If MyMsgBox(String.Format("Template name '{0}' already exists!\nOverwrite?", obData.ctgl_name.aValue), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                obData.ctgl_ID.aValue = ctgl_ID
                If obData.SaveData(False) Then
                    MyMsgBox("Template Overwritten!")
                    DialogResult = DialogResult.OK
                Else
                    MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
                End If
            End If
        Else
            MyMsgBox(String.Format("Template name '{0}' already exists!", obData.ctgl_name.aValue), MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' The selected record is read first, so its name, status and public flag are kept. Only
    ''' settings, description, type and, if confirmed, the image are replaced.
    ''' </summary>
    Private Sub UcConvertTemplates_Edit1_OnClickOverwrite(Template_Text As String, Template_EditValue As String) Handles UcConvertTemplates_Edit1.OnClickOverwrite
        ' Template_EditValue holds the ID of the chosen template. An empty value means nothing was
        ' picked.
        If IsDBNullOrNothingOrEmpty(Template_EditValue) Then
            MyMsgBox("No Template has been selected!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MyMsgBox(String.Format("Overwrite '{0}'?", Template_Text), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim obj = New obConvertTemplates_Settings(oUser)
            obj.ctgl_ID.aValue = Template_EditValue
            obj.ReadData()
            obj.SetMarker()
            obj.ctgl_settings.aValue = obData.ctgl_settings.aValue
            obj.ctgl_description.aValue = IsNull(UcConvertTemplates_Edit1.m_txt_ctgl_description, "")
            obj.ctgl_type.aValue = obData.ctgl_type.aValue
            If MyMsgBox("Overwrite image too?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim ms = New System.IO.MemoryStream()
                Dim bmpPhoto = New Bitmap(PictureEdit1.Image)
                bmpPhoto.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                Dim bmpBytes As Byte() = ms.ToArray()
                bmpPhoto.Dispose()
                ms.Dispose()
                obj.ctgl_image.aValue = bmpBytes
            End If

            If obj.SaveData(False) Then
                ' Copies the overwritten record's ID into obData so the caller can see which
                ' template was saved.
                obData.ctgl_ID.aValue = obj.ctgl_ID.aValue

                MyMsgBox("Template Overwritten!")
                DialogResult = DialogResult.OK
            Else
                MyMsgBox("Can't save (probably template name already exists!)", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the preview at full size in a modal viewer. Using disposes the viewer when it closes.
    ''' </summary>
    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        Using form As New MyTSpLibObj.frmViewBitmap(PictureEdit1.Image)
            form.ShowDialog(Me)
        End Using
    End Sub
End Class
