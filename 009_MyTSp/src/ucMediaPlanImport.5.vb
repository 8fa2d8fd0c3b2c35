Imports DevExpress.XtraEditors.Controls
Imports MyLibUtils.MyMsgBox

''' <summary>
''' The standard-list wizard's start and steps: template, file, the items read, the plan's header,
''' and the import through the web API.
''' </summary>
Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the result of the last read done by Next on the file page, including its error flag
    ''' and message.
    ''' </summary>
    Private mLastRead As clsWizardResults

    ''' <summary>Items for a plan's channel (ids above 0), or a new plan from the file pFile.</summary>
    Public Sub New(ByVal _mpi_id As Long, ByVal _mpc_id As Long, ByVal pFile As String)
        InitializeComponent()
        mpi_id = _mpi_id
        mpc_id = _mpc_id
        ' A Nothing path becomes an empty string, so the mFile <> "" test in Load works.
        mFile = If(pFile, "")
    End Sub

    Private Sub ucMediaPlanImport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The designer runs Load too. Returning here keeps the calls on oUser and the data out of
        ' design time.
        If Me.DesignMode Then Return
        ' oUser is handed to each selector before any Populate call below.
        For Each uc In {UcSelectCompany, UcSelectAdvertiser, UcSelectCampaign, UcSelectChannel}
            uc.oUser = oUser
        Next
        UcSelectCompany.Populate("0")
        UcSelectCompany.EditValue = oUser.u_cy_id
        UcSelectChannel.Populate("0")
        ' Called explicitly so the advertiser and campaign lists follow the default company even
        ' if setting EditValue raised no change event.
        PopulateForCompany()
        txtUpdateOptionsDate.DateTime = Today
        ' The Add/Replace options only matter when items go into an existing channel (mpc_id > 0).
        gcUpdateOptions.Visible = mpc_id > 0
        ' The header page is shown when a new plan is made (mpi_id = 0) or for an existing
        ' channel. For example, mpi_id 5 with mpc_id 0 hides it.
        XtraTabPage_MediaPlanHeader.PageVisible = mpi_id = 0 OrElse mpc_id > 0
        MemoEditTemplateHelp.Text = GetFields()
        LoadEmbedded("media_plan_import_template.xlsx", SpreadsheetControlTemplate)
        LoadEmbedded("media_plan_import_template_example.xlsx", SpreadsheetControlTemplateExample)
        ' When the user chose to skip the template step, the header button is relabelled to offer
        ' that step again. Its Tag False records the state, and the wizard opens on the file page.
        If GetDontShow1stStep() Then
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Always show template step "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = False
            WizardControl1.SelectedPage = WizardPage_File
        End If
        ' A file given to the constructor goes into txtFile, whose EditValueChanged loads it, and
        ' the wizard starts on the file page.
        If mFile <> "" Then
            txtFile.Text = mFile
            WizardControl1.SelectedPage = WizardPage_File
        End If
    End Sub

    Private Sub PopulateForCompany()
        ' With no company chosen, IsNull gives 0, and both lists are filtered by company 0.
        Dim cy As Integer = CInt(IsNull(UcSelectCompany.EditValue, 0))
        UcSelectAdvertiser.ForCompany = cy
        UcSelectCampaign.ForCompany = cy
        UcSelectAdvertiser.Populate("0")
        UcSelectCampaign.Populate("0")
    End Sub

    Private Sub UcSelectCompany_EditValueChanged(sender As Object, e As EventArgs) Handles UcSelectCompany.EditValueChanged
        If Not Me.DesignMode AndAlso oUser IsNot Nothing Then PopulateForCompany()
    End Sub

    ''' <summary>The header's add buttons: a new campaign / advertiser of the agency, then selected.</summary>
    Private Sub UcSelectCampaign_OnAddClick(ByVal sender As Object) Handles UcSelectCampaign.OnAddClick
        ' The add form gets the current company. After OK the list is repopulated first, so the
        ' new id is present before it is selected.
        Using frm As New frmCampaignsAdd(CInt(IsNull(UcSelectCompany.EditValue, 0)))
            If frm.ShowDialog(Me) = DialogResult.OK Then
                UcSelectCampaign.Populate("0")
                UcSelectCampaign.EditValue = frm.NewID
            End If
        End Using
    End Sub

    Private Sub UcSelectAdvertiser_OnAddClick(ByVal sender As Object) Handles UcSelectAdvertiser.OnAddClick
        Using frm As New frmAdvertisersAdd(CInt(IsNull(UcSelectCompany.EditValue, 0)))
            If frm.ShowDialog(Me) = DialogResult.OK Then
                UcSelectAdvertiser.Populate("0")
                UcSelectAdvertiser.EditValue = frm.NewID
            End If
        End Using
    End Sub

    ''' <summary>Shows one of the program's embedded template files.</summary>
    Private Sub LoadEmbedded(ByVal name As String, ByVal view As DevExpress.XtraSpreadsheet.SpreadsheetControl)
        ' Resources are named with the "MyTSp." prefix. A missing resource gives Nothing, and the
        ' view is then left empty instead of throwing.
        Using s = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("MyTSp." & name)
            If s IsNot Nothing Then view.LoadDocument(s, DevExpress.Spreadsheet.DocumentFormat.Xlsx)
        End Using
    End Sub

    ''' <summary>Tag 0 saves the empty template, Tag 1 the example.</summary>
    Private Sub GroupControl_Template_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Template.CustomButtonClick
        ' Any tag other than 1 saves the empty template.
        Dim example = CInt(e.Button.Properties.Tag) = 1
        SaveFileDialogTemplate.FileName = If(example, "List_Template_Example.xlsx", "List_Template.xlsx")
        If SaveFileDialogTemplate.ShowDialog(Me) <> DialogResult.OK Then Return
        Using s = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("MyTSp." & If(example, "media_plan_import_template_example.xlsx", "media_plan_import_template.xlsx"))
            ' FileMode.Create overwrites an existing file, and the embedded bytes are copied
            ' unchanged.
            Using fs As New IO.FileStream(SaveFileDialogTemplate.FileName, IO.FileMode.Create)
                s.CopyTo(fs)
            End Using
        End Using
    End Sub

    Private Sub txtFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFile.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xlsx;*.xls)|*.xlsx;*.xls|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub txtFile_EditValueChanged(sender As Object, e As EventArgs) Handles txtFile.EditValueChanged
        ' The flag is reset first, so a path that no longer exists or fails to load blocks Next on
        ' the file page.
        mSpreadsheetControlDocumentLoaded = False
        If Not IO.File.Exists(txtFile.Text) Then Return
        Try
            SpreadsheetControlFileToImport.LoadDocument(txtFile.Text)
            mSpreadsheetControlDocumentLoaded = True
        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    ''' <summary>Next on the file page reads the file; Next on the items page needs items without issues.</summary>
    Private Sub WizardControl1_NextClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardControl1.NextClick
        If e.Page Is WizardPage_File Then
            If Not mSpreadsheetControlDocumentLoaded Then
                MyMsgBox("Choose the Excel file first.", MsgBoxStyle.Exclamation)
                ' Setting e.Handled keeps the wizard on the current page. The same pattern is used
                ' for the items page below.
                e.Handled = True
                Return
            End If
            ' The grids are bound after the read to mDTmp and mDTspots, the tables the read leaves
            ' behind.
            mLastRead = GetDataFromFile()
            mHasIssues = mLastRead.HasError
            txtGetDataMessage.Text = mLastRead.Message
            GridControl_GetData_MediaPlan.DataSource = mDTmp
            GridControl_GetData_Spots.DataSource = mDTspots
        ElseIf e.Page Is WizardPage_DataFromFile AndAlso mHasIssues Then
            MyMsgBox("The file has errors: mend it and read it again.", MsgBoxStyle.Exclamation)
            e.Handled = True
        End If
    End Sub

    Private Sub WizardControl1_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.FinishClick
        ' Finish checks again and cancels when nothing was read, when the items table is empty, or
        ' when the read had issues.
        If mDTmp Is Nothing OrElse mDTmp.Rows.Count = 0 OrElse mHasIssues Then
            MyMsgBox("There is nothing to import.", MsgBoxStyle.Exclamation)
            e.Cancel = True
            Return
        End If
        ' OnCloseFinish is raised only when Import returns True. Otherwise e.Cancel keeps the
        ' wizard open after Import has shown the error.
        If Import() Then RaiseEvent OnCloseFinish() Else e.Cancel = True
    End Sub

    Private Sub WizardControl1_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.CancelClick
        RaiseEvent OnCloseCancel()
    End Sub

    ''' <summary>
    ''' Creates the plan and its channel when they are not there, then saves the items (a plan's
    ''' channel that has items already takes them as Add, or Replace from the chosen date).
    ''' </summary>
    Private Function Import() As Boolean
        Dim api = oUser.mAPIroot
        Dim file = txtFile.Text
        Try
            CreateWaitDialog("working....", "Import MediaPlan", True)
            Dim r As DBConnectorMsSQL.forIntegration.clsActionResult
            Dim chId As Long = CLng(IsNull(UcSelectChannel.EditValue, 0))
            Dim action = "first import"
            Dim marker = ""
            ' mpi_id = 0 means a new plan, and its header comes from the selectors. Keeping the
            ' returned id in mpi_id means a retry after a later failure reuses this plan instead
            ' of inserting another.
            If mpi_id = 0 Then
                r = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_API(api, CLng(IsNull(UcSelectCompany.EditValue, 0)), CLng(IsNull(UcSelectCampaign.EditValue, 0)), CLng(IsNull(UcSelectAdvertiser.EditValue, 0)), oUser.u_ID)
                mpi_id = CLng(IsNull(r.Result, 0))
            End If
            ' A Nothing or non-positive result stops here, before any channel or items are
            ' written.
            If mpi_id <= 0 Then Return False
            ' There are three cases. A new channel is inserted with action "first import" and an
            ' empty marker. Option 1 deletes or marks the items from the chosen date before
            ' adding. Any other option just adds. The last two use marker "A".
            If mpc_id = 0 Then
                r = DBConnectorMsSQL.forMediaPlan.MediaPlan_Channels_Insert_API(api, mpi_id, chId, oUser.u_ID)
                mpc_id = CLng(IsNull(r.Result, 0))
            ElseIf CInt(rgUpdateOptions.EditValue) = 1 Then
                r = DBConnectorMsSQL.forMediaPlan.MediaPlan_Items_DeleteOrMarkAsDeleted_API(api, mpc_id, oUser.u_ID, oUser.ULogginName, txtUpdateOptionsDate.DateTime)
                ' A negative delete result is thrown, caught below and shown, so no items are
                ' inserted after a failed replace.
                If CLng(IsNull(r.Result, 0)) < 0 Then Throw New Exception("Delete entries returned " & r.Result.ToString())
                ' For example, a chosen date formatted as 05.03.2024 gives the action "import -
                ' Replace with  05.03.2024".
                action = $"import - Replace with  {txtUpdateOptionsDate.DateTime:dd.MM.yyyy}"
                marker = "A"
            Else
                action = "import - Add"
                marker = "A"
            End If
            If mpc_id <= 0 Then Return False
            ' The channel id passed is the selector's value. mpc_id is the plan-channel row that
            ' receives the items.
            r = DBConnectorMsSQL.forMediaPlan.MediaPlan_Insert_items_API(api, mpi_id, chId, mpc_id, 0, mDTmp, marker, oUser.u_ID, oUser.ULogginName)
            If r.hasError Then
                MyMsgBox(r.ErrorMessage, MsgBoxStyle.Critical)
                Return False
            End If
            ' After the items are saved, the plan's info is updated and the action is logged with
            ' the file path and the notes. The results of these two calls are not checked.
            DBConnectorMsSQL.forMediaPlan.MediaPlan_UpdateInfo_API(api, mpi_id)
            DBConnectorMsSQL.forMediaPlan.MediaPlan_Actions_Insert_API(api, mpi_id, mpc_id, oUser.u_ID, oUser.ULogginName, action, file, txtNotes.Text)
            GridControl_ImportResults.DataSource = mDTmp
            Return True
        Catch ex As Exception
            MyErrorBox(ex, 0)
            Return False
        Finally
            ' The Finally block closes the wait dialog on every path, including the early Return
            ' False exits.
            CloseWaitDialog()
        End Try
    End Function

End Class
