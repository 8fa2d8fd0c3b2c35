' Declares state for a DevExpress XtraUserControl: a close-notification event, two Boolean flags,
' four DataTable fields and color-tracking collections, all private except the event.
Imports DevExpress.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucConvertMPGridToList
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Event OnCloseFinish As OnCloseFinishEventHandler

    Dim ctgl_type As Integer

    ''' <summary>
    ''' Boolean fields start as False, so this flag reads as not loaded until it is set.
    ''' </summary>
    Private mSpreadsheetControlDocumentLoaded As Boolean
    Private mHasIssues As Boolean

    Private mDTmp As DataTable
    Private mDTmpl As DataTable

    Private mDTspots As DataTable

    Private mDTsettings As DataTable


    Dim arColors As Dictionary(Of String, Color)
    Dim arColored As ArrayList
End Class
