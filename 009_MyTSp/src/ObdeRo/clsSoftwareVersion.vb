' Decides whether a newer build of a local executable is available and logs its steps to a text
' file created per instance. CheckSoftwareVersion calls ProcessCheckUpdate, which takes a version
' string from an HTTP endpoint through GetOnlineSoftwareVersionAPI and apiGET and compares it part
' by part with the file's FileVersionInfo. CheckSoftwareVersion_OLD reads the version from a
' database table instead and compares it with the running executable. ProcessCheckDelete reads
' file names from a database table and deletes those files from the application folder. Every
' logging call appends to the log path that the constructor fixes.
Imports MyTSp
Imports System.Data.SqlClient
Imports DBConnectorMsSQL.forIntegration

Namespace Global.ObdeRo
Public Class clsSoftwareVersion
    ''' <summary>
    ''' Set by the constructor to a name built from Now.Ticks, so each instance normally writes its
    ''' own file in the startup folder.
    ''' </summary>
    Dim mLogFile As String
    ''' <summary>
    ''' Nothing shown changes this, so LogAction always writes.
    ''' </summary>
    Dim mLogToFile As Boolean = True
    ''' <summary>
    ''' The constructor replaces this default, and apiGET puts "/" and the page name after it.
    ''' </summary>
    Dim apiUrl As String = "http://updates.example/SoftwareUpdate"

    Public Sub New(_apiUrl As String)
        apiUrl = _apiUrl
        Me.mLogFile = $"{Application.StartupPath}\update_log_{Now.Ticks}.txt"
    End Sub

    ''' <summary>
    ''' Returns True only when a newer online version is found. Network, parse and file errors are
    ''' caught in ProcessCheckUpdate and give False.
    ''' </summary>
    Public Function CheckSoftwareVersion(mApp As String) As Boolean
        Dim result As Boolean = False

        If ProcessCheckUpdate(mApp) Then
            result = True
        End If

        Return result

    End Function

    Private Function ProcessCheckUpdate(mApp As String) As Boolean
        Dim isNewVersion As Boolean = False
        Dim onlineversion As String
        Dim t As String

        t = "app"
        ' Only the exact, case-sensitive name "MyTSp.exe" asks for the "app" version; every
        ' other file name is checked as the updater.
        If mApp = "MyTSp.exe" Then
            t = "app"
        Else
            t = "upd"
        End If

        Try

            ' An empty string means the API call failed or threw, because
            ' GetOnlineSoftwareVersionAPI returns "" in those cases.
            onlineversion = GetOnlineSoftwareVersionAPI(t)

            If onlineversion <> "" Then
                Dim f As FileVersionInfo
                ' mApp is a file name relative to the startup folder. If that file is missing,
                ' GetVersionInfo throws FileNotFoundException, the Catch below logs it, and the
                ' result is False.
                f = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & mApp)
                Dim chk As Boolean
                Dim onlineFileVersionArr As String()
                Dim local_file_version As String

                ' Used only for the log line.
                local_file_version = $"{f.FileMajorPart}.{f.FileMinorPart}.{f.FileBuildPart}.{f.FilePrivatePart}"

                ' The online text must have at least four dot-separated integer parts. Too few
                ' parts throw IndexOutOfRangeException and non-numeric text throws
                ' FormatException, and both end in the Catch below.
                onlineFileVersionArr = onlineversion.Split("."c)

                ' Each mcompare_ value works like CompareTo: 1 when online is higher, 0 when
                ' equal, -1 when lower.
                Dim mcompare_major As Integer = -1
                If Convert.ToInt32(onlineFileVersionArr(0)) > f.FileMajorPart Then
                    mcompare_major = 1
                ElseIf Convert.ToInt32(onlineFileVersionArr(0)) = f.FileMajorPart Then
                    mcompare_major = 0
                Else
                    mcompare_major = -1
                End If

                Dim mcompare_minor As Integer = -1
                If Convert.ToInt32(onlineFileVersionArr(1)) > f.FileMinorPart Then
                    mcompare_minor = 1
                ElseIf Convert.ToInt32(onlineFileVersionArr(1)) = f.FileMinorPart Then
                    mcompare_minor = 0
                Else
                    mcompare_minor = -1
                End If

                Dim mcompare_build As Integer = -1
                If Convert.ToInt32(onlineFileVersionArr(2)) > f.FileBuildPart Then
                    mcompare_build = 1
                ElseIf Convert.ToInt32(onlineFileVersionArr(2)) = f.FileBuildPart Then
                    mcompare_build = 0
                Else
                    mcompare_build = -1
                End If

                Dim mcompare_revision As Integer = -1
                If Convert.ToInt32(onlineFileVersionArr(3)) > f.FilePrivatePart Then
                    mcompare_revision = 1
                ElseIf Convert.ToInt32(onlineFileVersionArr(3)) = f.FilePrivatePart Then
                    mcompare_revision = 0
                Else
                    mcompare_revision = -1
                End If

                chk = False
                If mcompare_major = 1 Then
                    chk = True
                ElseIf mcompare_major = 0 And mcompare_minor = 1 Then
                    chk = True
                ElseIf mcompare_major = 0 And mcompare_minor = 0 And mcompare_build = 1 Then
                    chk = True
                ElseIf mcompare_major = 0 And mcompare_minor = 0 And mcompare_build = 0 And mcompare_revision = 1 Then
                    chk = True
                End If

                ' Equal or older online versions leave isNewVersion False and write no log line.
                If chk = True Then
                    LogAction("ProcessCheckUpdate", "Need Update", $"file {mApp} online_fileversion: {onlineversion} local_fileversion: {local_file_version}")
                    isNewVersion = True
                End If

            Else
                Me.LogAction("ProcessCheckUpdate", "Missing GetOnlineSoftwareVersion", "")
            End If


        Catch ex As Exception
            ' The full exception text is logged and isNewVersion stays False.
            Me.LogAction("ProcessCheckUpdate", "ERROR", ex.ToString())
        End Try

        Return isNewVersion

    End Function

    ''' <summary>
    ''' Deletes each file listed in the rows with action 1 from the startup folder, except the
    ''' updater. A failed delete is logged and the loop goes on. The return value is 0 on every
    ''' path.
    ''' </summary>
    Private Function ProcessCheckDelete() As Integer
        Dim result As Integer = 0
        Dim list As DataSet
        Dim f As String
        list = Me.GetOnlineSoftwareVersion(1)

        If list IsNot Nothing Then
            Me.LogAction("ProcessCheckDelete", "Loop through the list", $"list.Count = {list.Tables(0).Rows.Count}")
            For Each r As DataRow In list.Tables(0).Rows
                f = CStr(r.Item("filename"))
                Dim mTargetFile As String = Application.StartupPath + "\" + f
                ' ToLower on both sides makes the updater check case-insensitive.
                If f.ToLower <> "ObdeRoUpdate.exe".ToLower Then
                    If System.IO.File.Exists(mTargetFile) = True Then
                        Try
                            System.IO.File.Delete(mTargetFile)
                            Me.LogAction("ProcessCheckDelete", "DeleteFile", $"file = {mTargetFile}")
                        Catch ex As Exception
                            Me.LogAction("ProcessCheckDelete", "ERROR DeleteFile", $"file = {mTargetFile}")
                        End Try
                    Else
                        ' A file that is already gone is only logged.
                        Me.LogAction("ProcessCheckDelete", "File not exists", $"file = {f}; {mTargetFile}")
                    End If
                End If
            Next
            Me.LogAction("ProcessCheckDelete", "Done Loop through the list", "")
        Else
            Me.LogAction("ProcessCheckDelete", "Missing GetOnlineSoftwareVersion(1)", "")
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns the updSoftware rows whose action matches, limited to the updater's row when
    ''' checkObdeRoUpdate is True. On any failure it returns Nothing, and ProcessCheckDelete checks
    ''' for that.
    ''' </summary>
    Private Function GetOnlineSoftwareVersion(ByVal mAction As Integer, Optional ByVal checkObdeRoUpdate As Boolean = False) As DataSet
        Dim mConn As New SqlConnection
        Dim mcmd As New SqlCommand
        Dim mDa As New SqlDataAdapter
        Dim result As New DataSet

        Try
            mConn.ConnectionString = MainModule.ObdeRoConnectionString

            mConn.Open()

            If checkObdeRoUpdate = False Then
                mcmd.CommandText = $"SELECT * FROM updSoftware WHERE action = {mAction}"
            Else
                mcmd.CommandText = $"SELECT * FROM updSoftware WHERE action = {mAction} AND filename = 'ObdeRoUpdate.exe'"
            End If

            mcmd.CommandType = CommandType.Text
            ' 0 lets the query run with no time limit.
            mcmd.CommandTimeout = 0
            mcmd.Connection = mConn
            mDa.SelectCommand = mcmd

            ' The connection was opened first, so Fill leaves it open and it is closed explicitly
            ' below.
            mDa.Fill(result)

            mConn.Close()

        Catch ex As Exception
            ' Nothing signals failure to the caller, and Finally still disposes the objects.
            result = Nothing
        Finally
            mDa.Dispose()
            mcmd.Dispose()
            mConn.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' mWhat is "app" or "upd". It returns the response body unchanged, or "" when apiGET reports
    ''' an error or throws.
    ''' </summary>
    Private Function GetOnlineSoftwareVersionAPI(mWhat As String) As String
        Dim result As String = ""

        Try

            Dim f As clsActionResult
            f = apiGET("get_software_version.aspx", $"what={mWhat}")

            If f.hasError = False Then
                ' The body is not trimmed or parsed here, so it must be a bare dotted version for
                ' ProcessCheckUpdate to read.
                result = CStr(f.Result)
            End If

        Catch ex As Exception
            result = ""
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Sends a GET and puts the whole body in Result. Only a 401 reply repeats the same request. A
    ''' second 401 ends the loop with nrTries = 2 and ErrorNr -92. Any other WebException gives
    ''' ErrorNr -9 with the exception text. Other exception types are not caught here.
    ''' </summary>
    Public Function apiGET(api As String, params As String) As clsActionResult
        Dim result As New clsActionResult
        Dim nrTries As Integer = 0

        Do

            Dim any_api As String
            Dim request As System.Net.HttpWebRequest

            any_api = $"{Me.apiUrl}/{api}"

            ' params is appended as a ready-made query string, with no encoding done here.
            If Not Functii.IsDBNullOrNothingOrEmpty(params) Then any_api &= $"?{params}"

            request = CType(System.Net.WebRequest.Create(any_api), System.Net.HttpWebRequest)
            request.Method = "GET"
            ' 86400000 ms is 24 hours, for both the connect/response wait and stream reads.
            request.Timeout = 86400000
            request.ReadWriteTimeout = 86400000

            Try
                Using response_stream As System.IO.Stream = CType(request.GetResponse(), System.Net.HttpWebResponse).GetResponseStream()
                    Using read_stream As System.IO.StreamReader = New System.IO.StreamReader(response_stream)
                        Dim result_json As String = read_stream.ReadToEnd()
                        result.Result = result_json
                        result.hasError = False
                        result.ErrorNr = 0
                        result.ErrorMessage = ""
                        ' Leaving the loop from inside Using still disposes both streams.
                        Exit Do
                    End Using
                End Using
            Catch ex As System.Net.WebException
                If Not ex.Response Is Nothing Then
                    Dim statusCode As Net.HttpStatusCode = CType(ex.Response, System.Net.HttpWebResponse).StatusCode
                    ' Closing the error response releases its connection before the request is
                    ' retried or the loop ends.
                    ex.Response.Close()
                    ' The retried request is identical, because nothing changes between attempts.
                    If statusCode = Net.HttpStatusCode.Unauthorized Then
                        nrTries += 1
                    Else
                        result.hasError = True
                        result.ErrorNr = -9
                        result.ErrorMessage = ex.ToString
                        Exit Do
                    End If
                Else
                    result.hasError = True
                    result.ErrorNr = -9
                    result.ErrorMessage = ex.ToString
                    Exit Do
                End If
            End Try
        Loop While nrTries < 2

        ' Only two 401 replies reach this point. Success after one 401 leaves nrTries at 1.
        If nrTries >= 2 Then
            result.hasError = True
            result.ErrorNr = -92
            result.ErrorMessage = "Too many tries"
        End If

        Return result

    End Function

    Public Function GetVersion(ByVal Version As String) As String
        Dim res() As String = Split(Version, ".")
        GetVersion = String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(res(0)), Int(res(1)), Int(res(2)), Int(res(3)))
    End Function

    ''' <summary>
    ''' Produces exactly the same output as GetVersion.
    ''' </summary>
    Public Function GetVersionShort(ByVal Version As String) As String
        Dim res() As String = Split(Version, ".")
        GetVersionShort = String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(res(0)), Int(res(1)), Int(res(2)), Int(res(3)))
    End Function

    ''' <summary>
    ''' Parameters are untyped, so any values are formatted into one tab-separated line. The file is
    ''' opened and closed on each call, so every line is written at once. Write errors are not
    ''' caught here and reach the caller.
    ''' </summary>
    Private Sub LogAction(mAction, mInfo, mMessage)
        If Me.mLogToFile = True Then
            Dim mLogRecord

            mLogRecord = $"{mAction}{ControlChars.Tab}{mInfo}{ControlChars.Tab}{mMessage}"

            Using outputFile As New System.IO.StreamWriter(Me.mLogFile, True)
                outputFile.WriteLine(mLogRecord)
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Leaves hasUpdate False and AssemblyVersion "" when the database read fails or version_app is
    ''' empty. hasUpdate is only ever set to True.
    ''' </summary>
    Public Function CheckSoftwareVersion_OLD() As CheckSoftwareVersionResult
        Dim result As New CheckSoftwareVersionResult
        Dim retver As OnlineSoftwareVersionResult_OLD

        retver = Me.GetOnlineSoftwareVersion_OLD()

        If retver.hasError = False Then

            If retver.version_app <> "" Then

                result.OnlineVersion = retver.version_app
                result.OnlineVersionDb = retver.version_db

                ' Same lexicographic rule as ProcessCheckUpdate, applied to the running executable
                ' rather than a named file.
                If System.Windows.Forms.Application.ExecutablePath.Trim.Length > 0 Then

                    Dim f As FileVersionInfo
                    f = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath)
                    result.AssemblyVersion = $"{f.FileMajorPart}.{f.FileMinorPart}.{f.FileBuildPart}.{f.FilePrivatePart}"

                    Dim splitChar As Char() = {"."c}
                    Dim v_lc As String()
                    Dim v_ol As String()

                    v_lc = result.AssemblyVersion.Split(splitChar, StringSplitOptions.None)
                    v_ol = retver.version_app.Split(splitChar, StringSplitOptions.None)

                    ' Val reads leading digits, so "3a" counts as 3 and text with no digits counts
                    ' as 0. Both arrays need four parts, or indexing throws and this method does
                    ' not catch it.
                    If Val(v_ol(0)) > Val(v_lc(0)) Then
                        result.hasUpdate = True
                    ElseIf Val(v_ol(0)) = Val(v_lc(0)) Then
                        If Val(v_ol(1)) > Val(v_lc(1)) Then
                            result.hasUpdate = True
                        ElseIf Val(v_ol(1)) = Val(v_lc(1)) Then
                            If Val(v_ol(2)) > Val(v_lc(2)) Then
                                result.hasUpdate = True
                            ElseIf Val(v_ol(2)) = Val(v_lc(2)) Then
                                If Val(v_ol(3)) > Val(v_lc(3)) Then
                                    result.hasUpdate = True
                                End If
                            End If
                        End If
                    End If

                Else
                    result.AssemblyVersion = "not found"
                End If

            End If

        End If

        Return result

    End Function


    ''' <summary>
    ''' Reads version_app and version_db from the first row returned. Any exception blanks both
    ''' values and fills hasError and hasMessage.
    ''' </summary>
    Private Function GetOnlineSoftwareVersion_OLD() As OnlineSoftwareVersionResult_OLD

        Dim result As New OnlineSoftwareVersionResult_OLD
        Dim mConn As New SqlConnection
        Dim mcmd As New SqlCommand
        Dim mDa As New SqlDataAdapter
        Dim mDs As New DataSet

        result.hasError = False
        result.hasMessage = ""

        Try
            mConn.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStrings_mytspdatabase").ConnectionString
            mConn.ConnectionString = MainModule.ObdeRoConnectionString

            mConn.Open()

            mcmd.CommandText = "SELECT TOP 1 * FROM SoftwareVersion"
            mcmd.CommandType = CommandType.Text
            mcmd.CommandTimeout = 0
            mcmd.Connection = mConn
            mDa.SelectCommand = mcmd


            mDa.Fill(mDs)

            ' A table with no rows gives blank versions while hasError stays False.
            If Functii.IsDatasetUsableAndTableIndexWithRecords(mDs, 0) Then
                result.version_app = Functii.IsNull(mDs.Tables(0).Rows(0).Item("version_app"), "").ToString()
                result.version_db = Functii.IsNull(mDs.Tables(0).Rows(0).Item("version_db"), "").ToString()
            Else
                result.version_app = ""
                result.version_db = ""
            End If

            mConn.Close()

        Catch ex As Exception
            result.version_app = ""
            result.version_db = ""

            result.hasError = True
            result.hasMessage = ex.ToString
        Finally
            mDa.Dispose()
            mcmd.Dispose()
            mConn.Dispose()
            mDs.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' The constructor sets blanks, so callers can compare fields with "" without checking for
    ''' Nothing.
    ''' </summary>
    Private Class OnlineSoftwareVersionResult_OLD
        Public version_app As String
        Public version_db As String
        Public hasError As Boolean
        Public hasMessage As String

        Public Sub New()
            version_app = ""
            version_db = ""
            hasError = False
            hasMessage = ""
        End Sub
    End Class

    ''' <summary>
    ''' The defaults mean "no update, versions unknown" until CheckSoftwareVersion_OLD fills them.
    ''' </summary>
    Public Class CheckSoftwareVersionResult
        Public hasUpdate As Boolean
        Public AssemblyVersion As String
        Public OnlineVersion As String
        Public OnlineVersionDb As String

        Public Sub New()
            hasUpdate = False
            AssemblyVersion = ""
            OnlineVersion = ""
            OnlineVersionDb = ""
        End Sub
    End Class

End Class
End Namespace
