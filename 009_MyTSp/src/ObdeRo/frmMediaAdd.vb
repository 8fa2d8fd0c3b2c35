' Hosts a ucMedia editor in add-new mode that fills the form, and turns its OnClose event into the
' dialog result. The load handler builds the control, then ucEdit_OnClose removes it and sets
' DialogResult, with NewID carrying the new record's id only on OK.
Imports MyTSp
Imports ObdeRoLibObj
Namespace Global.ObdeRo
Public Class frmMediaAdd
    Private _NewID As Integer = 0
    Public Property NewID As Integer
        Get
            Return _NewID
        End Get
        Set(value As Integer)
            _NewID = value
        End Set
    End Property
    Private Sub frmMediaAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Passing Nothing for the Integer and Boolean parameters gives 0 and False, so the editor
        ' opens with no id and is editable.
        EnterEdit(True, Nothing, Nothing)
    End Sub
    Private ucEdit As ucMedia

    Private Sub EnterEdit(_mAddNew As Boolean, _mId As Integer, _mReadonly As Boolean)

        ucEdit = New ucMedia(_mAddNew, _mId, _mReadonly)
        AddHandler ucEdit.OnClose, AddressOf ucEdit_OnClose
        ucEdit.Dock = DockStyle.Fill
        Controls.Add(ucEdit)
    End Sub

    Private Sub ucEdit_OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean)
        ' Detach and remove the control before disposing it, so a disposed control is neither
        ' handled nor left on the form.
        RemoveHandler ucEdit.OnClose, AddressOf ucEdit_OnClose
        Controls.Clear()
        ucEdit.Dispose()
        If Not bCancel Then
            ' A save that returns id 0 still counts as a cancel, and NewID is reset to 0.
            If Not (mNewId = 0) Then
                NewID = mNewId
                DialogResult = DialogResult.OK
            Else
                NewID = 0
                DialogResult = DialogResult.Cancel
            End If
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
End Namespace
