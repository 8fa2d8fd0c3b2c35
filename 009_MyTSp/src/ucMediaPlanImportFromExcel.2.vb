' Holds the import control's shared state and its two constructors. Both constructors build the
' designer components first, then call SetMenu_barMediaPlanList_SetFieldValues only when
' DesignMode is False. The second constructor stores the two IDs before making that call.
Imports MyTSpLibP
Imports DevExpress.Spreadsheet
Imports MyTSpLibObj
Imports System.Data.SqlClient
Imports MyTSpEmail
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils.CommonDialogs
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Spreadsheet.Functions
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid

Partial Public Class ucMediaPlanImportFromExcel
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private mSpreadsheetControlDocumentLoaded As Boolean = False
    Private mCtrHaveAttSpots As Boolean = False

    Private arColors As New Dictionary(Of String, System.Drawing.Color)
    Private arColored As New ArrayList
    Private mDSspottype As New DataSet
    Private mDSpac As New DataSet
    Private mDefaSpTypeID As String = ""
    Private mDefaPACID As String = ""
    Private mDefaPEID As String = ""
    Private mDebug As Boolean = False
    Private isLoading_chkTShowImages As Boolean = False
    Private mWizardPage_UpdateOptions_Visible As Boolean = True
    Private m_ctgl_type As Integer = -1
    Private isOpeningDocument As Boolean = False

    ''' <summary>
    ''' Both IDs keep their 0 default when the parameterless constructor is used.
    ''' </summary>
    Private mpi_id As Long = 0, mpc_id As Long = 0
    Private mReadFileHasIssues As Boolean = False
    Private mReadFileHasWarnings As Boolean = False

    Private mGroupControlHeaderExpandSize As Integer = 115
    Private _groupControlHeader_Expanded As Boolean = True

    Public Sub New()
        ' Llamada para inicializar los componentes de la Vista
        InitializeComponent()

        ' Guarding with DesignMode means the menu setup is skipped whenever DesignMode reports
        ' True.
        If Not Me.DesignMode Then
            SetMenu_barMediaPlanList_SetFieldValues()
        End If
    End Sub

    Public Sub New(_mpi_id As Long, _mpc_id As Long)
        ' Llamada para inicializar los componentes de la Vista
        InitializeComponent()

        ' The IDs are assigned before the menu setup below, so that setup runs with the passed
        ' values rather than the 0 defaults.
        mpi_id = _mpi_id
        mpc_id = _mpc_id
        ' Same DesignMode guard as the parameterless constructor, so both paths finish with
        ' identical setup.
        If Not Me.DesignMode Then
            SetMenu_barMediaPlanList_SetFieldValues()
        End If
    End Sub

End Class
