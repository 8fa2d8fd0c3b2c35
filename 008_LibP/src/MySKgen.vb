''' <summary>
''' Derives a 20-symbol registration key from a user name and either returns it (GetReg) or compares
''' it with a given key (ChkReg). Both methods build the same 20-character source string from the
''' upper-cased name. They then map each character through GetLet, which rotates its 8-bit binary
''' form, XORs it with its position and looks the result up in the table filled by the constructor.
''' The binary helpers work on strings of "0" and "1" characters, not on integers, and FormatKey
''' joins the symbols into dash-separated groups.
''' </summary>
Public Class MySKgen
    Private arL() As String
    ''' <summary>
    ''' 20 symbols in groups of 5 give keys shaped XXXXX-XXXXX-XXXXX-XXXXX.
    ''' </summary>
    Private nLght As Integer = 20, nGrp As Integer = 5
    Public Sub New()
        Dim i As Integer, j As Integer

        Const nParts As Integer = 8

        ' The table holds A–Z then 0–9, repeated eight times, so index k from 0 to 287 yields the
        ' symbol for k mod 36; an 8-bit XOR result (0 to 255) lands inside the filled part.
        ReDim arL(36 * nParts)

        For j = 0 To nParts - 1
            For i = 65 To 90
                arL(i - 65 + j * 36) = Chr(i)
            Next
            For i = 0 To 9
                arL(26 + i + j * 36) = i.ToString
            Next
        Next
    End Sub

    Public Function ChkReg(ByVal cName As String, ByVal cKey As String) As Integer
        Dim cc As String, cR As String, cCode As String, i As Integer, cKF As String, nLast As Integer
        ' Names under four characters after trimming return 10 before any key is built.
        If cName.Trim.Length < 4 Then Return 10


        cCode = ""
        cc = UCase(cName.Trim) & "MYSELF"
        cR = Rasturnat(cc)

        ' Alternates the name string and its reverse until the text is longer than 20. For
        ' example, "ABCD" gives "ABCDMYSELF" + "FLESYMDCBA", which is exactly 20 and not longer,
        ' so one more copy is added before the cut to 20.
        i = -1
        Do
            If i = -1 Then cCode &= cc : i = 1 Else cCode &= cR : i = -1

            If cCode.Length > nLght Then Exit Do

        Loop
        cCode = cCode.Substring(0, nLght)

        cKF = ""
        cKF &= GetLet(cCode.Chars(0), 1)
        ' nLast holds the previous character's code so that GetLet rotates right when a character
        ' repeats its predecessor; the first character has none and rotates left.
        nLast = Asc(cCode.Chars(0))
        For i = 1 To nLght - 1
            cKF &= GetLet(cCode.Chars(i), i + 1, nLast)
            nLast = Asc(cCode.Chars(i))
        Next

        cKF = FormatKey(cKF, nGrp)

        ' Exact, case-sensitive comparison, dashes included.
        If cKF = cKey Then Return 1

        Return -1
    End Function

    ''' <summary>
    ''' Repeats ChkReg's derivation step for step, so a change to one must be made in both; short
    ''' names return 10 and leave cKey untouched.
    ''' </summary>
    Public Function GetReg(ByVal cName As String, ByRef cKey As String) As Integer
        Dim cc As String, cR As String, cCode As String, i As Integer, cKF As String, nLast As Integer
        If cName.Trim.Length < 4 Then Return 10


        cCode = ""
        cc = UCase(cName.Trim) & "MYSELF"
        cR = Rasturnat(cc)

        i = -1
        Do
            If i = -1 Then cCode &= cc : i = 1 Else cCode &= cR : i = -1

            If cCode.Length > nLght Then Exit Do

        Loop
        cCode = cCode.Substring(0, nLght)

        cKF = ""
        cKF &= GetLet(cCode.Chars(0), 1)
        nLast = Asc(cCode.Chars(0))
        For i = 1 To nLght - 1
            cKF &= GetLet(cCode.Chars(i), i + 1, nLast)
            nLast = Asc(cCode.Chars(i))
        Next

        cKF = FormatKey(cKF, nGrp)

        cKey = cKF

        Return 1
    End Function

    ''' <summary>
    ''' Example: 'A' at position 1 is 01000001, which rotates left to 10000010 and XORs with
    ''' 00000001 to give 10000011 = 131; 131 mod 36 = 23, which selects 'X'.
    ''' </summary>
    Private Function GetLet(ByVal cL As Char, ByVal nPos As Integer, Optional ByVal nLast As Integer = -1) As Char
        Dim n As Integer, c1 As String, cPos As String, cshift As String, cXR As String, nDec As Integer, cc As String
        n = Asc(cL)

        c1 = ToBin(n, 8)
        cPos = ToBin(nPos, 8)
        If nLast <> -1 Then
            If Asc(cL) = nLast Then
                cshift = ShiftRight(c1, nPos)
            Else
                cshift = ShiftLeft(c1, nPos)
            End If
        Else
            cshift = ShiftLeft(c1, nPos)
        End If

        cXR = fXOR(cshift, cPos)
        nDec = BinToDec(cXR)
        cc = arL(nDec)
        Return cc
    End Function

    Private Function FormatKey(ByVal cText As String, ByVal nGrp As Integer)
        Dim i As Integer, cout As String
        cout = cText.Substring(0, nGrp)
        For i = 2 To cText.Length / nGrp
            cout &= "-" & cText.Substring((i - 1) * nGrp, nGrp)
        Next
        Return cout
    End Function
    ''' <summary>
    ''' Collects remainders of repeated division by 2, reverses them, then left-pads to nChrs, so 5
    ''' gives "101" and then "00000101".
    ''' </summary>
    Private Function ToBin(ByVal dec As Long, Optional ByVal nChrs As Integer = -1) As String
        Dim d As Long
        Dim nR As Long, cOut As String, i As Integer

        cOut = ""

        Do
            nR = Math.DivRem(dec, 2, d)
            cOut &= d.ToString
            If nR >= 2 Then dec = nR Else cOut &= nR.ToString : Exit Do
        Loop

        Dim cOut1 As String = ""

        For i = cOut.Length - 1 To 0 Step -1
            cOut1 &= cOut.Substring(i, 1)
        Next

        If nChrs > 0 Then
            If cOut1.Length < nChrs Then
                cOut1 = cOut1.PadLeft(nChrs, "0"c)
            End If
        End If

        Return cOut1
    End Function
    Private Function BinToDec(ByVal bin As String) As Long
        Dim i As Integer, nM As Long
        nM = 0
        For i = 0 To bin.Length - 1
            nM += Val(bin.Substring(i, 1)) * (2 ^ (bin.Length - 1 - i))
        Next
        Return nM
    End Function
    ''' <summary>
    ''' Moves the last character to the front nPos times, a right rotation.
    ''' </summary>
    Private Function ShiftRight(ByVal cText As String, ByVal nPos As Integer) As String
        Dim c1 As String, c2 As String, i As Integer
        ShiftRight = cText
        For i = 1 To nPos
            c1 = ShiftRight.Substring(0, ShiftRight.Length - 1)
            c2 = ShiftRight.Substring(ShiftRight.Length - 1)
            ShiftRight = c2 & c1
        Next
    End Function
    ''' <summary>
    ''' Moves the first character to the end nPos times, a left rotation.
    ''' </summary>
    Private Function ShiftLeft(ByVal cText As String, ByVal nPos As Integer) As String
        Dim c1 As String, c2 As String, i As Integer
        ShiftLeft = cText
        For i = 1 To nPos
            c1 = ShiftLeft.Substring(0, 1)
            c2 = ShiftLeft.Substring(1)
            ShiftLeft = c2 & c1
        Next
    End Function
    ''' <summary>
    ''' Pads the shorter string with zeros, then XORs digit by digit; any character other than "0"
    ''' counts as 1.
    ''' </summary>
    Private Function fXOR(ByVal b1 As String, ByVal b2 As String) As String
        Dim i As Integer

        If b1.Length < b2.Length Then
            b1 = b1.PadLeft(b2.Length, "0"c)
        Else
            If b2.Length < b1.Length Then
                b2 = b2.PadLeft(b1.Length, "0"c)
            End If
        End If

        Dim arL() As Char, arR() As Char
        arL = b1.ToCharArray
        arR = b2.ToCharArray

        fXOR = ""

        For i = 0 To b1.Length - 1
            If arL(i) = "0" Then
                If arR(i) = "0" Then
                    fXOR &= "0"
                Else
                    fXOR &= "1"
                End If
            Else
                If arR(i) = "0" Then
                    fXOR &= "1"
                Else
                    fXOR &= "0"
                End If
            End If
        Next
    End Function
    Private Function Rasturnat(ByVal ctext As String) As String
        Dim ar() As Char, i As Integer, cc As String
        ar = ctext.ToCharArray

        cc = ""
        For i = ar.GetLength(0) - 1 To 0 Step -1
            cc &= ar(i)
        Next


        Return cc
    End Function
End Class
