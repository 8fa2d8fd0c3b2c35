''' <summary>
''' Modul/Form/Report. <br/>
''' Afisarea informatiilor de baza despre program (copyright, version)
''' </summary>
''' <remarks>Nu se folosesc valori din DB
''' Nu se va salva date</remarks>
Public Class frmAbout
    ''' <summary>
    ''' Builds the version text from the file version resource of the running executable, so the
    ''' number shown follows the build itself.
    ''' </summary>
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim verInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        Dim version = String.Format("{0}.{1}.{2}.{3}",
                                     verInfo.FileMajorPart,
                                     verInfo.FileMinorPart,
                                     verInfo.FileBuildPart,
                                     verInfo.FilePrivatePart)
        lblVersion.Text = String.Format("version: {0}", version)
    End Sub

    Private Sub lblICSTaldator_HyperlinkClick(sender As Object, e As DevExpress.Utils.HyperlinkClickEventArgs) Handles lblICSTaldator.HyperlinkClick
        ' Resets the visited flag so the link keeps its unvisited look after every click.
        lblICSTaldator.LinkVisited = False
        ' Opens the address with the system's default handler, normally the web browser.
        System.Diagnostics.Process.Start("http://vendor-site.example/")
    End Sub

    Private Sub lblWhatIs_HyperlinkClick(sender As Object, e As DevExpress.Utils.HyperlinkClickEventArgs) Handles lblWhatIs.HyperlinkClick
        lblWhatIs.LinkVisited = False
        System.Diagnostics.Process.Start("http://www.product-site.example/Support/support?sel=18")
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form just as the Close button does.
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

End Class
