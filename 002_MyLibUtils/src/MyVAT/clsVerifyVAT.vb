' Checks a VAT number written as an optional letter prefix followed by digits, in two independent
' ways: an offline check-digit calculation, and an online lookup that requests the EU VIES query
' page and scrapes the holder's name, address and number from the returned HTML. Each public Check
' method clears the shared error text and shows a wait dialog. It then splits the input with
' ParseCUI into mCUIstring and mCUInumeric and runs one or both checks on those fields. Finally it
' closes the dialog and lets OnFinallyChecking show errors and results according to ShowErrors and
' ShowResult.
Option Explicit On
Option Strict On

Imports System.Net
Imports System.IO

Namespace MyVAT
Public Class clsVerifyVAT
    ''' <summary>
    ''' Gathers one line per problem found during a Check call; each public Check method clears it
    ''' first, and HasErrors and OnFinallyChecking read it.
    ''' </summary>
    Private mError As String = ""
    ''' <summary>
    ''' Prefix and digit part of the last parsed input, written by ParseCUI and passed to both check
    ''' routines.
    ''' </summary>
    Private mCUIstring As String
    Private mCUInumeric As String

    Private _companyName As String
    ''' <summary>
    ''' Set by CheckCUIfirma from the scraped Name cell.
    ''' </summary>
    Public Property CompanyName As String
        Get
            Return _companyName
        End Get
        Set(value As String)
            _companyName = value
        End Set
    End Property
    Private _companyAddress As String
    Public Property CompanyAddress As String
        Get
            Return _companyAddress
        End Get
        Set(value As String)
            _companyAddress = value
        End Set
    End Property
    Private _companyVAT As String
    Public Property CompanyVAT As String
        Get
            Return _companyVAT
        End Get
        Set(value As String)
            _companyVAT = value
        End Set
    End Property

    ''' <summary>
    ''' Reflects only the most recent Check call, because each call clears mError before it starts.
    ''' </summary>
    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return mError <> ""
        End Get
    End Property
    Private _showErrors As Boolean
    Public Property ShowErrors() As Boolean
        Get
            Return _showErrors
        End Get
        Set(value As Boolean)
            _showErrors = value
        End Set
    End Property
    Private _showResult As Boolean
    ''' <summary>
    ''' When True, the two result texts are shown together, but only if CUI_Format or CUI_Firma is
    ''' True.
    ''' </summary>
    Public Property ShowResult() As Boolean
        Get
            Return _showResult
        End Get
        Set(value As Boolean)
            _showResult = value
        End Set
    End Property

    Private _cUI_Format As Boolean
    ''' <summary>
    ''' Check-digit outcome, stored only by CheckCUI.
    ''' </summary>
    Public ReadOnly Property CUI_Format As Boolean
        Get
            Return _cUI_Format
        End Get
    End Property
    Private _cUI_FormatResult As String
    Public ReadOnly Property CUI_FormatResult As String
        Get
            Return _cUI_FormatResult
        End Get
    End Property
    Private _cUI_Firma As Boolean
    ''' <summary>
    ''' Online outcome stored by CheckCUI: True when the response says the number is valid, even if
    ''' some holder details were not found.
    ''' </summary>
    Public ReadOnly Property CUI_Firma As Boolean
        Get
            Return _cUI_Firma
        End Get
    End Property
    Private _cUI_FirmaResult As String
    Public ReadOnly Property CUI_FirmaResult As String
        Get
            Return _cUI_FirmaResult
        End Get
    End Property

    ''' <summary>
    ''' Returns True whenever parsing succeeds, whatever the two checks conclude; their outcomes are
    ''' left in CUI_Format and CUI_Firma. The online lookup runs even when the check digit is wrong.
    ''' Both flags are cleared first, so a failed parse leaves them False.
    ''' </summary>
    Public Function CheckCUI(ByVal mCUI As String) As Boolean
        mError = ""
        _cUI_Format = False
        _cUI_Firma = False
        MyLibUtils.MyWaitDialog.CreateWaitDialog("working...", "Verify VAT number")
        Try
            If ParseCUI(mCUI) Then
                _cUI_Format = CheckCUIformat(mCUIstring, mCUInumeric)
                _cUI_Firma = CheckCUIfirma(mCUIstring, mCUInumeric)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            Return False
        Finally
            ' The dialog is closed before OnFinallyChecking, so any message boxes come after it,
            ' on every exit path including the early returns.
            MyLibUtils.MyWaitDialog.CloseWaitDialog()
            OnFinallyChecking()
        End Try
    End Function
    ''' <summary>
    ''' Runs only the offline check digit and returns its result directly, without updating
    ''' CUI_Format.
    ''' </summary>
    Public Function CheckCUI_Format(ByVal mCUI As String) As Boolean
        mError = ""
        MyLibUtils.MyWaitDialog.CreateWaitDialog("working...", "Verify VAT number")
        Try
            If ParseCUI(mCUI) Then
                Return CheckCUIformat(mCUIstring, mCUInumeric)
            Else
                Return False
            End If

        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            Return False
        Finally
            MyLibUtils.MyWaitDialog.CloseWaitDialog()
            OnFinallyChecking()
        End Try
    End Function
    ''' <summary>
    ''' Runs only the online lookup and returns its result directly, without updating CUI_Firma.
    ''' </summary>
    Public Function CheckCUI_VAT(ByVal mCUI As String) As Boolean
        mError = ""
        MyLibUtils.MyWaitDialog.CreateWaitDialog("working...", "Verify VAT number")
        Try
            If ParseCUI(mCUI) Then
                Return CheckCUIfirma(mCUIstring, mCUInumeric)
            Else
                Return False
            End If

        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            Return False
        Finally
            MyLibUtils.MyWaitDialog.CloseWaitDialog()
            OnFinallyChecking()
        End Try
    End Function
    ''' <summary>
    ''' The result box joins CUI_FormatResult and CUI_FirmaResult on separate lines; each holds
    ''' whatever the last run of its check wrote.
    ''' </summary>
    Private Sub OnFinallyChecking()
        If _showErrors AndAlso mError <> "" Then
            MyLibUtils.MyMsgBox.MyMsgBox(mError, MsgBoxStyle.Critical)
        End If
        If _cUI_Format Or _cUI_Firma Then
            If _showResult Then
                MyLibUtils.MyMsgBox.MyMsgBox( _
                    String.Format("Verification results: {1}{0}{2}", vbCrLf, _cUI_FormatResult, _cUI_FirmaResult), _
                    MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits the input at the first character IsNumeric accepts: what comes before it becomes the
    ''' upper-cased prefix, and the rest must be plain digits. For example "ro12345674" gives "RO"
    ''' and "12345674", "RO12A" fails the digit test, and "RO" fails with no numbers. A Nothing
    ''' input throws inside the Try and returns False after the error box.
    ''' </summary>
    Private Function ParseCUI(ByVal mCUI As String) As Boolean
        Try
            Dim caChar() As Char = mCUI.ToCharArray
            Dim iNoNumeric As Integer = -1
            For I As Integer = 0 To caChar.GetLength(0) - 1
                If IsNumeric(caChar(I)) Then
                    iNoNumeric = I
                    Exit For
                End If
            Next I
            If iNoNumeric >= 0 Then
                mCUIstring = mCUI.Substring(0, iNoNumeric).ToUpper()
                mCUInumeric = mCUI.Substring(iNoNumeric)
                Dim bOK As Boolean = True
                ' Each pass tests one character, so only the digits 0 to 9 are accepted.
                For I As Integer = 0 To mCUInumeric.Length - 1
                    If mCUInumeric(I) < "0"c OrElse mCUInumeric(I) > "9"c Then
                        bOK = False
                        Exit For
                    End If
                Next I
                If bOK Then
                    Return True
                Else
                    mError &= String.Format("Wrong Format!{0}", vbCrLf)
                    Return False
                End If
            Else
                mError &= String.Format("Wrong Format (no numbers)!{0}", vbCrLf)
                Return False
            End If

        Catch ex As Exception
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' For n digits, the first n-1 characters of the weight string are reversed and multiplied with
    ''' the first n-1 digits. The last digit must equal the last character of (sum*10) mod 11.
    ''' </summary>
    Private Function CheckCUIformat(ByVal pCUIstring As String, ByVal pCUInumeric As String) As Boolean
        Dim bOK As Boolean

        _cUI_FormatResult = ""

        ' Only nine weights exist, so more than ten digits is rejected here, before the Substring
        ' below would fail.
        If pCUInumeric.Length > 10 Then
            bOK = False
            mError &= String.Format("Wrong Format (length)!{0}", vbCrLf)
            _cUI_FormatResult = "Wrong Format (length)!"
        Else
            'conform pg.7 OPANAF 191/2012, formats description
            Dim sStatic As String = "753217532"
            sStatic = "235712357"
            'read only digits from VAT number (up to 9 digits, all except verification key)
            sStatic = sStatic.Substring(0, pCUInumeric.Length - 1)
            'revert order of digits
            sStatic = ReverseString(sStatic)
            Dim Crt() As Char = sStatic.ToCharArray
            Dim vatChars() As Char = pCUInumeric.ToCharArray
            Dim sum As Integer
            ' Worked example for 12345674: the weights 3,2,1,7,5,3,2 against digits 1 to 7 give
            ' 3+4+3+28+25+18+14 = 95, and 950 mod 11 = 4, which matches the final digit.
            For I As Integer = 0 To vatChars.GetLength(0) - 2
                'sum multiply each digit
                sum += Val(vatChars(I)) * Val(Crt(I))
            Next I
            ' A remainder of 10 has "0" as its last character, so it is compared as 0. With a
            ' single digit nothing is weighted, sum stays 0, and only "0" passes.
            Dim verificationKey() As Char = ((sum * 10) Mod 11).ToString.ToCharArray
            If vatChars(vatChars.GetLength(0) - 1) = verificationKey(verificationKey.GetLength(0) - 1) Then
                bOK = True
            Else
                bOK = False
                mError &= String.Format("Wrong Format (verification key)!{0}", vbCrLf)
                _cUI_FormatResult = "Wrong Format (verification key)!"
            End If
        End If
        ' Only a passed check leaves the text empty at this point, so the success message is set
        ' here.
        If _cUI_FormatResult = "" Then _cUI_FormatResult = "Valid VAT number format."
        Return bOK
    End Function
    ''' <summary>
    ''' Reversing the weights means the digit just before the check digit always gets weight 2, the
    ''' one before it 3, and so on leftwards.
    ''' </summary>
    Private Function ReverseString(ByVal mString As String) As String
        Dim Crt() As Char = mString.ToCharArray
        Dim ReversedString As String = ""
        For I As Integer = mString.Length - 1 To 0 Step -1
            ReversedString &= CStr(Crt(I))
        Next I
        Return ReversedString
    End Function

    ''' <summary>
    ''' Returns True when the response holds the result table and the valid-number phrase; a missing
    ''' name, address or VAT cell adds an error line but keeps True. Any network or parse exception
    ''' shows the error box and returns False.
    ''' </summary>
    Private Function CheckCUIfirma(ByVal pCUIstring As String, ByVal pCUInumeric As String) As Boolean
        Dim bOK As Boolean = True

        _cUI_FirmaResult = ""

        If pCUIstring = "" Then
            ' An input made only of digits is looked up with the RO prefix.
            pCUIstring = "RO"
        End If
        Dim sResult As String = ""
        'let url string be
        ' The page address comes from the host's appSettings key VIESPage when it holds one.
        Dim sPage As String = If(Global.System.Configuration.ConfigurationManager.AppSettings("VIESPage"), "http://ec.europa.eu/taxation_customs/vies/viesquer.do")
        ' The prefix is sent as both ms and iso and the digits as vat, e.g.
        ' page?ms=RO&iso=RO&vat=12345674.
        Dim sURL As String = _
            String.Format("{2}?ms={0}&iso={0}&vat={1}", _
                          pCUIstring, pCUInumeric, sPage)

        Try
            Using objClient As New WebClient()
                'return values
                _companyName = ""
                ' The name, address and VAT fields are cleared before the request, so a failed
                ' request leaves them empty.
                _companyAddress = ""
                _companyVAT = ""
                'save the data to a stream
                Using receiver As Stream = objClient.OpenRead(sURL)
                    'read the website's response
                    Using sr As New StreamReader(receiver)
                        sResult = sr.ReadToEnd()
                    End Using
                End Using
                'parse html return page
                Dim mStart, mEnd As Integer
                ' Cutting the text down to the result table keeps the label searches below from
                ' matching elsewhere in the page; if there is no closing tag, the rest of the page
                ' is kept.
                mStart = sResult.IndexOf("<table id=""vatResponseFormTable"">")
                If mStart <> -1 Then
                    mEnd = sResult.IndexOf("</table>", mStart)
                    If mEnd <> -1 Then
                        sResult = sResult.Substring(mStart, mEnd - mStart)
                    Else
                        sResult = sResult.Substring(mStart)
                    End If
                    'is valid VAT?
                    mStart = sResult.IndexOf("Yes, valid VAT number")
                    If mStart <> -1 Then
                        'get the name of the VAT holder (if possible)
                        Dim sCompany As String
                        ' Each field is found by its label cell, then the next <td> and the
                        ' following </td>; the text between them, with <td> and line breaks
                        ' removed, is the value. If no <td> follows, the next search or Substring
                        ' throws and the catch returns False.
                        mStart = sResult.IndexOf("<td class=""labelStyle"">Name</td>")
                        If mStart <> -1 Then
                            mStart += "<td class=""labelStyle"">Name</td>".Length
                            mStart = sResult.IndexOf("<td>", mStart)
                            mEnd = sResult.IndexOf("</td>", mStart)
                            sCompany = sResult.Substring(mStart, mEnd - mStart).Replace("<td>", "").Replace(vbLf, "").Replace(vbCr, "")
                            _companyName = sCompany
                            _cUI_FirmaResult = String.Format("Name: {0}", sCompany)
                        Else
                            mError &= String.Format("Company Name not found!{0}", vbCrLf)
                            _cUI_FirmaResult = String.Format("Name: not found!")
                        End If
                        mStart = sResult.IndexOf("<td class=""labelStyle"">Address</td>")
                        If mStart <> -1 Then
                            mStart += "<td class=""labelStyle"">Address</td>".Length
                            mStart = sResult.IndexOf("<td>", mStart)
                            mEnd = sResult.IndexOf("</td>", mStart)
                            sCompany = sResult.Substring(mStart, mEnd - mStart)
                            ' Line-break tags in the address become commas, so the address fits on
                            ' one line.
                            sCompany = sCompany.Replace("<td>", "").Replace(vbLf, "").Replace(vbCr, "").Replace("<br />", ",").Replace("<br/>", ",").Replace("<br>", ",")
                            _companyAddress = sCompany
                            _cUI_FirmaResult &= String.Format("{0}Address: {1}", vbCrLf, sCompany)
                        Else
                            mError &= String.Format("Company Address not found!{0}", vbCrLf)
                            _cUI_FirmaResult &= String.Format("{0}Address: {1}", vbCrLf, "not found!")
                        End If
                        mStart = sResult.IndexOf("<td class=""labelStyle"">VAT Number</td>")
                        If mStart <> -1 Then
                            mStart += "<td class=""labelStyle"">VAT Number</td>".Length
                            mStart = sResult.IndexOf("<td>", mStart)
                            mEnd = sResult.IndexOf("</td>", mStart)
                            sCompany = sResult.Substring(mStart, mEnd - mStart)
                            sCompany = sCompany.Replace("<td>", "").Replace(vbLf, "").Replace(vbCr, "").Replace(" ", "")
                            _companyVAT = sCompany
                            _cUI_FirmaResult &= String.Format("{0}VAT: {1}", vbCrLf, sCompany)
                        Else
                            mError &= String.Format("Company VAT not found!{0}", vbCrLf)
                            _cUI_FirmaResult &= String.Format("{0}VAT: {1}", vbCrLf, "not found!")
                        End If

                    Else
                        mError &= String.Format("No, invalid VAT number!{0}", vbCrLf)
                        ' Here the result text is replaced rather than appended to, so only the
                        ' invalid message remains.
                        _cUI_FirmaResult = "No, invalid VAT number!"
                        bOK = False
                    End If
                Else
                    mError &= String.Format("Wrong Format (vatResponseFormTable)!{0}", vbCrLf)
                    _cUI_FirmaResult = "Wrong Format (vatResponseFormTable)!"
                    bOK = False
                End If
            End Using

        Catch ex As Exception
            bOK = False
            MyLibUtils.MyMsgBox.MyErrorBox(ex, 0)
        End Try
        Return bOK
    End Function

End Class
End Namespace
