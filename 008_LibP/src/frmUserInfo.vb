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

    Private Sub frmUserInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
