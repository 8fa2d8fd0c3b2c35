' Designer half of a DevExpress user control: it frees the designer's component container on
' disposal and declares the grid editors, toolbar items, image list, close event and per-instance
' state used by the rest of the partial class.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MyTSpLibObj
Imports DevExpress.XtraEditors
Imports MyTSpLibP
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucMediaPlan
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not from a finalizer, and is
        ' Nothing when no components were added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs either way, so the control's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these items through Handles clauses.
    ''' </summary>
    Friend WithEvents RepositoryItemTextEditTailNotes As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEditPiB As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEditSpotNotes As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents barRefreshJos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents riicmbImported As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollectionImported As DevExpress.Utils.ImageCollection
    Friend WithEvents barShowHideDeleted As DevExpress.XtraBars.BarCheckItem

    Public Event OnClose As OnCloseEventHandler
    Private mReadOnly As Boolean
    Private mpi_id As Long
    Private mpc_id As Long

    ''' <summary>
    ''' Both datasets start as Nothing until the class assigns them.
    ''' </summary>
    Private mDSmp As DataSet
    Private mDSspots As DataSet

End Class
