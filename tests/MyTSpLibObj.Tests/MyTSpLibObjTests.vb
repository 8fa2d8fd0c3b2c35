Imports MyTSpLibObj
Imports Xunit

''' <summary>The jobs of 004 that examples/MyTSpLibObj.Example hosts: the data-set viewer and the spot special types.</summary>
Public Class MyTSpLibObjTests

    <Fact>
    Public Sub frmViewDataset_lists_each_table_and_shows_the_one_chosen()
        ' One data set with two tables: the special types table, whose table name is Table1 as the
        ' combo shows, and Channels.
        Dim ds As New DataSet
        ds.Tables.Add(SpotSpecialTypesDataTable())
        Dim channels = ds.Tables.Add("Channels")
        channels.Columns.Add("fName")
        channels.Rows.Add("Demo TV")
        Using f As New frmViewDataset(ds)
            f.Show()
            Dim cmb = CType(f.Controls.Find("cmbTables", True).Single(), DevExpress.XtraEditors.ImageComboBoxEdit)
            Dim grid = CType(f.Controls.Find("GridControl1", True).Single(), DevExpress.XtraGrid.GridControl)
            ' The combo lists the tables in data set order, and the grid starts on the first one.
            Assert.Equal({"Table1", "Channels"}, cmb.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Select(Function(i) i.Description).ToArray())
            Assert.Same(ds.Tables(0), grid.DataSource)
            ' Choosing index 1 rebinds the grid to the Channels table.
            cmb.SelectedIndex = 1
            Assert.Same(channels, grid.DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub SpotSpecialTypesDataTable_gives_the_three_types_with_their_short_names_and_images()
        Dim t = SpotSpecialTypesDataTable()
        ' Ids run 0 to 2, with short names "", "Alc" and "JN". The first row's imgIndex of -1
        ' means no image.
        Assert.Equal({0, 1, 2}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id"))).ToArray())
        Assert.Equal({"", "Alc", "JN"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("numeshort"))).ToArray())
        Assert.Equal(-1, CInt(t.Rows(0)("imgIndex")))
    End Sub

    <Fact>
    Public Sub ucSelect01_gives_the_Name_column_the_popup_width_the_shown_columns_leave()
        Dim uc As New ucSelect01
        ' GridColumn_Name is non-public, so it is read through reflection.
        Dim nameColumn = CType(GetType(ucSelect01).GetProperty("GridColumn_Name", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(uc), DevExpress.XtraGrid.Columns.GridColumn)
        ' The Extra column (75) is hidden: Status 35 and a 33 px scroll bar share the popup with Name.
        uc.PopupFormWidth = 400
        ' 400 − 35 − 33 = 332.
        Assert.Equal(332, nameColumn.Width)
    End Sub

End Class
