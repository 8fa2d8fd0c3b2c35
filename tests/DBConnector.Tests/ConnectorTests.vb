Imports DBConnectorMsSQL
Imports Xunit

''' <summary>clsMyTSpConnector's reply helpers and FunctiiGen's cell parsers, on given strings.</summary>
Public Class ConnectorTests
    ''' <summary>
    ''' The root points at port 1. The tests here only call the string and table helpers, so no
    ''' request is made.
    ''' </summary>
    Private ReadOnly api As New clsMyTSpConnector("http://127.0.0.1:1")

    <Fact>
    Public Sub FormatJSONresponse_unquotes_a_string_reply()
        ' The reply is a quoted JSON string. The outer quotes are dropped and each \" becomes a
        ' plain quote. An escaped quote inside a value (\\\" in the reply) comes back as two
        ' single quotes, as in a''b. A Nothing reply gives "".
        Assert.Equal("{""Table"":[{""t"":""a''b""}]}", api.FormatJSONresponse("""{\""Table\"":[{\""t\"":\""a\\\""b\""}]}"""))
        Assert.Equal("", api.FormatJSONresponse(Nothing))
    End Sub

    <Fact>
    Public Sub EncodeJSON_and_DecodeJSON_swap_structure_characters()
        Dim enc As String = api.EncodeJSON("{""a"":[1]}")
        ' Each structure character becomes a starred marker: { is *curlyo*, " is *quot*, : is
        ' *points*, [ is *braketo*, ] is *braketc* and } is *curlyc*. Digits are left as they are.
        Assert.Equal("*curlyo**quot*a*quot**points**braketo*1*braketc**curlyc*", enc)
        Assert.Equal("{""a"":[1]}", api.DecodeJSON(enc))
    End Sub

    <Fact>
    Public Sub ReplaceSpecials_restores_markers_and_blanks_null_cells()
        ' The expected text shows the mapping: &quot; becomes a quote, &backslash; a backslash,
        ' _paraOpen_ two opening braces, and _para1Close_ one closing brace.
        Assert.Equal("""x\{{y}", api.ReplaceSpecials("&quot;x&backslash;_paraOpen_y_para1Close_"))
        Dim dt As New DataTable
        dt.Columns.Add("s", GetType(String))
        dt.Rows.Add(DBNull.Value)
        ' The DataTable overload changes cells in place: a DBNull string cell reads back as "".
        api.ReplaceSpecials(dt)
        Assert.Equal("", dt.Rows(0)("s"))
    End Sub

    <Fact>
    Public Sub ParseDate02_reads_the_template_format()
        ' Format 1 reads day.month.year and format 2 reads month/day/year. Both return Date ticks
        ' as a Long.
        Assert.Equal(New Date(2024, 12, 31).Ticks, FunctiiGen.ParseDate02("31.12.2024", 1, "."))
        Assert.Equal(New Date(2024, 12, 31).Ticks, FunctiiGen.ParseDate02("12/31/2024", 2, "/"))
        ' With format 1, "12/31/2024" would give month 31, which is no date, so the result is 0.
        Assert.Equal(0L, FunctiiGen.ParseDate02("12/31/2024", 1, "/"))
    End Sub

    <Fact>
    Public Sub ParseTime02_reads_the_template_format()
        ' Mode 0 takes a fraction of a day: 0.375 × 24 = 9, so "09:00". Mode 1 takes
        ' hours.minutes, and mode 2 takes h:mm with the hour padded to two digits. Text that does
        ' not parse gives "".
        Assert.Equal("09:00", FunctiiGen.ParseTime02("0.375", 0))
        Assert.Equal("07:45", FunctiiGen.ParseTime02("7.45", 1))
        Assert.Equal("09:05", FunctiiGen.ParseTime02("9:05", 2))
        Assert.Equal("", FunctiiGen.ParseTime02("later", 2))
    End Sub
End Class
