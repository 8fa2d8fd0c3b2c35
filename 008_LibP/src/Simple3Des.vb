Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global

''' <summary>
''' Triple DES text encryption under a key text, plus the Data/Hash helpers the password code uses
''' (Hash(SHA512).Calculate(Data).Value.Hex). Cipher text is Base64 of a random 8-byte IV followed
''' by the encrypted UTF-8 bytes; the 3DES key is the first 24 bytes of SHA-512 of the key text.
''' In the global namespace, where its callers (008, 009, 010: Imports Simple3Des) look for it.
''' </summary>
Public Class Simple3Des

    Private ReadOnly mKey As Byte()

    Public Sub New(ByVal key As String)
        Using sha As SHA512 = SHA512.Create()
            mKey = sha.ComputeHash(Encoding.UTF8.GetBytes(key)).Take(24).ToArray()
        End Using
    End Sub

    Public Function EncryptData(ByVal plaintext As String) As String
        Using des As New TripleDESCryptoServiceProvider()
            des.GenerateIV()
            Using ms As New MemoryStream()
                ms.Write(des.IV, 0, des.IV.Length)
                Using cs As New CryptoStream(ms, des.CreateEncryptor(mKey, des.IV), CryptoStreamMode.Write)
                    Dim b = Encoding.UTF8.GetBytes(plaintext)
                    cs.Write(b, 0, b.Length)
                End Using
                Return Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>Throws (FormatException or CryptographicException) when the text was not made by EncryptData under this key.</summary>
    Public Function DecryptData(ByVal encryptedtext As String) As String
        Dim all = Convert.FromBase64String(encryptedtext)
        If all.Length < 16 Then Throw New CryptographicException("Encrypted text too short.")
        Using des As New TripleDESCryptoServiceProvider()
            Dim iv = all.Take(8).ToArray()
            Using dec = des.CreateDecryptor(mKey, iv)
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(all, 8, all.Length - 8))
            End Using
        End Using
    End Function

    ''' <summary>Bytes with their text (UTF-8) and upper-case hex forms.</summary>
    Public Class Data
        Public Property Bytes As Byte()

        Public Sub New(ByVal text As String)
            Bytes = Encoding.UTF8.GetBytes(text)
        End Sub

        Public Sub New(ByVal b As Byte())
            Bytes = b
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return Encoding.UTF8.GetString(Bytes)
            End Get
        End Property

        Public ReadOnly Property Hex As String
            Get
                Return BitConverter.ToString(Bytes).Replace("-", "")
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class Hash
        Public Enum Provider
            MD5
            SHA1
            SHA256
            SHA384
            SHA512
        End Enum

        Private ReadOnly mProvider As Provider

        Public Property Value As Data

        Public Sub New(ByVal p As Provider)
            mProvider = p
        End Sub

        Public Function Calculate(ByVal d As Data) As Data
            Using alg = HashAlgorithm.Create(mProvider.ToString())
                Value = New Data(alg.ComputeHash(d.Bytes))
            End Using
            Return Value
        End Function
    End Class

End Class

End Namespace
