Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Encrypts and decrypts strings with AES-256 in CBC mode under a password and returns Base64 text.
''' Encrypt hashes the password with SHA-256, prefixes the UTF-8 text with random bytes, and passes
''' the result to AES_Encrypt. GetSaltSize derives the number of prefix bytes from the hashed
''' password. Decrypt reverses this and drops the same number of leading bytes. The byte-level
''' methods derive key and IV with PBKDF2, using the password as its own salt, so one password
''' always yields one key and IV.
''' </summary>
Public Class SecurityClass
    Public Function AES_Encrypt(ByVal bytesToBeEncrypted As Byte(), ByVal passwordBytes As Byte()) As Byte()
        Dim encryptedBytes As Byte() = Nothing

        Dim saltBytes As Byte() = passwordBytes

        Using ms As New MemoryStream()
            Using AES As New RijndaelManaged()
                AES.KeySize = 256
                AES.BlockSize = 128

                ' Successive GetBytes calls continue one PBKDF2 output stream, so the 32 key bytes
                ' come first and the IV takes the next 16; both methods must request them in this
                ' order.
                Dim key As Object = New Rfc2898DeriveBytes(passwordBytes, saltBytes, 1000)
                AES.Key = key.GetBytes(AES.KeySize / 8)
                AES.IV = key.GetBytes(AES.BlockSize / 8)

                AES.Mode = CipherMode.CBC

                Using cs As New CryptoStream(ms, AES.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(bytesToBeEncrypted, 0, bytesToBeEncrypted.Length)
                    ' Closing writes the final padded block into ms, which must happen before
                    ' ms.ToArray.
                    cs.Close()
                End Using

                encryptedBytes = ms.ToArray()
            End Using
        End Using

        Return encryptedBytes
    End Function

    Public Function AES_Decrypt(ByVal bytesToBeDecrypted As Byte(), ByVal passwordBytes As Byte()) As Byte()
        ' Any failure, such as bad padding under a wrong password, returns Nothing, which Decrypt
        ' checks.
        Try
            Dim decryptedBytes As Byte() = Nothing

            Dim saltBytes As Byte() = passwordBytes
            Using ms As New MemoryStream()
                Using AES As New RijndaelManaged()
                    AES.KeySize = 256
                    AES.BlockSize = 128

                    Dim key As Object = New Rfc2898DeriveBytes(passwordBytes, saltBytes, 1000)
                    AES.Key = key.GetBytes(AES.KeySize / 8)
                    AES.IV = key.GetBytes(AES.BlockSize / 8)

                    Using cs As New CryptoStream(ms, AES.CreateDecryptor(), CryptoStreamMode.Write)
                        cs.Write(bytesToBeDecrypted, 0, bytesToBeDecrypted.Length)
                        cs.Close()
                    End Using

                    decryptedBytes = ms.ToArray()
                End Using
            End Using

            Return decryptedBytes
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function Encrypt(ByVal text As String, ByVal pwd As String) As String
        Dim bytesToBeEncrypted As Byte() = Encoding.UTF8.GetBytes(text)

        Dim encryptedBytes As Byte() = Nothing

        Dim passwordBytes As Byte() = Encoding.UTF8.GetBytes(pwd)
        ' Hash the password with SHA256
        passwordBytes = SHA256.Create().ComputeHash(passwordBytes)

        ' The prefix length depends on the password alone, so Decrypt can recompute it, while the
        ' random content makes repeated encryptions of one text differ.
        Dim saltSize = GetSaltSize(passwordBytes)

        Dim saltbytes = GetRandomBytes(saltSize)

        Dim bytesWithSalt = New Byte(saltbytes.Length + bytesToBeEncrypted.Length - 1) {}
        For i As Integer = 0 To saltbytes.Length - 1
            bytesWithSalt(i) = saltbytes(i)
        Next

        For i As Integer = 0 To bytesToBeEncrypted.Length - 1
            bytesWithSalt(i + saltbytes.Length) = bytesToBeEncrypted(i)
        Next

        encryptedBytes = AES_Encrypt(bytesWithSalt, passwordBytes)
        Return Convert.ToBase64String(encryptedBytes)
    End Function

    Public Function Decrypt(ByVal decryptedText As String, ByVal pwd As String) As String
        Dim bytesToBeDecrypted As Byte() = Convert.FromBase64String(decryptedText)
        Dim passwordBytes As Byte() = Encoding.UTF8.GetBytes(pwd)
        ' Hash the password with SHA256
        passwordBytes = SHA256.Create().ComputeHash(passwordBytes)

        Dim bytes As Byte() = AES_Decrypt(bytesToBeDecrypted, passwordBytes)
        If bytes IsNot Nothing Then

            Dim saltSize = GetSaltSize(passwordBytes)

            Dim results = New Byte(bytes.Length - saltSize - 1) {}
            For i As Integer = saltSize To bytes.Length - 1
                results(i - saltSize) = bytes(i)
            Next

            Return Encoding.UTF8.GetString(results)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Sums the decimal digits of two PBKDF2 bytes: bytes 12 and 200 give "12200", and 1+2+2+0+0 =
    ''' 5. One byte adds 0 to 19 (for 199), so the total runs from 0 to 38.
    ''' </summary>
    Private Function GetSaltSize(ByVal passwordBytes As Byte()) As Integer
        'generate salt
        Dim key As Object = New Rfc2898DeriveBytes(passwordBytes, passwordBytes, 1000)

        Dim results As Byte() = key.GetBytes(2)
        Dim resultsconverted As Integer
        Dim sb As New StringBuilder()
        For Each intresult As Byte In results
            sb.Append(Convert.ToInt32(intresult).ToString())
        Next

        resultsconverted = 0
        For Each ch As Char In sb.ToString()
            Dim i As Integer = Convert.ToInt32(ch.ToString())
            resultsconverted += i
        Next
        Return resultsconverted
    End Function

    Public Function GetRandomBytes(ByVal length As Integer) As Byte()
        Dim ba As Byte() = New Byte(length - 1) {}
        Dim rng As RandomNumberGenerator = RandomNumberGenerator.Create()
        rng.GetBytes(ba)
        Return ba
    End Function
End Class
