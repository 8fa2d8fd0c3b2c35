' Stand-in for DevExpress.XtraEditors.ButtonPanel (not to be had here): a header button as the
' handlers read it (Properties.Tag, Caption, Checked).
Namespace DevExpress.XtraEditors.ButtonPanel

    Public Interface IBaseButton
        ReadOnly Property Properties As IButtonProperties
    End Interface

    Public Interface IButtonProperties
        Property Caption As String
        Property Tag As Object
        Property Checked As Boolean
        Property Visible As Boolean
        Property Enabled As Boolean
        Property ToolTip As String
        ReadOnly Property Style As DevExpress.XtraBars.Docking2010.ButtonStyle
    End Interface

    ''' <summary>Header buttons of a group; Item is late-bound (callers read Visible/Caption on it).</summary>
    Public Class BaseButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of IBaseButton)
        Private ReadOnly mChanged As Action
        Public Sub New(ByVal changed As Action)
            mChanged = changed
        End Sub
        Public Sub AddRange(ByVal buttons As IBaseButton())
            For Each b As IBaseButton In buttons
                Add(b)
            Next
        End Sub
        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return MyBase.Item(index)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As IBaseButton)
            MyBase.InsertItem(index, item)
            Dim gb = TryCast(item, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton)
            If gb IsNot Nothing Then gb.Changed = mChanged
            mChanged?.Invoke()
        End Sub
    End Class

End Namespace
