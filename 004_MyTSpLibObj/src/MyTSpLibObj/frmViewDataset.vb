' Lets the user browse a DataSet one table at a time in a grid. The constructor lists every table
' in a combo box and stores each table's position as the item value. Choosing an item binds that
' table to the grid. Two buttons open a print preview and clear filters.
Namespace MyTSpLibObj
Public Class frmViewDataset
    Private mDS As DataSet

    Private Sub frmViewDataset_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Public Sub New(_mDS As DataSet)
        InitializeComponent()

        mDS = _mDS

        Dim mTableName As String
        ' Starts at -1 so the first increment gives 0, matching positions in mDS.Tables.
        Dim indx As Integer = -1
        For Each dtable As DataTable In mDS.Tables
            indx += 1
            If Not dtable.TableName Is Nothing AndAlso dtable.TableName <> "" Then
                mTableName = dtable.TableName
            Else
                mTableName = String.Format("Table {0}", indx)
            End If

            ' Unnamed tables get a label such as "Table 2", and the index is kept as the item
            ' value.
            cmbTables.Properties.Items.Add(mTableName, indx, -1)
        Next
        cmbTables.SelectedIndex = 0
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        GridView1.ShowPrintPreview()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Clears both the bound table's view filter and the grid's own filter.
        CType(GridControl1.DataSource, DataTable).DefaultView.RowFilter = ""
        GridView1.ActiveFilter.Clear()

    End Sub

    Private Sub cmbTables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTables.SelectedIndexChanged
        ' EditValue holds the stored index rather than the display name.
        Dim tblIndx As Integer = CInt(cmbTables.EditValue)

        GridControl1.DataSource = mDS.Tables(tblIndx)
        GridView1.PopulateColumns(mDS.Tables(tblIndx))

    End Sub


End Class
End Namespace
