Imports LibP
Imports Xunit

Public Class LibPTests

    <Fact>
    Public Sub SecurityClass_Decrypt_returns_what_Encrypt_was_given()
        Dim sc As New SecurityClass
        ' The round trip only holds when Encrypt and Decrypt are given the same password. The
        ' assertion compares the decrypted text with the original string character for character.
        Assert.Equal("Ana are mere", sc.Decrypt(sc.Encrypt("Ana are mere", "test-pwd"), "test-pwd"))
    End Sub

    <Fact>
    Public Sub Simple3Des_SHA512_hash_is_upper_hex_of_the_text()
        Dim h As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        h.Calculate(New Simple3Des.Data("abc"))
        ' Hex renders the digest as uppercase hexadecimal. A SHA-512 digest has 64 bytes, so the
        ' expected string has 128 characters.
        Assert.Equal("DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F", h.Value.Hex)
    End Sub

    <Fact>
    Public Sub Simple3Des_round_trips_under_its_key_and_refuses_another_key()
        Dim enc = New Simple3Des("test-key").EncryptData("secret text")
        Assert.Equal("secret text", New Simple3Des("test-key").DecryptData(enc))
        ' ThrowsAny also accepts types derived from CryptographicException, unlike Assert.Throws.
        ' A wrong key therefore passes if decryption fails with any exception of that family.
        Assert.ThrowsAny(Of Security.Cryptography.CryptographicException)(Function() New Simple3Des("other-key").DecryptData(enc))
    End Sub

    <Fact>
    Public Sub clsCtrA_reads_year_and_month_from_the_contract_number()
        ' The year and month come from the second argument. 202405123 yields 2024 and 5, so its
        ' first four digits hold the year and the next two the month.
        Dim c As New LibEnms.clsCtrA("C1", 202405123, Nothing, Nothing, "", 0)
        Assert.Equal(2024, c.Year())
        Assert.Equal(5, c.Month())
    End Sub

    <Fact>
    Public Sub clsCtrA_Month_fails_on_a_short_contract_number()
        ' With only three digits there are no month digits to read. Month throws
        ' ArgumentOutOfRangeException instead of returning a default.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() New LibEnms.clsCtrA("C1", 123, Nothing, Nothing, "", 0).Month())
    End Sub

    <Fact>
    Public Sub Login_form_takes_the_user_sections_and_returns_the_chosen_one()
        Dim u As New CUser("LibP.Tests", False)
        u.Sections = New List(Of LibINI.Node) From {
            New LibINI.Node("NameSpace", "", "", "", ""),
            New LibINI.Node("Live", "127.0.0.1,14330", "MyTSp", "", ""),
            New LibINI.Node("Test", "127.0.0.1,14330", "MyTSpTest", "", "")}
        ' The form gets the session's Sections list, not the CUser itself. Setting Section then
        ' picks that entry by name, and SectionSelected reports it.
        Using f As New frmLogin("LibP.Tests", "", False)
            f.Sections = u.Sections
            f.Section = "Test"
            Assert.Equal("Test", f.SectionSelected)
        End Using
    End Sub

End Class
