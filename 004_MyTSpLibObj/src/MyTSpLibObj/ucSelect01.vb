' Wraps a DevExpress grid lookup editor as a selector whose rows come from a stored procedure
' named in Procedure. Populate fills the "Tabela" table in mDS and binds its DefaultView to the
' editor, using fcolID as the value column and fcolName as the display column. Editor buttons are
' found by Tag: 1 reloads the list, 2 switches between the active list (status 0) and the disabled
' list (status 1), 3 clears the value and 4 raises OnAddClick. The EditValue setter, the Select*
' helpers and the button handler all filter or reload that same table, and oUser must be set
' before any database call.
Imports DevExpress.XtraEditors.Controls
Imports MyTSpLibP
Imports System.ComponentModel

Namespace MyTSpLibObj
Public Class ucSelect01
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Global Variables"
    ''' <summary>
    ''' Re-raised from the inner editor's EditValueChanged, with this control as the sender.
    ''' </summary>
    Event EditValueChanged(sender As Object, e As System.EventArgs)
    ''' <summary>
    ''' Raised only by the button tagged 4; the control adds no row by itself.
    ''' </summary>
    Event OnAddClick(ByVal sender As Object)

    ''' <summary>
    ''' Holds the single table "Tabela" that Populate rebuilds; its DefaultView is the editor's
    ''' DataSource, so any RowFilter set here also filters the dropdown.
    ''' </summary>
    Friend mDS As New DataSet 'tab ext databases toate tabelele proc asoc
    ''' <summary>
    ''' Created on the first Populate and reused afterwards, with a new SelectCommand on each call.
    ''' </summary>
    Friend mDA As System.Data.SqlClient.SqlDataAdapter
    Private mfcolName As String = "fName" 'retine numele coloanei ce trebuie afisata (<> fName in cazul bazei mActive)
    Private mfcolNameCaption As String
    Private mfcolStatus As String = "fStatus"
    Private mfcolID As String = "fID" 'retine denumirea tabelei din baza mActive
    Private mfcolDefa As String = "fDefa"
    Private mfcolExtra As String
    Private mfcolExtraWidth As Integer
    Private mfcolExtraCaption As String
    Private mfcolExtraVisible As Boolean
    Private mProcedure As String
    Private mPopupFormWidth As Integer
    ''' <summary>
    ''' Width in pixels kept free for the popup's vertical scrollbar when the Name column width is
    ''' computed.
    ''' </summary>
    Private mScrollbarWidth As Integer = 33

    ''' <summary>
    ''' Supplies the connection string, command timeout and user ID for every query, so it must be
    ''' assigned before Populate or SelectDefaultValueForChannel runs.
    ''' </summary>
    Public oUser As CUser
    Private _ForUser As Boolean = False
    Private _ForCompany As Integer = 0
    Private _addButtonVisible As Boolean = False
    Private _showAllEnabled As Boolean = True
#End Region

    ''' <summary>
    ''' Resets the column names and captions to their defaults; designer-set properties are applied
    ''' after this constructor.
    ''' </summary>
    Sub New()
        InitializeComponent() 'on top of Sub New it will add a line: InitializeComponent()
        Me.Size = GridLookUpEdit1.Size 'to see correct sizes in designer
        mfcolName = "fName"
        mfcolNameCaption = "Name"
        mfcolStatus = "fStatus"
        mfcolID = "fID"
        mfcolDefa = "fDefa"
        mfcolExtra = ""
        mfcolExtraWidth = 75
        mfcolExtraCaption = ""
        mfcolExtraVisible = False
        mPopupFormWidth = 0
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Setting a value checks it against the loaded rows and, when needed, loads the disabled list
    ''' or clears the value, so the editor never keeps an ID that neither list contains.
    ''' </summary>
    <Bindable(True), Category("ucSelectProperties")>
    Public Property EditValue() As Object
        Get
            Return GridLookUpEdit1.EditValue
        End Get
        Set(ByVal value As Object)
            GridLookUpEdit1.EditValue = value
            'If not Design mode and value is not Null then check if value dropped in Disabled items.
            If Not Me.DesignMode AndAlso value IsNot Nothing Then
                ' Suspends redrawing of the grid view while the list may be reloaded; the Finally
                ' block always releases it.
                GridLookUpEdit1.Properties.View.BeginUpdate()
                'First search value in enabled ones
                Try
                    ' Filters the current list to the single row whose ID column equals the value.
                    mDS.Tables("Tabela").DefaultView.RowFilter = String.Format("{0} = '{1}'", mfcolID, value)
                    'if doesn t exist, we search in Disabled ones
                    If mDS.Tables("Tabela").DefaultView.Count = 0 Then
                        ' Not in the current list, so the disabled list is loaded and the filter
                        ' applied again. Populate resets the dataset, which drops the previous
                        ' filter.
                        Populate("1")
                    End If
                    mDS.Tables("Tabela").DefaultView.RowFilter = String.Format("{0} = '{1}'", mfcolID, value)
                    'if doesn t exist, we reset value to null, such as the correct id to be stored in database 
                    If mDS.Tables("Tabela").DefaultView.Count = 0 Then
                        ' Missing from both lists: the active list is restored and the value
                        ' becomes Nothing. Any exception in this block is caught and the value is
                        ' still assigned below.
                        Populate("0")
                        value = Nothing
                    End If
                    ' Clears the filter so the dropdown shows every loaded row again.
                    mDS.Tables("Tabela").DefaultView.RowFilter = ""
                Catch ex As Exception
                Finally
                    GridLookUpEdit1.Properties.View.EndUpdate()
                End Try
            End If
            ' Assigned again after any Populate call, so the editor holds the final value against
            ' the current list, or Nothing when the ID was not found.
            GridLookUpEdit1.EditValue = value
            GridLookUpEdit1.Refresh()
        End Set
    End Property

    Public ReadOnly Property DisplayText() As Object
        Get
            Return GridLookUpEdit1.Text
        End Get
    End Property

    ''' <summary>
    ''' Read-only also disables every editor button, so a locked control can neither reload the list
    ''' nor switch lists, clear the value or raise OnAddClick.
    ''' </summary>
    <Bindable(True), Category("ucSelectProperties")>
Public Property IsReadOnly() As Boolean
        Get
            Return GridLookUpEdit1.Properties.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            GridLookUpEdit1.Properties.ReadOnly = value
            For Each eb As EditorButton In GridLookUpEdit1.Properties.Buttons
                eb.Enabled = Not value
            Next
            If GridLookUpEdit1.Properties.ReadOnly Then
                GridLookUpEdit1.ForeColor = Color.DarkGray
            Else
                GridLookUpEdit1.ForeColor = Color.Black
            End If
        End Set
    End Property

    <Category("ucSelectProperties")>
Public Property ForUser() As Boolean
        Get
            Return _ForUser
        End Get
        Set(ByVal value As Boolean)
            _ForUser = value
        End Set
    End Property

    <Category("ucSelectProperties")>
Public Property ForCompany() As Integer
        Get
            Return _ForCompany
        End Get
        Set(ByVal value As Integer)
            _ForCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Derived from the image on the button tagged 2, which Populate sets only when the disabled
    ''' list (status 1) is loaded; 1 means disabled rows are shown and 0 means active rows.
    ''' </summary>
    <Category("ucSelectProperties")>
Public ReadOnly Property Status() As Integer
        Get
            If GetButtonByTag(2).Image Is Nothing Then
                Status = 0
            Else
                Status = 1
            End If
        End Get
    End Property

#End Region

#Region "Columns property"
    <Category("ucSelectInit")>
Public Property fcolName() As String
        Get
            Return mfcolName
        End Get
        Set(ByVal value As String)
            mfcolName = value
            GridColumn_Name.FieldName = mfcolName
        End Set
    End Property

    ''' <summary>
    ''' Se scrie manual in Designer
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>Contine numele ce apare pe titlul coloanei Name</remarks>
    <Category("ucSelectInit")>
Public Property fcolNameCaption() As String
        Get
            Return mfcolNameCaption
        End Get
        Set(ByVal value As String)
            mfcolNameCaption = value
            GridColumn_Name.Caption = value
        End Set
    End Property

    <Category("ucSelectInit")>
Public Property fcolStatus() As String
        Get
            Return mfcolStatus
        End Get
        Set(ByVal value As String)
            mfcolStatus = value
            GridColumn_Status.FieldName = mfcolStatus
        End Set
    End Property

    ''' <summary>
    ''' Also used as the ValueMember and as the column the EditValue setter filters on;
    ''' GetFieldValue and GetListIDs read the column named "fID" whatever this is set to.
    ''' </summary>
    <Category("ucSelectInit")>
Public Property fcolID() As String
        Get
            Return mfcolID
        End Get
        Set(ByVal value As String)
            mfcolID = value
            GridColumn_ID.FieldName = mfcolID
        End Set
    End Property

    <Category("ucSelectInit")>
Public Property fcolExtra() As String
        Get
            Return mfcolExtra
        End Get
        Set(ByVal value As String)
            mfcolExtra = value
            GridColumn_Extra.FieldName = mfcolExtra
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the Name column as popup width minus Status, Extra (when visible) and scrollbar
    ''' widths. For example, 400 - 50 - 75 - 33 leaves 242; if the result is zero or negative the
    ''' Name width is left unchanged.
    ''' </summary>
    <Category("ucSelectInit")>
