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
    End Sub

End Class
