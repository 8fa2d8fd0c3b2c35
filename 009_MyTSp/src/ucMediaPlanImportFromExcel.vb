Imports System.Math
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Spreadsheet.Charts
Imports DevExpress.Utils
Imports System.Security.Cryptography
Imports MyTSpLibObj
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Disposing this container disposes every component added to it. A component created without
    ''' it has to be disposed separately.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Friend WithEvents field can be used anywhere in the assembly, and any handler declared
    ''' with a Handles clause on it is attached to whatever object the field holds. Assigning a
    ''' different object to the field detaches those handlers from the old object and attaches them
    ''' to the new one.
    ''' </summary>
    Friend WithEvents GridColumn32_starttime_orig As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33_endtime_orig As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34_date_orig As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn61 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn62_spid As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' In the XtraBars library, a BarDockControl is the area along one edge of a container where
    ''' bars dock. The four declared here can each serve a separate edge.
    ''' </summary>
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents XtraTabControl_Results As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage_Details As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControlDetails As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' A SpreadsheetControl owns its workbook through its Document property. Its cell values are
    ''' read and written through that workbook's worksheets, not through the control itself.
    ''' </summary>
    Friend WithEvents SpreadsheetControl1 As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    ''' <summary>
    ''' A SpreadsheetFormulaBar shows and edits the active cell of the spreadsheet control it is
    ''' attached to. Until it is attached, it has no cell to show.
    ''' </summary>
    Friend WithEvents SpreadsheetFormulaBar2 As DevExpress.XtraSpreadsheet.SpreadsheetFormulaBar
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblCultureSpreadsheetControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The ZoomTrackBarControl reports its position through its Value property. Any zoom factor
    ''' derived from that value is only as valid as the Minimum and Maximum set on the control.
    ''' </summary>
    Friend WithEvents ZoomTrackBarControl1 As DevExpress.XtraEditors.ZoomTrackBarControl
    Friend WithEvents lblZoom1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A GridControl shows data through its views, and its DataSource decides which rows those
    ''' views display. Replacing DataSource rebuilds the rows, so the view's selection and focused
    ''' row can change.
    ''' </summary>
    Friend WithEvents GridControl_GetData_MediaPlan As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_GetData_MediaPlanGrid As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SplitContainerControl_view As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' This grid and its view work as a separate pair from the media-plan grid above. Columns,
    ''' repository items and data sources are set on each grid on its own.
    ''' </summary>
    Friend WithEvents GridControlSp As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2_SpName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1_SpDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn68 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40_AttSpNew As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn65 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn66 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51_SpID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn67_hasissues As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template that a grid column uses through its ColumnEdit
    ''' property. One item can serve several columns, so changing its properties changes every
    ''' column that uses it.
    ''' </summary>
    Friend WithEvents riSpot As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents riIgnLg As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents riPiB As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PanelControl11 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdBestFitColumnsSpots As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl_Attention As DevExpress.XtraEditors.GroupControl
    Friend WithEvents htmlGetDataMessage As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents htmlGetDataMessageText As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraScrollableControl3 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents GroupControlHeader As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCompany As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A MemoEdit holds multi-line text. Its EditValue can be Nothing when empty, so read it in a
    ''' way that allows for a missing value.
    ''' </summary>
    Friend WithEvents txtNotes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents UcSelectAdvertiser As MyTSpLibObj.ucSelect01
    Friend WithEvents UcSelectChannel As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCampaign As MyTSpLibObj.ucSelect01
    Friend WithEvents XtraScrollableControl2 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents GroupControlFile As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An image combo box item maps a stored value to a shown description and image. A stored value
    ''' that matches no item has no description to show.
    ''' </summary>
    Friend WithEvents ricmb_sPiB As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents richkTail As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents riSpotSpecialType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents pcTemplates As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' A WizardPage belongs to a wizard control. The control's page order, not the order of these
    ''' declarations, decides when this page appears.
    ''' </summary>
    Friend WithEvents WizardPage_UpdateOptions As DevExpress.XtraWizard.WizardPage
    ''' <summary>
    ''' The RadioGroup's EditValue is the Value of the selected item, and SelectedIndex is -1 when
    ''' no item is selected.
    ''' </summary>
    Friend WithEvents rgUpdateOptions As DevExpress.XtraEditors.RadioGroup
    ''' <summary>
    ''' A DateEdit's EditValue is Nothing when the editor is empty. Code that reads a date from it
    ''' must allow for that case.
    ''' </summary>
    Friend WithEvents txtUpdateOptionsDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblUpdateOptionsInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcUpdateOptions As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' This results grid is separate from the grids above, so its columns and data source are set
    ''' on their own.
    ''' </summary>
    Friend WithEvents GridControl_ImportResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_ImportResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A ContextMenuStrip opens only when it is assigned to a control's ContextMenuStrip property
    ''' or when Show is called. Declaring it here does not attach it to any control.
    ''' </summary>
    Friend WithEvents ContextMenuStripMediaPlanList As ContextMenuStrip
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' In XtraVerticalGrid, each EditorRow shows one field, named by its Properties.FieldName, for
    ''' the record the vertical grid is showing.
    ''' </summary>
    Friend WithEvents rowBuyingRtg As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowBuyingGRP As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowRtg As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTRP As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSourceID As DevExpress.XtraVerticalGrid.Rows.EditorRow
    ''' <summary>
    ''' A HyperlinkLabelControl raises HyperlinkClick when its link text is clicked. Clicks
    ''' elsewhere on the label do not raise that event.
    ''' </summary>
    Friend WithEvents lblRotateView As DevExpress.XtraEditors.HyperlinkLabelControl
    ''' <summary>
    ''' A CategoryRow holds no value of its own. It only groups the rows placed under it, and
    ''' collapsing it hides those rows.
    ''' </summary>
    Friend WithEvents categoryOther As DevExpress.XtraVerticalGrid.Rows.CategoryRow

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising this event needs no
    ''' subscriber check.
    ''' </summary>
    Public Event OnClose As OnCloseEventHandler

    ''' <summary>
    ''' Each DataTable and DataSet field is Nothing until assigned, so reading a row or table from
    ''' one before then throws NullReferenceException.
    ''' </summary>
    Private mDTsettings As DataTable
    Private mDTmp As DataTable
    Private mDTmediaplan As DataTable
    Private mDTpreview As DataTable
    ''' <summary>
    ''' On a DataSet, Tables(name) returns Nothing for a name it does not hold, while Tables(index)
    ''' throws IndexOutOfRangeException for an index outside the collection.
    ''' </summary>
    Private mDSspots As DataSet
    Private mDSspotlistCtr As DataSet
    Private mDStemplates As DataSet
    Private mDSMPinDB As DataSet

    ''' <summary>
    ''' This field is not initialized here, so it is Nothing until assigned, and any member access
    ''' before then throws NullReferenceException. Add with a key that already exists throws
    ''' ArgumentException, while assigning through the indexer replaces the entry.
    ''' </summary>
    Private arSpotList As Dictionary(Of Integer, clsSpotList)

    ''' <summary>
    ''' A DateTime field defaults to DateTime.MinValue rather than Nothing, so IsNothing always
    ''' returns False for it and cannot detect an unset value.
    ''' </summary>
    Private _StartAt As DateTime


    ''' <summary>
    ''' A Boolean field starts as False, so the issue flag reads as no issues until it is set.
    ''' </summary>
    Private mHasIssues As Boolean

    ''' <summary>
    ''' A String field starts as Nothing, not an empty string. VB's = operator treats Nothing and ""
    ''' as equal, but calling a method such as Trim or Length on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Private mContractID As String
    ''' <summary>
    ''' Integer fields start at 0, so a stored 0 cannot be told apart from a value that was never
    ''' assigned.
    ''' </summary>
    Private mContractNr As Integer
    ''' <summary>
    ''' VB checks Integer arithmetic for overflow by default. Building a combined number from parts
    ''' into this field can therefore throw OverflowException rather than wrap around.
    ''' </summary>
    Private mContractYM As Integer
    ''' <summary>
    ''' Each ID field and its matching name field are separate variables. Assigning one does not
    ''' change the other.
    ''' </summary>
    Private mProductID As String
    Private mClientID As String
    Private mClientName As String
    Private mChannelID As String
    Private mChannelName As String
    ''' <summary>
    ''' Date is the VB name for DateTime, so this field also starts at DateTime.MinValue.
    ''' </summary>
    Private mStartDate As Date

    ''' <summary>
    ''' Both template integers start at 0, like the other Integer fields. They are separate fields,
    ''' so setting one leaves the other unchanged.
    ''' </summary>
    Private mDefa_TemplateNr As Integer
    Private mDefa_Template As Integer


    ''' <summary>
    ''' This field is Nothing until a list is assigned, so entries cannot be added to it before
    ''' then.
    ''' </summary>
    Private ReadFile_Log As ArrayList

End Class