Public Property fcolExtraWidth() As Integer
        Get
            Return mfcolExtraWidth
        End Get
        Set(ByVal value As Integer)
            mfcolExtraWidth = value
            GridColumn_Extra.Width = value
            If GridColumn_Extra.Visible Then
                If PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth
                End If
            Else
                If PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Se scrie manual in Designer
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>Contine titlul coloanei Extra</remarks>
    <Category("ucSelectInit")>
Public Property fcolExtraCaption() As String
        Get
            Return mfcolExtraCaption
        End Get
        Set(ByVal value As String)
            mfcolExtraCaption = value
            GridColumn_Extra.Caption = value
        End Set
    End Property

    ''' <summary>
    ''' A VisibleIndex of 2 shows the Extra column and -1 hides it; the Name column width is then
    ''' recomputed the same way as in fcolExtraWidth.
    ''' </summary>
    <Category("ucSelectInit")>
Public Property fcolExtraVisible() As Boolean
        Get
            Return mfcolExtraVisible
        End Get
        Set(ByVal value As Boolean)
            mfcolExtraVisible = value
            If value Then
                GridColumn_Extra.VisibleIndex = 2
            Else
                GridColumn_Extra.VisibleIndex = -1
            End If
            If GridColumn_Extra.Visible Then
                If PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth
                End If
            Else
                If PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Name of the boolean column that SelectDefaultValue filters on; an empty string makes
    ''' SelectDefaultValue set an empty value.
    ''' </summary>
    <Category("ucSelectInit")>
