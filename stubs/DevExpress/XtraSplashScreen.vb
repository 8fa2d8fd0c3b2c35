' Stand-in for DevExpress.XtraSplashScreen (not to be had here): no splash form is ever shown,
' so there is none to close.
Namespace DevExpress.XtraSplashScreen

    Public Class SplashScreenManager
        Inherits System.ComponentModel.Component
        Public Shared Sub CloseForm()
        End Sub
        Public Shared Sub CloseForm(ByVal throwExceptionIfAlreadyClosed As Boolean)
        End Sub
    End Class

End Namespace
