' Lets the user pick an .xls or .xlsx workbook, reads every sheet into a DataSet through
' ExcelDataReader, lists the sheets and shows the chosen sheet in GridControl_File. Fields
' declared by the host are linked to sheet columns. The host first calls Init_mDSfields, then
' AddField once per field. After that, opening a file or focusing a sheet fills mDSfilefields and
' auto-links fields by header name. The user can adjust links through the column header menu.
' GetFieldsNrCols copies the links into FieldsCollection, and ValidateColumns checks them.
' Throughout, a link is the column index stored as text in FieldFileNrCol, with "" meaning
' unlinked.
Imports System.IO
Imports Excel
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports MyLibUtils.MyFunctions

Partial Public Class ucOpenFileSetup

    ''' <summary>
    ''' Raised right after mDSfilefields is rebuilt, both when a file is opened and when a sheet is
    ''' selected.
    ''' </summary>
    Public Event NeedReadColumnsLink()
    ''' <summary>
    ''' Raised only when OpenFile returns True, after the sheet list has been bound.
    ''' </summary>
    Public Event FileOpened()
    ''' <summary>
    ''' Raised after the focused sheet has been bound to the file grid and its columns have been
    ''' matched to fields.
    ''' </summary>
    Public Event SelectSheetChanged()

    ''' <summary>
    ''' Holds one table with a "Sheets" column for the sheet table name and a "Sheet" column for its
    ''' zero-based index in mDSfromfile.Tables.
    ''' </summary>
    Private mDSsheets As DataSet

    Private isReadingFile As Boolean

    ''' <summary>
    ''' Holds the "Fields" table with one row per field added by AddField. Its FieldFileNrCol value
    ''' is the linked sheet column index as a string.
    ''' </summary>
    Public mDSfields As DataSet
    ''' <summary>
    ''' Holds the columns of the current sheet for the ricmbFieldsFile combo, starting with one
    ''' blank row.
    ''' </summary>
    Public mDSfilefields As DataSet
    ''' <summary>
    ''' Holds one DataTable per workbook sheet, in workbook order, each with an extra 1-based
    ''' "IDrow" column appended by OpenFile.
    ''' </summary>
    Public mDSfromfile As DataSet

    Public Sub New()

        ' Created before InitializeComponent so the collection exists from the start;
        ' Init_mDSfields later replaces it with an empty one.
        Me.FieldsCollection = New FieldsIBindingListRecords
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' First data row, counted from 1, that GridView_File_CustomDrawCell shows in normal colour;
    ''' earlier rows are drawn grey.
    ''' </summary>
    Public Property FirstRowToStart As Integer
        Get
            Return CType(txtFirstRow.Value, Integer)
        End Get
        Set(value As Integer)
            txtFirstRow.Value = value
        End Set
    End Property

    Private _SheetNr As Integer
    ''' <summary>
    ''' Zero-based index into mDSfromfile.Tables. It is set when a sheet row gains focus and is read
    ''' by cmdColHeaderInFirstRow_Click.
    ''' </summary>
    Public Property SheetNr As Integer
        Get
            Return Me._SheetNr
        End Get
        Set(value As Integer)
            Me._SheetNr = value
        End Set
    End Property

    Public Property FileFilter() As String
        Get
            Return UcOpenFile1.FileFilter
        End Get
        Set(ByVal Value As String)
            UcOpenFile1.FileFilter = Value
        End Set
    End Property

    Public Property FilterIndex() As Integer
        Get
            Return UcOpenFile1.FilterIndex
        End Get
        Set(ByVal Value As Integer)
            UcOpenFile1.FilterIndex = Value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return UcOpenFile1.FileName
        End Get
        Set(ByVal Value As String)
            UcOpenFile1.FileName = Value
        End Set
    End Property

    Public Property InitialDirectory() As String
        Get
            Return UcOpenFile1.InitialDirectory
        End Get
        Set(value As String)
            UcOpenFile1.InitialDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' OpenFile picks the reader by comparing this value with ".xls" and ".xlsx".
    ''' </summary>
    Public ReadOnly Property FileExtension As String
        Get
            Return UcOpenFile1.FileExtension
        End Get
    End Property

    Public Property Title() As String
        Get
            Return Me.UcOpenFile1.Title
        End Get
        Set(Value As String)
            Me.UcOpenFile1.Title = Value

        End Set
    End Property

    ''' <summary>
    ''' Releases the four DataSets this control creates when the control itself is disposed.
    ''' </summary>
    Private Sub ucOpenFileSetup_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        If Not Me.mDSfromfile Is Nothing Then
            Me.mDSfromfile.Dispose()
        End If

        If Not Me.mDSsheets Is Nothing Then
            Me.mDSsheets.Dispose()
        End If

        If Not Me.mDSfields Is Nothing Then
            Me.mDSfields.Dispose()
        End If

        If Not Me.mDSfilefields Is Nothing Then
            Me.mDSfilefields.Dispose()
        End If


    End Sub

    Private Sub ucOpenFileSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub InitData()

        mDSfromfile = New DataSet

    End Sub

    ''' <summary>
    ''' Must run before any AddField call, because it replaces both the Fields table and
    ''' FieldsCollection and so discards earlier fields.
    ''' </summary>
    Public Sub Init_mDSfields()

        Me.mDSfields = New DataSet
        Me.FieldsCollection = New FieldsIBindingListRecords
        Dim mDT As DataTable
        Dim mDC As DataColumn

        '---------------------------------------
        'Build table Fields
        '---------------------------------------
        mDT = New DataTable("Fields")

        'column FieldLocal
        mDC = New DataColumn("FieldLocal", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column FieldFieldField
        mDC = New DataColumn("FieldFieldField", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column FieldFileNrCol
        mDC = New DataColumn("FieldFileNrCol", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column FieldFileName
        mDC = New DataColumn("FieldFileName", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column OK
        mDC = New DataColumn("OK", Type.GetType("System.Boolean"))
        mDT.Columns.Add(mDC)

        'column Search
        mDC = New DataColumn("Search", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column Default
        mDC = New DataColumn("Default", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column Value
        mDC = New DataColumn("Value", Type.GetType("System.String"))
        ' Fields added without an explicit type take this value, and AddField's optional parameter
        ' uses the same default.
        mDC.DefaultValue = "alpha-numeric"
        mDT.Columns.Add(mDC)


        'column Mandatory
        mDC = New DataColumn("Mandatory", Type.GetType("System.Int32"))
        ' ValidateColumns treats a value of 1 as mandatory, so the default 0 makes a field
        ' optional.
        mDC.DefaultValue = 0
        mDT.Columns.Add(mDC)


        'add table to data set
        Me.mDSfields.Tables.Add(mDT)

        '------------------------------------------------
        'assign GridControl to DataSource
        Me.GridControlFields.DataSource = Me.mDSfields.Tables("Fields")


    End Sub

    ''' <summary>
    ''' The combo is detached before the new DataSet replaces the old one, and rebound to the new
    ''' view at the end.
    ''' </summary>
    Private Sub Init_mDSfilefields()

        ricmbFieldsFile.DataSource = Nothing

        'create table fields
        Me.mDSfilefields = New DataSet

        Dim mDT As DataTable
        Dim mDC As DataColumn

        '---------------------------------------
        'Build table Fields
        '---------------------------------------
        mDT = New DataTable("Fields")

        'column FieldFileNrCol
        mDC = New DataColumn("FieldFileNrCol", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)

        'column FieldFileName
        mDC = New DataColumn("FieldFileName", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)


        'column Used
        mDC = New DataColumn("Used", Type.GetType("System.Boolean"))
        mDT.Columns.Add(mDC)

        'add table to data set
        Me.mDSfilefields.Tables.Add(mDT)
        ' The first row is blank so the combo offers an empty choice. SelectSheet then appends one
        ' row per sheet column after it.
        Dim mDR As DataRow = Me.mDSfilefields.Tables("Fields").NewRow
        mDR("FieldFileNrCol") = ""
        mDR("FieldFileName") = ""
        mDR("Used") = False
        Me.mDSfilefields.Tables("Fields").Rows.Add(mDR)

        'assign GridControl to DataSource
        ricmbFieldsFile.DataSource = Me.mDSfilefields.Tables("Fields").DefaultView

    End Sub

    Private Sub InitData_Sheets()

        Me.GridControl_Sheets.DataSource = Nothing

        '================================================================

        Dim mDT As DataTable
        Dim mDC As DataColumn

        mDT = New DataTable
        mDC = New DataColumn("Sheets", Type.GetType("System.String"))
        mDT.Columns.Add(mDC)
        mDC = New DataColumn("Sheet", Type.GetType("System.Int32"))
        mDT.Columns.Add(mDC)

        Me.mDSsheets = New DataSet
        mDSsheets.Tables.Add(mDT)

    End Sub

    ''' <summary>
    ''' A file is opened only when the picker holds a name. FileOpened is raised only if the read
    ''' succeeds.
    ''' </summary>
    Private Sub UcOpenFile1_FileNameChanged() Handles UcOpenFile1.FileHasBeenSelected

        If Me.UcOpenFile1.HasFileName Then

            If Me.OpenFile(UcOpenFile1.FileName) Then
                'raise event
                RaiseEvent FileOpened()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets all per-file tables and then reads the workbook. Each sheet gets a row in mDSsheets
    ''' and an IDrow column, and the sheet list is bound last. It returns False for an unknown
    ''' extension, an empty read or any exception. The wait dialog is closed on every path.
    ''' </summary>
    Private Function OpenFile(ByVal mFile As String) As Boolean
        Try

            'create waitDialogBox
            MyWaitDialog.CreateWaitDialog("working...", "ReadFile")

            Me.isReadingFile = True

            '-----------------------------------------------
            'init data
            '-----------------------------------------------
            Me.InitData()

            'create table mDSfilefields
            Me.Init_mDSfilefields()

            'raise event
            RaiseEvent NeedReadColumnsLink()


            Me.InitData_Sheets()

            ' Starts at -1 so the first sheet gets index 0, matching its position in
            ' mDSfromfile.Tables.
            Dim mSheet As Integer = -1

            '------------------------------------------------
            'Clean GridControl
            Me.GridControl_File.DataSource = Nothing

            '-----------------------------------------------
            'Actualiza los datos
            '-----------------------------------------------
            Select Case Me.UcOpenFile1.FileExtension

                ' Legacy binary workbooks use the binary reader; ".xlsx" below uses the Open XML
                ' reader; any other extension ends the read.
                Case ".xls"

                    'Open FileStream to read the Excel file
                    Using stream As FileStream = File.Open(mFile, FileMode.Open, FileAccess.Read)

                        'Create The ExcelDataReader's Object
                        Using mExcelDataReader As Excel.IExcelDataReader = ExcelReaderFactory.CreateBinaryReader(stream)

                            'Add the information from the Excel File to the DataSet
                            Me.mDSfromfile = mExcelDataReader.AsDataSet

                            mExcelDataReader.Close()
                        End Using
                    End Using

                Case ".xlsx"

                    'Open FileStream to read the Excel file
                    Using stream As FileStream = File.Open(mFile, FileMode.Open, FileAccess.Read)

                        'Create The ExcelDataReader's Object
                        Using mExcelDataReader As Excel.IExcelDataReader = ExcelReaderFactory.CreateOpenXmlReader(stream)

                            'Add the information from the Excel File to the DataSet
                            Me.mDSfromfile = mExcelDataReader.AsDataSet

                            mExcelDataReader.Close()
                        End Using
                    End Using

                Case Else

                    ' The return value is set before leaving, and the Finally block still runs on
                    ' this early exit.
                    OpenFile = False
                    MyWaitDialog.CloseWaitDialog()
                    MyMsgBox.MyMsgBox("Unknown file type!", MsgBoxStyle.Critical)
                    Exit Function

            End Select

            '-----------------------------------------------------------
            'checked that dataset is not empty or null
            '-----------------------------------------------------------
            Me.GridControl_Sheets.DataSource = Nothing
            ' Sheet rows are added in the same order as the tables, so the "Sheet" value of each
            ' row is its table index. For example, a workbook with sheets A and B gives rows (A,0)
            ' and (B,1).
            If Not Me.mDSfromfile Is Nothing Then

                'add sheets' table names to table sheets
                For Each mDT As DataTable In mDSfromfile.Tables

                    Dim mDRsheet As DataRow = Me.mDSsheets.Tables(0).NewRow
                    mDRsheet("Sheets") = mDT.TableName
                    mSheet += 1
                    mDRsheet("Sheet") = mSheet
                    Me.mDSsheets.Tables(0).Rows.Add(mDRsheet)

                    'add IDrow column to table
                    Dim mDC As DataColumn = New DataColumn("IDrow", Type.GetType("System.Int64"))
                    ' The IDrow column is appended last, so it shows up in the file grid and as
                    ' the final entry SelectSheet adds to mDSfilefields.
                    mDT.Columns.Add(mDC)

                    ' Rows are numbered from 1: a sheet with three data rows gets IDrow values 1,
                    ' 2 and 3.
                    Dim mRowDex As Int64 = 0
                    For Each mDR As DataRow In mDT.Rows

                        mRowDex += 1
                        mDR("IDrow") = mRowDex

                    Next

                    'accept changes
                    mDT.AcceptChanges()

                Next

            Else

                ' Returns False when the reader produced no DataSet, and shows a plain message box
                ' instead of the MyMsgBox helper used elsewhere.
                OpenFile = False
                MyWaitDialog.CloseWaitDialog()
                MsgBox("File hasn't been read!", MsgBoxStyle.Critical)
                Exit Function

            End If

            '-----------------------------------------------------------
            Me.GridView_Sheets.FocusedRowHandle = -1
            ' Focus is cleared before the sheet list is bound. Sheet contents are loaded only
            ' through GridView_Sheets_FocusedRowChanged, never directly by OpenFile.
            Me.GridControl_Sheets.DataSource = Me.mDSsheets.Tables(0).DefaultView

            Me.GridView_Sheets.Focus()

            Return True

        Catch ex As Exception
            OpenFile = False
            MyMsgBox.MyErrorBox(ex, 0)
        Finally
            Me.isReadingFile = False
            MyWaitDialog.CloseWaitDialog()
        End Try


    End Function

    ''' <summary>
    ''' Binds the focused sheet's table to the file grid and rebuilds the grid columns from it. It
    ''' then records the sheet index and rematches fields through SelectSheet.
    ''' </summary>
    Private Sub GridView_Sheets_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView_Sheets.FocusedRowChanged

        Dim mDR As DataRow
        mDR = Me.GridView_Sheets.GetFocusedDataRow()

        If Not mDR Is Nothing Then

            ' The "Sheet" value is used as the index into mDSfromfile.Tables, which matches
            ' because OpenFile numbers sheets in table order.
            Me.GridControl_File.DataSource = Me.mDSfromfile.Tables.Item(mDR("Sheet"))          'item=sheet
            Me.GridView_File.PopulateColumns()

            Me.SheetNr = mDR("Sheet")

            Me.SelectSheet(mDR("Sheet"))        'item=sheet

            'Raise event
            RaiseEvent SelectSheetChanged()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the file-column list for the sheet and auto-links each field to the first column
    ''' whose lowercased name is one of its search terms. A field with no match keeps whatever link
    ''' it already had.
    ''' </summary>
    Private Sub SelectSheet(ByVal mSheet As Integer)

        Me.SheetNr = mSheet

        'create table mDSfilefields
        Me.Init_mDSfilefields()

        'raise event
        RaiseEvent NeedReadColumnsLink()

        Dim mDRfile As DataRow

        '-----------------------------------------------
        'reload mDSfilefields
        '-----------------------------------------------
        For i As Integer = 0 To Me.mDSfromfile.Tables(mSheet).Columns.Count - 1       'Item is sheet

            mDRfile = Me.mDSfilefields.Tables("Fields").NewRow
            mDRfile("FieldFileNrCol") = i.ToString
            mDRfile("FieldFileName") = Me.mDSfromfile.Tables(mSheet).Columns(i).ColumnName  'Item is sheet
            mDRfile("Used") = False
            Me.mDSfilefields.Tables("Fields").Rows.Add(mDRfile)
        Next

        '-----------------------------------------------
        'check for default columns
        '-----------------------------------------------
        Dim mDRpish As DataRow

        For Each mDRpish In Me.mDSfields.Tables("Fields").Rows

            For Each mDRfile In Me.mDSfilefields.Tables("Fields").Rows
                ' The search string must wrap each term in commas. For example, Search ",code,item
                ' code," matches a column named "Code" because ",code," is found. The first
                ' matching column wins.
                If mDRpish("Search").ToString.IndexOf(String.Format(",{0},", mDRfile("FieldFileName").ToString.ToLower)) <> -1 Then
                    mDRpish("FieldFileNrCol") = mDRfile("FieldFileNrCol")
                    Exit For
                End If
            Next

        Next

        'Update GridViewFieldsFile
        UpdateGridViewFileColumns()

        Try
            ' Forces a repaint so header captions and the grey rows reflect the new links.
            Me.GridView_File.Invalidate()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Repaints so that the rows before the new first row are greyed by CustomDrawCell.
    ''' </summary>
    Private Sub txtFirstRow_EditValueChanged(sender As Object, e As EventArgs) Handles txtFirstRow.EditValueChanged
        Try
            Me.GridView_File.Invalidate()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmdBestFitAllColumns_Click(sender As Object, e As EventArgs) Handles cmdBestFitAllColumns.Click
        Me.GridView_File.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Treats the values in the sheet's first data row as header names and rematches every field
    ''' against them. Unlike SelectSheet, it clears each field's link before searching.
    ''' </summary>
    Private Sub cmdColHeaderInFirstRow_Click(sender As Object, e As EventArgs) Handles cmdColHeaderInFirstRow.Click

        ' Returns without doing anything when no file has been read or SheetNr points past the
        ' last sheet.
        If Me.mDSfromfile Is Nothing OrElse Me.mDSfromfile.Tables.Count <= SheetNr Then Exit Sub

        If Me.mDSfromfile.Tables(SheetNr).Rows.Count > 0 Then

            Dim mDRcol As DataRow = Me.mDSfromfile.Tables(SheetNr).Rows(0)
            For Each mDR As DataRow In Me.mDSfields.Tables("Fields").Rows


                mDR("FieldFileNrCol") = ""
                For i As Integer = 0 To Me.mDSfromfile.Tables(SheetNr).Columns.Count - 1  'item is sheet

                    ' Blank header cells are skipped, since ",," could otherwise match an empty
                    ' term in a search list.
                    If IsStringNullNothingOrEmpty(mDRcol(i)) = True Then Continue For

                    ' Same comma-wrapped, lowercased match as in SelectSheet. For example, a
                    ' first-row cell "Price" links a field whose Search contains ",price," to that
                    ' cell's column index.
                    If mDR("Search").ToString.IndexOf(String.Format(",{0},", mDRcol(i).ToString.ToLower)) <> -1 Then
                        mDR("FieldFileNrCol") = i.ToString
                        Exit For
                    End If

                Next
            Next

            UpdateGridViewFileColumns()

            Try
                Me.GridView_File.Invalidate()
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Any edit in the fields grid, including a new link chosen in the combo, refreshes the file
    ''' grid headers.
    ''' </summary>
    Private Sub GridViewFields_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewFields.CellValueChanged

        UpdateGridViewFileColumns()

    End Sub

    ''' <summary>
    ''' Recomputes each file grid header from the Fields table. Every column starts as "Column{n}"
    ''' with 1-based n, plain and black. A column whose index equals some field's FieldFileNrCol
    ''' takes that field's name, bold red and Tag "x". When two fields point at one column, the
    ''' first field in table order names it.
    ''' </summary>
    Private Sub UpdateGridViewFileColumns()

        MyWaitDialog.CreateWaitDialog("working...", "Setup Colums")

        Try


            For i As Integer = 0 To Me.GridView_File.Columns.Count - 1

                Me.GridView_File.Columns(i).Tag = Nothing
                Me.GridView_File.Columns(i).AppearanceHeader.Font = New Font(Me.GridView_File.Columns(i).AppearanceHeader.Font, FontStyle.Regular)
                Me.GridView_File.Columns(i).AppearanceHeader.ForeColor = Color.Black
                ' A column at index 0 gets the caption "Column1" until a field is linked to it.
                Me.GridView_File.Columns(i).Caption = String.Format("Column{0}", i + 1)

                For Each mDR As DataRow In Me.mDSfields.Tables(0).Rows

                    If mDR("FieldFileNrCol") = i.ToString Then
                        Me.GridView_File.Columns(i).Caption = mDR("FieldLocal")

                        Me.GridView_File.Columns(i).Tag = "x"
                        Me.GridView_File.Columns(i).AppearanceHeader.Font = New Font(Me.GridView_File.Columns(i).AppearanceHeader.Font, FontStyle.Bold)
                        Me.GridView_File.Columns(i).AppearanceHeader.ForeColor = Color.Red

                        Exit For

                    End If

                Next

            Next

        Catch ex As Exception

            MyMsgBox.MyErrorBox(ex, 0)

        Finally

            MyWaitDialog.CloseWaitDialog()

        End Try

    End Sub

    Private Sub GridView_File_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView_File.CustomDrawCell

        ' txtFirstRow is 1-based while row handles start at 0. For example, a value of 3 greys
        ' handles 0 and 1.
        If e.RowHandle < Me.txtFirstRow.Value - 1 Then
            e.Appearance.ForeColor = Color.LightGray
        End If

    End Sub

    ''' <summary>
    ''' Replaces the column header menu with one check item per field, followed by a separate "none"
    ''' item. Each item carries the clicked column in its Tag so OnExtraMenuClick knows which column
    ''' was chosen.
    ''' </summary>
    Private Sub GridView_File_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView_File.PopupMenuShowing

        'show menu items when click on a column header
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then

            Dim mColMenu As GridViewColumnMenu = e.Menu

            'clear from col menu
            mColMenu.Items.Clear()

            If Not mColMenu.Column Is Nothing Then

                Dim mMenuItems As DevExpress.Utils.Menu.DXMenuCheckItem
                For Each mDR As DataRow In Me.mDSfields.Tables(0).Rows

                    ' An item is checked when its field is linked to any column, not only to the
                    ' column that was clicked.
                    If mDR("FieldFileNrCol").ToString.Trim = "" Then
                        mMenuItems = New DevExpress.Utils.Menu.DXMenuCheckItem(mDR("FieldLocal").ToString.Trim, False, Nothing, AddressOf OnExtraMenuClick)
                    Else
                        mMenuItems = New DevExpress.Utils.Menu.DXMenuCheckItem(mDR("FieldLocal").ToString.Trim, True, Nothing, AddressOf OnExtraMenuClick)
                    End If

                    mMenuItems.Tag = mColMenu.Column
                    ' Add this item to the Items collection.
                    mColMenu.Items.Add(mMenuItems)

                Next


                Dim mMenuEmpty As DevExpress.Utils.Menu.DXMenuItem = New DevExpress.Utils.Menu.DXMenuItem("none", AddressOf OnExtraMenuClick)
                mMenuEmpty.Tag = mColMenu.Column
                mMenuEmpty.BeginGroup = True
                mColMenu.Items.Add(mMenuEmpty)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles every item of the column header menu. Public because the menu items are given this
    ''' sub as their click delegate. Links are matched by the column's AbsoluteIndex as text.
    ''' </summary>
    Public Sub OnExtraMenuClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim mMenuItems As DevExpress.Utils.Menu.DXMenuItem
        mMenuItems = CType(sender, DevExpress.Utils.Menu.DXMenuItem)

        If Not CType(mMenuItems.Tag, DevExpress.XtraGrid.Columns.GridColumn) Is Nothing Then

            ' "none" unlinks every field currently tied to the clicked column and links nothing
            ' new.
            If mMenuItems.Caption = "none" Then
                For Each mDR As DataRow In Me.mDSfields.Tables(0).Rows

                    If mDR("FieldFileNrCol") = CType(mMenuItems.Tag, DevExpress.XtraGrid.Columns.GridColumn).AbsoluteIndex.ToString Then
                        mDR("FieldFileNrCol") = ""
                    End If
                Next
            Else

                'clear FieldFileNrCol from Pish field
                For Each mDR As DataRow In Me.mDSfields.Tables(0).Rows

                    If mDR("FieldFileNrCol") = CType(mMenuItems.Tag, DevExpress.XtraGrid.Columns.GridColumn).AbsoluteIndex.ToString Then
                        mDR("FieldFileNrCol") = ""
                    End If

                Next

                'assign FieldFileNrCol number to default pish field
                For Each mDR As DataRow In Me.mDSfields.Tables(0).Rows

                    ' The item caption is the trimmed field name, so the field is found by
                    ' comparing trimmed names. The first field with that name is linked.
                    If mDR("FieldLocal").ToString.Trim = mMenuItems.Caption Then
                        mDR("FieldFileNrCol") = CType(mMenuItems.Tag, DevExpress.XtraGrid.Columns.GridColumn).AbsoluteIndex.ToString
                        Exit For
                    End If

                Next

            End If

            UpdateGridViewFileColumns()

        End If

    End Sub
    ''' <summary>
    ''' Appends a field to both the Fields table and FieldsCollection; GetFieldsNrCols relies on the
    ''' two staying in step. The field starts unlinked, with ColumnNr -1 in the collection. Search
    ''' is lowercased so that matching against lowercased column names ignores case.
    ''' </summary>
    Public Sub AddField(ByVal pFieldLocal As String, ByVal pSearch As String, pMandatory As Integer, Optional ByVal pValueType As String = "alpha-numeric", Optional pFieldFieldField As String = "")


        Dim mDR As DataRow = Me.mDSfields.Tables("Fields").NewRow()
        mDR("FieldLocal") = pFieldLocal
        mDR("FieldFieldField") = pFieldFieldField
        mDR("FieldFileNrCol") = ""
        mDR("FieldFileName") = ""
        mDR("OK") = False
        mDR("Search") = pSearch.ToLower
        mDR("Value") = pValueType
        mDR("Mandatory") = pMandatory

        Me.mDSfields.Tables("Fields").Rows.Add(mDR)

        Me.FieldsCollection.Add(New FieldsIBindingListRecord(Me.FieldsCollection, mDR("FieldLocal"), -1, mDR("FieldFieldField")))

    End Sub

    ''' <summary>
    ''' Copies each field's link from the Fields table into FieldsCollection. A field gets its
    ''' column index, or -1 when unlinked. Grid updates are suspended while the shared view is
    ''' filtered one name at a time.
    ''' </summary>
    Public Sub GetFieldsNrCols()


        Me.GridControlFields.BeginUpdate()
        Me.GridViewFields.BeginUpdate()

        Try

            For i As Integer = 0 To Me.FieldsCollection.Count - 1

                ' Single quotes in the name are doubled so the filter literal stays intact.
                ' FieldsCollection and the Fields table are filled together in AddField, so every
                ' name should have a row; if not, DefaultView(0) throws and the error is shown
                ' below.
                Me.mDSfields.Tables("Fields").DefaultView.RowFilter = String.Format("FieldLocal = '{0}'", Me.FieldsCollection.Item(i).Name.Replace("'", "''"))
                If Me.mDSfields.Tables("Fields").DefaultView(0)("FieldFileNrCol").ToString.Trim <> "" Then
                    ' Val turns the stored text into a number, e.g. "4" becomes 4.
                    Me.FieldsCollection.Item(i).ColumnNr = Val(Me.mDSfields.Tables("Fields").DefaultView(0)("FieldFileNrCol"))
                Else
                    Me.FieldsCollection.Item(i).ColumnNr = -1
                End If
            Next

        Catch ex As Exception
            MyMsgBox.MyErrorBox(ex, 0)
        Finally
            ' The filter is cleared in Finally so the fields grid shows all rows again even after
            ' an error.
            Me.mDSfields.Tables("Fields").DefaultView.RowFilter = ""
            Me.GridControlFields.EndUpdate()
            Me.GridViewFields.EndUpdate()
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only when a file is chosen, every field with Mandatory = 1 is linked and at
    ''' least one field is linked. It shows a message for the first failing rule, checking fields in
    ''' table order.
    ''' </summary>
    Public Function ValidateColumns() As Boolean

        If Not Me.UcOpenFile1.HasFileName Then
            ValidateColumns = False
            MyMsgBox.MyMsgBox("No File has been selected!", MsgBoxStyle.Critical)
            Exit Function
        End If

        Dim Counter As Integer

        For Each mDR As DataRow In Me.mDSfields.Tables("Fields").Rows
            ' Counts linked fields; a table with no links fails after the loop even if no field is
            ' mandatory.
            If Not IsStringNullNothingOrEmpty(mDR("FieldFileNrCol")) Then
                Counter += 1
            End If

            If (mDR("Mandatory") = 1) AndAlso IsStringNullNothingOrEmpty(mDR("FieldFileNrCol")) Then
                MyMsgBox.MyMsgBox(String.Format("You must choose field for <{0}>!", mDR("FieldLocal").ToString.Trim), MsgBoxStyle.Critical)
                ValidateColumns = False
                Exit Function
            End If

        Next


        If Counter = 0 Then
            MyMsgBox.MyMsgBox("No Fields Linked!", MsgBoxStyle.Critical)
            ValidateColumns = False
            Exit Function
        End If

        ValidateColumns = True
    End Function

End Class
