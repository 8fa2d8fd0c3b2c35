Imports Xunit

Public Class LibINITests

    ''' <summary>
    ''' Writes the text to a new temp file and returns its path.
    ''' </summary>
    Private Shared Function TempFile(ByVal text As String) As String
        Dim p = IO.Path.GetTempFileName()
        IO.File.WriteAllText(p, text)
        Return p
    End Function

    <Fact>
    Public Sub Reads_the_Setup_section_and_rewrites_a_changed_value()
        ' Server has spaces around its value, and an extra [Other] section follows Setup.
        Dim p = TempFile("[Setup]" & vbCrLf & "Server= srv1 " & vbCrLf & "DataBase=MyTSp" & vbCrLf & "TR=RV" & vbCrLf & "UpdateDir=C:\upd" & vbCrLf & "[Other]" & vbCrLf & "A=1" & vbCrLf)
        Dim ini As New Global.LibINI.LibINI(p)
        ' The value is read with its surrounding spaces trimmed.
        Assert.Equal("srv1", ini.Server)
        Assert.Equal("RV", ini.TR)
        ' Setting a property writes the file straight away: a new reader sees the change. Because
        ' every Setup key is present, the other keys and the [Other] section stay.
        ini.Server = "127.0.0.1,14330"
        Dim again As New Global.LibINI.LibINI(p)
        Assert.Equal("127.0.0.1,14330", again.Server)
        Assert.Equal("MyTSp", again.DataBase)
        Assert.Contains("[Other]", IO.File.ReadAllText(p))
    End Sub

    <Fact>
    Public Sub A_missing_Setup_key_rebuilds_the_file_with_Setup_only()
        Dim p = TempFile("[Setup]" & vbCrLf & "Server=srv1" & vbCrLf & "[Other]" & vbCrLf & "A=1" & vbCrLf)
        Dim ini As New Global.LibINI.LibINI(p)
        ' DataBase, TR and UpdateDir are missing, and the read reports this as -2.
        Assert.Equal(-2, ini.ReadINIfile())
        ' Setting a value after such a read writes a full Setup section, including an empty
        ' UpdateDir=, and the [Other] section is gone.
        ini.DataBase = "MyTSp"
        Dim text = IO.File.ReadAllText(p)
        Assert.Contains("DataBase=MyTSp", text)
        Assert.Contains("UpdateDir=", text)
        Assert.DoesNotContain("[Other]", text)
    End Sub

    <Fact>
    Public Sub A_missing_file_throws_and_clears_the_path()
        ' The exception is LibINI's own FileNotFoundException type, not the one in System.IO.
        Assert.Throws(Of Global.LibINI.FileNotFoundException)(Function() New Global.LibINI.LibINI(IO.Path.Combine(IO.Path.GetTempPath(), "no-such-file.ini")))
    End Sub

    <Fact>
    Public Sub Xml_settings_read_the_DB_node_and_save_the_sections_back()
        ' Two sections, Live and DB. The Server and DataBase properties must come from the DB
        ' node, not from Live.
        Dim p = TempFile("<?xml version='1.0'?><Settings><Live><Server>srv1</Server><DataBase>MyTSp</DataBase></Live>" &
                         "<DB><Server>127.0.0.1,14330</Server><DataBase>MyTSpTest</DataBase><UpdClientPath>c</UpdClientPath><UpdAdminPath>a</UpdAdminPath></DB></Settings>")
        Dim x As New Global.LibINI.LibINIxml(p)
        Assert.Equal("127.0.0.1,14330", x.Server)
        Assert.Equal("MyTSpTest", x.DataBase)
        Assert.Equal(2, x.Sections.Count)
        ' Sections(0) is Live. Saving and reading again shows its changed DataBase, and the
        ' UpdClientPath it never had reads as "".
        x.Sections(0).DataBase = "MyTSp2"
        x.SaveINIfile()
        Dim y As New Global.LibINI.LibINIxml(p)
        Assert.Equal("MyTSp2", y.Sections(0).DataBase)
        Assert.Equal("", y.Sections(0).UpdClientPath)
    End Sub

    <Fact>
    Public Sub User_access_request_settings_write_their_section_and_read_it_back()
        ' The file does not exist yet: setting the first property creates it, with the [User
        ' Access Request Form] section.
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), "uarf-" & Guid.NewGuid().ToString("N") & ".ini")
        Dim w As New Global.LibINI.LibINIuarf(p)
        w.RequestorPosition = "Sales manager"
        w.LS_Nume = "Ana Pop"
        w.SA_Position = "System administrator"
        Dim r As New Global.LibINI.LibINIuarf(p)
        ' The read returns 0 once the file exists. A key never set, such as SO_Nume, reads as "".
        Assert.Equal(0, r.ReadINIfile())
        Assert.Equal("Sales manager", r.RequestorPosition)
        Assert.Equal("Ana Pop", r.LS_Nume)
        Assert.Equal("System administrator", r.SA_Position)
        Assert.Equal("", r.SO_Nume)
        Assert.Contains("[User Access Request Form]", IO.File.ReadAllText(p))
    End Sub

    <Fact>
    Public Sub User_access_request_settings_keep_the_stored_keys_after_a_missing_first_one()
        ' The stored section lacks its first key, RequestorPosition.
        Dim p = TempFile("[User Access Request Form]" & vbCrLf & "RequestorDepartment=Sales" & vbCrLf & "LS_Position=Director" & vbCrLf & "LS_Nume=Ana Pop" & vbCrLf &
                         "SO_Position=Officer" & vbCrLf & "SO_Nume=Ion Popa" & vbCrLf & "SA_Position=Admin" & vbCrLf & "SA_Nume=Dan Ionescu" & vbCrLf)
        Dim w As New Global.LibINI.LibINIuarf(p)
        ' Writing the missing key must keep the keys already stored, from RequestorDepartment down
        ' to SA_Nume.
        w.RequestorPosition = "Sales manager"
        Dim r As New Global.LibINI.LibINIuarf(p)
        Assert.Equal(0, r.ReadINIfile())
        Assert.Equal("Sales manager", r.RequestorPosition)
        Assert.Equal("Sales", r.RequestorDepartment)
        Assert.Equal("Dan Ionescu", r.SA_Nume)
    End Sub

End Class
