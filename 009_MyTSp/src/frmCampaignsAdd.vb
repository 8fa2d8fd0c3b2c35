''' <summary>
''' Shows a ucCampaign editor in add-new mode filling the form, then turns its OnClose event into
''' the form's result. On Load the editor is built with id 0, not read-only, and given mCyId. When
''' it closes, the form detaches and disposes it and sets DialogResult: OK with NewID set only when
''' not cancelled and a nonzero id came back, otherwise Cancel.
''' </summary>
Public Class frmCampaignsAdd

    Private _NewID As Integer = 0

    Private ucEdit As ucCampaign
    Private mCyId As Integer = 0

    Public Property NewID() As Integer
        Get
            Return _NewID
        End Get

        Set(ByVal value As Integer)
            _NewID = value
        End Set
    End Property

    ''' <summary>
    ''' mCyId must be set here, before Load, because EnterEdit passes it to the editor.
    ''' </summary>
    Public Sub New(ByVal _mCyId As Integer)
        Me.InitializeComponent()
        mCyId = _mCyId
    End Sub

    Private Sub frmCampaignsAdd_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.EnterEdit(True, 0, False)
    End Sub

    Private Sub EnterEdit(ByVal _mAddNew As Boolean, ByVal _mId As Integer, ByVal _mReadonly As Boolean)

        Me.ucEdit = New ucCampaign(_mAddNew, _mId, _mReadonly, mCyId)
        AddHandler ucEdit.OnClose, AddressOf ucEdit_OnClose
        ucEdit.Dock = DockStyle.Fill
        Me.Controls.Add(ucEdit)

    End Sub

    Private Sub ucEdit_OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
        RemoveHandler ucEdit.OnClose, AddressOf Me.ucEdit_OnClose

        Me.Controls.Clear()
        ucEdit.Dispose()

        If Not bCancel Then
            ' A zero id is handled like a cancel, so callers only see OK with a real id.
            If (Not mNewId = 0) Then
                Me.NewID = mNewId

                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                Me.NewID = 0

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Else

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

End Class
