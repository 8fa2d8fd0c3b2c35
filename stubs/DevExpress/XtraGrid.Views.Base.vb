' Stand-in for DevExpress.XtraGrid.Views.Base (not to be had here): view base classes, event args.
Namespace DevExpress.XtraGrid.Views.Base

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prev As Integer, ByVal focused As Integer)
            PrevFocusedRowHandle = prev
            FocusedRowHandle = focused
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    ''' <summary>A cell about to be drawn: colours the handler sets on Appearance are used for the cell.</summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal cellValue As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Appearance.Font = Nothing
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public Property Handled As Boolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)

    ''' <summary>The text a cell shows; a handler may put another.</summary>
    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal value As Object, ByVal displayText As String)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs)

    ''' <summary>An unbound column's value of one row: the handler sets Value when IsGetData.</summary>
    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal listSourceRowIndex As Integer, ByVal row As Object)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Row = row
        End Sub
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Row As Object
        ''' <summary>
        ''' In this stub, IsGetData is fixed at True and IsSetData at False, so handlers only ever
        ''' see a request for a value. DevExpress also raises this event with IsSetData set when an
        ''' unbound cell is edited.
        ''' </summary>
        Public ReadOnly Property IsGetData As Boolean = True
        Public ReadOnly Property IsSetData As Boolean
        Public Property Value As Object
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(ByVal sender As Object, ByVal e As CustomColumnDataEventArgs)

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Class BaseView
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Private mGrid As DevExpress.XtraGrid.GridControl
        Public Property Name As String = ""
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

        Public Property GridControl As DevExpress.XtraGrid.GridControl
            Get
                Return mGrid
            End Get
            Set(value As DevExpress.XtraGrid.GridControl)
                If mGrid Is value Then Return
                mGrid = value
                OnGridControlChanged()
            End Set
        End Property

        Protected Overridable Sub OnGridControlChanged()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit are empty here, while DevExpress defers layout and data updates
        ''' until EndInit. In this stub, only overrides such as BandedGridView's EndInit do anything
        ''' at that point.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
        Public ReadOnly Property Columns As New DevExpress.XtraGrid.Columns.GridColumnCollection(Me)
        ''' <summary>A column's visibility or caption changed by code.</summary>
        Protected Friend Overridable Sub OnColumnChanged(ByVal column As DevExpress.XtraGrid.Columns.GridColumn)
        End Sub
        ''' <summary>The view's own filter. This grid filters rows only through its DataView's RowFilter, so it holds none.</summary>
        Public ReadOnly Property ActiveFilter As New ViewFilter
    End Class

    Public Class ViewFilter
        ''' <summary>
        ''' Clear does nothing in this stub, whereas DevExpress's ViewFilter.Clear removes the
        ''' view's filter conditions.
        ''' </summary>
        Public Sub Clear()
        End Sub
    End Class

End Namespace
