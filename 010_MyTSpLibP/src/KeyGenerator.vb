Imports System.Security.Cryptography

''' <summary>
''' Random keys such as the password-reset code: KeyGenerator.GenerateKey(6, "", "", False).
''' </summary>
Public Class KeyGenerator
    Private Const Letters As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz23456789"
    Private Const Symbols As String = "!#$%&*+-=?@"

    ''' <summary>
    ''' keyLength random characters from letters and digits (and symbols when useSymbols), between
    ''' prefix and suffix.
    ''' </summary>
    Public Shared Function GenerateKey(ByVal keyLength As Integer, ByVal prefix As String, ByVal suffix As String, ByVal useSymbols As Boolean) As String
        Dim chars As String = If(useSymbols, Letters & Symbols, Letters)
        Dim bytes(keyLength - 1) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Dim sb As New Text.StringBuilder(prefix)
        For Each b As Byte In bytes
            sb.Append(chars(b Mod chars.Length))
        Next
        Return sb.Append(suffix).ToString()
    End Function
End Class
