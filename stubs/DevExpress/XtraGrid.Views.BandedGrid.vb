' Stand-in for DevExpress.XtraGrid.Views.BandedGrid (not to be had here): a banded view is a grid
' view whose visible columns are shown band by band, in the order the bands hold them.
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridColumn
        Inherits GridColumn
        Public Property AutoFillDown As Boolean
        Public Property RowIndex As Integer
        Public Property OwnerBand As GridBand
    End Class

    Public Class GridBandColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)
        Private ReadOnly mBand As GridBand
        Public Sub New(ByVal band As GridBand)
            mBand = band
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            MyBase.InsertItem(index, item)
            item.OwnerBand = mBand
        End Sub
    End Class

    Public Class GridBand
        Public Sub New()
            Columns = New GridBandColumnCollection(Me)
        End Sub
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property VisibleIndex As Integer
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public ReadOnly Property Columns As GridBandColumnCollection
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
        Public ReadOnly Property Bands As New List(Of GridBand)

        ''' <summary>Visible columns take their places from the visible bands, band after band.</summary>
        Public Overrides Sub EndInit()
            Dim i As Integer = 0
            For Each b In Bands.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
                For Each c In b.Columns
                    c.VisibleIndex = If(c.Visible, i, -1)
                    If c.Visible Then i += 1
                Next
            Next
            MyBase.EndInit()
        End Sub
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView
    End Class

End Namespace
