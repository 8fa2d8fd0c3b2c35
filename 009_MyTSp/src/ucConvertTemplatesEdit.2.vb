''' <summary>
''' The save step of a template (frmConvertTemplates_Save): Save as a new template, or Overwrite one
''' of the user's templates of the same type picked in the list; descriptions of the user's
''' templates are offered while typing.
''' </summary>
Partial Public Class ucConvertTemplates_Edit

    Public Event OnClickSave()
    Public Event OnClickOverwrite(ByVal Template_Text As String, ByVal Template_EditValue As String)

    Private WithEvents cmbOverwrite As ComboBox
    Private WithEvents cmdSaveNew As Button
    Private WithEvents cmdOverwrite As Button
    Private lblOverwrite As Label
    Private mShowImages As Boolean

    ''' <summary>The template's layout: 0 grid, 1 list.</summary>
    Public Property m_cmb_ctgl_Type As Integer
    ''' <summary>The layout is the one of the file the template maps (it is not chosen here).</summary>
    Public Property m_cmb_ctgl_Type_ReadOnly As Boolean = True

    Public Property isReadOnly As Boolean
        Get
            Return [ReadOnly]
        End Get
        Set(value As Boolean)
            [ReadOnly] = value
        End Set
    End Property

    Public Property SaveVisible As Boolean
        Get
            Return cmdSaveNew IsNot Nothing AndAlso cmdSaveNew.Visible
        End Get
        Set(value As Boolean)
            ShowSaveButtons()
            cmdSaveNew.Visible = value
        End Set
    End Property

    Public Property OverwriteVisible As Boolean
        Get
            Return cmdOverwrite IsNot Nothing AndAlso cmdOverwrite.Visible
        End Get
        Set(value As Boolean)
            ShowSaveButtons()
            cmdOverwrite.Visible = value
            cmbOverwrite.Visible = value
            lblOverwrite.Visible = value
        End Set
    End Property

    Public Property SaveButtonText As String
        Get
            Return If(cmdSaveNew Is Nothing, "", cmdSaveNew.Text)
        End Get
        Set(value As String)
            ShowSaveButtons()
            cmdSaveNew.Text = value
        End Set
    End Property

    ''' <summary>Whether the user has the template previews shown (layout setting ConvertTemplates / ShowImages).</summary>
    Public ReadOnly Property ShowImages As Boolean
        Get
            Return mShowImages
        End Get
    End Property

    ''' <summary>The user's templates (and the public ones) of a layout, from the web API.</summary>
    Private Shared Function UserTemplates(ByVal oUser As MyTSpLibP.CUser, ByVal ctgl_type As Integer) As DataTable
        Dim r = DBConnectorMsSQL.forConvertTemplatesSettings.ConvertTemplatesSettings_View_API(oUser.mAPIroot, CInt(oUser.u_ID), 1, 0)
        Dim ds = TryCast(r.Result, DataSet)
        If Not Functii.IsDatasetUsableAndTableIndex(ds, 0) Then Return New DataTable
        Dim t = ds.Tables(0)
        t.AcceptChanges()
        If ctgl_type >= 0 Then t.DefaultView.RowFilter = String.Format("ctgl_type = {0}", ctgl_type)
        Return t.DefaultView.ToTable()
    End Function

    Public Sub PopulateDescriptionTokens(ByVal oUser As MyTSpLibP.CUser)
        Dim src As New AutoCompleteStringCollection
        For Each r As DataRow In UserTemplates(oUser, -1).Rows
            If Not Functii.IsDBNullOrNothingOrEmpty(r("ctgl_description")) Then src.Add(r("ctgl_description").ToString)
        Next
        txt_ctgl_description.AutoCompleteCustomSource = src
        txt_ctgl_description.AutoCompleteSource = AutoCompleteSource.CustomSource
        txt_ctgl_description.AutoCompleteMode = AutoCompleteMode.SuggestAppend
    End Sub

    ''' <summary>Lists the user's own templates of the type for Overwrite, with sel picked.</summary>
    Public Sub PopulateTemplates(ByVal oUser As MyTSpLibP.CUser, ByVal sel As String, ByVal ctgl_type As Integer)
        ShowSaveButtons()
        Dim t = UserTemplates(oUser, ctgl_type)
        t.DefaultView.RowFilter = String.Format("ctgl_created_u_id = {0}", oUser.u_ID)
        cmbOverwrite.DisplayMember = "ctgl_name"
        cmbOverwrite.ValueMember = "ctgl_ID"
        cmbOverwrite.DataSource = t.DefaultView
        cmbOverwrite.SelectedIndex = -1
        ' By the id's text: the web API's table holds it as Int64, which an Integer never equals.
        If Not String.IsNullOrEmpty(sel) Then cmbOverwrite.SelectedIndex = t.DefaultView.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("ctgl_ID").ToString = sel)
    End Sub

    Public Sub TShowImages_ReadSettings()
        Dim v As String = ""
        MyTSpLibObj.Utils.ModuleUtils.LayoutRead(oUser, "ConvertTemplates", "ShowImages", oUser.u_ID, v)
        mShowImages = Functii.IsNull(v, "").ToString.ToLower = "true"
    End Sub

    Private Sub ShowSaveButtons()
        If cmbOverwrite IsNot Nothing Then Return
        Dim p As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .Name = "pnlSave"}
        cmdSaveNew = New Button With {.Text = "Save as new", .Name = "cmdSaveNew", .AutoSize = True}
        cmdOverwrite = New Button With {.Text = "Overwrite", .Name = "cmdOverwrite", .AutoSize = True}
        cmbOverwrite = New ComboBox With {.Name = "cmbOverwrite", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
        lblOverwrite = New Label With {.Text = "or overwrite:", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
        p.Controls.AddRange({cmdSaveNew, lblOverwrite, cmbOverwrite, cmdOverwrite})
        Controls.Add(p)
    End Sub

    Private Sub cmdSaveNew_Click(sender As Object, e As EventArgs) Handles cmdSaveNew.Click
        RaiseEvent OnClickSave()
    End Sub

    Private Sub cmdOverwrite_Click(sender As Object, e As EventArgs) Handles cmdOverwrite.Click
        RaiseEvent OnClickOverwrite(cmbOverwrite.Text, If(cmbOverwrite.SelectedValue Is Nothing, "", cmbOverwrite.SelectedValue.ToString))
    End Sub
End Class
