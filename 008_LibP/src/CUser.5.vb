' Checks and holds the program's registration data, and reads or writes several per-user and
' interface settings. GetLdata reads a name, a serial and two key parts from sys_dbVersion and
' sys_Setings over the shared connection mConn. It checks the serial against MySKgen, decrypts the
' joined key with the serial and hands the result to Decode, which fills the feature flags, the
' warning-day count, the channel count and the end date. IsLdata must run afterwards, because it
' compares that end date with the server or local date to set misLK. The help-tip flag goes
' through layout stored procedures, the MyTSp values come from sys_dbInterfSettings, and the
' DataSet helpers guard each first-row read.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports LibMsg.XMsg


Imports System.ComponentModel
Partial Public Class CUser
    Inherits Component



    ''' <summary>
    ''' Returns True only when every stage passes: name, serial and joined key are all non-empty,
    ''' the serial equals the one MySKgen derives from the name, and Decode reports no problem. As a
    ''' side effect it sets mLname, mLserial and mCurDate, and through Decode the flags and dates
    ''' that IsLdata later reads.
    ''' </summary>
    Public Function GetLdata() As Boolean

        Dim mTyp As String = ""
        Dim mSirul As String = ""
        Dim mName As String = ""
        Dim mSerial As String = ""
        Dim mLK1 As String = ""
        Dim mLK2 As String = ""
        Dim strSQL As String
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter
        Dim myCmd As New SqlCommand
        Dim totxt As String

        Try


            'citesc tabel  dbo.sys_dbVersion
            strSQL = "SELECT * from dbo.sys_dbVersion"
            myCmd = New SqlCommand(strSQL, mConn)
            myCmd.CommandType = CommandType.Text
            myCmd.CommandTimeout = ConnectionTimeout

            ' A failure in this query is swallowed and leaves mName, mSerial and mLK2 empty, so
            ' the empty-value checks further down return False.
            Try
                myDS = New DataSet
                myDA.SelectCommand = myCmd
                myDA.Fill(myDS)
                If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then
                    Dim rowT As DataRow = myDS.Tables(0).Rows(0)
                    ' Only the first row of sys_dbVersion is used; any further rows are ignored.
                    mName = rowT("dbinf_L").ToString.Trim
                    mSerial = rowT("dbinf_S").ToString.Trim
                    mLK2 = rowT("dbinf_K").ToString.Trim
                End If
            Catch ex As Exception
                GetLdata = False
            Finally
            End Try

            'citesc tabel  dbo.sys_Setings
            strSQL = "SELECT *, getdate() as srvdata from dbo.sys_Setings"
            myCmd = New SqlCommand(strSQL, mConn)
            myCmd.CommandType = CommandType.Text
            myCmd.CommandTimeout = ConnectionTimeout

            Try
                myDS = New DataSet
                myDA.SelectCommand = myCmd
                myDA.Fill(myDS)
                If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then
                    Dim rowT As DataRow = myDS.Tables(0).Rows(0)
                    mLK1 = rowT("set_K").ToString.Trim
                    ' CDate parses the date's string form with the current culture before it is
                    ' stored for IsLdata.
                    mCurDate = CDate(rowT("srvdata").ToString.Trim)
                End If
            Catch ex As Exception
                GetLdata = False
            Finally
            End Try

            ' The key is stored in two halves, the sys_Setings part first and then the
            ' sys_dbVersion part; the order of concatenation must match the order used when the
            ' key was encrypted.
            mSirul = mLK1 & mLK2

            ' Stored before validation, so callers see the name and serial that were read even
            ' when the check fails.
            mLname = mName
            mLserial = mSerial

            If mName = "" Then
                Return False
            End If


            If mSerial = "" Then
                Return False
            End If
            If mSirul = "" Then
                Return False
            End If



            Dim mc As New MySKgen
            Dim pSK2 As String = ""
            Dim mSK2 As String = ""
            Dim res2 As Integer
            ' GetReg fills pSK2 and returns a status code. A code of 1 accepts pSK2, a code of 10
            ' fails at once, and any other code leaves mSK2 empty, so the comparison below fails
            ' because mSerial is already known to be non-empty.
            res2 = mc.GetReg(mName, pSK2)
            If res2 = 1 Then
                mSK2 = pSK2
            Else
                If res2 = 10 Then
                    mSK2 = ""
                    Return False
                End If

            End If

            If mSK2 <> mSerial Then
                Return False
            End If



            'decript sirul

            Dim crp As New Simple3Des(mSerial)
            Dim mTextDecript As String
            ' The serial that was just checked is also the decryption key for the joined string; a
            ' wrong key or damaged text raises an error that the outer Catch turns into False.
            mTextDecript = crp.DecryptData(mSirul)
            ' Decode returns True when it finds a problem, which is the reverse of this function's
            ' result.
            If Decode(mName, mTextDecript) = True Then
                Return False
            End If


            Return True
        Catch ex As Exception

            Return False

        Finally
            myCmd.Dispose()
            myDA.Dispose()
            myDS.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Returns the trimmed dbinf_S value from the first sys_dbVersion row, or an empty string when
    ''' the table has no rows.
    ''' </summary>
    Public Function GetLserial() As String

        'tb citita din db   dbo.sys_dbVersion
        Dim mSerial As String = ""

        Dim strSQL As String
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter
        Dim myCmd As New SqlCommand

        'citesc tabel  dbo.sys_dbVersion
        strSQL = "SELECT * from dbo.sys_dbVersion"
        myCmd = New SqlCommand(strSQL, mConn)
        myCmd.CommandType = CommandType.Text
        myCmd.CommandTimeout = ConnectionTimeout

        Try
            myDA.SelectCommand = myCmd
            myDA.Fill(myDS)
            If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then
                Dim rowT As DataRow = myDS.Tables(0).Rows(0)
                mSerial = rowT("dbinf_S").ToString.Trim

            End If
        Catch ex As Exception
            Return False

        Finally
            myCmd.Dispose()
            myDA.Dispose()
            myDS.Dispose()
        End Try


        Return mSerial

    End Function

    ''' <summary>
    ''' Parses the decrypted key into the feature flags misL, misCGM and misIM, mNrDaysBefore,
    ''' mNrChannels and mEDate, and returns True if anything is malformed. The name is used only for
    ''' its length, which is the offset where the encoded data starts.
    ''' </summary>
    Private Function Decode(ByVal mName As String, ByVal mSirul As String) As Boolean


        'True -> avem o problema
        Dim res As Boolean = False
        Dim err As Boolean = False

        Try


            '1 citim numarul de caractere ultim fiind semnul  #

            Dim ic As Integer
            Dim pc As Integer 'pozitia caracterului curent in sirul de caractere
            Dim sc As String 'substringul extras

            pc = mName.Length
            ' Two hex digits at offset mName.Length give the count of encoded characters. For
            ' example, a 5-character name with "0B" at offsets 5 to 6 gives ic = 11.
            sc = mSirul.Substring(pc, 2)
            ic = Convert.ToInt32(sc, 16)

            Dim isProdInfo As Boolean = False
            Dim cPOZ_utilProdInf As Integer = 20

            ' A count of exactly 20 selects the longer layout: three flags, four day digits, four
            ' channel digits and nine end-date digits. Any other count uses the layout without a
            ' channel field.
            If ic = cPOZ_utilProdInf Then
                isProdInfo = True
            End If
            'ic = nr de caractere in string
            '2 - creem vector cu pozitii de la inceput -> salvam in vectorul iPOZ
            '    lungimea vectorului va fi cu unu mai mare decat opt
            Dim iPOZ(ic) As Integer
            ' Each position entry takes four characters: one skipped character and then three hex
            ' digits. Continuing the example with pc = 5, pc becomes 7 here, the first entry is
            ' read from offsets 8 to 10, the second from 12 to 14, and so on.
            pc += 2
            For I = 0 To ic - 1
                pc += 1
                sc = mSirul.Substring(pc, 3)
                iPOZ(I) = Convert.ToInt32(sc, 16)
                pc += 3
            Next
            '3 -citim caracterele -> vel salva in sirul de caractere sPOZ()
            '    lungimea sirului de caractere va fi cu unu mai mic decat vectorul
            '    pentru ca ultimul este #
            Dim sPOZ(ic) As String
            For I = 0 To ic - 1
                ' Each decoded position points to a single character anywhere in mSirul, so the
                ' meaningful characters are scattered and read by index rather than in sequence.
                sPOZ(I) = mSirul.Substring(iPOZ(I), 1)
            Next
            '4 - primele trei caractere iau valori : 0 - nu permite
            '                                       1 - permite

            'varianta L
            If IsDigit(sPOZ(0)) = True Then
                Select Case sPOZ(0)
                    Case "0"
                        misL = False

                    Case "1"
                        misL = True
                    Case Else
                        misL = True
                        res = True

                End Select
            End If

            If IsDigit(sPOZ(1)) = True Then
                Select Case sPOZ(1)
                    Case "0"
                        misCGM = False

                    Case "1"
                        misCGM = True
                    Case Else
                        misCGM = False
                        res = True

                End Select
            End If

            If IsDigit(sPOZ(2)) = True Then
                Select Case sPOZ(2)
                    Case "0"
                        misIM = False

                    Case "1"
                        misIM = True
                    Case Else
                        misIM = False
                        res = True

                End Select
            End If

            Dim txt As String = ""
            err = False
            ' Characters 3 to 6 must all be digits; for example "0014" gives 14 days of warning.
            ' The first non-digit stops the loop, sets the count to 0 and marks a problem.
            For I = 3 To 6
                If IsDigit(sPOZ(I)) = True Then
                    txt = txt & sPOZ(I)
                Else
                    err = True
                    res = True
                    Exit For
                End If
            Next
            If err = False Then
                ' If the count is smaller than 7, sPOZ(I) goes past the array or is Nothing, and
                ' the exception makes the Catch return True.
                mNrDaysBefore = Val(txt)
            Else
                mNrDaysBefore = 0
            End If


            If isProdInfo = True Then

                Dim txtc As String = ""
                err = False

                For I = 7 To 10
                    If IsDigit(sPOZ(I)) = True Then
                        txtc = txtc & sPOZ(I)
                    Else
                        err = True
                        res = True
                        Exit For
                    End If
                Next
                If err = False Then
                    mNrChannels = Val(txtc)
                Else
                    mNrChannels = 0
                End If
            Else
                ' The sentinel -9999 marks keys without a channel field and keeps that case apart
                ' from a decoded count of 0.
                mNrChannels = -9999 'pentru ca in ascii nu e posibil de obtinut astfel de valoare
            End If

            Dim mEndDate As String = ""
            Dim strSta As Integer = 7
            If isProdInfo = True Then
                ' The end-date digits start right after the channel digits in the longer layout,
                ' and right after the day digits otherwise.
                strSta = 11
            End If
            err = False

            For I = strSta To ic - 1

                If IsDigit(sPOZ(I)) = True Then
                    mEndDate = mEndDate & sPOZ(I)
                Else
                    err = True
                    res = True
                    Exit For
                End If
            Next


            If err = False Then
                ' Each unit of the digit string equals 1,000,000,000 ticks, which is 100 seconds,
                ' so a nine-digit value spans the full DateTime range. On a non-digit, mEDate
                ' keeps its previous value and a problem is marked.
                mEDate = New Date(Val(mEndDate) * 1000000000)
            End If

            Return res

        Catch ex As Exception
            ' Any parsing failure, such as a too-short string, bad hex or an index past the end,
            ' counts as a problem.
            res = True
            Return res

        End Try


    End Function


    ''' <summary>
    ''' OLD
    ''' </summary>
    ''' <param name="mName"></param>
    ''' <param name="mSirul"></param>
    ''' <returns></returns>
    Private Function Decode_OLD(ByVal mName As String, ByVal mSirul As String) As Boolean


        Dim res As Boolean = False 'true -> avem o problema
        Dim err As Boolean = False
        Try

            '1 citim numarul de caractere ultim fiind semnul  #

            Dim ic As Integer
            Dim pc As Integer 'pozitia caracterului curent in sirul de caractere
            Dim sc As String 'substringul extras

            pc = mName.Length
            sc = mSirul.Substring(pc, 2)
            ic = Convert.ToInt32(sc, 16)
            'ic = nr de caractere in string
            '2 - creem vector cu pozitii de la inceput -> salvam in vectorul iPOZ
            '    lungimea vectorului va fi cu unu mai mare decat opt
            Dim iPOZ(ic) As Integer
            pc += 2
            For I = 0 To ic - 1
                pc += 1
                sc = mSirul.Substring(pc, 3)
                iPOZ(I) = Convert.ToInt32(sc, 16)
                pc += 3
            Next
            '3 -citim caracterele -> vel salva in sirul de caractere sPOZ()
            '    lungimea sirului de caractere va fi cu unu mai mic decat vectorul
            '    pentru ca ultimul este #
            Dim sPOZ(ic) As String
            For I = 0 To ic - 1
                sPOZ(I) = mSirul.Substring(iPOZ(I), 1)
            Next
            '4 - primele trei caractere iau valori : 0 - nu permite
            '                                       1 - permite


            If IsDigit(sPOZ(0)) = True Then
                Select Case sPOZ(0)
                    Case "0"
                        misL = False

                    Case "1"
                        misL = True
                    Case Else
                        misL = True
                        res = True

                End Select
            End If

            If IsDigit(sPOZ(1)) = True Then
                Select Case sPOZ(1)
                    Case "0"
                        misCGM = False

                    Case "1"
                        misCGM = True
                    Case Else
                        misCGM = False
                        res = True

                End Select
            End If

            If IsDigit(sPOZ(2)) = True Then
                Select Case sPOZ(2)
                    Case "0"
                        misIM = False

                    Case "1"
                        misIM = True
                    Case Else
                        misIM = False
                        res = True

                End Select
            End If

            ' Unlike Decode, this variant clears the other two flags whenever misL is set, and it
            ' has no channel field: the end date always starts at index 7.
            If misL = True Then
                misCGM = False
                misIM = False
            End If

            Dim txt As String = ""
            err = False
            For I = 3 To 6
                If IsDigit(sPOZ(I)) = True Then
                    txt = txt & sPOZ(I)
                Else
                    err = True
                    res = True
                    Exit For
                End If
            Next
            If err = False Then
                mNrDaysBefore = Val(txt)
            Else
                mNrDaysBefore = 0
            End If

            Dim mEndDate As String = ""
            err = False

            For I = 7 To ic - 1

                If IsDigit(sPOZ(I)) = True Then
                    mEndDate = mEndDate & sPOZ(I)
                Else
                    err = True
                    res = True
                    Exit For
                End If
            Next
            If err = False Then
                mEDate = New Date(Val(mEndDate) * 1000000000)
            End If

            Return res

        Catch ex As Exception
            res = True
            Return res

        End Try


    End Function
    ''' <summary>
    ''' Returns True when mChar occurs anywhere in "0123456789". Callers pass single characters
    ''' taken from the decoded key; a Nothing argument makes IndexOf throw.
    ''' </summary>
    Private Function IsDigit(ByVal mChar As String) As Boolean

        Dim str As String = "0123456789"
        If Not str.IndexOf(mChar) = -1 Then
            Return True

        Else
            Return False

        End If


    End Function
    ''' <summary>
    ''' Relies on mEDate, mCurDate and mNrDaysBefore having been set by GetLdata. It sets misLK to 1
    ''' once the end date is reached, leaves it at 0 otherwise, and within the warning window it
    ''' raises HaltMessage and shows frmHalt when bWithMsg is True.
    ''' </summary>
    Public Sub IsLdata(Optional bWithMsg As Boolean = True)
        Dim TrialSpan As TimeSpan

        ' Uses the later of the server date and the local date, so setting the local clock back
        ' cannot lengthen the remaining period.
        If mCurDate.Date > Date.Today Then
            'pentru evitarea erorii cu stoparea user -> ceasul este setat inainte
            TrialSpan = mEDate.Subtract(mCurDate.Date) 'aici trebuie sa fie data de programare subtract data curenta
        Else
            TrialSpan = mEDate.Subtract(Date.Today) 'aici trebuie sa fie data de programare subtract data curenta
        End If

        ' For example, with mNrDaysBefore = 14, a span of 30 days only clears misLK, a span of 10
        ' also warns, and a span of 0 or less sets misLK to 1 and warns.
        If TrialSpan.Days > mNrDaysBefore Then
            misLK = 0

        End If

        If TrialSpan.Days > 0 And TrialSpan.Days <= mNrDaysBefore Then

            misLK = 0
            If bWithMsg = True Then

                RaiseEvent HaltMessage(TrialSpan.Days, mEDate)

                Dim pi As New frmHalt(TrialSpan.Days, EDate)
                pi.ShowDialog()

            End If


        End If

        If TrialSpan.Days <= 0 Then

            misLK = 1
            If bWithMsg = True Then

                RaiseEvent HaltMessage(TrialSpan.Days, mEDate)

                Dim pi As New frmHalt(TrialSpan.Days, EDate)
                pi.ShowDialog()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Decrypts UC with UP as the Simple3Des key; on failure it shows the error and returns an
    ''' empty string.
    ''' </summary>
    Private Function GetU() As String
        Dim res As String = ""

        Try
            Dim crp As New Simple3Des(UP)
            Dim mTextDecript As String
            mTextDecript = crp.DecryptData(UC)

            res = mTextDecript
        Catch ex As Exception
            MyErrorBox(ex)
        End Try

        Return res
    End Function
    ''' <summary>
    ''' Trims the input, hashes it with SHA-512 through the Simple3Des helpers and returns the hash
    ''' as hex text.
    ''' </summary>
    Private Function Get512(pass As String) As String


        Dim intext As New Simple3Des.Data(pass.Trim)
        Dim HashSHA512 As New Simple3Des.Hash(Simple3Des.Hash.Provider.SHA512)
        HashSHA512.Calculate(intext)

        Return HashSHA512.Value.Hex

    End Function
    ''' <summary>
    ''' Looks up one layout value by area, setting and user through prcLayoutSettings_Read on a
    ''' separate connection built from mConnectString, independent of mConn. It returns True and
    ''' fills mValoare from the first row's valoare; with no rows it returns False and leaves
    ''' mValoare unchanged.
    ''' </summary>
    Public Function LayoutRead(mAria As String, mSetare As String, mUserID As String, ByRef mValoare As String) As Boolean


        'read layou valoare spec aria/setare/user_id
        'apel differit/sync

        Dim myCN As New SqlConnection
        Dim myCMD As New SqlCommand
        Dim myP As SqlParameter
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter

        Try
            myCN.ConnectionString = mConnectString

            myCN.Open()
            myCMD.CommandText = "prcLayoutSettings_Read"

            myCMD.CommandType = CommandType.StoredProcedure
            myCMD.Connection = myCN
            myCMD.CommandTimeout = ConnectionTimeout

            myP = myCMD.Parameters.Add("@aria", SqlDbType.VarChar)
            myP.Direction = ParameterDirection.Input
            myP.Value = mAria
            myP = myCMD.Parameters.Add("@setare", SqlDbType.VarChar)
            myP.Direction = ParameterDirection.Input
            myP.Value = mSetare
            myP = myCMD.Parameters.Add("@user", SqlDbType.VarChar)
            myP.Direction = ParameterDirection.Input
            myP.Value = mUserID

            myDA.SelectCommand = myCMD
            myDA.Fill(myDS)
            If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then

                ' A NULL valoare cannot be converted to String, so it raises an error and ends in
                ' the Catch with a message.
                mValoare = myDS.Tables(0).Rows(0)("valoare")
                LayoutRead = True
                'nu e prea restrictivia nu gaseste niciun record
            Else
                LayoutRead = False
            End If

            myCN.Close()
        Catch ex As Exception

            LayoutRead = False
            MsgBox("The layout setting could not be read.")
            MyErrorBox(ex)


        Finally
            myCMD.Dispose()
            myCN.Dispose()
            myDA.Dispose()
            myDS.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Returns the first line of lastlogin.ll in the application folder, or an empty string when
    ''' the file is missing, empty or unreadable.
    ''' </summary>
    Private Function LastLoginGet() As String
        Dim res As String = ""

        Dim lastlogin As String = String.Format("{0}\lastlogin.ll", Application.StartupPath)
        Try
            If File.Exists(lastlogin) Then
                Using sr As StreamReader = New StreamReader(lastlogin)
                    res = sr.ReadLine
                End Using
            End If

        Catch ex As Exception
            res = ""

        End Try


        Return res
    End Function
    Private Function LastLoginSet(mLL As String) As Boolean
        Dim res As Boolean = False

        Dim lastlogin As String = String.Format("{0}\lastlogin.ll", Application.StartupPath)

        Try

            ' Passing False overwrites the file, so it only ever holds the latest value.
            Using sw As StreamWriter = New StreamWriter(lastlogin, False)
                sw.WriteLine(mLL)
                res = True
            End Using

        Catch ex As Exception
            res = False

        End Try
        If File.Exists(lastlogin) = True Then
        End If

        Return res

    End Function

    ''' <summary>
    ''' Copies the arguments, the online-update flag and the MyTS_apiRoot address into a
    ''' TasksUpdateVersionOnline object and runs its SomeTask on a new thread, so the caller does
    ''' not wait. Only errors raised while setting up or starting the thread are caught here; errors
    ''' inside SomeTask happen on the other thread.
    ''' </summary>
    Public Sub UpdateVersionOnline(_Serial As String, _App As String, _DB As String, _mUserName As String)

        Try


            Dim MyT As New TasksUpdateVersionOnline
            Dim MyThread As New Threading.Thread(AddressOf MyT.SomeTask)
            MyT.mULogginName = _mUserName
            MyT.mSerial = _Serial
            MyT.mVer_app = _App
            MyT.mVer_db = _DB
            MyT.m_update_online = UseOnlineUpdate
            MyT.API = MyTS_apiRoot

            MyThread.Start()

        Catch ex As Exception
            Dim res = 0
        End Try

    End Sub

