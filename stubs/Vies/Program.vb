' Stand-in for the EU VIES VAT-number page (ec.europa.eu .../vies/viesquer.do in the code; the
' appSettings key VIESPage points 002's clsVerifyVAT at 127.0.0.1). Answers GET <any path>?ms=..&iso=..&vat=..
' with a page holding the response table the class reads: "Yes, valid VAT number" with the Name,
' Address and VAT Number rows of a company found in the data file, else "No, invalid VAT number".
' Usage: dotnet Vies.dll PORT DATAFILE
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Collections.Generic

Module Program
    Private mFile As String

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 18090)
        mFile = If(args.Length > 1, args(1), "companies.txt")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("VIES stand-in on 127.0.0.1:{0}, companies from {1}", port, mFile)
        Do
            Dim ctx = listener.GetContext()
            Threading.Tasks.Task.Run(Sub() Answer(ctx))
        Loop
    End Sub

    Private Sub Answer(ctx As HttpListenerContext)
        Try
            Dim ms As String = If(ctx.Request.QueryString("ms"), "").Trim().ToUpperInvariant()
            Dim vat As String = If(ctx.Request.QueryString("vat"), "").Trim()
            Dim bytes = Encoding.UTF8.GetBytes(Page(ms, vat, Find(ms, vat)))
            ctx.Response.ContentType = "text/html; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        Catch ex As Exception
            Console.Error.WriteLine(ex)
            ctx.Response.StatusCode = 500
        Finally
            ctx.Response.Close()
        End Try
    End Sub

    ''' <summary>The data file's fields of the company (state, number, name, address), or Nothing.</summary>
    Private Function Find(ms As String, vat As String) As String()
        For Each line In File.ReadAllLines(mFile, Encoding.UTF8)
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim f = line.Split(ControlChars.Tab)
            If f.Length >= 4 AndAlso f(0).Trim().ToUpperInvariant() = ms AndAlso f(1).Trim() = vat Then Return f
        Next
        Return Nothing
    End Function

    Private Function Page(ms As String, vat As String, company As String()) As String
        Dim sb As New StringBuilder()
        sb.AppendLine("<html><head><title>VIES VAT number validation</title></head><body>")
        sb.AppendLine("<table id=""vatResponseFormTable"">")
        If company Is Nothing Then
            sb.AppendLine("<tr><td colspan=""2"" class=""invalidStyle"">No, invalid VAT number</td></tr>")
            sb.AppendFormat("<tr><td class=""labelStyle"">Member State</td><td>{0}</td></tr>{1}", WebUtility.HtmlEncode(ms), vbLf)
            sb.AppendFormat("<tr><td class=""labelStyle"">VAT Number</td><td>{0} {1}</td></tr>{2}", WebUtility.HtmlEncode(ms), WebUtility.HtmlEncode(vat), vbLf)
        Else
            sb.AppendLine("<tr><td colspan=""2"" class=""validStyle"">Yes, valid VAT number</td></tr>")
            sb.AppendFormat("<tr><td class=""labelStyle"">Member State</td><td>{0}</td></tr>{1}", company(0).Trim(), vbLf)
            sb.AppendFormat("<tr><td class=""labelStyle"">VAT Number</td><td>{0} {1}</td></tr>{2}", company(0).Trim(), company(1).Trim(), vbLf)
            sb.AppendFormat("<tr><td class=""labelStyle"">Date when request received</td><td>{0:yyyy/MM/dd HH:mm}</td></tr>{1}", DateTime.Now, vbLf)
            sb.AppendFormat("<tr><td class=""labelStyle"">Name</td><td>{0}</td></tr>{1}", company(2).Trim(), vbLf)
            sb.AppendFormat("<tr><td class=""labelStyle"">Address</td><td>{0}</td></tr>{1}", company(3).Trim(), vbLf)
        End If
        sb.AppendLine("</table></body></html>")
        Return sb.ToString()
    End Function
End Module
