''' <summary>
''' Entry point when a test runs a scenario of HostTests in its own process (RunAlone): the scenario's
''' exception, if any, is printed and gives exit code 1.
''' </summary>
Module Driver
    <STAThread>
    Function Main(ByVal args As String()) As Integer
        Try
            GetType(HostTests).GetMethod(args(0)).Invoke(New HostTests(), Nothing)
            Return 0
        Catch ex As Reflection.TargetInvocationException
            Console.WriteLine(ex.InnerException)
            Return 1
        End Try
    End Function
End Module
