' Loads a password policy row through a service call, keeps its limits in public fields along with
' a readable summary, and checks candidate passwords against those limits. The constructor fetches
' the policy at once. CheckPasswordPolicy refuses every password until a fetch has succeeded,
' because the mLoaded flag gates it. When the service returns no row, PasswordPolicy_Get asks the
' service to create default values and then fetches again one time. The results are integer codes:
' 1 means success or pass, -1 means rejected or failed, and -999 means an exception was caught.
Imports DBConnectorMsSQL
Imports DBConnectorMsSQL.forIntegration

''' <summary>
''' Carries the outcome of a password check. Result stays 0 until the check sets it to -1 for a
''' rejection or 1 for a pass. Message holds the reason for a rejection and is empty when the
''' password passes.
''' </summary>
Public Class clsPasswordPolicyResult
    Public Result As Integer, Message As String

    Sub New()
        Result = 0
        Message = ""
    End Sub


End Class

Public Class clsPasswordPolicy
    Public pp_ID As Integer
    Public pp_minlength As Integer
    Public pp_lower As Integer
    Public pp_upper As Integer
    Public pp_digit As Integer
    Public pp_changedays As Integer
    Public pp_nrhist As Integer
    Public pp_sirNot As String
    Public pp_locktimes As Integer
    Public sirPaswordPolicy As String
    Private mAPIroot As String
    Private mLoaded As Boolean = False
    ''' <summary>
    ''' Set only while the default-insert retry is running, so that the nested PasswordPolicy_Get
    ''' call cannot start another retry.
    ''' </summary>
    Private mGetRetry As Boolean = False


    Sub New(ByVal _mAPIroot As String)
        mAPIroot = _mAPIroot
        ' The return code is ignored here. A failed load shows up later as a -1 "could not be
        ' loaded" result from CheckPasswordPolicy.
        PasswordPolicy_Get()
    End Sub

    ''' <summary>
    ''' Runs the rules in a fixed order: minimum length, forbidden characters, lowercase count,
    ''' uppercase count, digit count. It returns at the first rule that fails, so the message always
    ''' names a single rule. Password history is not checked here.
    ''' </summary>
    Function CheckPasswordPolicy(ByVal mPassword As String) As clsPasswordPolicyResult
        Dim mRet As New clsPasswordPolicyResult
        Dim sirNot() As Char
        Dim mInclude As Boolean
        Dim mText As String
        Dim mContor As Integer

        If Not mLoaded Then
            mRet.Result = -1
            mRet.Message = "Password policy could not be loaded!"
            Return mRet
        End If

        '--daca nu e specificata parola-> reject
        If mPassword Is Nothing Or mPassword Is DBNull.Value Then
            mRet.Result = -1
            mRet.Message = "Password is empty!"
            Return mRet
        Else
            ' Leading and trailing spaces are removed before any rule runs, so they count neither
            ' toward the length nor as forbidden characters.
            mPassword = mPassword.Trim
            '--1. verific lungimea minima
            If mPassword.Length < pp_minlength Then
                mRet.Result = -1
                mRet.Message = String.Format("Password mast have at least {0} characters!", pp_minlength)
                Return mRet
            End If

            '--2. verificare caractere neadmise
            mInclude = True
            ' Every character of pp_sirNot is forbidden on its own. An empty pp_sirNot forbids
            ' nothing.
            sirNot = pp_sirNot.ToCharArray
            For i = 0 To sirNot.GetLength(0) - 1
                If mPassword.IndexOf(sirNot(i)) >= 0 Then mInclude = False : Exit For
            Next i
            If mInclude = False Then
                mRet.Result = -1
                mRet.Message = String.Format("Pasword can't contain {0} characters or blanks.!", pp_sirNot)
                Return mRet
            End If

            '--3. verifciare pp_lower
            mInclude = False
            mContor = 0
            For i = 0 To mPassword.Length - 1
                mText = mPassword.Substring(i, 1)
                ' Only ASCII a–z are counted, so accented letters do not count as lowercase. The
                ' loop stops once the count reaches pp_lower. For example, with pp_lower = 2,
                ' "abC1" reaches 2 at "b" and passes.
                If Asc(mText) >= Asc("a") And Asc(mText) <= Asc("z") Then
                    mContor += 1
                    If mContor >= pp_lower Then mInclude = True : Exit For
                End If
            Next i
            ' A requirement of 0 always passes, even when the password has no character of that
            ' kind. The uppercase and digit checks below follow the same rule.
            If pp_lower > 0 And mInclude = False Then
                mRet.Result = -1
                mRet.Message = String.Format("Password must contain at least {0} english lowercase characters [a...z]!", pp_lower)
                Return mRet
            End If

            '--4. verifciare pp_upper
            mInclude = False
            mContor = 0
            For i = 0 To mPassword.Length - 1
                mText = mPassword.Substring(i, 1)
                If Asc(mText) >= Asc("A") And Asc(mText) <= Asc("Z") Then
                    mContor += 1
                    If mContor >= pp_upper Then mInclude = True : Exit For
                End If
            Next i
            If pp_upper > 0 And mInclude = False Then
                mRet.Result = -1
                mRet.Message = String.Format("Password must contain at least {0} english uppercase characters [A...Z]!", pp_upper)
                Return mRet
            End If

            '--5. verifciare pp_digit
            mInclude = False
            mContor = 0
            For i = 0 To mPassword.Length - 1
                mText = mPassword.Substring(i, 1)
                If Asc(mText) >= Asc("0") And Asc(mText) <= Asc("9") Then
                    mContor += 1
                    If mContor >= pp_digit Then mInclude = True : Exit For
                End If
            Next i
            If pp_digit > 0 And mInclude = False Then
                mRet.Result = -1
                mRet.Message = String.Format("Password must contain at least {0} digit(s) [0...9]!", pp_digit)
                Return mRet
            End If

            '--istoric ->nu pot fi facute verificarile pe partea asta ->se face in forme

            mRet.Result = 1
            mRet.Message = ""
        End If

        Return mRet
    End Function

    ''' <summary>
    ''' Returns 1 whenever no exception occurs, even when the service reports an error or no row
    ''' arrives, so callers should test mLoaded-dependent behaviour and not this code. It returns
    ''' -999 on an exception, for example when an integer column holds DBNull.
    ''' </summary>
    Public Function PasswordPolicy_Get() As Integer
        Dim mResult As Integer = 0
        Dim tmp As clsActionResult
        Dim mdt As DataSet = Nothing
        Try
            ' The flag is cleared first, so a failed reload blocks CheckPasswordPolicy instead of
            ' leaving the old values in force.
            mLoaded = False
            tmp = Get_PasswordPolicy_API(mAPIroot)
            If Not tmp.hasError Then
                mdt = tmp.Result
            Else
                mdt = Nothing
            End If

            If mdt IsNot Nothing AndAlso mdt.Tables.Count > 0 AndAlso mdt.Tables(0).Rows.Count > 0 Then
                Dim dr = mdt.Tables(0).Rows(0)
                pp_ID = dr("pp_ID")
                pp_changedays = dr("pp_changedays")
                pp_digit = dr("pp_digit")
                pp_locktimes = dr("pp_locktimes")
                pp_lower = dr("pp_lower")
                pp_minlength = dr("pp_minlength")
                pp_nrhist = dr("pp_nrhist")
                ' pp_sirNot is the only column that tolerates DBNull. The placeholders
                ' "|backslash|" and "|quote|" are turned back into a backslash and a double quote.
                pp_sirNot = If(IsDBNull(dr("pp_sirNot")), "", CStr(dr("pp_sirNot")))
                pp_sirNot = pp_sirNot.Replace("|backslash|", "\").Replace("|quote|", """")
                pp_upper = dr("pp_upper")

                sirPaswordPolicy = ""
                ' Builds the text shown to users from the values just loaded. The history and
                ' lock-count fields are left out of this text.
                sirPaswordPolicy += "Password must heave at least " & pp_minlength.ToString.Trim & " chars." & vbNewLine
                sirPaswordPolicy += "Password must contain at least " & pp_lower.ToString.Trim & " english lowercase characters [a...z]." & vbNewLine
                sirPaswordPolicy += "Password must contain at least " & pp_upper.ToString.Trim & " english uppercase characters [A...Z]." & vbNewLine
                sirPaswordPolicy += "Password must contain at least " & pp_digit.ToString.Trim & " digit(s) [0...9]." & vbNewLine
                sirPaswordPolicy += "Pasword can't contain " & Trim(pp_sirNot) & " or blanks." & vbNewLine
                sirPaswordPolicy += "Pasword must be changed after " & pp_changedays.ToString.Trim & " days." & vbNewLine
                mLoaded = True
            Else
                ' Defaults are created on the service side, and the method calls itself again once so
                ' the fields come from the stored row.
                If Not mGetRetry Then
                    ' Without this guard, a service that keeps returning no row after inserting
                    ' defaults would make the method recurse without end. The Finally block resets
                    ' the guard even if the nested call throws.
                    mGetRetry = True
                    Try
                        PasswordPolicy_InsertDefaultValues()
                        PasswordPolicy_Get()
                    Finally
                        mGetRetry = False
                    End Try
                End If
            End If

            mResult = 1
        Catch ex As Exception
            mResult = -999
        End Try

        Return mResult
    End Function

    Public Function PasswordPolicy_InsertDefaultValues() As Integer
        Dim mResult As Integer = 0
        Dim tmp As clsActionResult

        Try

            tmp = Get_PasswordPolicy_InsertDefaultValues_API(mAPIroot)
            If Not tmp.hasError Then
                mResult = tmp.Result
            Else
                mResult = -1
            End If

            ' Any value other than -1 from the service is reported as 1, so callers see only 1, -1
            ' or -999.
            If mResult <> -1 Then mResult = 1
        Catch ex As Exception
            mResult = -999
        End Try

        Return mResult
    End Function

End Class
