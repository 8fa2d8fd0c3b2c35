''' <summary>
''' Hosts a ucConvertTemplates_Editor, created on load and docked to fill the form, and closes the
''' form whenever the editor raises OnClose.
''' </summary>
Public Class frmConvertTemplates_Grid
    Friend WithEvents ucControl As MyTSp.ucConvertTemplates_Editor
    Private Sub frmConvertTemplates_Grid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ucControl = New ucConvertTemplates_Editor(True, 0, 0, False)
        ucControl.Dock = DockStyle.Fill
        Me.Controls.Add(ucControl)

    End Sub

    ''' <summary>
    ''' All three event arguments are ignored, so the form closes the same way on cancel or save.
    ''' </summary>
    Private Sub ucControl_OnClose(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean) Handles ucControl.OnClose
        Me.Close()
    End Sub
End Class
