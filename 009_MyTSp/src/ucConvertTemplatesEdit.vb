' Provides an editor control for a convert template's name, description, public choice, status,
' default flag and ID. Callers read and write each editor through the pass-through properties in
' the region below. ReadOnly locks the editors, and HideExtraFields collapses the status, default
' and ID rows. On load outside the designer, the status combo is filled with its two choices and
' set to Active.
Imports DevExpress.XtraLayout

Public Class ucConvertTemplates_Edit


    Private mReadOnly As Boolean
    ''' <summary>
    ''' Locks name and description and disables the public, status and default editors; the ID
    ''' editor is not touched by this flag.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return mReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mReadOnly = Value
            txt_ctgl_name.ReadOnly = mReadOnly
            txt_ctgl_description.ReadOnly = mReadOnly
            rg_ctgl_Public.Enabled = Not mReadOnly
            cmb_ctgl_Status.Enabled = Not mReadOnly
            ts_ctgl_Defa.Enabled = Not mReadOnly


        End Set
    End Property

    Private _HideExtraFields As Boolean
    ''' <summary>
    ''' True collapses the status, default and ID rows and one spacer to Never, leaving name,
    ''' description and public visible; False restores all four with Always.
    ''' </summary>
    Public Property HideExtraFields() As Boolean
        Get
            Return _HideExtraFields
        End Get
        Set(ByVal value As Boolean)


            _HideExtraFields = value
            If _HideExtraFields Then
                LayoutControlItem_Status.Visibility = Utils.LayoutVisibility.Never
                EmptySpaceItemToHide.Visibility = Utils.LayoutVisibility.Never
                LayoutControlItem_Defa.Visibility = Utils.LayoutVisibility.Never
                LayoutControlItem_ID.Visibility = Utils.LayoutVisibility.Never

            Else
                LayoutControlItem_Status.Visibility = Utils.LayoutVisibility.Always
                EmptySpaceItemToHide.Visibility = Utils.LayoutVisibility.Always
                LayoutControlItem_Defa.Visibility = Utils.LayoutVisibility.Always
                LayoutControlItem_ID.Visibility = Utils.LayoutVisibility.Always

            End If

        End Set
    End Property

#Region "Codes to access Form's Fields"
    ''' <summary>
    ''' Each accessor works directly on the editor's EditValue; when it is Nothing, VB conversion
    ''' yields Nothing for String, 0 for Integer and False for Boolean.
    ''' </summary>
    Public Property m_txtID() As String
        Get
            Return txtID.EditValue
        End Get
        Set(ByVal value As String)
            txtID.EditValue = value
        End Set
    End Property

    Public Property m_txtID_tooltip() As String
        Get
            Return txtID.ToolTip
        End Get
        Set(ByVal value As String)
            txtID.ToolTip = value
        End Set
    End Property

    Public Property m_txt_ctgl_name() As String
        Get
            Return txt_ctgl_name.EditValue
        End Get
        Set(ByVal value As String)
            txt_ctgl_name.EditValue = value
        End Set
    End Property

    Public Property m_txt_ctgl_description() As String
        Get
            Return txt_ctgl_description.EditValue
        End Get
        Set(ByVal value As String)
            txt_ctgl_description.EditValue = value
        End Set
    End Property

    Public Property m_rg_ctgl_Public() As Integer
        Get
            Return rg_ctgl_Public.EditValue
        End Get
        Set(ByVal value As Integer)
            rg_ctgl_Public.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' Carries the chosen item's value: 0 for Active, 1 for Disabled, as added in PopulateCombos.
    ''' </summary>
    Public Property m_cmb_ctgl_Status() As Integer
        Get
            Return cmb_ctgl_Status.EditValue
        End Get
        Set(ByVal value As Integer)
            cmb_ctgl_Status.EditValue = value
        End Set
    End Property

    Public Property m_ts_ctgl_Defa() As Boolean
        Get
            Return ts_ctgl_Defa.EditValue
        End Get
        Set(ByVal value As Boolean)
            ts_ctgl_Defa.EditValue = value
        End Set
    End Property

#End Region

    Private Sub ucConvertTemplates_Edit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skipped at design time so the designer does not run the population code.
        If Not Me.DesignMode Then
            PopulateCombos()

        End If


    End Sub

    Private Sub PopulateCombos()

        ' Clearing first keeps a repeated call from duplicating the two items; -1 as the third
        ' argument means the items carry no image.
        cmb_ctgl_Status.Properties.Items.Clear()
        cmb_ctgl_Status.Properties.Items.Add("Active", 0, -1)
        cmb_ctgl_Status.Properties.Items.Add("Disabled", 1, -1)
        ' Selects Active, so a status assigned before Load is replaced by this reset.
        cmb_ctgl_Status.SelectedIndex = 0

    End Sub
End Class