#Region "Help Tips"
    ''' <summary>
    ''' The getter returns the cached value loaded by Read_ShowHelpTipsSettings. The setter writes
    ''' to the database on every assignment, even an unchanged one, but raises
    ''' DoNotShowHelpTipsChanged only when the value actually changes.
    ''' </summary>
    Public Property DoNotShowHelpTips As Boolean

        Get
            Return _doNotShowHelpTips
        End Get
        Set(value As Boolean)


            Dim bChanged As Boolean
            If Not _doNotShowHelpTips = value Then
                bChanged = True
            Else
                bChanged = False
            End If

            _doNotShowHelpTips = value


            Write_ShowHelpTipsSettings()
            If bChanged = True Then
                RaiseEvent DoNotShowHelpTipsChanged(value)
            End If

        End Set

    End Property

    ''' <summary>
    ''' Reads the HelpTips/DoNotShow layout value for dbu_ID and caches it in _doNotShowHelpTips.
    ''' "0" means tips are shown (False), any other non-null text means they are hidden, and NULL or
    ''' no row defaults to False.
    ''' </summary>
    Public Function Read_ShowHelpTipsSettings() As Boolean
        Dim myCmd As New SqlCommand
        Dim myP As SqlParameter
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter

        myCmd.CommandText = mprcLayoutSettings_Read
        myP = myCmd.Parameters.Add("@aria", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = "HelpTips"
        myP = myCmd.Parameters.Add("@setare", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = "DoNotShow"
        myP = myCmd.Parameters.Add("@user", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = dbu_ID


        myCmd.CommandType = CommandType.StoredProcedure
        myCmd.Connection = Conn
        myCmd.CommandTimeout = ConnectionTimeout

        Try

            myDA.SelectCommand = myCmd
            ' Fill opens Conn itself if it is closed and then restores its state, so this read
            ' does not need an open connection.
            myDA.Fill(myDS)
            If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then

                Dim rowX As DataRow = myDS.Tables(0).Rows(0)
                If Not rowX("valoare") Is System.DBNull.Value AndAlso Not rowX("valoare") Is Nothing Then ' nu este NULL -> noi punem string.Empty 
                    If rowX("valoare") = "0" Then
                        _doNotShowHelpTips = False
                    Else
                        _doNotShowHelpTips = True
                    End If

                Else ' este NULL
                    _doNotShowHelpTips = False 'implicit este enable -> More changes allowed
                End If
            Else
                _doNotShowHelpTips = False

            End If

            Return _doNotShowHelpTips

        Catch ex As SqlException
            Read_ShowHelpTipsSettings = False
            MyErrorBox(ex)


        Finally
            myCmd.Dispose()
            myDA.Dispose()
            myDS.Dispose()
        End Try


    End Function
    ''' <summary>
    ''' Stores the cached flag as "1" or "0" through mprcLayoutSettings_Write. Unlike the read,
    ''' ExecuteNonQuery needs Conn to be open already.
    ''' </summary>
    Private Function Write_ShowHelpTipsSettings() As Boolean
        Dim myCmd As New SqlCommand
        myCmd.CommandText = mprcLayoutSettings_Write
        Dim myP As SqlParameter
        myP = myCmd.Parameters.Add("@aria", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = "HelpTips"
        myP = myCmd.Parameters.Add("@setare", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = "DoNotShow"
        myP = myCmd.Parameters.Add("@valoare", SqlDbType.NText)
        myP.Direction = ParameterDirection.Input
        If _doNotShowHelpTips = True Then
            myP.Value = "1"
        Else
            myP.Value = "0"
        End If

        myP = myCmd.Parameters.Add("@user", SqlDbType.VarChar)
        myP.Direction = ParameterDirection.Input
        myP.Value = dbu_ID

        myCmd.CommandType = CommandType.StoredProcedure
        myCmd.Connection = Conn
        myCmd.CommandTimeout = ConnectionTimeout


        Try

            Dim i As Integer = myCmd.ExecuteNonQuery

            Return True

        Catch ex As SqlException
            Write_ShowHelpTipsSettings = False
            Select Case ex.Number
                ' SQL Server error 2601 is a duplicate key in a unique index; it gets a specific
                ' message, and other SQL errors go to the generic error box.
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical, Nothing, 0)
                Case Else
                    MyErrorBox(ex)

            End Select


        Finally
            myCmd.Dispose()

        End Try
    End Function
#End Region

#Region "Check DS"
    ''' <summary>
    ''' dataset is not null and not zero-length.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks>It may not contain actual data, but the table(s) within it exist.</remarks>
    Function IsDatasetUsable(ByVal Value As DataSet) As Boolean
        ' True when the DataSet exists and has at least one table, even if that table has no rows.
        If Value IsNot Nothing AndAlso Value.Tables.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' dataset is not null and not zero-length.
    ''' and Value tables exist.
    ''' It may not contain actual data, but the table(s) within it exist.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IsDatasetUsableAndTableIndex(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        If IsDatasetUsable(Value) = True Then
            ' Example: with one table, index 0 gives True and index 1 gives False.
            Return If(Value.Tables.Count - 1 < TableIndex, False, True)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' dataset is not null and not zero-length.
    ''' and Value tables exist.
    ''' It may not contain actual data, but the table(s) within it exist.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="TableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IsDatasetUsableAndTableName(ByVal Value As DataSet, ByVal TableName As String) As Boolean
        If IsDatasetUsable(Value) = True Then
            ' A name lookup in the table collection yields Nothing when no table matches, which
            ' turns into False here.
            Return If(Value.Tables(TableName) Is Nothing, False, True)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' dataset is not null and not zero-length.
    ''' and Value tables exist.
    ''' and the DataTable has records
    ''' In the method first of all there exists the table then there are records in rows
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="TableIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IsDatasetUsableAndTableIndexWithRecords(ByVal Value As DataSet, ByVal TableIndex As Integer) As Boolean
        If IsDatasetUsable(Value) = True Then
            ' Checks that the table index exists before counting rows, so callers can safely read
            ' Rows(0) whenever this returns True.
            Return If(Value.Tables.Count - 1 < TableIndex, False, If(Value.Tables(TableIndex).Rows.Count > 0, True, False))
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' dataset is not null and not zero-length.
    ''' and Value tables exist.
    ''' and the DataTable has records
    ''' In the method first of all there exists the table then there are records in rows
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="TableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function IsDatasetUsableAndTableNameWithRecords(ByVal Value As DataSet, ByVal TableName As String) As Boolean
        If IsDatasetUsable(Value) = True Then
            ' Same check as the index version, but by table name.
            Return If(Value.Tables(TableName) Is Nothing, False, If(Value.Tables(TableName).Rows.Count > 0, True, False))
        Else
            Return False
        End If
    End Function

#End Region

#Region "MyTS"

    ''' <summary>
    ''' Holds only what a caller assigns; MyTSp_apiRoot_Get reads the database value without setting
    ''' this property.
    ''' </summary>
    Public Property MyTSp_apiRoot As String

        Get
            Return _myTSp_apiRoot
        End Get
        Set(value As String)
            _myTSp_apiRoot = value
        End Set

    End Property

    ''' <summary>
    ''' Returns itfs_campvalue for interface MyTSp, field apiRoot, from a separate connection built
    ''' from mConnectString. It returns an empty string for NULL, no row or an error, and shows an
    ''' error box for the error case.
    ''' </summary>
    Public Function MyTSp_apiRoot_Get() As String
        Dim myCNS_MyTS As New SqlConnection()

        Dim cmdaMyT As New SqlCommand()
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter

        Dim myT_apiRoot As String = ""
        Dim retVal As String = ""


        Try

            myCNS_MyTS.ConnectionString = mConnectString
            myCNS_MyTS.Open()

            cmdaMyT.CommandText = "SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = 'MyTSp' AND itfs_camp = 'apiRoot' "
            cmdaMyT.CommandType = CommandType.Text
            cmdaMyT.Connection = myCNS_MyTS
            cmdaMyT.CommandTimeout = ConnectionTimeout

            myDA.SelectCommand = cmdaMyT

            myDA.Fill(myDS)
            ' The rows are already in the DataSet, so the connection is closed before they are
            ' inspected; Finally disposes it again on every path.
            myCNS_MyTS.Close()
            If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then

                Dim rowX As DataRow = myDS.Tables(0).Rows(0)
                If Not rowX("itfs_campvalue") Is System.DBNull.Value AndAlso Not rowX("itfs_campvalue") Is Nothing Then
                    retVal = rowX("itfs_campvalue")
                Else
                    retVal = ""
                End If

            Else
                retVal = ""

            End If

            Return retVal

        Catch ex As Exception
            retVal = ""
            MyErrorBox(ex)
            Return retVal
        Finally
            cmdaMyT.Dispose()
            myDA.Dispose()
            myDS.Dispose()
            myCNS_MyTS.Dispose()


        End Try


    End Function


    ''' <summary>
    ''' Reads the MyTSp WithPrice setting and returns True only for the exact text "1"; NULL, a
    ''' missing row, any other value or an error give False.
    ''' </summary>
    Public Function MyTSp_WithPrice() As Boolean
        Dim myCNS_MyTS As New SqlConnection()

        Dim cmdaMyT As New SqlCommand()
        Dim myDS As New DataSet
        Dim myDA As New SqlDataAdapter

        Dim WithPrice As String = ""
        Dim retVal As Boolean

        Try

            myCNS_MyTS.ConnectionString = mConnectString
            myCNS_MyTS.Open()

            cmdaMyT.CommandText = "SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = 'MyTSp' AND itfs_camp = 'WithPrice' "
            cmdaMyT.CommandType = CommandType.Text
            cmdaMyT.Connection = myCNS_MyTS
            cmdaMyT.CommandTimeout = ConnectionTimeout

            myDA.SelectCommand = cmdaMyT

            myDA.Fill(myDS)
            myCNS_MyTS.Close()
            If IsDatasetUsableAndTableIndexWithRecords(myDS, 0) = True Then

                Dim rowX As DataRow = myDS.Tables(0).Rows(0)
                If Not rowX("itfs_campvalue") Is System.DBNull.Value AndAlso Not rowX("itfs_campvalue") Is Nothing Then
                    WithPrice = rowX("itfs_campvalue")
                Else
                    WithPrice = ""
                End If

            Else
                WithPrice = ""

            End If

            If WithPrice = "1" Then
                retVal = True
            Else
                retVal = False
            End If

            Return retVal

        Catch ex As Exception
            retVal = False
            MyErrorBox(ex)
            Return retVal
        Finally
            cmdaMyT.Dispose()
            myDA.Dispose()
            myDS.Dispose()
            myCNS_MyTS.Dispose()


        End Try


    End Function


    ''' <summary>
    ''' Separate from MyTSp_apiRoot; this value is the API address that UpdateVersionOnline hands to
    ''' the background task.
    ''' </summary>
    Public Property MyTS_apiRoot As String

        Get
            Return _myTS_apiRoot
        End Get
        Set(value As String)
            _myTS_apiRoot = value

        End Set

    End Property

#End Region
End Class
