''' <summary>
''' A conversion / import template (ConvertTemplatesSettings): its fields as GenProperty, read and
''' saved through the web API (003 forConvertTemplatesSettings). ctgl_settings holds the column
''' mapping table (mDTsettings) as Field=Value pairs: ctgl_settings_get writes it, ctgl_settings_table reads it.
''' </summary>
Public Class obConvertTemplates_Settings
    Public oUser As MyTSpLibP.CUser
    Private ReadOnly arGenProp As New ArrayList

    Public ctgl_ID As New GenProperty("ctgl_ID", 0, False)
    Public ctgl_name As New GenProperty("ctgl_name", "", True)
    Public ctgl_description As New GenProperty("ctgl_description", "", True)
    Public ctgl_type As New GenProperty("ctgl_type", 0, True)
    Public ctgl_settings As New GenProperty("ctgl_settings", "", True)
    Public ctgl_image As New GenProperty("ctgl_image", Nothing, True)
    Public ctgl_public As New GenProperty("ctgl_public", 0, True)
    Public ctgl_status As New GenProperty("ctgl_status", 0, True)
    Public ctgl_defa As New GenProperty("ctgl_defa", False, True)
    Public ctgl_created_u_id As New GenProperty("ctgl_created_u_id", 0, False)
    Public ctgl_created_by As New GenProperty("ctgl_created_by", "", False)
    Public ctgl_created_at As New GenProperty("ctgl_created_at", Now, False)
    Public ctgl_updated_u_id As New GenProperty("ctgl_updated_u_id", 0, False)
    Public ctgl_updated_by As New GenProperty("ctgl_updated_by", "", False)
    Public ctgl_updated_at As New GenProperty("ctgl_updated_at", Now, False)

    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)
        oUser = _oUser
        arGenProp.AddRange({ctgl_ID, ctgl_name, ctgl_description, ctgl_type, ctgl_settings, ctgl_image, ctgl_public, ctgl_status, ctgl_defa,
                            ctgl_created_u_id, ctgl_created_by, ctgl_created_at, ctgl_updated_u_id, ctgl_updated_by, ctgl_updated_at})
    End Sub

    ''' <summary>Reads the template ctgl_ID holds; returns the records found (0 or 1).</summary>
    Public Function ReadData() As Integer
        Dim r = DBConnectorMsSQL.forObData.ReadData_API(oUser.mAPIroot, "ConvertTemplatesSettings", CInt(ctgl_ID.aValue))
        Dim ds = TryCast(r.Result, DataSet)
        If r.hasError OrElse Not Functii.IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then Return 0
        Dim row = ds.Tables(0).Rows(0)
        For Each g As GenProperty In arGenProp
            If row.Table.Columns.Contains(g.Name) Then g.aValue = row(g.Name)
        Next
        If ctgl_image.aValue IsNot Nothing AndAlso TypeOf ctgl_image.aValue Is String Then
            ctgl_image.aValue = If(CStr(ctgl_image.aValue) = "", Nothing, Convert.FromBase64String(CStr(ctgl_image.aValue)))
        End If
        SetMarker()
        Return 1
    End Function

    ''' <summary>Inserts (m_AddNew) or updates the template; the new id goes to ctgl_ID.</summary>
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean
        If Functii.IsDBNullOrNothingOrEmpty(ctgl_name.aValue) Then Return False
        Dim o As New MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings With {
            .ctgl_ID = CInt(ctgl_ID.aValue), .ctgl_name = CStr(ctgl_name.aValue), .ctgl_description = CStr(Functii.IsNull(ctgl_description.aValue, "")),
            .ctgl_type = CInt(ctgl_type.aValue), .ctgl_public = CInt(ctgl_public.aValue), .ctgl_status = CInt(ctgl_status.aValue),
            .ctgl_defa = If(CBool(Functii.IsNull(ctgl_defa.aValue, False)), 1, 0),
            .ctgl_image = If(TypeOf ctgl_image.aValue Is Byte(), Convert.ToBase64String(CType(ctgl_image.aValue, Byte())), ""),
            .ctgl_settings = CStr(Functii.IsNull(ctgl_settings.aValue, "")),
            .ctgl_created_u_id = CInt(Functii.IsNull(ctgl_created_u_id.aValue, oUser.u_ID)), .ctgl_updated_u_id = CInt(oUser.u_ID)}
        Dim r = DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplates_Settings_InsertUpdate_API(oUser.mAPIroot, "ConvertTemplatesSettings", m_AddNew, o)
        If r.hasError Then Return False
        Dim saved = TryCast(r.Result, MyTSpAPInetFobjects.ConvertTemplatesSettings.clsConvertTemplatesSettings)
        If saved IsNot Nothing Then ctgl_ID.aValue = saved.ctgl_ID
        SetMarker()
        Return True
    End Function

    Public Sub SetMarker()
        For Each g As GenProperty In arGenProp
            g.SetMarker()
        Next
    End Sub

    Public Sub EmptyRec()
        For Each g As GenProperty In arGenProp
            g.SetDefaVal()
        Next
        SetMarker()
    End Sub

    ''' <summary>
    ''' The mapping table as the template keeps it: "Field=Value" pairs of its row joined by "|"
    ''' (no quotes, which the web API's replies do not carry inside a text field), empty fields left out.
    ''' </summary>
    Public Function ctgl_settings_get(ByVal dt As DataTable) As String
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""
        Dim parts As New List(Of String)
        For Each c As DataColumn In dt.Columns
            Dim v = dt.Rows(0)(c)
            If v IsNot DBNull.Value AndAlso v IsNot Nothing AndAlso v.ToString <> "" Then parts.Add(c.ColumnName & "=" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join("|", parts)
    End Function

    ''' <summary>The template's mapping: a fresh settings table with the saved values (Nothing without settings).</summary>
    Public Function ctgl_settings_table() As DataTable
        If Functii.IsDBNullOrNothingOrEmpty(ctgl_settings.aValue) Then Return Nothing
        Dim dt = FunctiiConvertMediaPlan.Init_mDTsettings_ConvertToList()
        For Each part In CStr(ctgl_settings.aValue).Split("|"c)
            Dim eq = part.IndexOf("="c)
            If eq <= 0 Then Continue For
            Dim name = part.Substring(0, eq)
            If dt.Columns.Contains(name) Then dt.Rows(0)(name) = Convert.ChangeType(part.Substring(eq + 1), dt.Columns(name).DataType, Globalization.CultureInfo.InvariantCulture)
        Next
        Return dt
    End Function
End Class

''' <summary>The template look-ups the template screens share.</summary>
Public Module ConvertTemplatesSettingsFunctions

    ''' <summary>The templates with this name (ctgl_id, ctgl_created_u_id), leaving out the template exceptID ("" none).</summary>
    Public Function ConvertTemplatesSettings_CheckName(ByVal oUser As MyTSpLibP.CUser, ByVal ctgl_name As String, ByVal exceptID As String) As DataSet
        Dim r = DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplatesSettings_CheckName_API(oUser.mAPIroot, Uri.EscapeDataString(ctgl_name))
        Dim ds = TryCast(r.Result, DataSet)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return ds
        ds.Tables(0).AcceptChanges()
        If exceptID <> "" Then
            For Each row In ds.Tables(0).Select(String.Format("ctgl_id = {0}", CInt(exceptID)))
                row.Delete()
            Next
            ds.Tables(0).AcceptChanges()
        End If
        Return ds
    End Function

End Module
