' Creates one channel record per line of the multi-line text editor, storing each line's text
' uppercased as the name with no parent id. Import shows a progress wait dialog, tallies saves
' that succeed and fail, and reports the counts. The wait dialog closes in Finally, even on error.
Imports DevExpress.XtraEditors
Imports MyLibUtils.MyMsgBox

Public Class frmChannelsImport

    Private Sub frmChannelsImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        If IsDBNullOrNothingOrEmpty(txtChannels.EditValue) Then
            MyMsgBox("No channels!", MsgBoxStyle.Critical)
            Exit Sub
        End If


        Try
            CreateWaitDialog("working...", "Import Channels", True)
            Dim sTx As String
            Dim nErrors As Integer = 0
            Dim nOKs As Integer = 0
            Dim sErrors As String = ""
            Dim nCrr As Integer = 0
            Dim nTotal As Integer = txtChannels.Lines.Length
            For Each sTx In txtChannels.Lines
                nCrr += 1
                SetProgressWaitDialog((nCrr * 100) / nTotal)
                sTx = sTx.ToUpper


                ' Each line gets a fresh record object, so no field values carry over from the
                ' previous line.
                Dim oChannel As New obChannels(MainModule.oUser)

                oChannel.EmptyRec()
                oChannel.ch_name.aValue = sTx
                oChannel.ch_m_id.aValue = Nothing

                If oChannel.SaveData(True) Then
                    nOKs += 1
                Else
                    nErrors += 1
                    ' Failed names build a "; "-separated list for the summary message.
                    sErrors += $"{sTx}; "
                End If
            Next

            If nErrors > 0 Then
                MyMsgBox($"Imported: {nOKs}{vbNewLine}Not imported: {nErrors}: {sErrors}")
            Else
                MyMsgBox($"Imported: {nOKs}")
            End If
            ' OK is set even when some lines failed; an exception skips this, leaving DialogResult
            ' unset.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MyErrorBox(ex, 0)

        Finally
            CloseWaitDialog()
        End Try

    End Sub
End Class
