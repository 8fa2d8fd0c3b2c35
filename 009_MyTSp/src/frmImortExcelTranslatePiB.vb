''' <summary>
''' Lets the user write, for each position-in-break value found in the file, the value to import
''' instead (a combination of 1, 2, 3, p, u, a); OK hands the translations back.
''' </summary>
Public Class frmImortExcelTranslatePiB
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows cannot be added or deleted, so the grid holds exactly the keys that were passed in.
    ''' </summary>
    Private ReadOnly mGrid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
    Private ReadOnly mTable As New DataTable

    ''' <summary>The file's values (keys) with the values to import instead.</summary>
    Public ReadOnly Property dicPositionInBreak As New Dictionary(Of String, String)

    Public Sub New(ByVal dic As Dictionary(Of String, String))
        Text = " Translate Position in Break"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(460, 380)
        ' "In file" is read-only because its text is written back unchanged as the dictionary key.
        mTable.Columns.Add("In file", GetType(String)).ReadOnly = True
        mTable.Columns.Add("Import as", GetType(String))
        For Each kv In dic
            ' The first suggestion is the passed value if CheckPiB accepts it. Otherwise it is the
            ' file's own value if that passes, or empty.
            mTable.Rows.Add(kv.Key, If(FunctiiConvertMediaPlan.CheckPiB(kv.Value), kv.Value, If(FunctiiConvertMediaPlan.CheckPiB(kv.Key), kv.Key, "")))
        Next
        mGrid.DataSource = mTable
        mGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        Dim cmdOK As New Button With {.Text = "OK", .Name = "cmdOK"}
        ' OK has no DialogResult of its own, so the form stays open until the handler has checked
        ' every row.
        AddHandler cmdOK.Click, AddressOf cmdOK_Click
        buttons.Controls.AddRange({cmdCancel, cmdOK})
        Controls.Add(mGrid)
        Controls.Add(New Label With {.Dock = DockStyle.Top, .Height = 36, .Text = "Allowed: a combination of 1, 2, 3, p (penultimate), u (last), a (any); leave empty to import none."})
        Controls.Add(buttons)
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs)
        ' EndEdit commits the cell still being typed, so its text is in mTable before the rows are
        ' read.
        mGrid.EndEdit()
        dicPositionInBreak.Clear()
        For Each r As DataRow In mTable.Rows
            Dim v = Functii.IsNull(r(1), "").ToString.Trim
            ' An empty value passes without a check and means import none. Any other value must
            ' pass CheckPiB, and the first that fails shows the message and leaves the dialog
            ' open.
            If v <> "" AndAlso Not FunctiiConvertMediaPlan.CheckPiB(v) Then
                MyLibUtils.MyMsgBox.MyMsgBox(String.Format("'{0}' is not a position in break.", v), MsgBoxStyle.Exclamation)
                Return
            End If
            ' The keys came from a dictionary, so each row sets its own entry.
            dicPositionInBreak(r(0).ToString) = v
        Next
        DialogResult = DialogResult.OK
    End Sub
End Class
