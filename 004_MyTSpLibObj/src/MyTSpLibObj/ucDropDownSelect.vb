' Provides a drop-down picker: a popup editor hosts a grid whose rows come from a stored procedure
' run by Populate, plus an added boolean fSel column that records which rows are chosen. Populate
' reads the connection from the user object given to SetUser, and it skips the query when any
' required field name is empty. Clicks, the select-all/none labels, the extra-value label,
' SelectItemByID and the delete button all change fSel. GetSelectedItems then rebuilds the shared
' arSS list, and FormatEditValue turns its count into the editor text. When the popup closes,
' QueryResultValue writes that text and raises OnEditValueChanged if it differs from the previous
' text.
Imports DevExpress.Data
Imports MyTSpLibP
Imports MyLibUtils
Imports MyLibUtils.MyFunctions
Imports MyLibUtils.MyMsgBox

Namespace MyTSpLibObj
''' <summary>
''' One DataSet is reused across loads. The selection methods read mDS.Tables(0) and its fSel
''' column, so Populate must have loaded a table before they are called.
''' </summary>
Public Class ucDropDownSelect
    ''' <summary>
    ''' Raised by the label, delete-button, status-checkbox and popup-close handlers. SelectItemByID
    ''' and the single-select click path do not raise it directly.
    ''' </summary>
    Public Event OnEditValueChanged()

    Private oUser As CUser

    ''' <summary>
    ''' Reset at the start of each Populate, which also discards the fSel column; Populate re-adds
    ''' that column after filling.
    ''' </summary>
    Private mDS As New DataSet

    ''' <summary>
    ''' Shared list with two possible contents: SaveSelected fills it with raw ID values, while
    ''' GetSelectedItems fills it with clsObject4prop items. FormatEditValue casts the item to
    ''' clsObject4prop when exactly one is held, so GetSelectedItems must run after SaveSelected
    ''' before the text is formatted, as chkStatus_CheckedChanged does.
    ''' </summary>
    Private arSS As New ArrayList

    'grid columns fields
    Dim mfcolName As String = "fName"
    Dim mfcolNameCaption As String = "Name"               'caption
    Dim mfcolStatus As String = "fStatus"
    Dim mfcolID As String = "fID"
    Dim mfcolDefa As String = "fDefa"
    Dim mfcolExtra As String
    Dim mfcolExtraWidth As Integer  '75
    Dim mfcolExtraCaption As String   'caption
    Dim mfcolExtraVisible As Boolean

    Dim mfcolExtraBoolean As Boolean    'if extra is boolean --> use checkbox

    ''' <summary>
    ''' Name of the stored procedure; while it is empty, Populate does nothing.
    ''' </summary>
    Dim mProcedure As String = ""

    Public ExtraParameters As List(Of clsUcSelectExtraParameters) = New List(Of clsUcSelectExtraParameters)

    Private Enum enmImages
        CheckBlack = 0
        CheckGray = 1
        UncheckedBlack = 2
        UncheckedGray = 3
        Marker = 4
        Empty = 5
    End Enum

    ''' <summary>
    ''' Re-applies the field defaults after InitializeComponent. The extra column starts with no
    ''' field, width 75 and hidden.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'grid columns fields
        mfcolName = "fName"
        mfcolNameCaption = "Name"               'caption
        mfcolStatus = "fStatus"
        mfcolID = "fID"
        mfcolDefa = "fDefa"
        mfcolExtra = ""
        mfcolExtraWidth = 75
        mfcolExtraCaption = ""
        mfcolExtraVisible = False
    End Sub

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property Procedure() As String
        Get
            Return mProcedure
        End Get
        Set(ByVal Value As String)
            mProcedure = Value
        End Set
    End Property
    Public Overridable Sub Populate(Optional ByVal nStatus As String = "0")
        If mProcedure = "" OrElse _
            mfcolName = "" OrElse _
            mfcolStatus = "" OrElse _
            mfcolID = "" Then Exit Sub

        Dim ConnE As New SqlClient.SqlConnection
        Dim CmdE As New SqlClient.SqlCommand
        Dim DadE As New SqlClient.SqlDataAdapter

        ' Clears all tables, so any earlier fSel marks are lost; chkStatus_CheckedChanged saves
        ' and restores them around this call.
        mDS.Reset()

        Try
            ConnE.ConnectionString = oUser.mConnectString
            ConnE.Open()
            CmdE.CommandText = mProcedure
            CmdE.CommandType = CommandType.StoredProcedure
            CmdE.Connection = ConnE
            CmdE.CommandTimeout = oUser.ConnectionTimeout
            Dim prmStatus As New SqlClient.SqlParameter("@Status", SqlDbType.Int, 2, 1)
            prmStatus.Value = nStatus.ToString
            CmdE.Parameters.Add(prmStatus)

            Dim prmView As SqlClient.SqlParameter
            If ExtraParameters IsNot Nothing AndAlso ExtraParameters.Count > 0 Then
                For Each oEP In ExtraParameters
                    prmView = New SqlClient.SqlParameter(String.Format("@{0}", oEP.ExtraParameter_name), oEP.ExtraParameter_type)
                    prmView.Direction = ParameterDirection.Input
                    prmView.Value = oEP.ExtraParameter_value
                    CmdE.Parameters.Add(prmView)
                Next
            End If

            If DadE Is Nothing Then DadE = New SqlClient.SqlDataAdapter
            DadE.SelectCommand = CmdE
            DadE.Fill(mDS, "Tabela")

            ConnE.Close()

            ' Batches the column add and the rebind into one grid refresh; EndUpdate in the
            ' Finally block pairs with it.
            GridView1.BeginUpdate()
            'add the selection column to the result set
            If IsDatasetUsableAndTableIndex(mDS) Then
                ' fSel starts as DBNull in every row. The selection code reads it through IsNull
                ' with False as the default, so unmarked rows count as not selected.
                mDS.Tables(0).Columns.Add("fSel", Type.GetType("System.Boolean"))
            End If

            GridControl1.DataSource = mDS.Tables(0)

        Catch oExc As SqlClient.SqlException
            MyErrorBox(oExc)

        Finally
            GridView1.EndUpdate()

            ConnE.Dispose()
            CmdE.Dispose()
            DadE.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Setting a field name also rebinds the matching grid column. Populate and the selection code
    ''' read these names when building and reading rows.
    ''' </summary>
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolName() As String
        Get
            Return mfcolName
        End Get
        Set(ByVal Value As String)
            mfcolName = Value
            colName.FieldName = mfcolName
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolNameCaption() As String
        Get
            Return mfcolNameCaption
        End Get
        Set(ByVal Value As String)
            mfcolNameCaption = Value
            colName.Caption = Value
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolStatus() As String
        Get
            Return mfcolStatus
        End Get
        Set(ByVal Value As String)
            mfcolStatus = Value
            colStatus.FieldName = mfcolStatus
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolID() As String
        Get
            Return mfcolID
        End Get
        Set(ByVal Value As String)
            mfcolID = Value
            colID.FieldName = mfcolID
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolExtra() As String
        Get
            Return mfcolExtra
        End Get
        Set(ByVal Value As String)
            mfcolExtra = Value
            colExtra.FieldName = mfcolExtra
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolExtraWidth() As Integer
        Get
            Return mfcolExtraWidth
        End Get
        Set(ByVal Value As Integer)
            mfcolExtraWidth = Value
            ' The width change re-runs SetLayout so the name column absorbs the difference.
            colExtra.Width = Value
            SetLayout()
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolExtraCaption() As String
        Get
            Return mfcolExtraCaption
        End Get
        Set(ByVal Value As String)
            mfcolExtraCaption = Value
            colExtra.Caption = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies fcolExtraCaption into the extra-select label only at this moment, so set the caption
    ''' before turning this on. Showing puts the extra column at visible index 2; hiding removes
    ''' both the column and the label.
    ''' </summary>
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolExtraVisible() As Boolean
        Get
            Return mfcolExtraVisible
        End Get
        Set(ByVal Value As Boolean)
            mfcolExtraVisible = Value
            If Value = True Then
                colExtra.VisibleIndex = 2
                lblSelectExtra.Text = fcolExtraCaption
                lblSelectExtra.Visible = True
                SetLayout()
            Else
                colExtra.VisibleIndex = -1
                lblSelectExtra.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Switches the extra column between the richkExtraBoolean checkbox editor and the default
    ''' editor.
    ''' </summary>
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolExtraBoolean() As Boolean
        Get
            Return mfcolExtraBoolean
        End Get
        Set(ByVal Value As Boolean)
            mfcolExtraBoolean = Value
            If mfcolExtraBoolean = True Then
                colExtra.ColumnEdit = richkExtraBoolean
            Else
                colExtra.ColumnEdit = Nothing
            End If
        End Set
    End Property

    <System.ComponentModel.Category("ucSelectInit")>
    Public Property fcolDefa() As String
        Get
            Return mfcolDefa
        End Get
        Set(ByVal Value As String)
            mfcolDefa = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the grid column's own Visible flag rather than a field.
    ''' </summary>
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property ShowStatus() As Boolean
        Get
            Return colStatus.Visible
        End Get
        Set(ByVal Value As Boolean)
            colStatus.Visible = Value
            SetLayout()
            colStatus.Width = 50
        End Set
    End Property

    ''' <summary>
    ''' In single mode a click picks one row and closes the popup; in multiple mode only clicks in
    ''' the fSel column toggle rows. SetLayout also shows or hides the select-all/none labels.
    ''' </summary>
    Public Property MultipleSelect() As Boolean
        Get
            Return mMultipleSelect
        End Get
        Set(ByVal Value As Boolean)
            mMultipleSelect = Value
            SetLayout()
        End Set
    End Property

    ''' <summary>
    ''' Stores the reference only; nothing is loaded until Populate.
    ''' </summary>
    Public Sub SetUser(ByRef _oUser As CUser)
        oUser = _oUser
    End Sub
    ''' <summary>
    ''' Result of the last mouse-click hit test; reset to Nothing when the click misses a data row.
    ''' </summary>
    Private hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    <System.ComponentModel.Category("ucSelectInit")>
    Private mMultipleSelect As Boolean = True

    ''' <summary>
    ''' Shows or hides the status checkbox, which switches Populate between status 0 and 1.
    ''' </summary>
    Private _showSHdisabled As Boolean = True
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property ShowSHdisabled() As Boolean
        Get
            Return _showSHdisabled
        End Get
        Set(value As Boolean)
            _showSHdisabled = value

            chkStatus.Visible = _showSHdisabled
        End Set
    End Property
    ''' <summary>
    ''' The select-all/none labels appear only when the control is enabled and in multiple mode.
    ''' </summary>
    Private _enabled As Boolean = True
    <System.ComponentModel.Category("ucSelectInit")>
    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(value As Boolean)
            _enabled = value

            GridControl1.Enabled = _enabled
            chkStatus.Enabled = _enabled
            lblSelectAll.Visible = _enabled AndAlso mMultipleSelect
            lblSelectNone.Visible = _enabled AndAlso mMultipleSelect
        End Set
    End Property
    Public Property EnableAppearanceOddRow() As Boolean
        Get
            Return _enableAppearanceOddRow
        End Get
        Set(value As Boolean)
            _enableAppearanceOddRow = value
            GridView1.OptionsView.EnableAppearanceOddRow = value
        End Set
    End Property
    Private _enableAppearanceOddRow As Boolean
    Public Property EnableAppearanceEvenRow() As Boolean
        Get
            Return _enableAppearanceEvenRow
        End Get
        Set(value As Boolean)
            _enableAppearanceEvenRow = value
            GridView1.OptionsView.EnableAppearanceEvenRow = value
        End Set
    End Property
    Private _enableAppearanceEvenRow As Boolean
    Public Property [ToolTip]() As String
        Get
            Return _ToolTip
        End Get
        Set(value As String)
            _ToolTip = value
        End Set
    End Property
    Private _ToolTip As String = ""
    Public Property ShowToolTip() As Boolean
        Get
            Return _showToolTip
        End Get
        Set(value As Boolean)
            _showToolTip = value
        End Set
    End Property
    Private _showToolTip As Boolean

    ''' <summary>
    ''' Returns -1 when no usable table exists (never loaded, or loading failed), so callers can
    ''' tell that apart from an empty result of 0.
    ''' </summary>
    Public ReadOnly Property NumberOfRecords As Integer
        Get
            If MyFunctions.IsDatasetUsableAndTableIndex(mDS) Then
                Return mDS.Tables(0).Rows.Count
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Replaces the contents of arSS with the raw ID values of marked rows, so the selection
    ''' survives the reset in Populate.
    ''' </summary>
    Private Sub SaveSelected()
        arSS.Clear()
        For Each dtRow As DataRow In mDS.Tables(0).Rows
            If MyFunctions.IsNull(dtRow("fSel"), False) <> False Then
                arSS.Add(dtRow(fcolID))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Re-marks rows in the newly bound data by ID, converting each saved value to String for
    ''' LocateByValue. IDs missing from the new result (LocateByValue returns Int32.MinValue) are
    ''' simply not marked.
    ''' </summary>
    Private Sub RestoreSelected()
        Dim nID As String
        Dim nRow As Integer
        Dim drRow As DataRow
        For Each nID In arSS
            nRow = GridView1.LocateByValue(fcolID, nID)
            If nRow <> Int32.MinValue Then
                drRow = GridView1.GetDataRow(nRow)
                If Not IsDBNullOrNothing(drRow) Then
                    drRow("fSel") = True
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Negative row handles, which cover clicks outside data rows, are ignored. In multiple mode,
    ''' only a left click inside the fSel column flips that row. In single mode all rows are cleared
    ''' first, so the flip always yields True (IsNull gives False, then Not gives True), and the
    ''' popup then closes.
    ''' </summary>
    Private Sub GridControl1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GridControl1.MouseClick
        hitInfo = GridView1.CalcHitInfo(New Point(e.X, e.Y))
        If hitInfo.RowHandle < 0 Then
            hitInfo = Nothing
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If hitInfo.InRow Then
                If mMultipleSelect Then
                    If hitInfo.Column.FieldName = "fSel" Then
                        Dim drRow As DataRow = GridView1.GetDataRow(hitInfo.RowHandle)
                        If drRow IsNot Nothing Then
                            drRow("fSel") = Not MyFunctions.IsNull(drRow("fSel"), False)
                        End If
                    End If
                Else
                    Dim drRow As DataRow = GridView1.GetDataRow(hitInfo.RowHandle)
                    If drRow IsNot Nothing Then
                        SelectItems(False)

                        drRow("fSel") = Not MyFunctions.IsNull(drRow("fSel"), False)
                        ' Closing the popup leads to QueryResultValue, which rebuilds the
                        ' selection and updates the editor text.
                        PopupContainerEdit1.ClosePopup()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizes the columns to fill the grid, reserving 20 pixels and giving status 50. Example: a
    ''' grid width of 300 with status and extra (75) shown gives a name width of 300-20-50-75 = 155.
    ''' A result below 50 leaves the name width unchanged. With status hidden, the extra width is
    ''' subtracted whether or not the extra column is visible.
    ''' </summary>
    Private Sub SetLayout()
        lblSelectAll.Visible = mMultipleSelect
        lblSelectNone.Visible = mMultipleSelect

        Dim nWidthName As Integer
        Dim nWidthStatus As Integer = 50
        Dim nWidthExtra As Integer = fcolExtraWidth

        If colStatus.Visible Then
            colStatus.Width = nWidthStatus
            If colExtra.Visible Then
                colExtra.Width = nWidthExtra
                nWidthName = GridControl1.Width - 20 - nWidthStatus - nWidthExtra
                If nWidthName >= 50 Then colName.Width = nWidthName
            Else
                nWidthName = GridControl1.Width - 20 - nWidthStatus
                If nWidthName >= 50 Then colName.Width = nWidthName
            End If
        Else
            nWidthName = GridControl1.Width - 20 - nWidthExtra
            If nWidthName >= 50 Then colName.Width = nWidthName
        End If
    End Sub

    ''' <summary>
    ''' No items give "no items selected", one gives that item's propValue1, and more give text such
    ''' as "3 items selected". It needs arSS to hold clsObject4prop items, so call GetSelectedItems
    ''' first.
    ''' </summary>
    Private Function FormatEditValue() As String
        Dim editValue As String

        Select Case arSS.Count
            Case 0
                editValue = "no items selected"
            Case 1
                editValue = CType(arSS.Item(0), clsObject4prop).propValue1
            Case Else
                editValue = arSS.Count.ToString + " items selected"

        End Select

        Return editValue
    End Function

    ''' <summary>
    ''' Rebuilds arSS from the marked rows and returns that same list object, so later calls change
    ''' what a caller holds. Status must convert to Integer. The extra value is filled only while
    ''' the extra column is visible, otherwise it is an empty string. The name caption then reflects
    ''' the count: one row gives its propValue1 plus " is selected", and zero restores the
    ''' configured caption.
    ''' </summary>
    Public Function GetSelectedItems() As ArrayList
        arSS.Clear()
        Dim obj4p As clsObject4prop
        Dim objExtra As clsObject4prop
        For Each dtRow As DataRow In mDS.Tables(0).Rows
            If MyFunctions.IsNull(dtRow("fSel"), False) <> False Then
                If Not fcolExtraVisible Then
                    obj4p = New clsObject4prop(CType(dtRow(fcolID), String),
                                               CType(dtRow(fcolStatus), Integer),
                                               dtRow(fcolName),
                                               "")
                    arSS.Add(obj4p)
                Else
                    objExtra = New clsObject4prop(CType(dtRow(fcolID), String),
                                              CType(dtRow(fcolStatus), Integer),
                                              dtRow(fcolName),
                                              dtRow(fcolExtra))
                    arSS.Add(objExtra)
                End If
            End If
        Next

        Select Case arSS.Count
            Case 0
                colName.Caption = mfcolNameCaption
            Case 1
                colName.Caption = CType(arSS.Item(0), clsObject4prop).propValue1 & " is selected"
            Case Else
                colName.Caption = arSS.Count.ToString + " items selected"
        End Select

        Return arSS
    End Function

    ''' <summary>
    ''' Marks or clears every loaded row. It neither rebuilds arSS nor updates the editor text, so
    ''' callers follow it with GetSelectedItems.
    ''' </summary>
    Public Sub SelectItems(ByVal bAll As Boolean)
        For Each dtRow As DataRow In mDS.Tables(0).Rows
            dtRow("fSel") = bAll
        Next
    End Sub

    ''' <summary>
    ''' Adds the row with that ID to the current selection without clearing others, then always
    ''' refreshes arSS, the editor text and the tooltip. Returns True only when a matching row was
    ''' marked; it raises no OnEditValueChanged.
    ''' </summary>
    Public Function SelectItemByID(ByVal mID As String) As Boolean
        Dim result As Boolean = False

        Dim nRow As Integer = GridView1.LocateByValue(fcolID, mID)
        If nRow <> Int32.MinValue Then
            Dim drRow As DataRow = GridView1.GetDataRow(nRow)
            If Not IsDBNullOrNothing(drRow) Then
                drRow("fSel") = True
                result = True
            End If
        End If

        GetSelectedItems()
        Dim editValue As String = FormatEditValue()
        PopupContainerEdit1.EditValue = editValue

        ' With a ToolTip set, the tooltip shows the selection text, a blank line, then the ToolTip
        ' wrapped in <i> tags.
        If Not IsDBNullOrNothingOrEmpty([ToolTip]) Then
            PopupContainerEdit1.ToolTip = String.Format("{1}{0}{0}<i>{2}</i>", vbNewLine, editValue, [ToolTip])
        Else
            PopupContainerEdit1.ToolTip = editValue
        End If
        Return result
    End Function

    ''' <summary>
    ''' Keeps the editor as wide as the control and forces the control's height to the editor's
    ''' height.
    ''' </summary>
    Private Sub ucDropDownSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PopupContainerEdit1.Width = Me.Width
        Me.Height = PopupContainerEdit1.Height
    End Sub

    ''' <summary>
    ''' Rebuilds the selection, replaces the returned value with the formatted text, and raises
    ''' OnEditValueChanged only if that text differs from the incoming value. Selections of the same
    ''' size above one give the same text, e.g. "3 items selected", so swapping one row for another
    ''' raises nothing.
    ''' </summary>
    Private Sub PopupContainerEdit1_QueryResultValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles PopupContainerEdit1.QueryResultValue
        arSS = GetSelectedItems()
        Dim editValue As String = FormatEditValue()
        Dim bChange As Boolean = False

        'critica cu selectia de intreg --> double eventul de clic (PopupClosed)
        If e.Value <> editValue Then
            bChange = True
        End If

        e.Value = editValue

        If IsDBNullOrNothingOrEmpty([ToolTip]) Then
            PopupContainerEdit1.ToolTip = e.Value
        Else
            ' Unlike the other handlers, this tooltip format adds no <i> tags around ToolTip.
            PopupContainerEdit1.ToolTip = String.Format("{1}{0}{0}{2}", vbNewLine, e.Value, [ToolTip])
        End If

        If bChange Then RaiseEvent OnEditValueChanged()
    End Sub

    ''' <summary>
    ''' Does not update the editor text. That text changes when the popup closes, where
    ''' QueryResultValue may raise OnEditValueChanged again.
    ''' </summary>
    Private Sub lblSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSelectAll.Click
        Me.SelectItems(True)
        Me.GetSelectedItems()

        RaiseEvent OnEditValueChanged()
    End Sub


    Private Sub lblSelectNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSelectNone.Click
        Me.SelectItems(False)
        Me.GetSelectedItems()

        RaiseEvent OnEditValueChanged()
    End Sub

    ''' <summary>
    ''' Selects every row whose extra value equals that of the focused row, clearing all others
    ''' first, and does nothing when no data row is focused. The value is captured in oSt before the
    ''' loop because drRow is reused as the loop variable. It updates the editor text and tooltip
    ''' but raises no event.
    ''' </summary>
    Private Sub lblSelectExtra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSelectExtra.Click
        'selecting all ST items
        Dim drRow As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
        If drRow IsNot Nothing Then
            SelectItems(False)

            Dim oSt As Object = drRow(mfcolExtra)
            For Each drRow In mDS.Tables(0).Rows
                If drRow(mfcolExtra) = oSt Then
                    drRow("fSel") = True
                End If
            Next

            Me.GetSelectedItems()
            Dim editValue As String = FormatEditValue()
            PopupContainerEdit1.EditValue = editValue

            If IsDBNullOrNothingOrEmpty([ToolTip]) Then
                PopupContainerEdit1.ToolTip = editValue
            Else
                PopupContainerEdit1.ToolTip = String.Format("{1}{0}{0}<i>{2}</i>", vbNewLine, editValue, [ToolTip])
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads with status "1" when checked and "0" otherwise. SaveSelected must run before
    ''' Populate resets the data, and RestoreSelected after the new table is bound. GetSelectedItems
    ''' then puts clsObject4prop items back into arSS in place of the raw IDs.
    ''' </summary>
    Private Sub chkStatus_CheckedChanged(sender As Object, e As EventArgs) Handles chkStatus.CheckedChanged
        SaveSelected()
        Populate(If(chkStatus.Checked, "1", "0"))
        RestoreSelected()

        GetSelectedItems()

        RaiseEvent OnEditValueChanged()
    End Sub

    ''' <summary>
    ''' Orders marked rows first, then by name. The name column is looked up by the literal field
    ''' fName, so this assumes fcolName keeps that value. Focusing row 0 moves to the first row in
    ''' the new order, and any exception from that is ignored.
    ''' </summary>
    Public Sub SortBySelected()
        GridView1.ClearSorting()
        GridView1.Columns("fSel").SortOrder = ColumnSortOrder.Descending
        GridView1.Columns("fName").SortOrder = ColumnSortOrder.Ascending
        Try
            GridView1.FocusedRowHandle = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like SortBySelected with the extra column as a middle key: marked rows first, then
    ''' extra value, then name.
    ''' </summary>
    Public Sub SortByExtra()
        GridView1.ClearSorting()
        GridView1.Columns("fSel").SortOrder = ColumnSortOrder.Descending
        colExtra.SortOrder = ColumnSortOrder.Ascending
        GridView1.Columns("fName").SortOrder = ColumnSortOrder.Ascending
        Try
            GridView1.FocusedRowHandle = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only a button whose Tag is "delete" clears the selection; an untagged button compares as an
    ''' empty string and does nothing. After clearing, it refreshes the text and tooltip and raises
    ''' OnEditValueChanged.
    ''' </summary>
    Private Sub PopupContainerEdit1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles PopupContainerEdit1.ButtonClick
        If IsNull(e.Button.Tag, "") = "delete" Then
            SelectItems(False)

            GetSelectedItems()
            Dim editValue As String = FormatEditValue()
            PopupContainerEdit1.EditValue = editValue

            If IsDBNullOrNothingOrEmpty([ToolTip]) Then
                PopupContainerEdit1.ToolTip = editValue
            Else
                PopupContainerEdit1.ToolTip = String.Format("{1}{0}{0}<i>{2}</i>", vbNewLine, editValue, [ToolTip])
            End If

            RaiseEvent OnEditValueChanged()
        End If
    End Sub
End Class
End Namespace
