' Stand-in for DevExpress.Utils.Drawing (not to be had here): thin wrappers over System.Drawing.
Namespace DevExpress.Utils.Drawing

    Public Class GraphicsCache
        Implements IDisposable
        Private ReadOnly mBrushes As New Dictionary(Of Color, SolidBrush)
        Public Sub New(ByVal e As PaintEventArgs)
            Graphics = e.Graphics
        End Sub
        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public Function GetSolidBrush(ByVal color As Color) As Brush
            Dim b As SolidBrush = Nothing
            If Not mBrushes.TryGetValue(color, b) Then
                b = New SolidBrush(color)
                mBrushes(color) = b
            End If
            Return b
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each b In mBrushes.Values
                b.Dispose()
            Next
            mBrushes.Clear()
        End Sub
    End Class

    Public Class ObjectInfoArgs
        Public Property Cache As GraphicsCache
        Public Property Bounds As Rectangle
    End Class

    Public Class BorderObjectInfoArgs
        Inherits ObjectInfoArgs
        Public Sub New(ByVal cache As GraphicsCache, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject)
            Me.Cache = cache
            Me.Bounds = bounds
            Me.Appearance = appearance
        End Sub
        Public Property Appearance As AppearanceObject
    End Class

    Public MustInherit Class ObjectPainter
        Public MustOverride Sub DrawObject(ByVal e As ObjectInfoArgs)
        Public Shared Sub DrawObject(ByVal cache As GraphicsCache, ByVal painter As ObjectPainter, ByVal e As ObjectInfoArgs)
            If e.Cache Is Nothing Then e.Cache = cache
            painter.DrawObject(e)
        End Sub
    End Class

    ''' <summary>Draws a one-pixel border in the control-dark system colour.</summary>
    Public Class BorderPainter
        Inherits ObjectPainter
        Public Overrides Sub DrawObject(ByVal e As ObjectInfoArgs)
            ControlPaint.DrawBorder(e.Cache.Graphics, e.Bounds, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

End Namespace
