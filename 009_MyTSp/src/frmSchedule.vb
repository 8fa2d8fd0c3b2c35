' Declares the controls and private state of a partial DevExpress XtraForm marked as
' designer-generated: bar items, a dock manager with one dock panel, panels, a spots grid, tree
' list columns, repository editors, a timer, plus selection fields, DataSets and flags. The
' WithEvents control fields let any Handles clause in the class bind to their events, and
' rebinding follows whenever a field is assigned a new instance. The private fields start at their
' language defaults (False, Nothing, zero, Date.MinValue) until other members of the class assign
' them.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SqlClient
Imports System.Threading

Imports MyLibUtils.clsGlobalFunctions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A BarCheckItem keeps a checked state between clicks, unlike the BarButtonItem fields, which
    ''' only raise click events.
    ''' </summary>
    Friend WithEvents barShowColumGrandTotals As DevExpress.XtraBars.BarCheckItem
    ''' <summary>
    ''' A BarSubItem opens a submenu, so button items such as the two percent-view items below can
    ''' be listed under it instead of on the bar itself.
    ''' </summary>
    Friend WithEvents barPercentView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barPercentView_PercentOfRowGrandTotal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barPercentView_PercentOfColumnGrandTotal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barLayoutSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barLayoutLoad As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barExport As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Bar3 docks into one of the four BarDockControl areas below, which sit on the form's edges
    ''' and hold the bars.
    ''' </summary>
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' DockManager1 owns dock panels such as DockPanel_ChannelsDates, whose hosted controls live
    ''' inside a ControlContainer like DockPanel1_Container rather than in the panel directly.
    ''' </summary>
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel_ChannelsDates As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents PanelControl_Agency As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents barReplace As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl_ScheduleTab As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl_Replace As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The grid control shows its data through a view, and GridView_Spots is the view type whose
    ''' columns and events describe each spot row.
    ''' </summary>
    Friend WithEvents GridControl_Spots As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_Spots As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor templates that a column references, so one item can supply the
    ''' in-cell editor for several grid or tree list columns.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl_Schedule As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TreeListReplace As DevExpress.XtraTreeList.TreeList
    Friend WithEvents GridColumn23_replaced As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' A RepositoryItemButtonEdit shows buttons inside the cell, and its ButtonClick event reports
    ''' which button was pressed.
    ''' </summary>
    Friend WithEvents ribeRemove As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn8 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn9 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn10 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn11 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn12 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn13 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn14 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn15 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents SplitContainerControlCommercials As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl_Replacements As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TreeListColumn16 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn17 As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' An image combo box repository item maps stored values to display captions and images in the
    ''' cell.
    ''' </summary>
    Friend WithEvents ricmbTailInventory As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents TreeListColumn35 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn36 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn37 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn38 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn39 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ribeRemoveSpotInventory As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TreeListColumn40 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents GridColumn48_inv_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl_inventory As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridColumn50_cy_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54_cy_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TreeListColumn41 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ricmbSpecialTypeInventory As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can read and change these
    ''' controls without Invoke.
    ''' </summary>
    Friend WithEvents TimerInventory As System.Windows.Forms.Timer
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents barNotifyTV As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents TreeListColumn42_done As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn43 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn44 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn42 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents cmdCommercialsList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barPreviewtextforemail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TreeListColumn45_done As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn46 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn47 As DevExpress.XtraTreeList.Columns.TreeListColumn


    ''' <summary>
    ''' These three flags start as False and stay so until another member of the class sets them.
    ''' </summary>
    Private isLoading As Boolean
    Private isPopulating As Boolean
    Private isSetToEmpty As Boolean

    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so comparisons must allow for
    ''' Nothing before a selection is stored.
    ''' </summary>
    Private mSelChannelID As String
    Private mSelChannelName As String

    ''' <summary>
    ''' mSelDate starts as Date.MinValue and mSelDateTicks as 0 until a selection is stored.
    ''' </summary>
    Private mSelDate As Date
    Private mSelDateTicks As Long

    Private mSelMediaID As String
    Private mSelMediaName As String

    ''' <summary>
    ''' Every DataSet and DataTable field here starts as Nothing, so reading one before it is
    ''' assigned raises a NullReferenceException.
    ''' </summary>
    Private mDS As DataSet
    Private mDSpriceindex As DataSet
    Private mDSadv As DataSet
    Private mDSadvgroups As DataSet
    Private mDScmp As DataSet
    Private mDTstatistics As DataTable
    Private mDTspots As DataTable
    Private mDSinventory As DataSet

    'Statistics
    Private mDSchart_Advertiser As dsStatAdvertiser

    ''' <summary>
    ''' Declared with the same dsStatAdvertiser type as the advertiser field above it, so both hold
    ''' tables of one schema.
    ''' </summary>
    Private mDSchart_Campaigns As dsStatAdvertiser


    ''' <summary>
    ''' Holds a DockVisibility value of its own, separate from the panel's Visibility property,
    ''' which can change without affecting this field.
    ''' </summary>
    Private mDockPanel_ChannelsDatesVisibility As DevExpress.XtraBars.Docking.DockVisibility

    ''' <summary>
    ''' Until assigned, this Date holds Date.MinValue, so it compares as earlier than any real date.
    ''' </summary>
    Private hasEmail_Replacements_Date As Date

    ''' <summary>
    ''' Starts at Date.MinValue like the replacements date above and is compared the same way.
    ''' </summary>
    Private hasEmail_Inventory_Date As Date

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind its events, and only AddHandler
    ''' can subscribe to them.
    ''' </summary>
    Private behaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    ''' <summary>
    ''' Starts as False until other members of the class set it.
    ''' </summary>
    Private mIsDraging As Boolean
End Class
