' Declares the controls and private state of a DevExpress wizard user control for importing a
' media plan. The wizard has welcome, file, data-from-file, media plan header and completion
' pages. Its controls include spreadsheet views, grids for media plan rows, spots and import
' results, four selector controls, update options, template sheets with a help editor, and open
' and save file dialogs. Dispose is the only logic here; it releases the designer's component
' container before the base control disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Hosts attach handlers with AddHandler or a Handles clause. In Visual Basic, a RaiseEvent
    ''' with no subscribers does nothing, so raising either event when no host listens is harmless.
    ''' </summary>
    Public Event OnCloseCancel As OnCloseCancelEventHandler
    Public Event OnCloseFinish As OnCloseFinishEventHandler

    ''' <summary>
    ''' A class-level Dim is Private, the same as the Private fields below it. With no initializer,
    ''' this Boolean starts as False.
    ''' </summary>
    Dim mSpreadsheetControlDocumentLoaded As Boolean
    ''' <summary>
    ''' Both DataTable fields start as Nothing, so any code that reads them must first check that
    ''' they have been assigned.
    ''' </summary>
    Dim mDTspots As DataTable
    Dim mDTmp As DataTable


    ''' <summary>
    ''' These fields are declared without initializers, so mHasIssues starts False, mpi_id and
    ''' mpc_id start at 0, and mFields and mFile start as Nothing rather than an empty string.
    ''' </summary>
    Private mFields As String
    Private mHasIssues As Boolean
    Private mpi_id As Long
    Private mpc_id As Long
    Private mFile As String

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, where other managed objects
        ' may already be finalized, so components is disposed only on an explicit Dispose. The
        ' IsNot Nothing test also covers the case where no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call runs whether or not disposing is True, so the base control always releases its
        ' own resources. Leaving it out would leave those resources held after the control is
        ' disposed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a field WithEvents lets methods in the other part of this partial class handle its
    ''' events with Handles clauses. Assigning a new object to such a field detaches those handlers
    ''' from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents WizardPage_File As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents pcFile As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The SpreadsheetControl fields are full workbook views. Each one keeps its own document,
    ''' independent of the others.
    ''' </summary>
    Friend WithEvents SpreadsheetControlFileToImport As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents WizardPage_DataFromFile As DevExpress.XtraWizard.WizardPage
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' The media plan grid and the spots grid each pair a GridControl with the GridView that lays
    ''' out its columns. A GridColumn shows data only once its FieldName matches a column in the
    ''' grid's data source.
    ''' </summary>
    Friend WithEvents GridControl_GetData_MediaPlan As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_GetData_MediaPlan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControl_GetData_Spots As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_GetData_Spots As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Unlike its numbered neighbours, this column has a descriptive name, so code can refer to it
    ''' directly.
    ''' </summary>
    Friend WithEvents GridColumn_MP_HasIssues As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A MemoEdit shows multi-line text. It suits messages that can run over several lines.
    ''' </summary>
    Friend WithEvents txtGetDataMessage As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents XtraTabPage_MediaPlanHeader As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The campaign, advertiser, company and channel selectors are four instances of the same
    ''' ucSelect01 type. Any change to that type affects all four.
    ''' </summary>
    Friend WithEvents UcSelectCampaign As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectAdvertiser As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCompany As MyTSpLibObj.ucSelect01
    Friend WithEvents UcSelectChannel As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNotes As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' The date editor, its info label and the radio group sit together with the gcUpdateOptions
    ''' group. A RadioGroup exposes the value of the selected item through EditValue.
    ''' </summary>
    Friend WithEvents txtUpdateOptionsDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblUpdateOptionsInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rgUpdateOptions As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcUpdateOptions As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The results grid has its own view and columns, separate from the two grids on the data page.
    ''' Changing one grid's columns does not affect the others.
    ''' </summary>
    Friend WithEvents GridControl_ImportResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_ImportResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn55 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn56 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn57 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn58 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl_Attention As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Repository items are not controls placed on the form. They are editors that grid columns use
    ''' in place through their ColumnEdit property, and one item can serve several columns.
    ''' </summary>
    Friend WithEvents riTesNoInt As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents riYesNoInt As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' The template tab control holds two pages: a group with two spreadsheet views, and a page
    ''' with a RichEditControl. The RichEditControl can display formatted text, not just plain text.
    ''' </summary>
    Friend WithEvents XtraTabControl_Template As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage_Template As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl_Template As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SpreadsheetControlTemplateExample As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents SpreadsheetControlTemplate As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents XtraTabPage_TemplateHelp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents MemoEditTemplateHelp As DevExpress.XtraRichEdit.RichEditControl
    ''' <summary>
    ''' SaveFileDialog and OpenFileDialog both return a DialogResult from ShowDialog. Code should
    ''' read FileName only after the result is OK.
    ''' </summary>
    Friend WithEvents SaveFileDialogTemplate As SaveFileDialog
End Class
