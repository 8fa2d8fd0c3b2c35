' Stand-in for the SMTP server the program mails through (smtp.office365.com in the code; the
' settings point it at 127.0.0.1). Plain SMTP without TLS; AUTH is accepted with any credentials.
' Each message received is stored as <dir>/<ticks>-<n>.eml: the envelope (X-Mail-From, X-Rcpt-To) then the data;
' DATA before any RCPT TO is refused (503), as a mail server does.
' Usage: dotnet Smtp.dll PORT DIR
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Collections.Generic

    Module Program
        Private mDir As String
        Private mCount As Integer

        Sub Main(args As String())
            Dim port As Integer = If(args.Length > 0, CInt(args(0)), 2525)
            mDir = If(args.Length > 1, args(1), "mail")
            Directory.CreateDirectory(mDir)
            Dim listener As New TcpListener(IPAddress.Loopback, port)
            listener.Start()
            Console.WriteLine("SMTP stand-in on 127.0.0.1:{0}, mail in {1}", port, mDir)
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                Dim t As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                t.Start()
            Loop
        End Sub

        Private Sub Serve(client As TcpClient)
            Try
                Using client
                    Dim stream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.UTF8)
                    Dim writer As New StreamWriter(stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Dim from As String = ""
                    Dim rcpts As New List(Of String)
                    writer.WriteLine("220 localhost SMTP stand-in")
                    Do
                        Dim line = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        Dim cmd = line.ToUpperInvariant()
                        If cmd.StartsWith("EHLO") Then
                            writer.WriteLine("250-localhost")
                            writer.WriteLine("250-AUTH LOGIN PLAIN")
                            writer.WriteLine("250 8BITMIME")
                        ElseIf cmd.StartsWith("HELO") Then
                            writer.WriteLine("250 localhost")
                        ElseIf cmd.StartsWith("AUTH LOGIN") Then
                            ' Any user name and password: answer the prompts the client still owes.
                            Dim parts = line.Split(" "c)
                            If parts.Length < 3 Then writer.WriteLine("334 VXNlcm5hbWU6") : reader.ReadLine()
                            writer.WriteLine("334 UGFzc3dvcmQ6") : reader.ReadLine()
                            writer.WriteLine("235 Authentication successful")
                        ElseIf cmd.StartsWith("AUTH") Then
                            writer.WriteLine("235 Authentication successful")
                        ElseIf cmd.StartsWith("MAIL FROM:") Then
                            from = line.Substring(10).Trim() : rcpts.Clear()
                            writer.WriteLine("250 OK")
                        ElseIf cmd.StartsWith("RCPT TO:") Then
                            ' Every recipient is accepted, even when no MAIL FROM came first,
                            ' where a server following RFC 5321 answers 503 for a bad sequence.
                            rcpts.Add(line.Substring(8).Trim())
                            writer.WriteLine("250 OK")
                        ElseIf cmd = "DATA" AndAlso rcpts.Count = 0 Then
                            writer.WriteLine("503 5.5.1 No valid recipients (RCPT first)") ' a mail server takes no message without one
                        ElseIf cmd = "DATA" Then
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim sb As New StringBuilder()
                            sb.AppendLine("X-Mail-From: " & from)
                            sb.AppendLine("X-Rcpt-To: " & String.Join(", ", rcpts))
                            Do
                                Dim d = reader.ReadLine()
                                ' A connection that closes mid-message still stores the text read
                                ' so far, where an RFC 5321 server keeps nothing until the final
                                ' dot arrives.
                                If d Is Nothing OrElse d = "." Then Exit Do
                                If d.StartsWith("..") Then d = d.Substring(1)
                                sb.AppendLine(d)
                            Loop
                            Dim n = Interlocked.Increment(mCount)
                            Dim name = Path.Combine(mDir, String.Format("{0}-{1}.eml", DateTime.UtcNow.Ticks, n))
                            File.WriteAllText(name & ".tmp", sb.ToString())
                            File.Move(name & ".tmp", name)
                            writer.WriteLine("250 OK stored")
                        ElseIf cmd = "QUIT" Then
                            writer.WriteLine("221 Bye")
                            Exit Do
                        ElseIf cmd = "RSET" OrElse cmd = "NOOP" Then
                            ' RSET keeps the sender and recipients, unlike RFC 5321, where RSET
                            ' clears the transaction; after DATA they also stay until the next
                            ' MAIL FROM.
                            writer.WriteLine("250 OK")
                        Else
                            writer.WriteLine("502 Command not implemented")
                        End If
                    Loop
                End Using
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Sub
    End Module
