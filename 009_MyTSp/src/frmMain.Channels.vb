Imports ObdeRo

''' <summary>
''' The main form's Channels menu: the channel editor (ucChannels) in add mode, or in edit mode for a channel
''' picked with the selection control (ucSelect01 over prcChannels_ForSelect); media groups added
''' (frmMediaAdd) or picked (frmMediaSelect) and edited (ucMedia).
''' </summary>
Partial Class frmMain
    Private Sub frmMain_AddChannelsMenu(sender As Object, e As EventArgs) Handles Me.Load
        Dim mnu As New ToolStripMenuItem("&Channels")
        mnu.DropDownItems.Add("&New channel", Nothing, Sub() OpenEditor("New channel", New ucChannels(True, 0, False)))
        mnu.DropDownItems.Add("&Edit channel...", Nothing, Sub() EditPicked("prcChannels_ForSelect", " Select Channel", Function(id) New ucChannels(False, id, False)))
        mnu.DropDownItems.Add("New &media group", Nothing, Sub()
                                                                Using f As New frmMediaAdd()
                                                                    f.ShowDialog(Me)
                                                                End Using
                                                            End Sub)
        mnu.DropDownItems.Add("Edit media &group...", Nothing, Sub() EditPicked("prcMedia_ForSelect", " Select Media Group", Function(id) New ucMedia(False, id, False)))
        MenuMain.Items.Insert(MenuMain.Items.IndexOf(mnuScreens) + 1, mnu)
    End Sub

    ''' <summary>Picks a record with frmMediaSelect's selection control over the procedure, then edits it.</summary>
    Private Sub EditPicked(ByVal procedure As String, ByVal caption As String, ByVal editor As Func(Of Integer, Control))
        Using f As New frmMediaSelect()
            f.Text = caption
            f.UcSelectMediaGroup.Procedure = procedure
            If f.ShowDialog(Me) <> DialogResult.OK OrElse IsDBNull(f.m_id) Then Return
            OpenEditor(caption.Replace("Select", "Edit").Trim(), editor(CInt(f.m_id)))
        End Using
    End Sub

    ''' <summary>Shows an editor control (ucChannels, ucMedia, ucUser) in an MDI child that closes with the editor's OnClose.</summary>
    Friend Function OpenEditor(ByVal caption As String, ByVal editor As Control) As Form
        Dim f As New DevExpress.XtraEditors.XtraForm() With {.Text = caption, .MdiParent = Me, .Size = New Size(760, 420)}
        editor.Dock = DockStyle.Fill
        f.Controls.Add(editor)
        Dim onClose = Sub(bAddNew As Boolean, mNewId As Integer, bCancel As Boolean) f.Close()
        If TypeOf editor Is ucChannels Then AddHandler CType(editor, ucChannels).OnClose, onClose
        If TypeOf editor Is ucMedia Then AddHandler CType(editor, ucMedia).OnClose, onClose
        If TypeOf editor Is ucUser Then AddHandler CType(editor, ucUser).OnClose, onClose
        f.Show()
        Return f
    End Function
End Class
