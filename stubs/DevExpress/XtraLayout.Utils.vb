' Stand-in for DevExpress.XtraLayout.Utils (not to be had here): layout item visibility and padding.
Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    ''' <summary>
    ''' A class in this stub, so every holder of one instance sees its changes, unlike DevExpress,
    ''' where Padding is a structure.
    ''' </summary>
    Public Class Padding
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

End Namespace
