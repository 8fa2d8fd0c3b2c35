' Stand-in for Microsoft SQL Server, the SQL side: one SQLite file per catalog (DATADIR/<catalog>.db, made from
' DBDIR/<catalog>/tables, seed when missing), stored procedures from DBDIR/<catalog>/procs/<name>.sql, T-SQL
' rewritten only as far as SQLite needs, results typed for the TDS writer.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Class Engine
    Implements IDisposable
    Public Shared DataDir As String, DbDir As String
    Private Shared ReadOnly Opened As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Catalog As String
    Private ReadOnly Db As SqliteConnection
    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
    Private Const NowSql = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"

    Sub New(catalog As String)
        Me.Catalog = catalog
        Dim file = Path.Combine(DataDir, catalog & ".db")
        SyncLock Opened
            If Not IO.File.Exists(file) Then Create(file)
            Db = New SqliteConnection($"Data Source={file};Default Timeout=30")
            Db.Open()
            ' ## tables last here until the next run first opens the catalog, whereas SQL Server
            ' drops a global temp table once its creating session ends and no other session uses
            ' it.
            If Opened.Add(catalog) Then ' first use in this run: global temp (##) tables of the last run go
                Dim names As New List(Of String)
                Using c = Db.CreateCommand()
                    c.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name LIKE '##%'"
                    Using r = c.ExecuteReader()
                        While r.Read() : names.Add(r.GetString(0)) : End While
                    End Using
                    For Each n In names : c.CommandText = $"DROP TABLE ""{n}""" : c.ExecuteNonQuery() : Next
                End Using
            End If
        End SyncLock
    End Sub

    ''' <summary>Makes a fresh catalog file from DBDIR/catalog/tables/*.sql then seed/*.sql, in WAL mode.</summary>
    Private Sub Create(file As String)
        Dim tmp = file & ".new"
        IO.File.Delete(tmp)
        Using c As New SqliteConnection($"Data Source={tmp};Pooling=False")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=WAL" : cmd.ExecuteNonQuery()
                For Each part In {"tables", "seed"}
                    Dim dir = Path.Combine(DbDir, Catalog, part)
                    If Not Directory.Exists(dir) Then Continue For
                    For Each f In Directory.GetFiles(dir, "*.sql").OrderBy(Function(x) x, StringComparer.Ordinal)
                        cmd.CommandText = Rewrite(IO.File.ReadAllText(f))
                        If part = "tables" Then cmd.CommandText = NoCase(cmd.CommandText)
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As SqliteException
                            Throw New Exception(f & ": " & ex.Message, ex)
                        End Try
                    Next
                Next
            End Using
        End Using
        IO.File.Move(tmp, file)
    End Sub

    ''' <summary>Text columns get COLLATE NOCASE: as under SQL Server's default collation, their unique indexes and
    ''' comparisons (=, IN, ORDER BY) take no account of case.</summary>
    Private Shared Function NoCase(sql As String) As String
        Return Regex.Replace(sql, "(?<=[(,]\s*[\w\[\]""]+\s+)(n?varchar|n?char|ntext)\b(\s*\([^)]*\))?(\s+COLLATE\b)?",
                             Function(m) If(m.Groups(3).Success, m.Value, m.Value & " COLLATE NOCASE"), RegexOptions.IgnoreCase)
    End Function

    Public Function ProcText(name As String) As String
        Dim dir = Path.Combine(DbDir, Catalog, "procs")
        If Not Directory.Exists(dir) Then Return Nothing
        Dim f = Directory.GetFiles(dir, "*.sql").FirstOrDefault(Function(x) String.Equals(Path.GetFileNameWithoutExtension(x), name, StringComparison.OrdinalIgnoreCase))
        Return If(f Is Nothing, Nothing, IO.File.ReadAllText(f))
    End Function

    Public Shared Function DateText(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function

    ''' <summary>T-SQL to SQLite, outside string literals: dbo., NOLOCK, TOP n, getdate(), DATEDIFF(day,..), ISNULL, LEN,
    ''' newid(), N'', ## names, @@IDENTITY, IDENTITY columns, CLUSTERED, ON [PRIMARY], GO.</summary>
    Public Shared Function Rewrite(sql As String) As String
        Dim parts = Regex.Split(sql, "('(?:[^']|'')*'|--[^\n]*)")
        Dim top As String = Nothing
        For i = 0 To parts.Length - 1 Step 2
            If i + 1 < parts.Length AndAlso parts(i + 1).StartsWith("--") Then parts(i + 1) = ""
            Dim s = parts(i)
            s = Regex.Replace(s, "(\[dbo\]|\bdbo)\.", "", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bWITH\s*\(\s*NOLOCK\s*\)|\(\s*NOLOCK\s*\)", "", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\b(getdate|getutcdate|sysdatetime)\s*\(\s*\)", NowSql, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
            ' LENGTH counts trailing spaces and SQL Server's LEN does not, so 'ab ' gives 3 here
            ' and 2 there.
            s = Regex.Replace(s, "\bLEN\s*\(", "LENGTH(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bnewid\s*\(\s*\)", "upper(hex(randomblob(4))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(6)))", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(@@IDENTITY|\bSCOPE_IDENTITY\s*\(\s*\))", "last_insert_rowid()", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "@@ROWCOUNT", "changes()", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(?<![\w\[""#])(##\w+)", """$1""")
            s = Regex.Replace(s, "\b(int|bigint)\s+(NOT\s+NULL\s+)?IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\b(n?varchar|varbinary)\s*\(\s*max\s*\)", "$1", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\b(NON)?CLUSTERED\b|\bON\s+\[PRIMARY\]|^\s*GO\s*$", "", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            If i + 1 < parts.Length AndAlso parts(i + 1) <> "" Then s = Regex.Replace(s, "(?<!\w)N$", "")
            Dim m = Regex.Match(s, "\bTOP\s*\(?\s*(\d+)\s*\)?", RegexOptions.IgnoreCase)
            ' Only the last TOP matched is kept, and it becomes a single LIMIT at the end of the
            ' whole text, whereas SQL Server applies each TOP to its own SELECT.
            If m.Success Then top = m.Groups(1).Value : s = s.Remove(m.Index, m.Length)
            parts(i) = s
        Next
        sql = String.Concat(parts)
        ' DATEDIFF(day, a, b) -> whole days between the dates
        Do
            Dim m = Regex.Match(sql, "\bDATEDIFF\s*\(\s*(day|dd|d)\s*,", RegexOptions.IgnoreCase)
            If Not m.Success Then Exit Do
            Dim args = New List(Of String), depth = 0, start = m.Index + m.Length, p = start
            Do
                Dim ch = sql(p)
                If ch = "("c Then depth += 1
                If ch = ")"c AndAlso depth = 0 OrElse ch = ","c AndAlso depth = 0 Then
                    args.Add(sql.Substring(start, p - start)) : start = p + 1
                    If ch = ")"c Then Exit Do
                End If
                If ch = ")"c Then depth -= 1
                p += 1
            Loop
            sql = sql.Substring(0, m.Index) & $"CAST(julianday(date({args(1)})) - julianday(date({args(0)})) AS INTEGER)" & sql.Substring(p + 1)
        Loop
        ' (SELECT ..) UNION (SELECT ..) -> SELECT .. UNION SELECT ..
        Dim u = Regex.Match(sql, "^\s*\((\s*SELECT\b.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If u.Success AndAlso Regex.IsMatch(sql, "\)\s*UNION(\s+ALL)?\s*\(", RegexOptions.IgnoreCase) Then
            sql = Regex.Replace(u.Groups(1).Value, "\)\s*UNION(\s+ALL)?\s*\(", " UNION$1 ", RegexOptions.IgnoreCase)
        End If
        If top IsNot Nothing Then sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & top
        Return sql
    End Function

    ''' <summary>Runs a batch or procedure body; writes result sets and DONE tokens to w. Result sets whose columns
    ''' are all named @x set output values (@RETURN_VALUE too); a column @@exec runs its text as SQL afterwards.
    ''' Returns False after writing an ERROR token.</summary>
    Public Function Run(sql As String, prms As List(Of Param), w As TdsWriter, outs As Dictionary(Of String, Object), inProc As Boolean, Optional proc As String = Nothing) As Boolean
        Dim doneTok = If(inProc, &HFF, &HFD)
        Try
            Dim pending As New List(Of String) From {Rewrite(sql)}
            Do While pending.Count > 0
                Using cmd = Db.CreateCommand()
                    cmd.CommandText = pending(0) : pending.RemoveAt(0)
                    Dim scan = Regex.Replace(cmd.CommandText, "'(?:[^']|'')*'|""[^""]*""|\[[^\]]*\]|--[^\n]*", "")
                    For Each nm In Regex.Matches(scan, "(?<![@\w])@\w+").Cast(Of Match)().Select(Function(x) x.Value).Distinct()
                        Dim p = prms.FirstOrDefault(Function(x) String.Equals(x.Name.Trim().TrimStart("@"c), nm.Substring(1), StringComparison.OrdinalIgnoreCase))
                        cmd.Parameters.AddWithValue(nm, If(p Is Nothing, DBNull.Value, p.Value))
                    Next
                    Using r = cmd.ExecuteReader()
                        Do
                            If r.FieldCount = 0 Then Continue Do
                            Dim names = Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetName(i)).ToArray()
                            If outs IsNot Nothing AndAlso names.All(Function(n) n.StartsWith("@")) Then
                                While r.Read()
                                    For i = 0 To names.Length - 1
                                        If names(i).ToLower() = "@@exec" Then
                                            If Not r.IsDBNull(i) Then pending.Add(Rewrite(r.GetString(i)))
                                        Else
                                            outs(names(i)) = r.GetValue(i)
                                        End If
                                    Next
                                End While
                            Else
                                WriteResult(r, names, w, doneTok)
                            End If
                        Loop While r.NextResult()
                        If r.RecordsAffected >= 0 Then w.Done(doneTok, &H11, &HC3, r.RecordsAffected)
                    End Using
                End Using
            Loop
            Return True
        Catch ex As Exception
            Dim msg = ex.Message, num = 50000, cls = 16, se = TryCast(ex, SqliteException)
            If se IsNot Nothing AndAlso se.SqliteErrorCode = 19 AndAlso (se.SqliteExtendedErrorCode = 2067 OrElse se.SqliteExtendedErrorCode = 1555) Then
                ' Primary key violations (extended code 1555) also get 2601 here, where SQL Server
                ' reports PRIMARY KEY and UNIQUE constraint violations as 2627 and uses 2601 only
                ' for a unique index.
                num = 2601 : cls = 14 : msg = "Cannot insert duplicate key row with unique index. " & msg
            ElseIf msg.Contains("no such table") Then
                num = 208 : msg = "Invalid object name '" & msg.Substring(msg.IndexOf("no such table:") + 14).Trim().TrimEnd("'"c, "."c) & "'."
            ElseIf msg.Contains("no such column") Then
                num = 207 : msg = "Invalid column name. " & msg
            End If
            w.Error(num, cls, msg, proc)
            w.Done(doneTok, 2, 0, 0)
            Return False
        End Try
    End Function

    Private Enum Kind
        Int
        Big
        Bit
        DateTime
        Dec
        Float
        Guid
        Bin
        Str
    End Enum

    ''' <summary>COLMETADATA + ROWs + DONE for one result set, typed from the declared column types, else from the values.</summary>
    Private Shared Sub WriteResult(r As SqliteDataReader, names As String(), w As TdsWriter, doneTok As Integer)
        Dim n = names.Length, rows As New List(Of Object()), decl(n - 1) As String
        While r.Read()
            Dim v(n - 1) As Object : r.GetValues(v) : rows.Add(v)
            If rows.Count = 1 Then
                For i = 0 To n - 1 : decl(i) = r.GetDataTypeName(i).ToLowerInvariant() : Next
            End If
        End While
        If rows.Count = 0 Then
            For i = 0 To n - 1
                Try : decl(i) = r.GetDataTypeName(i).ToLowerInvariant() : Catch : decl(i) = "" : End Try
            Next
        End If
        Dim kinds(n - 1) As Kind, scales(n - 1) As Byte
        For i = 0 To n - 1
            Dim ci = i
            Dim col = rows.Select(Function(x) x(ci)).Where(Function(x) Not TypeOf x Is DBNull).ToList()
            Dim k As Kind
            Select Case decl(i)
                ' smallint and tinyint go out as 4-byte int, where SQL Server describes them as 2-
                ' and 1-byte integers.
                Case "int", "smallint", "tinyint" : k = Kind.Int
                Case "bigint" : k = Kind.Big
                Case "bit" : k = Kind.Bit
                ' date, datetime2 and smalldatetime all go out as the 8-byte datetime, with its
                ' range and 1/300-second rounding, where SQL Server sends each in its own type.
                Case "datetime", "datetime2", "date", "smalldatetime" : k = Kind.DateTime
                ' money and smallmoney go out as decimal, not as SQL Server's money type.
                Case "decimal", "numeric", "money", "smallmoney" : k = Kind.Dec
                Case "float", "double" : k = Kind.Float
                Case "uniqueidentifier" : k = Kind.Guid
                Case "varbinary", "binary", "image" : k = Kind.Bin
                Case "integer", "real", "text", "blob", "" ' undeclared (an expression): from the values
                    If col.Count = 0 Then
                        k = Kind.Str
                    ElseIf col.All(Function(x) TypeOf x Is Long) Then
                        k = Kind.Int
                    ElseIf col.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double) Then
                        k = Kind.Float
                    ElseIf col.All(Function(x) TypeOf x Is Byte()) Then
                        k = Kind.Bin
                    ElseIf col.All(Function(x) TypeOf x Is String AndAlso Regex.IsMatch(CStr(x), "^\d{4}-\d\d-\d\d[ T]\d\d:\d\d(:\d\d(\.\d+)?)?$")) Then
                        k = Kind.DateTime
                    Else
                        k = Kind.Str
                    End If
                Case Else : k = Kind.Str
            End Select
            Try ' values that do not fit the declared type make the column text
                Select Case k
                    Case Kind.Int, Kind.Big, Kind.Bit
                        Dim ls = col.Select(Function(x) Convert.ToInt64(x, Inv)).ToList()
                        If k = Kind.Int AndAlso ls.Any(Function(x) x > Integer.MaxValue OrElse x < Integer.MinValue) Then k = Kind.Big
                    Case Kind.Dec
                        scales(i) = CByte(Math.Min(8, col.Select(Function(x) (Convert.ToDecimal(x, Inv) / 1.0000000000000000000000000000D).Scale).DefaultIfEmpty(0).Max()))
                        ' Values of 10^22 or more make the column float, which drops digits a SQL
                        ' Server decimal would keep.
                        If col.Any(Function(x) Math.Abs(Convert.ToDecimal(x, Inv)) >= 10000000000000000000000D) Then k = Kind.Float
                    Case Kind.Float : col.ForEach(Sub(x) Convert.ToDouble(x, Inv))
                    Case Kind.DateTime : col.ForEach(Sub(x) Date.Parse(CStr(x), Inv))
                    Case Kind.Guid : col.ForEach(Sub(x) System.Guid.Parse(CStr(x)))
                End Select
            Catch ex As Exception
                k = Kind.Str
            End Try
            kinds(i) = k
        Next
        Dim tags = kinds.Select(Function(k) New Integer() {
            {&H26, &H26, &H68, &H6F, &H6A, &H6D, &H24, &HA5, &HE7}(k),
            {4, 8, 1, 8, 17, 8, 16, &HFFFF, &HFFFF}(k)}).ToArray()
        w.B(&H81) : w.U16(n)
        For i = 0 To n - 1
            ' Each column is flagged nullable with user type 0 whatever its declaration, and
            ' decimals carry precision 38 and the largest scale seen (at most 8), not the declared
            ' precision and scale SQL Server sends.
            w.I32(0) : w.U16(1)
            w.TypeInfo(CByte(tags(i)(0)), tags(i)(1), 38, scales(i))
            w.BVar(names(i))
        Next
        For Each row In rows
            w.B(&HD1)
            For i = 0 To n - 1 : w.Value(CByte(tags(i)(0)), tags(i)(1), scales(i), row(i)) : Next
        Next
        w.Done(doneTok, &H11, &HC1, rows.Count)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub
End Class
