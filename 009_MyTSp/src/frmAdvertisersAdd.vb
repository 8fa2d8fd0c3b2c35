' Hosts an advertiser editor control in add mode for the id passed to the constructor. It turns
' the control's close event into the dialog result and exposes the created record's id through
' NewID.
Imports MyTSpLibP
Imports MyTSpLibObj
Imports MyTSpAPInetFobjects

Public Class frmAdvertisersAdd
    Private ucEdit As ucAdvertiser
    Dim mCyId As Integer = 0
    Public Property NewID As Integer = 0
    Public Sub New(ByVal _mCyId As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mCyId = _mCyId
    End Sub
    Private Sub frmAdvertisersAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Add mode with id 0 and editable, since this form only creates records.
        EnterEdit(True, 0, False)
    End Sub
    Private Sub EnterEdit(_mAddNew As Boolean, _mId As Integer, _mReadonly As Boolean)
        ucEdit = New ucAdvertiser(_mAddNew, _mId, _mReadonly, mCyId)
        AddHandler ucEdit.OnClose, AddressOf ucEdit_OnClose
        ucEdit.Dock = DockStyle.Fill
        Me.Controls.Add(ucEdit)
    End Sub
    Private Sub ucEdit_OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
        ' Unhook and remove the control before disposing so nothing refers to it afterwards.
        RemoveHandler ucEdit.OnClose, AddressOf ucEdit_OnClose
        Me.Controls.Clear()
        ucEdit.Dispose()

        ' Only a non-cancelled close with a nonzero id gives OK; for example, mNewId 42 sets NewID
        ' to 42, while 0 gives Cancel.
        If bCancel = False Then
            If mNewId <> 0 Then
                NewID = mNewId
                Me.DialogResult = DialogResult.OK
            Else
                NewID = 0
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
