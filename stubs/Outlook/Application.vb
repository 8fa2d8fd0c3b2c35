' Stand-in for Microsoft Outlook's automation object (Outlook.Application; there is no COM here):
' CreateObject("Outlook.Application") finds this class by its ProgId. CreateItem(0) gives a mail
' item; Display and Send save it as a .eml file (To, CC, Subject, then the HTML or plain body) in
' the folder of the MYTSP_OUTLOOK_DIR environment value, else the program's OutlookMailDir app
' setting, else "outlook" in the current folder. Called members only.
Imports System.Configuration

<System.Runtime.InteropServices.ProgId("Outlook.Application")>
Public Class Application

    ''' <summary>A new item of the given kind; 0 is a mail item, the only kind the program makes.</summary>
    Public Function CreateItem(ByVal itemType As Integer) As Object
        If itemType <> 0 Then Throw New NotSupportedException("Only mail items (0) are made.")
        Return New MailItem()
    End Function
End Class

Public Class MailItem
    Public Property [To] As String = ""
    Public Property CC As String = ""
    Public Property BCC As String = ""
    Public Property Subject As String = ""
    Public Property Body As String = ""
    Public Property HTMLBody As String = ""

    ''' <summary>The file the item was last saved to.</summary>
    Public ReadOnly Property SavedPath As String = ""

    Public Sub Display()
        Save()
    End Sub

    Public Sub Display(ByVal modal As Object)
        Save()
    End Sub

    Public Sub Send()
        Save()
    End Sub

    Public Sub Save()
        Dim dir As String = Environment.GetEnvironmentVariable("MYTSP_OUTLOOK_DIR")
        If String.IsNullOrEmpty(dir) Then dir = ConfigurationManager.AppSettings("OutlookMailDir")
        If String.IsNullOrEmpty(dir) Then dir = "outlook"
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, DateTime.Now.Ticks.ToString() & ".eml")
        Dim html As Boolean = HTMLBody <> ""
        Dim sb As New System.Text.StringBuilder()
        sb.AppendLine("To: " & [To])
        If CC <> "" Then sb.AppendLine("CC: " & CC)
        sb.AppendLine("Subject: " & Subject)
        sb.AppendLine("Content-Type: " & If(html, "text/html", "text/plain") & "; charset=utf-8")
        sb.AppendLine()
        sb.Append(If(html, HTMLBody, Body))
        IO.File.WriteAllText(file, sb.ToString(), System.Text.Encoding.UTF8)
        _SavedPath = file
    End Sub
End Class
