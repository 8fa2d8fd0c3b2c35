' Stand-in for DevExpress.Utils.Behaviors (not to be had here): the behaviour manager the schedule
' screen declares; it attaches no behaviours. Called members only.
Namespace DevExpress.Utils.Behaviors

    Public Class BehaviorManager
        Inherits System.ComponentModel.Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace
