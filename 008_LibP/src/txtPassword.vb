' Provides a masked password text box that validates its text against a password policy read from
' the sys_PasswordPolicy table, falling back to built-in defaults when that table is empty or the
' query fails. It can also reject a password whose SHA-512 hex value matches a stored history
' entry. Callers set mConnString and mID before turning on withHistory, because that setter loads
' arHistory from the database at once. Entering and then validating the box with different text
' sets isChanged, clears any earlier confirmation and raises HasChanged. CheckValid and
' isConfirmed(True) then report problems through ErrorProvider1 and the passError event rather
' than by throwing.
Imports System.Data.SqlClient
Imports DevExpress.Utils

Public Class txtPassword
    ''' <summary>
    ''' Carries a readable message for both policy violations and database failures; for
    ''' SqlException cases the text comes from ParseError.
    ''' </summary>
    Public Event passError(ByVal cMsg As String)
    Public Event HasChanged()

    ''' <summary>
    ''' Set to an empty string in the constructor and not assigned anywhere else in this file, so
    ''' ToolTipText always returns an empty string here.
    ''' </summary>
    Private mToolTipText As String
    ''' <summary>
    ''' Holds the text captured on Enter so that Validated can tell whether the user actually edited
    ''' the value.
    ''' </summary>
    Private oldValue As String
    ''' <summary>
    ''' Becomes True only when ReadHistory succeeds, so the history check in CheckValid runs only
    ''' after a successful load.
    ''' </summary>
    Private mwithHistory As Boolean
    ''' <summary>
    ''' Used by every database call in the class, and must be set before withHistory, CheckValid,
    ''' ReadPaswordPolicy or ReadHistoryInDataView are used.
    ''' </summary>
    Public mConnString As String
    Public mID As String

    ''' <summary>
    ''' Starts with one slot, and ReadHistory resizes it to the row count plus one, so the last slot
    ''' stays Nothing while lenarHistory holds the real count.
    ''' </summary>
    Public arHistory(0) As String
    Public lenarHistory As Integer = 0
    Private misChanged As Boolean
    Private misValid As Boolean

    Public ReadOnly Property ToolTipText() As String
        Get
            Return mToolTipText
        End Get
    End Property
    ''' <summary>
    ''' Assigning False leaves the current value unchanged. Assigning True reloads history, and the
    ''' property ends True only if ReadHistory returned True.
    ''' </summary>
    Public Property withHistory As Boolean
        Get
            Return mwithHistory
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' VB Trim turns Nothing into an empty string, so an unset connection string or ID
                ' counts as blank and history stays off without a database call.
                If Trim(mConnString) <> "" And Trim(mID) <> "" Then
                    mwithHistory = ReadHistory()
                Else
                    mwithHistory = False
                End If

            End If

        End Set
    End Property

    Public ReadOnly Property isChanged As Boolean
        Get
            Return misChanged
        End Get
    End Property

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first so the mask and text are set before the control
        ' joins the container, which then disposes it together with its other components.
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()
        Me.Text = ""
        ' Masks every typed character; the real text is still available through Me.Text for
        ' validation and confirmation.
        Me.Properties.PasswordChar = "*"

        mToolTipText = ""

    End Sub

    ''' <summary>
    ''' These fields outlive each call so the DataView returned by ReadHistoryInDataView stays
    ''' backed by dsUP until the next call resets it.
    ''' </summary>
    Private daUP As New SqlClient.SqlDataAdapter
    Private dsUP As New DataSet
    ''' <summary>
    ''' Returns True after the query runs, even when it returns zero rows, and False when the
    ''' connection cannot be opened or the query raises a SqlException. Each failure also raises
    ''' passError.
    ''' </summary>
    Private Function ReadHistory() As Boolean
        Dim myconn As New SqlConnection
        Dim sXmlOutput As String = ""
        Dim i As Integer
        Try
            myconn.ConnectionString = mConnString
            myconn.Open()
        Catch ex As SqlException
            RaiseEvent passError(ParseError(ex))
        End Try
        If myconn.State = ConnectionState.Open Then
            Dim dsHist As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            Dim ix As Integer = 0
            Dim cMesajx As String = ""
            Dim savecom As String

            savecom = "SELECT dbup_pass as oldpass  from sys_dbUsersP where dbu_ID = @dbu_ID order by dbup_cr_date desc"
            ' Combines the user's current password from sys_dbUsers with the stored history rows.
            ' UNION drops duplicate values, and with no ORDER BY the row order is whatever the
            ' server returns.
            savecom = "(SELECT dbu_passw as oldpass FROM sys_dbUsers WHERE dbu_ID = @dbu_ID) UNION (SELECT dbup_pass as oldpass from sys_dbUsersP where dbu_ID = @dbu_ID)"
            Dim mycomtst As New SqlClient.SqlCommand(savecom, myconn)
            Try
                With mycomtst
                    .CommandType = CommandType.Text
                    .CommandTimeout = 100
                    .Parameters.AddWithValue("@dbu_ID", If(mID, ""))
                End With
                da.SelectCommand = mycomtst
                da.Fill(dsHist)
                ix = -1
                If Not dsHist Is Nothing Then
                    If dsHist.Tables.Count > 0 Then
                        Dim dr As DataRow
                        For Each dr In dsHist.Tables(0).Rows
                            ' Grows the array one slot ahead of the write. For example, three rows
                            ' leave arHistory with four entries: indexes 0 to 2 are filled, index
                            ' 3 is Nothing, and i ends at 3.
                            ReDim Preserve arHistory(i + 1)
                            arHistory(i) = dr.Item("oldpass")
                            i = i + 1
                        Next

                    End If

                End If
                myconn.Close()
                ' Records only the filled entries, so code that reads arHistory.Length sees one
                ' more slot than this count.
                lenarHistory = i
                Return True
            Catch ex As SqlException
                ' Setting the function name instead of using Return lets the Finally block dispose
                ' the objects, after which the function returns False.
                ReadHistory = False
                RaiseEvent passError(ParseError(ex))
            Finally
                ' Runs after Return True as well, so the dataset, adapter, command and connection
                ' are disposed on every path that reached the query.
                dsHist.Dispose()
                da.Dispose()
                mycomtst.Dispose()
                myconn.Dispose()
            End Try

        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns the default view of the "Hist" table, newest rows first, with expr1 giving each
    ''' row's age in days. Returns Nothing when the connection or query fails.
    ''' </summary>
    Public Function ReadHistoryInDataView() As DataView
        Dim mydvUP As DataView = Nothing
        Dim sXmlOutput As String = ""
        Dim myconn As New SqlConnection
        Try
            myconn.ConnectionString = mConnString
            myconn.Open()
        Catch ex As SqlException
            RaiseEvent passError(ParseError(ex))
        End Try
        If myconn.State = ConnectionState.Open Then
            ' Clears the tables from the previous call so Fill builds a fresh "Hist" table instead
            ' of adding rows to the old one.
            dsUP.Reset()
            Dim ix As Integer = 0
            Dim cMesajx As String = ""
            Dim savecom As String

            savecom = "SELECT dbup_pass as oldpass, dbup_cr_date, DATEDIFF(day, dbup_cr_date, getdate()) as expr1  from sys_dbUsersP where dbu_ID = @dbu_ID order by dbup_cr_date desc"
            Try
                Dim mycom As New SqlClient.SqlCommand(savecom, myconn)
                With mycom
                    .CommandType = CommandType.Text
                    .CommandTimeout = 100
                    .Parameters.AddWithValue("@dbu_ID", If(mID, ""))
                End With
                daUP.SelectCommand = mycom
                daUP.Fill(dsUP, "Hist")
                mydvUP = dsUP.Tables("Hist").DefaultView

                myconn.Close()
                Return mydvUP

            Catch ex As SqlException
                ' Assigns the function result (Nothing unless the view was already built) so the
                ' Finally disposal still runs before returning.
                ReadHistoryInDataView = mydvUP
                RaiseEvent passError(ParseError(ex))
            Finally
                myconn.Dispose()
            End Try

        Else
            Return mydvUP

        End If

    End Function

    Private Sub txtPassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' sender is late-bound here, so Text is resolved at run time on the control itself.
        oldValue = sender.Text

    End Sub

    Private Sub txtPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' A change resets misConfirmed, so a password edited after confirmation must be confirmed
        ' again. misChanged stays True once set, because nothing in this file clears it.
        If oldValue <> sender.Text Then
            misChanged = True
            misConfirmed = False
            RaiseEvent HasChanged()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the policy on every call and rebuilds the SuperTip. It then checks length, forbidden
    ''' characters, lowercase, uppercase, digits and history in that order, and stops at the first
    ''' failure. The days limit is only displayed, never enforced.
    ''' </summary>
    Public Function CheckValid() As Boolean
        Me.ErrorProvider1.SetError(Me, "")
        Dim cPass As String = Me.Text

        ' Cleared first, so an early Exit Function leaves isValid False; only a full pass sets it
        ' True.
        misValid = False

        Dim icount As Integer
        Dim minlen As Integer
        Dim lwrcase As Integer
        Dim uprcase As Integer
        Dim digcase As Integer
        Dim minhist As Integer
        Dim maxdays As Integer
        Dim strNoi As String = ""
        Dim cMesaj As String = ""
        Dim myconn As New SqlConnection
        Dim sXmlOutput As String = ""
        Dim dsPP As New DataSet
        Dim daPP As New SqlClient.SqlDataAdapter
        Dim mycom As New SqlClient.SqlCommand
        Dim i As Integer = 0
        Try
            myconn.ConnectionString = mConnString
            myconn.Open()
            mycom = New SqlClient.SqlCommand("SELECT * from sys_PasswordPolicy", myconn)
            With mycom
                .CommandType = CommandType.Text
                .CommandTimeout = 100
            End With
            daPP.SelectCommand = mycom
            daPP.Fill(dsPP)

            If Not dsPP Is Nothing Then
                If dsPP.Tables.Count > 0 Then
                    If dsPP.Tables(0).Rows.Count > 0 Then
                        Dim dr As DataRow
                        ' Every row overwrites the values, so if the table holds several rows, the
                        ' last one returned is the policy used.
                        For Each dr In dsPP.Tables(0).Rows
                            minlen = dr.Item("pp_minlength")
                            lwrcase = dr.Item("pp_lower")
                            uprcase = dr.Item("pp_upper")
                            digcase = dr.Item("pp_digit")
                            ' ToString turns a DBNull column into an empty string, which makes the
                            ' forbidden-character check below loop zero times.
                            strNoi = Trim(dr.Item("pp_sirNot").ToString)
                            minhist = dr.Item("pp_nrhist")
                            maxdays = dr.Item("pp_changedays")

                        Next
                    Else
                        ' An empty policy table falls back to the same defaults as a database
                        ' error below, so both cases enforce identical rules.
                        minlen = 7
                        lwrcase = 1
                        uprcase = 1
                        digcase = 1
                        strNoi = "\ /`,.;?!@'""" & """"
                        maxdays = 90
                        minhist = 6
                    End If

                End If
            End If
            myconn.Close()

        Catch ex As SqlException
            ' Only SQL errors fall back to defaults; a failing cast from a DBNull column, for
            ' example, propagates after Finally disposes the objects.
            RaiseEvent passError(ParseError(ex))
            minlen = 7
            lwrcase = 1
            uprcase = 1
            digcase = 1
            strNoi = "\ /`,.;?!@'""" & """"
            maxdays = 90
            minhist = 6
        Finally
            daPP.Dispose()
            dsPP.Dispose()
            mycom.Dispose()
            myconn.Dispose()
        End Try
        cMesaj = ""
        ' Builds the full rule list shown in the SuperTip, so the user sees all rules no matter
        ' which check fails.
        cMesaj = cMesaj + "Password must heave at least " & minlen.ToString.Trim & " chars." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & lwrcase.ToString.Trim & " english lowercase characters [a...z]." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & uprcase.ToString.Trim & " english uppercase characters [A...Z]." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & digcase.ToString.Trim & " digit(s) [0...9]." & vbCrLf
        cMesaj = cMesaj + "Pasword can't contain " & Trim(strNoi) & " or blanks." & vbCrLf
        cMesaj = cMesaj + "Pasword must be changed after " & maxdays.ToString.Trim & " days." & vbCrLf
        cMesaj = cMesaj + "Pasword history - can't be used last " & minhist.ToString.Trim & " passwords."
        Dim MyTitleP As New ToolTipTitleItem
        Dim MyItemP As New ToolTipItem
        Dim MymSuperTipP As New SuperToolTip
        MyTitleP.Text = "Password Policy"
        MyItemP.Appearance.Image = My.Resources.Resources.Key24_03
        MyItemP.Appearance.Options.UseImage = True
        MyItemP.Image = My.Resources.Resources.Key24_03
        MyItemP.LeftIndent = 6
        MyItemP.Text = cMesaj

        MymSuperTipP.Items.Add(MyTitleP)
        MymSuperTipP.Items.Add(MyItemP)
        MymSuperTipP.MaxWidth = 1000
        Me.SuperTip = MymSuperTipP

        ' With minlen = 7, the text "Abc1234" (7 characters) passes and "Abc123" (6 characters)
        ' fails here.
        If cPass.Length < minlen Then
            CheckValid = False
            ErrorProvider1.SetError(Me, "Password must heave at least " & minlen.ToString.Trim & " chars.")
            RaiseEvent passError("Password must heave at least " & minlen.ToString.Trim & " chars!?")

            Exit Function
        End If
        Dim bOK As Boolean
        Dim iCnt As Integer
        bOK = True
        ' Each character of strNoi is forbidden on its own. Because strNoi was trimmed, a space is
        ' rejected only if it sits inside the list, not at either end.
        Dim ar() As Char = strNoi.ToCharArray()
        Dim indx As Integer
        For icount = 0 To ar.GetLength(0) - 1
            indx = cPass.IndexOf(ar(icount))
            If indx >= 0 Then
                bOK = False
                Exit For
            End If
        Next
        If Not bOK Then
            CheckValid = False
            ErrorProvider1.SetError(Me, "Pasword can't contain " & Trim(strNoi) & " or blanks.")
            RaiseEvent passError("Pasword can't contain " & Trim(strNoi) & " or blanks.")

            Exit Function
        End If

        Dim bOK1 As Boolean
        Dim cTemp As String
        bOK1 = False
        iCnt = 0
        For icount = 0 To cPass.Length - 1
            cTemp = cPass.Substring(icount, 1)
            ' Counts ASCII codes 97 to 122 (a to z), so accented letters do not count. The loop
            ' stops as soon as the count reaches lwrcase; with lwrcase = 2, the text "aB1c"
            ' succeeds at the "c".
            If Asc(cTemp) >= 97 And Asc(cTemp) <= 122 Then
                iCnt = iCnt + 1
                If iCnt >= lwrcase Then
                    bOK1 = True
                    Exit For
                End If
            End If


        Next
        ' The lwrcase > 0 test lets a policy value of zero skip this rule, even when the text has
        ' no lowercase letter and the loop never set bOK1.
        If lwrcase > 0 And Not bOK1 Then
            CheckValid = False
            ErrorProvider1.SetError(Me, "Password must contain at least " & lwrcase.ToString.Trim & " english lowercase characters [a...z].")
            RaiseEvent passError("Password must contain at least " & lwrcase.ToString.Trim & " english lowercase characters [a...z].")

            Exit Function
        End If

        bOK1 = False
        iCnt = 0
        For icount = 0 To cPass.Length - 1
            cTemp = cPass.Substring(icount, 1)
            ' Same counting as the lowercase loop, using codes 65 to 90 (A to Z).
            If Asc(cTemp) >= 65 And Asc(cTemp) <= 90 Then
                iCnt = iCnt + 1
                If iCnt >= uprcase Then
                    bOK1 = True
                    Exit For
                End If
            End If


        Next
        If uprcase > 0 And Not bOK1 Then
            CheckValid = False
            ErrorProvider1.SetError(Me, "Password must contain at least " & uprcase.ToString.Trim & " english uppercase characters [A...Z].")
            RaiseEvent passError("Password must contain at least " & uprcase.ToString.Trim & " english uppercase characters [A...Z].")

            Exit Function
        End If

        bOK1 = False
        iCnt = 0
        For icount = 0 To cPass.Length - 1
            cTemp = cPass.Substring(icount, 1)
            ' Codes 48 to 57 are the ASCII digits 0 to 9.
            If Asc(cTemp) >= 48 And Asc(cTemp) <= 57 Then
                iCnt = iCnt + 1
                If iCnt >= digcase Then
                    bOK1 = True
                    Exit For
                End If
            End If


        Next
        If digcase > 0 And Not bOK1 Then
            CheckValid = False
            ErrorProvider1.SetError(Me, "Password must contain at least " & digcase.ToString.Trim & " digit(s) [0...9].")
            RaiseEvent passError("Password must contain at least " & digcase.ToString.Trim & " digit(s) [0...9].")

            Exit Function
        End If

        If mwithHistory Then
            Dim ok1 As Boolean = True

            ' Checks the first min(array length, minhist) entries. For example, three loaded rows
            ' (array length 4) with minhist 6 checks indexes 0 to 3, while minhist 2 checks only 0
            ' and 1. IIf returns Object, so the bound is computed late-bound.
            For icount = 0 To IIf(arHistory.GetLength(0) <= minhist, arHistory.GetLength(0), minhist) - 1
                ' Hashes the trimmed text, so leading or trailing spaces do not affect the history
                ' match.
                Dim tmpd As New Simple3Des.Data(cPass.Trim())

                ' Create a hash of the input data
                Dim hash1 As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
                hash1.Calculate(tmpd)

                ' The stored history must hold the same hex string that Simple3Des produces,
                ' because the comparison is a plain string equality.
                If hash1.Value.Hex = arHistory(icount) Then
                    ok1 = False
                    Exit For
                End If
            Next
            If Not ok1 Then
                CheckValid = False
                ErrorProvider1.SetError(Me, "This password has been used before!")
                RaiseEvent passError("This password has been used before!")
                Exit Function
            End If

        End If
        ' Reached only after every check passed; this is the only place misValid becomes True.
        misValid = True
        ErrorProvider1.SetError(Me, "")
        Return True

    End Function
    ''' <summary>
    ''' Set only through isConfirmed(True), and cleared by Validated whenever the text changes.
    ''' </summary>
    Private misConfirmed As Boolean
    Public ReadOnly Property isValid() As Boolean
        Get
            Return misValid
        End Get

    End Property


    ''' <summary>
    ''' Passing True opens the confirmation dialog on every read. Without the argument, the property
    ''' returns the last result, which stays False after an edit until confirmed again.
    ''' </summary>
    Public ReadOnly Property isConfirmed(Optional ByVal bCheck As Boolean = False) As Boolean
        Get
            If bCheck Then
                misConfirmed = GetConfirmation()
            End If
            Return misConfirmed
        End Get
    End Property

    ''' <summary>
    ''' Shows the modal dialog and requires its TextBox1 text to equal Me.Text exactly. Cancelling
    ''' the dialog counts as a failure and reports the same message.
    ''' </summary>
    Private Function GetConfirmation() As Boolean
        Dim frm As New frmConfirmPass
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim cc As String
            cc = frm.TextBox1.Text
            If cc <> Me.Text Then
                GetConfirmation = False
                ErrorProvider1.SetError(Me, "Password not confirmed!")
                RaiseEvent passError("Password not confirmed!")
            Else
                GetConfirmation = True
            End If
        Else
            GetConfirmation = False
            ErrorProvider1.SetError(Me, "Password not confirmed!")
            RaiseEvent passError("Password not confirmed!")

        End If
        ' Disposed only after its result and text have been read, because the dialog's TextBox1 is
        ' accessed above.
        frm.Dispose()
    End Function
    ''' <summary>
    ''' Runs the same policy read and tooltip build as CheckValid without validating anything, so
    ''' the rules can be shown before the user types.
    ''' </summary>
    Public Sub ReadPaswordPolicy()
        Dim i As Integer = 0
        Dim myconn As New SqlConnection
        Dim sXmlOutput As String = ""
        Dim dsPP As New DataSet
        Dim daPP As New SqlClient.SqlDataAdapter
        Dim mycom As New SqlClient.SqlCommand

        ' Starts at zero. If the policy query returns no table at all, these zeros are what the
        ' tooltip shows.
        Dim minlen As Integer = 0
        Dim lwrcase As Integer = 0
        Dim uprcase As Integer
        Dim digcase As Integer
        Dim minhist As Integer
        Dim maxdays As Integer
        Dim strNoi As String = ""
        Dim cMesaj As String = ""
        i = 0
        Try
            myconn.ConnectionString = mConnString
            myconn.Open()
            mycom = New SqlClient.SqlCommand("SELECT * from sys_PasswordPolicy", myconn)
            With mycom
                .CommandType = CommandType.Text
                .CommandTimeout = 100
            End With
            daPP.SelectCommand = mycom
            daPP.Fill(dsPP)

            If Not dsPP Is Nothing Then
                If dsPP.Tables.Count > 0 Then
                    If dsPP.Tables(0).Rows.Count > 0 Then
                        Dim dr As DataRow
                        For Each dr In dsPP.Tables(0).Rows
                            minlen = dr.Item("pp_minlength")
                            lwrcase = dr.Item("pp_lower")
                            uprcase = dr.Item("pp_upper")
                            digcase = dr.Item("pp_digit")
                            strNoi = Trim(dr.Item("pp_sirNot").ToString)
                            minhist = dr.Item("pp_nrhist")
                            maxdays = dr.Item("pp_changedays")

                        Next
                    Else
                        minlen = 7
                        lwrcase = 1
                        uprcase = 1
                        digcase = 1
                        strNoi = "\ /`,.;?!@'""" & """"
                        maxdays = 90
                        minhist = 6

                    End If
                End If
            End If
            myconn.Close()

        Catch ex As SqlException
            RaiseEvent passError(ParseError(ex))
            minlen = 7
            lwrcase = 1
            uprcase = 1
            digcase = 1
            strNoi = "\ /`,.;?!@'""" & """"
            maxdays = 90
            minhist = 6
        Finally
            daPP.Dispose()
            dsPP.Dispose()
            mycom.Dispose()
            myconn.Dispose()
        End Try

        cMesaj = ""
        cMesaj = cMesaj + "Password must heave at least " & minlen.ToString.Trim & " chars." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & lwrcase.ToString.Trim & " english lowercase characters [a...z]." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & uprcase.ToString.Trim & " english uppercase characters [A...Z]." & vbCrLf
        cMesaj = cMesaj + "Password must contain at least " & digcase.ToString.Trim & " digit(s) [0...9]." & vbCrLf
        cMesaj = cMesaj + "Pasword can't contain " & Trim(strNoi) & " or blanks." & vbCrLf
        cMesaj = cMesaj + "Pasword must be changed after " & maxdays.ToString.Trim & " days." & vbCrLf
        cMesaj = cMesaj + "Pasword history - can't be used last " & minhist.ToString.Trim & " passwords."
        Dim MyTitleP As New ToolTipTitleItem
        Dim MyItemP As New ToolTipItem
        Dim MymSuperTipP As New SuperToolTip
        MyTitleP.Text = "Password Policy"
        MyItemP.Appearance.Image = My.Resources.Resources.Key24_03
        MyItemP.Appearance.Options.UseImage = True
        MyItemP.Image = My.Resources.Resources.Key24_03
        MyItemP.LeftIndent = 6
        MyItemP.Text = cMesaj

        MymSuperTipP.Items.Add(MyTitleP)
        MymSuperTipP.Items.Add(MyItemP)
        MymSuperTipP.MaxWidth = 1000
        Me.SuperTip = MymSuperTipP


    End Sub
    ''' <summary>
    ''' Used by every SqlException handler in the class to produce the text sent through passError.
    ''' </summary>
    Private Function ParseError(ByVal ex As SqlException) As String
        Dim j As Integer

        ParseError = ""
        Dim errorMessage As String = ""

        ' The function result is just ex.Message, so passError listeners receive only the server
        ' message, not the details assembled below.
        ParseError = ex.Message
        errorMessage = ex.Message
        errorMessage = errorMessage + vbCrLf + "ErrNumber: " + ex.Number.ToString()
        errorMessage = errorMessage + vbCrLf + "ErrSource: " + ex.Source
        errorMessage = errorMessage + vbCrLf + "ErrProcedure: " + ex.Procedure
        errorMessage = errorMessage + vbCrLf + "ErrLineNumber: " + ex.LineNumber.ToString()
        errorMessage = errorMessage + vbCrLf + "ErrServer: " + ex.Server
        errorMessage = errorMessage + vbCrLf + "ErrStackTrace: " + ex.StackTrace
        errorMessage = errorMessage + vbCrLf + "ErrTargetSite: " + ex.TargetSite.ToString()
        errorMessage = errorMessage + vbCrLf
        ' Appends the index, message and number of each SqlError in the collection, one block per
        ' error.
        For j = 0 To ex.Errors.Count - 1
            errorMessage = errorMessage + "Index #" + j.ToString() + vbCrLf _
                + "Message: " + ex.Errors(j).Message + vbCrLf _
                + "ErrNumber: " + CStr(ex.Errors(j).Number) + vbCrLf
        Next


    End Function
End Class
