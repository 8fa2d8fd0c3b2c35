' Decides whether two person names match by combining two scores: the share of words the names
' have in common, and Jaro-Winkler similarity from the F23.StringSimilarity library. Both names
' are first normalised by CleanUpName. A bonus, used only when the first words agree, is then
' added to both scores before each score is tested against its own threshold. CompareNamesResult
' returns the cleaned names, each score and the decision, so callers can see why a pair passed or
' failed.
Imports F23.StringSimilarity

Public Module CompareNames

    ''' <summary>
    ''' Jaro-Winkler is tested first and the word score only when it fails. Both tests use a strict
    ''' greater-than, and the bonus can push a score above 1. Example: "Ion Popescu" against "Ion
    ''' Popescu Vasile" gives a bonus of 0.2/3 ≈ 0.067 and a word score of 2/3 + 0.067 ≈ 0.733.
    ''' </summary>
    Public Function CompareNames(ByVal string_1 As String, ByVal string_2 As String, ByVal CompareNamesMin As Decimal, ByVal JaroWinklerMin As Decimal, ByVal Optional AddForFirsWord As Decimal = 0.2) As CompareNamesResult
        Dim mResult As New CompareNamesResult

        '---cleanup names
        string_1 = CleanUpName(string_1)
        string_2 = CleanUpName(string_2)
        mResult.CleanUpName_1 = string_1
        mResult.CleanUpName_2 = string_2

        '--calculeaza similitudinea pe primul cuvant ->AddForFirsWord, se adauga la celelalte, inainte de compara.
        Dim mForFirsWord As Decimal = ComputeSimilarity_ForFirstWord(string_1, string_2, AddForFirsWord)

        '-----calculez parametrii comparatiei
        Dim mCompareNames As Decimal = ComputeSimilarity_CompareNames(string_1, string_2)
        mCompareNames = mCompareNames + mForFirsWord
        Dim mJaroWinkler As Decimal = ComputeSimilarity_JaroWinkler(string_1, string_2)
        mJaroWinkler = mJaroWinkler + mForFirsWord


        mResult.isOK = False
        mResult.CompareNames = mCompareNames
        mResult.JaroWinkler = mJaroWinkler
        mResult.ForFirstWord = mForFirsWord
        mResult.AddForFirsWord = AddForFirsWord
        '----testez rezultatele obtinute
        If mJaroWinkler > JaroWinklerMin Then
            mResult.isOK = True
        ElseIf mCompareNames > CompareNamesMin Then
            mResult.isOK = True
        Else
            mResult.isOK = False
        End If

        Return mResult
    End Function


    Public Function CleanUpName(ByVal mValue As String) As String
        Dim mResult As String = ""
        Dim sirImp() As String = {".", ",", "!", "?", "-", "+", "'", """", "(", ")", "#", "_"} '--simboluri ce trebuie inlocuite cu " "

        ' The text is lowercased before the diacritics are mapped, so only the lowercase entries
        ' can ever match. Example: "Ştefan-Ionuţ" becomes "stefan ionut".
        mResult = If(mValue, "").Trim.ToLower
        '--caracere speciale---trebuie inlocuite, deocamdata nu gasesc optiunea
        Dim SirDia As String() = {"î", "ă", "â", "ş", "ţ", "Î", "Ă", "Â", "Ş", "Ţ"}
        Dim SirSDia As String() = {"i", "a", "a", "s", "t", "I", "A", "A", "S", "T"}
        For i = 0 To SirDia.Length - 1
            mResult = mResult.Replace(SirDia(i), SirSDia(i))
        Next

        For Each spChar In sirImp
            mResult = mResult.Replace(spChar, " ")
        Next

        ' Two passes of pairwise replacement shrink a run of up to four spaces to one space. A run
        ' of five spaces leaves two.
        mResult = mResult.Replace("  ", " ") '--trebuie eliminate toate cele 3 spatii
        mResult = mResult.Replace("  ", " ") '--trebuie eliminate toate cele 3 spatii

        Return mResult
    End Function

    Public Function ComputeSimilarity_ForFirstWord(ByVal string_1 As String, ByVal string_2 As String, ByVal AddForFirsWord As Decimal) As Decimal
        Dim mResult As Decimal = 0
        Dim mForFirsWord As Decimal = 0

        If IsDBNullOrNothingOrEmpty(string_1) Or IsDBNullOrNothingOrEmpty(string_2) Then
            mResult = 0
            Return mResult
        End If

        '--daca primul cuvant al string_1 se gaseste la primul cuvant al string_2 se returneaza AddForFirsWord
        Dim sirSplit As String() = {" "}
        Dim sir1 As String() = string_2.Split(sirSplit, StringSplitOptions.RemoveEmptyEntries)
        Dim sir2 As String() = string_1.Split(sirSplit, StringSplitOptions.RemoveEmptyEntries)
        If sir1(0) = sir2(0) Then
            ' The bonus is spread over the longer name's word count. With a bonus of 0.2 and names
            ' of 2 and 3 words, the bonus is about 0.067. It is granted only when the first words
            ' are exactly equal.
            mForFirsWord = AddForFirsWord / Math.Max(sir1.Length, sir2.Length)
        Else
            mForFirsWord = 0
        End If

        Return mForFirsWord
    End Function

    ''' <summary>
    ''' Scores the number of words matched divided by the larger word count, so word order does not
    ''' matter. For example, "ion popescu" against "popescu ion" scores 1. Identical names return 1
    ''' before any splitting is done.
    ''' </summary>
    Public Function ComputeSimilarity_CompareNames(ByVal string_1 As String, ByVal string_2 As String) As Decimal
        Dim mResult As Decimal = 0
        Dim mCompareNames As Decimal = 0

        If IsDBNullOrNothingOrEmpty(string_1) Or IsDBNullOrNothingOrEmpty(string_2) Then
            mResult = 0
            Return mResult
        End If

        string_1 = string_1.Trim.ToLower
        string_2 = string_2.Trim.ToLower
        If string_1 = string_2 Then
            mCompareNames = 1
            Return mCompareNames
        End If

        '--caut dupa fiecare cuvanid in celalalt sir 
        Dim Sir1, Sir2 As String
        Dim sirSplit As String() = {" "}

        Sir1 = string_1.Trim.ToLower
        Dim sir_1 As String() = Sir1.Split(sirSplit, StringSplitOptions.RemoveEmptyEntries)
        Sir2 = string_2.Trim.ToLower
        Dim sir_2 As String() = Sir2.Split(sirSplit, StringSplitOptions.RemoveEmptyEntries)
        If Sir1 = Sir2 Then
            mCompareNames = 1
            Return mCompareNames
        End If

        Dim mMatchWords As Decimal = 0
        ' Each word is matched at most once, so a repeated word adds only as often as it appears in
        ' both names. Example: "ana ana" against "ana maria" gives 1 match.
        If sir_2.Length >= sir_1.Length Then
            For i = 0 To sir_2.Length - 1
                Dim SirA1 As String = sir_2(i)
                If SirA1 = "" Then Continue For
                For j = 0 To sir_1.Length - 1
                    Dim SirA2 As String = sir_1(j)
                    If SirA1.ToUpper.Trim = SirA2.ToUpper.Trim Then
                        mMatchWords += 1
                        sir_1(j) = ""
                        Exit For
                    End If
                Next
            Next
        Else
            For i = 0 To sir_1.Length - 1
                Dim SirA1 As String = sir_1(i)
                If SirA1 = "" Then Continue For
                For j = 0 To sir_2.Length - 1
                    Dim sirA2 As String = sir_2(j)
                    If SirA1.ToUpper.Trim = sirA2.ToUpper.Trim Then
                        mMatchWords += 1
                        sir_2(j) = ""
                        Exit For
                    End If
                Next
            Next
        End If

        mCompareNames = mMatchWords / (Math.Max(sir_2.Length, sir_1.Length))
        mResult = mCompareNames

        Return mResult
    End Function

    Public Function ComputeSimilarity_JaroWinkler(ByVal string_1 As String, ByVal string_2 As String) As Decimal
        Dim mResult As Decimal = 0

        Dim mjaroWinkler As Decimal = 0
        Dim jw As New JaroWinkler()

        ' The library's Distance is 1 minus the similarity, so subtracting it from 1 gives a
        ' similarity where 1 means identical strings.
        mjaroWinkler = jw.Distance(string_1, string_2)
        mResult = 1 - mjaroWinkler

        Return mResult
    End Function

    ''' <summary>
    ''' ForFirstWord is the bonus actually applied. AddForFirsWord is the maximum bonus the caller
    ''' requested. CompareNames and JaroWinkler already include the applied bonus.
    ''' </summary>
    Public Class CompareNamesResult
        Public isOK As Boolean
        Public CompareNames As Decimal
        Public JaroWinkler As Decimal
        Public ForFirstWord As Decimal
        Public AddForFirsWord As Decimal

        Public CleanUpName_1 As String
        Public CleanUpName_2 As String
    End Class

End Module
