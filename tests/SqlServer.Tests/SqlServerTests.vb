Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports Xunit

Public Class SqlServerTests
    Const Cs = "Data Source=127.0.0.1,14330;Initial Catalog=mytspdatabase;User ID=sa;Password=sa"

    Private Shared Function Open() As SqlConnection
        Dim c As New SqlConnection(Cs)
        c.Open()
        Return c
    End Function

    Private Shared Function Lock(c As SqlConnection, table As String, login As String, cookie As String) As SqlCommand
        Dim cmd As New SqlCommand("LockIt", c) With {.CommandType = CommandType.StoredProcedure}
        cmd.Parameters.Add("@TableName", SqlDbType.VarChar).Value = table
        cmd.Parameters.Add("@ULockType", SqlDbType.VarChar).Value = "E"
        cmd.Parameters.Add("@ULockLoggin", SqlDbType.VarChar).Value = login
        cmd.Parameters.Add("@ULockCookie", SqlDbType.VarChar).Value = cookie
        cmd.Parameters.Add("@ULockedLoggin", SqlDbType.VarChar, 128).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@ULockedCookie", SqlDbType.VarChar, 255).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@ULockedWhen", SqlDbType.DateTime).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@Rezultat", SqlDbType.Int).Direction = ParameterDirection.Output
        cmd.Parameters.Add("@Result", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
        cmd.ExecuteNonQuery()
        Return cmd
    End Function

    <Fact>
    Public Sub ProcedureReturnsOutputsAndReturnValue()
        Dim table = "##rec" & Guid.NewGuid().ToString("N")
        Using c = Open()
            Assert.Equal(0, Lock(c, table, "anna", "cookieA").Parameters("@Result").Value)
            Dim other = Lock(c, table, "bob", "cookieB")
            Assert.Equal(-1, other.Parameters("@Result").Value)
            Assert.Equal("anna", other.Parameters("@ULockedLoggin").Value)
            Assert.IsType(Of Date)(other.Parameters("@ULockedWhen").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ReaderAndTwoResultSetFillAndCompanySelect()
        Using c = Open()
            Dim names As New List(Of String)
            Using r = New SqlCommand("SELECT r_id, r_name FROM dbo.sys_Roles WITH (NOLOCK) ORDER BY r_id", c).ExecuteReader(CommandBehavior.Default)
                While r.Read() : names.Add(r.GetString(1)) : End While
            End Using
            Assert.Equal(5, names.Count)
            Dim ds As New DataSet
            Call New SqlDataAdapter(New SqlCommand("SELECT r_id FROM sys_Roles; SELECT stat_id, stat_title FROM sys_UserStatus", c)).Fill(ds)
            Assert.Equal(2, ds.Tables.Count)
            Assert.Equal(GetType(Integer), ds.Tables(1).Columns("stat_id").DataType)
            Dim cmd As New SqlCommand("prcCompany_ForSelect", c) With {.CommandType = CommandType.StoredProcedure}
            cmd.Parameters.Add("@Status", SqlDbType.Int, 2).Value = 0
            Dim dsc As New DataSet
            Call New SqlDataAdapter(cmd).Fill(dsc, "Tabela")
            Assert.Equal("MyTSp Demo Company", dsc.Tables("Tabela").Rows(0)("fName"))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteSqlWithParametersFindsSeededAdmin()
        Using c = Open()
            Dim cmd As New SqlCommand("SELECT u_id, u_password, u_status, u_badcount, u_role FROM dbo.sys_Users WHERE u_login = @u_login", c)
            cmd.Parameters.Add("@u_login", SqlDbType.VarChar).Value = "admin"
            Dim ds As New DataSet
            Call New SqlDataAdapter(cmd).Fill(ds)
            Dim hash = BitConverter.ToString(SHA512.Create().ComputeHash(Encoding.UTF8.GetBytes("Admin#2024"))).Replace("-", "")
            Assert.Equal(hash, ds.Tables(0).Rows(0)("u_password"))
            Assert.Equal(1, ds.Tables(0).Rows(0)("u_status"))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateKeyIs2601()
        Using c = Open()
            Dim cmd As New SqlCommand("INSERT INTO sys_Users (u_login, u_password) VALUES (@u_login, @u_password)", c)
            cmd.Parameters.AddWithValue("@u_login", "admin")
            cmd.Parameters.AddWithValue("@u_password", "x")
            Assert.Equal(2601, Assert.Throws(Of SqlException)(Sub() cmd.ExecuteNonQuery()).Number)
        End Using
    End Sub

    <Fact>
    Public Sub GlobalTempTableIsSharedAndMissingOneIs208()
        Using a = Open(), b = Open()
            Dim cmd As New SqlCommand("prcUsers_Cookies_Get", a) With {.CommandType = CommandType.StoredProcedure}
            cmd.Parameters.Add("@UID", SqlDbType.Int).Value = 1
            cmd.Parameters.Add("@ULoggin", SqlDbType.VarChar).Value = "admin"
            cmd.Parameters.Add("@mApp", SqlDbType.VarChar).Value = "MyTSp"
            cmd.Parameters.Add("@mHost", SqlDbType.VarChar).Value = "HOST"
            cmd.Parameters.Add("@mNotify", SqlDbType.Bit).Value = True
            cmd.Parameters.Add("@UCookie", SqlDbType.VarChar, 255).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            Dim tbl = "##admin-" & CStr(cmd.Parameters("@UCookie").Value)
            Dim ins As New SqlCommand($"insert into [{tbl}] (msg_mesaj, msg_from, msg_cookie, msg_type) values (@mesaj, @from, @cookie, @type)", b)
            ins.Parameters.AddWithValue("@mesaj", "hello") : ins.Parameters.AddWithValue("@from", "bob")
            ins.Parameters.AddWithValue("@cookie", "") : ins.Parameters.AddWithValue("@type", "message")
            Assert.Equal(1, ins.ExecuteNonQuery())
            Dim ds As New DataSet
            Call New SqlDataAdapter($"select * from [{tbl}] where msg_type <> 'system'", a).Fill(ds)
            Assert.Equal("hello", ds.Tables(0).Rows(0)("msg_mesaj"))
            Dim ex = Assert.Throws(Of SqlException)(Sub() Call New SqlCommand("select * from [##nobody-x]", a).ExecuteScalar())
            Assert.Equal(208, ex.Number)
        End Using
    End Sub
End Class
