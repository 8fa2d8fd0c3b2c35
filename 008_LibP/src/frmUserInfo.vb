Option Explicit On

Imports System.Data.SqlClient
Imports LibMsg

Public Class frmUserInfo
#Region "Declarations"
    Private coUser As CUser
    Private m_id As String
    Private bForceExit As Boolean
    Private nr As Integer
    Private dgRightsNrRows As Integer = 0
    Private ds0 As New DataSet
    Private ds1 As New DataSet
    Private ds2 As New DataSet
    Private mprcUsers_ViewOne_Channels As String = "prcUsers_ViewOne_Channels"

#End Region

#Region "Constr dispose"

    ''' <summary>
    ''' InitializeComponent must run first, so the designer's controls exist before other code
    ''' touches them.
    ''' </summary>
    Public Sub New(ByVal _coUser As CUser)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The reference is kept as passed in; nothing here checks it for Nothing.
        Me.coUser = _coUser
        ' Add any initialization after the InitializeComponent() call.
    End Sub


#End Region

    ''' <summary>Shows the session user's row as CUser.GetUserData read it (read only).</summary>
    Private Sub frmUserInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtNume.Text = coUser.dbu_nume
        txtFullName.Text = coUser.dbu_functie
        cmbUserType.EditValue = CInt(coUser.dbu_isuser)
        cmbStatus.EditValue = CInt(coUser.dbu_status)
        chkRole.Checked = coUser.dbu_isrole = 1
        chkChange.Checked = coUser.dbu_change
        chkAuthApp.Checked = (coUser.Authentication And 1) <> 0
        chkAuthAD.Checked = (coUser.Authentication And 2) <> 0
        chkUseSkins.Checked = coUser.UUseSkins
        If coUser.has_birthdate Then txtBirthdate.EditValue = coUser.dbu_birthdate
        GridControl0.DataSource = RightsTable(ds0, False, coUser.dbu_acc, coUser.URights)
        GridControl1.DataSource = RightsTable(ds1, True, coUser.dbu_acc, coUser.URights)
        GridControl2.DataSource = RightsTable(ds2, True, coUser.dbu_acc2, coUser.URights2)
        FillChannels()
    End Sub

    ''' <summary>
    ''' One row per rights area, general ones (Rights) or per channel (Main / Secondary Rights): r0-r7
    ''' the user's own digits (4 decimal digits per area in cAcc, 8 base-3 digits, SELECT first: 0 no,
    ''' 1 yes, 2 inherit), i0-i7 the rights they come to (2 hex digits per area in cRights, SELECT bit 0),
    ''' as GetAreaAcc reads them.
    ''' </summary>
    Private Function RightsTable(ByVal ds As DataSet, ByVal bPerChannel As Boolean, ByVal cAcc As String, ByVal cRights As String) As DataTable
        Dim t As DataTable = ds.Tables.Add("Rights")
        t.Columns.Add("Area")
        For l As Integer = 0 To 15
            t.Columns.Add(If(l < 8, "r" & l, "i" & l - 8), GetType(Integer))
        Next
        For Each rItm As RightsList In coUser.RightsAreas
            If rItm.rghtMainSec <> bPerChannel Then Continue For
            Dim nAcc As Integer = CInt(Val(Mid(cAcc, 4 * rItm.rghtOrd - 3, 4)))
            Dim nRights As Integer = CInt(Val("&H" & Mid(cRights, 2 * rItm.rghtOrd - 1, 2) & "&"))
            Dim row As DataRow = t.Rows.Add(rItm.rghtNume)
            For l As Integer = 0 To 7
                row("r" & l) = (nAcc \ CInt(3 ^ (7 - l))) Mod 3
                row("i" & l) = (nRights >> l) And 1
            Next
        Next
        Return t
    End Function

    ''' <summary>
    ''' Channels access as the session computed it (0 all channels, 1 own list); the session's main and
    ''' secondary channels (CUser.IsChannelMain) and, under Channels, the others of tblChannels.
    ''' </summary>
    Private Sub FillChannels()
        chkChannels.EditValue = coUser.dbu_channels
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("SELECT ch_ID, ch_name FROM tblChannels ORDER BY ch_name", coUser.Conn)
            da.Fill(dt)
        End Using
        Dim trees As DevExpress.XtraTreeList.TreeList() = {TreeListC, TreeListM, TreeListS}
        For k As Integer = 0 To 2
            Dim t As New DataTable
            t.Columns.Add(trees(k).Columns(0).FieldName)
            t.Columns.Add("uc_ch_ID")
            For Each r As DataRow In dt.Rows
                If coUser.IsChannelMain(CStr(r("ch_ID"))) = k Then t.Rows.Add(r("ch_name"), r("ch_ID"))
            Next
            trees(k).DataSource = t
        Next
    End Sub

End Class
