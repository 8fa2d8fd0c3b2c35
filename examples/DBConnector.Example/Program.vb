''' <summary>
''' Example of 003's station jobs that no screen of MyTSp runs: clsMyTSP_push sends the
''' station's days of chosen channels to the MyTSp web API (progress, end and error events shown), and
''' the reads of forIntegration / forEmails show what MyTSp holds. Run it with the stand-ins up
''' (scripts/standins.sh) and MONO_IOMAP=all.
''' </summary>
Public Module Program
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmPush(ConfigurationManager.ConnectionStrings("station").ConnectionString))
    End Sub
End Module
