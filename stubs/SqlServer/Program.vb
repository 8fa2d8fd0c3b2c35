' Stand-in for Microsoft SQL Server: a small TDS 7.4 server (written from the public MS-TDS document)
' on 127.0.0.1 that hands the SQL work to SQLite (Engine.vb). Usage: SqlServer PORT DATADIR DBDIR
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Engine.DataDir = Path.GetFullPath(args(1)) : Engine.DbDir = Path.GetFullPath(args(2))
        Directory.CreateDirectory(Engine.DataDir)
        If Directory.Exists(Engine.DbDir) Then ' every catalog of DBDIR exists before the first client comes
            For Each d In Directory.GetDirectories(Engine.DbDir)
                Call New Engine(Path.GetFileName(d)).Dispose()
            Next
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New Session(client).Run()) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>An RPC parameter: name as sent, status flags, TYPE_INFO and value (Long, Double, String, Byte(), DBNull).</summary>
Class Param
    Public Name As String, Status As Byte, Tag As Byte, Len As Integer, Prec As Byte, Scale As Byte, Value As Object
End Class

''' <summary>Token stream writer (little-endian, UTF-16 strings).</summary>
Class TdsWriter
    Public ReadOnly M As New MemoryStream
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Public Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
    Sub B(v As Integer)
        M.WriteByte(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        B(v)
        B(v >> 8)
    End Sub
    Sub I32(v As Integer)
        U16(v And &HFFFF)
        U16((v >> 16) And &HFFFF)
    End Sub
    Sub I64(v As Long)
        For i = 0 To 7
            B(CInt((v >> (8 * i)) And &HFF))
        Next
    End Sub
    Sub Bytes(a As Byte())
        M.Write(a, 0, a.Length)
    End Sub
    Sub BVar(s As String)
        B(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVar(s As String)
        U16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Sub EnvChange(type As Integer, newV As String, oldV As String)
        B(&HE3) : U16(3 + 2 * (newV.Length + oldV.Length)) : B(type) : BVar(newV) : BVar(oldV)
    End Sub
    Sub [Error](number As Integer, cls As Integer, msg As String, proc As String)
        Dim w As New TdsWriter
        w.I32(number) : w.B(1) : w.B(cls) : w.UsVar(msg) : w.BVar("MYTSPSQL") : w.BVar(If(proc, "")) : w.I32(1)
        B(&HAA) : U16(CInt(w.M.Length)) : Bytes(w.M.ToArray())
    End Sub
    Sub TypeInfo(tag As Byte, len As Integer, prec As Byte, scale As Byte)
        B(tag)
        Select Case tag
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : B(len)
            Case &H6A, &H6C : B(len) : B(prec) : B(scale)
            Case &H29, &H2A, &H2B : B(scale)
            Case &HA7, &HAF, &HE7, &HEF : U16(len) : Bytes(Collation)
            Case &HA5, &HAD : U16(len)
            Case &H23, &H63 : I32(len) : Bytes(Collation)
            Case &H22 : I32(len)
        End Select
    End Sub
    ''' <summary>Writes a value in the encoding of the given TYPE_INFO.</summary>
    Sub Value(tag As Byte, len As Integer, scale As Byte, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case tag
            Case &H26, &H68, &H30, &H32, &H34, &H38, &H7F ' integers and bit
                Dim fixedLen = tag <> &H26 AndAlso tag <> &H68
                If isNull Then B(0) : Return
                Dim n As Long = If(TypeOf v Is String AndAlso Not IsNumeric(v), If(CStr(v).ToLower() = "true", 1L, 0L), Convert.ToInt64(v, inv))
                If tag = &H68 OrElse tag = &H32 Then n = If(n <> 0, 1, 0)
                If Not fixedLen Then B(len)
                For i = 0 To len - 1 : B(CInt((n >> (8 * i)) And &HFF)) : Next
            Case &H6D, &H3E
                If isNull Then B(0) : Return
                If tag = &H6D Then B(len)
                Dim d = Convert.ToDouble(v, inv)
                Bytes(If(len = 4, BitConverter.GetBytes(CSng(d)), BitConverter.GetBytes(d)))
            Case &H6F, &H3D
                If isNull Then B(0) : Return
                Dim dt As Date = If(TypeOf v Is Date, CDate(v), Date.Parse(CStr(v), inv))
                If tag = &H6F Then B(8)
                If dt < #1/1/1753# Then dt = #1/1/1753#
                Dim t300 = CLng(Math.Round(dt.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                Dim days = CInt((dt.Date - #1/1/1900#).TotalDays)
                If t300 >= 300L * 86400 Then t300 = 0 : days += 1
                I32(days) : I32(CInt(t300))
            Case &H6A, &H6C
                If isNull Then B(0) : Return
                Dim d = Decimal.Round(Convert.ToDecimal(v, inv) * CDec(Math.Pow(10, scale)))
                Dim bits = Decimal.GetBits(d)
                B(17) : B(If(d < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
            Case &H24
                If isNull Then B(0) : Return
                B(16) : Bytes(Guid.Parse(CStr(v)).ToByteArray())
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD ' (n)varchar, (n)char, varbinary, binary
                Dim data As Byte() = Nothing
                If Not isNull Then
                    If TypeOf v Is Byte() Then
                        data = CType(v, Byte())
                    Else
                        Dim s = Convert.ToString(v, inv)
                        data = If(tag = &HE7 OrElse tag = &HEF, Encoding.Unicode.GetBytes(s), Ansi.GetBytes(s))
                    End If
                End If
                If len = &HFFFF Then ' PLP
                    If isNull Then I64(-1) : Return
                    I64(data.Length)
                    If data.Length > 0 Then I32(data.Length) : Bytes(data)
                    I32(0)
                Else
                    If isNull Then U16(&HFFFF) : Return
                    If data.Length > len Then Array.Resize(data, len)
                    U16(data.Length) : Bytes(data)
                End If
            Case Else ' text/ntext and anything else: as text
                If isNull Then B(0) : Return
                Dim data = Encoding.Unicode.GetBytes(Convert.ToString(v, inv))
                B(16) : Bytes(New Byte(15) {}) : Bytes(New Byte(7) {}) : I32(data.Length) : Bytes(data)
        End Select
    End Sub
End Class

''' <summary>One client connection: reads TDS messages, answers them.</summary>
Class Session
    Private ReadOnly client As TcpClient
    Private ReadOnly s As NetworkStream
    Private packetSize As Integer = 4096
    Public Eng As Engine

    Sub New(c As TcpClient)
        client = c : s = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte
                Dim data = ReadMessage(type)
                If data Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(data)
                    Case 1 : Batch(data)
                    Case 3 : Rpc(data)
                    Case 6 : Dim w As New TdsWriter : w.Done(&HFD, &H20, 0, 0) : Send(w)
                    ' Other message types, transaction manager requests among them, get an empty
                    ' DONE and change nothing, where SQL Server would begin or end a transaction
                    ' and report it in an ENVCHANGE.
                    Case Else : Dim w As New TdsWriter : w.Done(&HFD, 0, 0, 0) : Send(w)
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            If Eng IsNot Nothing Then Eng.Dispose()
            client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim all As New MemoryStream, h(7) As Byte
        Do
            Try
                s.ReadExactly(h, 0, 8)
            Catch ex As EndOfStreamException
                Return Nothing
            End Try
            type = h(0)
            Dim body((h(2) * 256 + h(3)) - 9) As Byte
            s.ReadExactly(body, 0, body.Length)
            all.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return all.ToArray()
        Loop
    End Function

    Private Sub Send(w As TdsWriter)
        Dim data = w.M.ToArray(), pos = 0, id = 1, max = packetSize - 8
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 51, CByte(id And &HFF), 0}
            s.Write(h, 0, 8) : s.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub

    Private Sub PreLogin()
        ' options: VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID (empty), MARS (0 = off)
        Dim w As New TdsWriter
        ' The client's own PRELOGIN options are never read, and encryption is always refused, so a
        ' client that requires encryption cannot connect, unlike SQL Server, which can offer TLS.
        Dim opts As Integer()() = {New Integer() {0, 26, 6}, New Integer() {1, 32, 1}, New Integer() {2, 33, 1}, New Integer() {3, 34, 0}, New Integer() {4, 34, 1}}
        For Each o In opts : w.B(o(0)) : w.B(0) : w.B(o(1)) : w.B(0) : w.B(o(2)) : Next
        w.B(&HFF)
        w.Bytes({15, 0, 7, &HD0, 0, 0}) : w.B(2) : w.B(0) : w.B(0)
        Send(w)
    End Sub

    Private Shared Function U16(d As Byte(), p As Integer) As Integer
        Return d(p) Or (CInt(d(p + 1)) << 8)
    End Function

    Private Sub Login(d As Byte())
        ' The user name and password in the LOGIN7 record are never checked, so every login
        ' succeeds, unlike SQL Server.
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(d, 8)))
        Dim db = Encoding.Unicode.GetString(d, U16(d, 68), U16(d, 70) * 2)
        If db = "" Then db = "master"
        Eng = New Engine(db)
        Dim w As New TdsWriter
        w.EnvChange(1, db, "master")
        w.B(&HE3) : w.U16(8) : w.B(7) : w.B(5) : w.Bytes(TdsWriter.Collation) : w.B(0)
        w.EnvChange(4, packetSize.ToString(), "4096")
        Dim prog = "Microsoft SQL Server"
        w.B(&HAD) : w.U16(10 + 2 * prog.Length) : w.B(1) : w.Bytes({&H74, 0, 0, 4}) : w.BVar(prog) : w.Bytes({15, 0, 7, &HD0})
        w.Done(&HFD, 0, 0, 0)
        Send(w)
    End Sub

    Private Sub Batch(d As Byte())
        Dim hdr = BitConverter.ToInt32(d, 0)
        Dim sql = Encoding.Unicode.GetString(d, hdr, d.Length - hdr)
        Dim w As New TdsWriter
        Eng.Run(sql, New List(Of Param), w, Nothing, False)
        w.Done(&HFD, 0, 0, 0)
        Send(w)
    End Sub

    Private Sub Rpc(d As Byte())
        Dim p = BitConverter.ToInt32(d, 0)
        Dim w As New TdsWriter
        Do While p < d.Length
            Dim name As String, nl = U16(d, p) : p += 2
            If nl = &HFFFF Then
                ' Of the numbered system procedures only 10 is known; any other id, such as
                ' sp_prepexec, becomes "sp#n" and ends in "Could not find stored procedure", where
                ' SQL Server runs it.
                name = If(U16(d, p) = 10, "sp_executesql", "sp#" & U16(d, p)) : p += 2
            Else
                name = Encoding.Unicode.GetString(d, p, nl * 2) : p += nl * 2
            End If
            p += 2 ' option flags
            Dim prms As New List(Of Param)
            Do While p < d.Length AndAlso d(p) <> &H80 AndAlso d(p) <> &HFF AndAlso d(p) <> &HFE
                prms.Add(ReadParam(d, p))
            Loop
            Exec(name, prms, w)
            If p < d.Length Then p += 1 ' batch separator
        Loop
        Send(w)
    End Sub

    Private Sub Exec(name As String, prms As List(Of Param), w As TdsWriter)
        Dim outs As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim ok As Boolean
        Dim proc = name.Replace("[", "").Replace("]", "")
        proc = proc.Substring(proc.LastIndexOf("."c) + 1)
        If proc.ToLower() = "sp_executesql" Then
            ' The parameter definition text in prms(1) is skipped and values bind by name alone,
            ' where SQL Server checks the passed parameters against those definitions.
            ok = Eng.Run(CStr(prms(0).Value), prms.Skip(2).ToList(), w, outs, True)
        Else
            Dim text = Eng.ProcText(proc)
            If text Is Nothing Then
                w.Error(2812, 16, $"Could not find stored procedure '{proc}'.", proc) : ok = False
            Else
                ' Any @name the procedure text uses but the call omits is bound as NULL, where SQL
                ' Server reports a missing parameter that has no default.
                ok = Eng.Run(text, prms, w, outs, True, proc)
            End If
        End If
        If ok Then
            w.B(&H79) : w.I32(If(outs.ContainsKey("@RETURN_VALUE"), Convert.ToInt32(outs("@RETURN_VALUE")), 0))
            For i = 0 To prms.Count - 1
                Dim pr = prms(i)
                If (pr.Status And 1) = 0 Then Continue For
                Dim key = "@" & pr.Name.Trim().TrimStart("@"c)
                Dim v = If(outs.ContainsKey(key), outs(key), pr.Value)
                w.B(&HAC) : w.U16(i) : w.BVar(pr.Name) : w.B(1) : w.I32(0) : w.U16(1)
                w.TypeInfo(pr.Tag, pr.Len, pr.Prec, pr.Scale)
                Try
                    w.Value(pr.Tag, pr.Len, pr.Scale, v)
                Catch ex As Exception
                    ' An output value that cannot be written in the parameter's type is returned
                    ' as NULL, where SQL Server raises a conversion error.
                    w.Value(pr.Tag, pr.Len, pr.Scale, DBNull.Value)
                End Try
            Next
        End If
        w.Done(&HFE, If(ok, 0, 2), 0, 0)
    End Sub

    ''' <summary>Reads ParamMetaData + value of an RPC parameter.</summary>
    Private Shared Function ReadParam(d As Byte(), ByRef p As Integer) As Param
        Dim r As New Param
        Dim nl = d(p) : r.Name = Encoding.Unicode.GetString(d, p + 1, nl * 2) : p += 1 + nl * 2
        r.Status = d(p) : r.Tag = d(p + 1) : p += 2
        Select Case r.Tag
            Case &H30, &H32 : r.Len = 1
            Case &H34 : r.Len = 2
            Case &H38, &H3B, &H3A, &H7A : r.Len = 4
            Case &H7F, &H3E, &H3D, &H3C : r.Len = 8
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : r.Len = d(p) : p += 1
            Case &H6A, &H6C : r.Len = d(p) : r.Prec = d(p + 1) : r.Scale = d(p + 2) : p += 3
            Case &H28 : r.Len = 3
            Case &H29, &H2A, &H2B : r.Scale = d(p) : p += 1
            Case &HA7, &HAF, &HE7, &HEF : r.Len = U16(d, p) : p += 7
            Case &HA5, &HAD : r.Len = U16(d, p) : p += 2
            Case &H23, &H63 : r.Len = BitConverter.ToInt32(d, p) : p += 9
            Case &H22 : r.Len = BitConverter.ToInt32(d, p) : p += 4
            ' Any other type, a table-valued parameter for one, throws out of Run, which logs the
            ' exception and closes the connection instead of replying with an error token as SQL
            ' Server would.
            Case Else : Throw New NotSupportedException("TDS type " & r.Tag)
        End Select
        ' value bytes
        Dim raw As Byte() = Nothing
        Select Case r.Tag
            Case &H30, &H32, &H34, &H38, &H3B, &H3A, &H7A, &H7F, &H3E, &H3D, &H3C
                raw = d.AsSpan(p, r.Len).ToArray() : p += r.Len
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                If r.Len = &HFFFF Then
                    Dim total = BitConverter.ToInt64(d, p) : p += 8
                    If total <> -1 Then
                        Dim ms As New MemoryStream
                        Do
                            Dim c = BitConverter.ToInt32(d, p) : p += 4
                            If c = 0 Then Exit Do
                            ms.Write(d, p, c) : p += c
                        Loop
                        raw = ms.ToArray()
                    End If
                Else
                    Dim l = U16(d, p) : p += 2
                    If l <> &HFFFF Then raw = d.AsSpan(p, l).ToArray() : p += l
                End If
            Case &H23, &H63, &H22
                Dim l = BitConverter.ToInt32(d, p) : p += 4
                If l <> -1 Then raw = d.AsSpan(p, l).ToArray() : p += l
            Case Else
                Dim l = d(p) : p += 1
                If l > 0 Then raw = d.AsSpan(p, l).ToArray() : p += l
        End Select
        r.Value = Decode(r, raw)
        Return r
    End Function

    ''' <summary>Turns wire bytes into the value bound to SQLite.</summary>
    Private Shared Function Decode(r As Param, b As Byte()) As Object
        If b Is Nothing Then Return DBNull.Value
        Select Case r.Tag
            Case &H26, &H30, &H34, &H38, &H7F, &H68, &H32
                Dim n As Long = 0
                For i = b.Length - 1 To 0 Step -1 : n = (n << 8) Or b(i) : Next
                If b.Length < 8 AndAlso b.Length > 1 AndAlso (b(b.Length - 1) And &H80) <> 0 Then n -= 1L << (8 * b.Length)
                Return n
            Case &H6D, &H3E, &H3B
                Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E, &H3C, &H7A
                If b.Length = 4 Then Return BitConverter.ToInt32(b, 0) / 10000.0
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000.0
            Case &H6F, &H3D, &H3A
                Dim dt As Date
                If b.Length = 4 Then
                    dt = #1/1/1900#.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Else
                    dt = #1/1/1900#.AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(BitConverter.ToUInt32(b, 4) * TimeSpan.TicksPerSecond / 300.0))
                End If
                Return Engine.DateText(dt)
            Case &H28, &H2A, &H2B
                Dim tl = If(r.Tag = &H28, 0, b.Length - 3 - If(r.Tag = &H2B, 2, 0))
                Dim t As Long = 0
                For i = tl - 1 To 0 Step -1 : t = (t << 8) Or b(i) : Next
                Dim days = b(tl) Or (CInt(b(tl + 1)) << 8) Or (CInt(b(tl + 2)) << 16)
                ' DateText keeps only milliseconds, so finer datetime2 and datetimeoffset
                ' fractions are cut; for datetimeoffset the two offset bytes are skipped and the
                ' UTC time is stored without its offset.
                Return Engine.DateText(New Date(1, 1, 1).AddDays(days).AddTicks(t * CLng(Math.Pow(10, 7 - r.Scale))))
            Case &H6A, &H6C
                Dim m As Decimal = 0
                For i = b.Length - 1 To 1 Step -1 : m = m * 256 + b(i) : Next
                m /= CDec(Math.Pow(10, r.Scale))
                ' Decimal and numeric arguments become Double, keeping about 15 significant
                ' digits, where SQL Server keeps the exact decimal.
                Return If(b(0) = 1, 1, -1) * CDbl(m)
            Case &H24 : Return New Guid(b).ToString().ToUpper()
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23 : Return TdsWriter.Ansi.GetString(b)
            Case Else : Return b
        End Select
    End Function
End Class