Public Property fcolDefa() As String
        Get
            Return mfcolDefa
        End Get
        Set(ByVal value As String)
            mfcolDefa = value
        End Set
    End Property

#End Region

#Region "Stored procedures"
    <Category("ucSelectInit")>
Public Property Procedure() As String
        Get
            Return mProcedure
        End Get
        Set(ByVal value As String)
            mProcedure = value
        End Set
    End Property
#End Region

#Region "Popup Properties"
    <Category("ucSelectInit")>
Public Property PopupFormWidth() As Integer
        Get
            ' Read back from the editor so the cached field follows any width set directly on the
            ' editor's properties.
            mPopupFormWidth = GridLookUpEdit1.Properties.PopupFormWidth
            Return mPopupFormWidth
        End Get
        Set(ByVal value As Integer)
            mPopupFormWidth = value
            GridLookUpEdit1.Properties.PopupFormWidth = value
            If GridColumn_Extra.Visible Then
                If mPopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = mPopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth
                End If
            Else
                If mPopupFormWidth - GridColumn_Status.Width - mScrollbarWidth > 0 Then
                    GridColumn_Name.Width = mPopupFormWidth - GridColumn_Status.Width - mScrollbarWidth
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides the button tagged 4, which raises OnAddClick.
    ''' </summary>
    <Category("ucSelectProperties")>
Public Property AddButtonVisible() As Boolean
        Get
            Return _addButtonVisible
        End Get
        Set(ByVal value As Boolean)
            _addButtonVisible = value
            GetButtonByTag(4).Visible = _addButtonVisible
        End Set
    End Property
    ''' <summary>
    ''' Shows or hides the button tagged 2; Populate turns this on whenever it loads the disabled
    ''' list.
    ''' </summary>
    <Category("ucSelectProperties")>
Public Property ShowAllEnabled() As Boolean
        Get
            Return _showAllEnabled
        End Get
        Set(ByVal value As Boolean)
            _showAllEnabled = value
            GetButtonByTag(2).Visible = _showAllEnabled
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Applies the two button flags and the Name column width at load time, because designer values
    ''' may be set before the editor buttons and columns are in their final state.
    ''' </summary>
    Private Sub ucSelect01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetButtonByTag(2).Visible = _showAllEnabled
        GetButtonByTag(4).Visible = _addButtonVisible
        If GridColumn_Extra.Visible Then
            If PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth > 0 Then
                GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - GridColumn_Extra.Width - mScrollbarWidth
            End If
        Else
            If PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth > 0 Then
                GridColumn_Name.Width = PopupFormWidth - GridColumn_Status.Width - mScrollbarWidth
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the inner editor as wide as the control and the control exactly as tall as the editor.
    ''' </summary>
    Private Sub ucSelect01_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        GridLookUpEdit1.Width = Me.Width
        Me.Height = GridLookUpEdit1.Height
    End Sub

    ''' <summary>
    ''' Checks each tag in turn; a button's Tag is compared with these numbers through late binding.
    ''' </summary>
    Private Sub GridLookUpEdit1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles GridLookUpEdit1.ButtonClick
        If e.Button.Tag = 2 Then
            ' No image means the active list is loaded, so this switches to the disabled list.
            If GetButtonByTag(2).Image Is Nothing Then
                Populate("1")
            Else
                ' Back to the active list; reassigning the value runs the setter again. If the
                ' selected ID exists only among disabled rows, the setter reloads the disabled
                ' list and the button keeps its image.
                Populate("0")
                'trebuie fortat refresh 
                EditValue = GridLookUpEdit1.EditValue
            End If
        End If
        If e.Button.Tag = 1 Then
            ' A reload is skipped while the dropdown is open.
            If GridLookUpEdit1.IsPopupOpen Then
                Exit Sub
            End If
            ' The current ID is saved because Populate resets the data source, then restored
            ' through the setter against the reloaded list of the same status.
            Dim mID As String = EditValue
            Populate(Status.ToString)
            EditValue = mID
        End If
        If e.Button.Tag = 3 Then
            EditValue = Nothing
        End If
        If e.Button.Tag = 4 Then
            'Add
            RaiseEvent OnAddClick(Me)
        End If
    End Sub

    ''' <summary>
    ''' Passes this control, not the inner editor, as the sender.
    ''' </summary>
    Private Sub GridLookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles GridLookUpEdit1.EditValueChanged
        RaiseEvent EditValueChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Runs only when the procedure and the name, status and ID column names are all non-empty;
    ''' otherwise nothing changes.
    ''' </summary>
    Public Overridable Sub Populate(Optional nStatus As String = "0") 'by default (nvalues=0) shows active ones; nValues=1 (refresh) shows only disabled ones
        If mProcedure <> "" AndAlso mfcolName <> "" AndAlso mfcolStatus <> "" AndAlso mfcolID <> "" Then
            Dim oConnBase01 As New SqlClient.SqlConnection
            Dim oCommand As New SqlClient.SqlCommand
            Dim oSqlClientPar As System.Data.SqlClient.SqlParameter

            ' Reset drops all tables and their schema, so Fill rebuilds Tabela with exactly the
            ' columns the procedure returns on this call.
            mDS.Reset()
            Try
                oConnBase01.ConnectionString = oUser.mConnectString
                oConnBase01.Open()
                oCommand.CommandText = mProcedure
                oCommand.CommandType = CommandType.StoredProcedure
                oCommand.Connection = oConnBase01
                oCommand.CommandTimeout = oUser.ConnectionTimeout
                Dim o_SqlClientPar As SqlClient.SqlParameter
                ' The status text, "0" or "1", is sent as an integer parameter.
                o_SqlClientPar = New SqlClient.SqlParameter("@Status", SqlDbType.Int, 2, ParameterDirection.Input)
                o_SqlClientPar.Value = nStatus.ToString
                oCommand.Parameters.Add(o_SqlClientPar)
                ' At most one filter parameter is added: the user ID takes priority over the
                ' company ID.
                If ForUser Then
                    oSqlClientPar = New System.Data.SqlClient.SqlParameter("@u_id", System.Data.SqlDbType.Int, 20, ParameterDirection.Input)
                    oSqlClientPar.Value = oUser.u_ID
                    oCommand.Parameters.Add(oSqlClientPar)
                ElseIf ForCompany > 0 Then
                    oSqlClientPar = New System.Data.SqlClient.SqlParameter("@cy_id", System.Data.SqlDbType.Int, 20, ParameterDirection.Input)
                    oSqlClientPar.Value = ForCompany
                    oCommand.Parameters.Add(oSqlClientPar)
                End If
                If mDA Is Nothing Then
                    mDA = New System.Data.SqlClient.SqlDataAdapter
                End If
                mDA.SelectCommand = oCommand
                ' Fill creates the table on the first call and fills it afresh after each Reset.
                mDA.Fill(mDS, "Tabela")
                oConnBase01.Close()
                ' The DefaultView is bound, not the table, so RowFilter changes made by the other
                ' methods show up in the dropdown.
                GridLookUpEdit1.Properties.DataSource = mDS.Tables("Tabela").DefaultView
                GridLookUpEdit1.Properties.DisplayMember = mfcolName              'Proprietatile cu care este populat GLE
                GridLookUpEdit1.Properties.ValueMember = mfcolID               'cu infomatiile din view-ul ce depinde de Company selectat
                Dim mRefreshButton As DevExpress.XtraEditors.Controls.EditorButton
                mRefreshButton = GetButtonByTag(2)
                ' The image set here is what the Status property reads back; loading the disabled
                ' list also makes the switch button visible.
                If nStatus = 1 Then
                    mRefreshButton.Image = My.Resources.cerc_rosu_png
                    ShowAllEnabled = True
                Else
                    mRefreshButton.Image = Nothing
                End If
            Catch Ex As Exception
                MyLibUtils.MyMsgBox.MyErrorBox(Ex, 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picks the first row flagged in fcolDefa, else the first row of the list, else an empty
    ''' string. Assigning EditValue runs the setter's lookup, which may reload the list.
    ''' </summary>
    Public Overridable Sub SelectDefaultValue() 'se seteaza proprietatea mfcolDefa solutia la problema care returna pozitionare
        Dim mDefaValue As String
        If mDS.Tables.Count > 0 And mfcolDefa <> "" Then
            ' The filter string compares the flag column with True, so fcolDefa must name a
            ' boolean column.
            mDS.Tables("Tabela").DefaultView.RowFilter = mfcolDefa & " = True"
            If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                Me.EditValue = mDefaValue
            Else
                ' With no flagged row, the filter is removed and the first row in the view's order
                ' is used.
                mDS.Tables("Tabela").DefaultView.RowFilter = ""
                If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                    mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                    Me.EditValue = mDefaValue
                Else
                    Me.EditValue = ""
                End If
            End If
            mDS.Tables("Tabela").DefaultView.RowFilter = ""
        Else
            Me.EditValue = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs only when the Extra column is "mon_national" and uses that column as the flag;
    ''' otherwise the value becomes an empty string.
    ''' </summary>
    Public Overridable Sub SelectNationalValue()
        Dim mDefaValue As String
        If mDS.Tables.Count > 0 And mfcolExtra = "mon_national" Then
            mDS.Tables("Tabela").DefaultView.RowFilter = mfcolExtra & " = True"
            If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                Me.EditValue = mDefaValue
            Else
                mDS.Tables("Tabela").DefaultView.RowFilter = ""
                If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                    mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                    Me.EditValue = mDefaValue
                Else
                    Me.EditValue = ""
                End If
            End If
            mDS.Tables("Tabela").DefaultView.RowFilter = ""
        Else
            Me.EditValue = ""
        End If
    End Sub
    ''' <summary>
    ''' Uses the "mon_report" column as the flag, which must exist in the loaded table, with the
    ''' same fallbacks as SelectDefaultValue.
    ''' </summary>
    Public Overridable Sub SelectReportsValue()
        Dim mDefaValue As String
        If mDS.Tables.Count > 0 Then
            mDS.Tables("Tabela").DefaultView.RowFilter = "mon_report = True"
            If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                Me.EditValue = mDefaValue
            Else
                mDS.Tables("Tabela").DefaultView.RowFilter = ""
                If mDS.Tables("Tabela").DefaultView.Count > 0 Then
                    mDefaValue = mDS.Tables("Tabela").DefaultView(0).Item(mfcolID)
                    Me.EditValue = mDefaValue
                Else
                    Me.EditValue = ""
                End If
            End If
            mDS.Tables("Tabela").DefaultView.RowFilter = ""
        Else
            Me.EditValue = ""
        End If
    End Sub
    ''' <summary>
    ''' Asks a fixed procedure for the value that matches a channel ID and assigns the result as
    ''' EditValue.
    ''' </summary>
    Public Overridable Sub SelectDefaultValueForChannel(ByVal vchID As String)
        Dim oConnBase01 As New SqlClient.SqlConnection
        Dim oCommand01 As New SqlClient.SqlCommand

        ' Keeps DBNull.Value as the value when the query fails; only SqlException is caught here,
        ' so other exceptions reach the caller.
        Dim mDefaValue As Object = DBNull.Value
        Try
            oConnBase01.ConnectionString = oUser.mConnectString
            oConnBase01.Open()
            oCommand01.CommandText = "prcChannels_GetSignature"
            oCommand01.CommandType = CommandType.StoredProcedure
            oCommand01.Connection = oConnBase01
            oCommand01.CommandTimeout = oUser.ConnectionTimeout

            Dim o_SqlClientPar As SqlClient.SqlParameter
            o_SqlClientPar = New SqlClient.SqlParameter("@m_ch_ID", SqlDbType.VarChar, 39, ParameterDirection.Input)
            o_SqlClientPar.Value = vchID
            oCommand01.Parameters.Add(o_SqlClientPar)

            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' comes back.
            mDefaValue = oCommand01.ExecuteScalar()
            oConnBase01.Close()
        Catch Ex As SqlClient.SqlException
            MyLibUtils.MyMsgBox.MyErrorBox(Ex, 0)
        End Try
        ' Runs whether or not the query succeeded, so the setter's lookup always runs with the
        ' result.
        EditValue = mDefaValue
    End Sub
    ''' <summary>
    ''' Returns the requested column from the first row in the current view whose trimmed "fID"
    ''' equals the trimmed mID, or Nothing when no row matches.
    ''' </summary>
    Public Function GetFieldValue(ByVal mID As String, ByVal mFieldName As String) As Object
        GetFieldValue = Nothing
        'caut in view-ul in care s-a facut Populate la activare user control linia unde coloana ID are valoarea mID
        'si apoi retin valoarea coloanei mFieldName pe acel rand
        For i As Integer = 0 To mDS.Tables("Tabela").DefaultView.Count - 1
            ' Scans the DefaultView, so an active RowFilter limits which rows can match.
            If mDS.Tables("Tabela").DefaultView(i).Item("fID").ToString.Trim = mID.Trim Then
                GetFieldValue = mDS.Tables("Tabela").DefaultView(i).Item(mFieldName)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the table's rows, not its view, so every loaded ID is returned whatever filter is set.
    ''' </summary>
    Public Function GetListIDs() As ArrayList
        GetListIDs = New ArrayList
        For Each drow As DataRow In mDS.Tables("Tabela").Rows
            GetListIDs.Add(drow.Item("fID"))
        Next
    End Function
    ''' <summary>
    ''' Returns the last editor button with this tag, or Nothing when none has it. Status,
    ''' ShowAllEnabled, AddButtonVisible, Load and Populate use the result directly, so buttons
    ''' tagged 2 and 4 must exist.
    ''' </summary>
    Private Function GetButtonByTag(ByVal mTag As Integer) As EditorButton
        GetButtonByTag = Nothing
        For Each eb As EditorButton In GridLookUpEdit1.Properties.Buttons
            If eb.Tag = mTag Then
                GetButtonByTag = eb
            End If
        Next
    End Function


End Class
End Namespace
