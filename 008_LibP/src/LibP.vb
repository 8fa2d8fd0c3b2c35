' Extends CUser with a lookup of a remote API root stored in the database, a client for a
' newsletter subscription service, and several small data holders. MyTS_apiRoot_Get reads the root
' from sys_dbInterfSettings and writes the needed rows when they are missing. The newsletter
' methods join a root from MyTS_apiRoot with the company name from appNewsletter_Company and
' dbu_ID. They send the result as a GET through CallAPI_appNewsletter and raise OnAppNewsletter
' with the parsed reply. The plain variants finish the request on a started Task, while the RunNow
' variants run it synchronously.
Imports System.IO
Imports System.Threading.Tasks
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Net

Partial Public Class CUser
    Inherits System.ComponentModel.Component

    Public Delegate Sub DoNotShowHelpTipsChangedEventHandler(pDoNotShowHelpTips As Boolean)
    Public Delegate Sub EroareEventHandler()
    Public Delegate Sub HaltMessageEventHandler(ndays As Integer, edate As Date)
    Public Delegate Sub NeedSaveINIEventHandler(SectionSelected As String)
    ''' <summary>
    ''' mAction is "check", "add" or "delete"; mResult and mResponse are copied from the clsResponse
    ''' of that call.
    ''' </summary>
    Public Delegate Sub OnAppNewsletterEventHandler(mAction As String, mResult As Integer, mResponse As String)
    Public Delegate Sub OnTimerMessageEventHandler(cMsgType As String, cMesaj As String, nnrNew As Integer, nnrRead As Integer, nnrNotRead As Integer, cFrom As String)
    Public Delegate Sub OnUseRadioZetaChangedEventHandler()

    ''' <summary>
    ''' Every value other than LockOk is negative, so a caller can treat any result below zero as
    ''' not OK.
    ''' </summary>
    Public Enum enumLock As Integer
        LockOk = 0
        LockExclusive = -1
        LockShared = -2
        LockReadOnly = -3
        LockCancel = -4
        LockNotFound = -999
        LockNotLocked = -998
    End Enum

    ''' <summary>
    ''' Opens its own connection from mConnectString rather than the shared Conn. On first use it
    ''' creates the interface row and the apiRoot setting, so a later call finds the value with the
    ''' first query.
    ''' </summary>
    Public Function MyTS_apiRoot_Get() As String
        Dim myApiRoot As String = ""
        Dim myConn As New SqlClient.SqlConnection
        Dim myCmd As New SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        Dim myParam As SqlClient.SqlParameter
        Dim strMeErr As String = ""
        Try
            myConn.ConnectionString = mConnectString
            myConn.Open()
            myCmd.CommandText = "SELECT itfs_campvalue FROM sys_dbInterfSettings WHERE itfs_itf_name = 'MyTSapi' AND itfs_camp = 'apiRoot' "
            myCmd.CommandType = CommandType.Text
            myCmd.Connection = myConn
            myCmd.CommandTimeout = ConnectionTimeout
            da.SelectCommand = myCmd
            da.Fill(ds)
            ' Only the first row is read; if the setting is stored more than once, the extra rows
            ' are ignored.
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                Dim myRow As DataRow = ds.Tables(0).Rows(0)
                If myRow("itfs_campvalue") IsNot DBNull.Value AndAlso myRow("itfs_campvalue") IsNot Nothing Then
                    myApiRoot = myRow("itfs_campvalue")
                Else
                    myApiRoot = ""
                End If
            Else
                myCmd = New SqlClient.SqlCommand
                myCmd.CommandText = "SELECT itf_name, itf_on FROM sys_dbInterf WITH (NOLOCK) WHERE itf_name = 'MyTSapi' "
                myCmd.CommandType = CommandType.Text
                myCmd.Connection = myConn
                myCmd.CommandTimeout = ConnectionTimeout
                da.SelectCommand = myCmd
                ' Fill adds to the default table that the first query already created, so table 0
                ' now holds any sys_dbInterf row found by this query.
                da.Fill(ds)
                ' The interface row is inserted only when absent, so repeated first-run calls
                ' cannot add a second sys_dbInterf row for this name. The setting row is inserted
                ' regardless.
                If Not IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                    myCmd = New SqlClient.SqlCommand
                    myCmd.CommandText = "INSERT INTO sys_dbInterf (itf_name, itf_on) VALUES ('MyTSapi', 1) "
                    myCmd.CommandType = CommandType.Text
                    myCmd.Connection = myConn
                    myCmd.CommandTimeout = ConnectionTimeout
                    myCmd.ExecuteNonQuery()
                    Dim n As Object = 0
                End If
                myCmd = New SqlClient.SqlCommand
                myCmd.CommandText = "INSERT INTO sys_dbInterfSettings (" & vbCrLf &
                    "            itfs_ID" & vbCrLf &
                    "           ,itfs_itf_name" & vbCrLf &
                    "           ,itfs_camp" & vbCrLf &
                    "           ,itfs_camptype" & vbCrLf &
                    "           ,itfs_campvalue" & vbCrLf &
                    "           ,itfs_campencrypt) " & vbCrLf &
                    " VALUES (" & vbCrLf &
                    "            @itfs_ID" & vbCrLf &
                    "           ,@itfs_itf_name" & vbCrLf &
                    "           ,@itfs_camp" & vbCrLf &
                    "           ,@itfs_camptype" & vbCrLf &
                    "           ,@itfs_campvalue" & vbCrLf &
                    "           ,@itfs_campencrypt) " & vbCrLf
                myCmd.CommandType = CommandType.Text
                myCmd.Connection = myConn
                myCmd.CommandTimeout = ConnectionTimeout
                myParam = myCmd.Parameters.Add("@itfs_ID", SqlDbType.UniqueIdentifier)
                myParam.Direction = ParameterDirection.Input
                ' Each insert gets a fresh GUID key, so the key column never blocks a duplicate
                ' setting row.
                myParam.Value = Guid.NewGuid()
                myParam = myCmd.Parameters.Add("@itfs_itf_name", SqlDbType.VarChar)
                myParam.Direction = ParameterDirection.Input
                myParam.Value = "MyTSapi"
                myParam = myCmd.Parameters.Add("@itfs_camp", SqlDbType.VarChar)
                myParam.Direction = ParameterDirection.Input
                myParam.Value = "apiRoot"
                myParam = myCmd.Parameters.Add("@itfs_camptype", SqlDbType.Int)
                myParam.Direction = ParameterDirection.Input
                myParam.Value = "0"
                myParam = myCmd.Parameters.Add("@itfs_campvalue", SqlDbType.VarChar)
                myParam.Direction = ParameterDirection.Input
                myParam.Value = "https://support.example"
                myParam = myCmd.Parameters.Add("@itfs_campencrypt", SqlDbType.Bit)
                myParam.Direction = ParameterDirection.Input
                myParam.Value = 0
                myCmd.ExecuteNonQuery()
                ' Returns the value just written, so the caller gets a root without a second read.
                myApiRoot = "https://support.example"
            End If
            myConn.Close()
        Catch ex As SqlException
            ' Any failure yields an empty root after the error box is shown. Newsletter URLs built
            ' from it then start with "/api/...".
            myApiRoot = ""
            MyErrorBox(ex)
        Catch ex As Exception
            myApiRoot = ""
            MyErrorBox(ex)
        Finally
            myCmd.Dispose()
            da.Dispose()
            ds.Dispose()
            myConn.Dispose()
        End Try
        If myApiRoot <> "" Then
            If myApiRoot.Substring(myApiRoot.Length - 1, 1) = "/" Then myApiRoot = myApiRoot.Substring(0, myApiRoot.Length - 1)
        End If
        Return myApiRoot
    End Function

    ''' <summary>
    ''' Raised from inside each Run method, on whatever thread runs it. After the Task-based
    ''' variants, that is a pool thread, so UI handlers must marshal back themselves.
    ''' </summary>
    Public Event OnAppNewsletter As OnAppNewsletterEventHandler

#Region "APP Newsletter"


    ''' <summary>
    ''' The root lookup and the company query run on the calling thread before the Task starts. Only
    ''' the HTTP request and the event run in the background. The Task is not returned, so callers
    ''' learn the outcome only through OnAppNewsletter.
    ''' </summary>
    Public Sub appNewsletterSubscription_Check(mApp As String)
        Dim myUrl As String = String.Format("{0}/api/appNewsletter.aspx", MyTS_apiRoot)
        Dim myCompany As Object = appNewsletter_Company()
        ' Company and user id are joined with a bar. For example, company "X" and dbu_ID 5 give
        ' "X|5", which EscapeDataString later sends as "X%7C5".
        myCompany = String.Format("{0}|{1}", myCompany, dbu_ID)
        Dim tasks As Task = New Task(Sub() RunappNewsletterSubscription_Check(myUrl, mApp, myCompany))
        tasks.Start()
    End Sub
    Public Function RunNowappNewsletterSubscription_Check(mApp As String) As clsResponse
        Dim myUrl As String = String.Format("{0}/api/appNewsletter.aspx", MyTS_apiRoot)
        Dim myCompany As Object = appNewsletter_Company()
        myCompany = String.Format("{0}|{1}", myCompany, dbu_ID)
        Return RunappNewsletterSubscription_Check(myUrl, mApp, myCompany)
    End Function

    Public Function RunappNewsletterSubscription_Check(apiRoot As String, mApp As String, mCompany As String) As clsResponse
        ' With mApp "A" and that company, the query is "s=A&c=X%7C5&a=check". The action is a
        ' fixed literal and is not escaped.
        Dim response As clsResponse = CallAPI_appNewsletter(apiRoot, String.Format("s={0}&c={1}&a={2}", Uri.EscapeDataString(mApp), Uri.EscapeDataString(mCompany), "check"))
        RaiseEvent OnAppNewsletter("check", response.Result, response.Response)
        Return response
    End Function

    Public Sub appNewsletterSubscription_Add(mApp As String, mEmail As String)
        Dim myUrl As String = String.Format("{0}/api/appNewsletter.aspx", MyTS_apiRoot)
        Dim myCompany As Object = appNewsletter_Company()
        myCompany = String.Format("{0}|{1}", myCompany, dbu_ID)
        Dim tasks As Task = New Task(Sub() RunappNewsletterSubscription_Add(myUrl, mApp, mEmail, myCompany))
        tasks.Start()
    End Sub
    Public Function RunappNewsletterSubscription_Add(apiRoot As String, mApp As String, mEmail As String, mCompany As String) As clsResponse
        ' The e parameter is included only for "add"; check and delete send s, c and a alone.
        Dim response As clsResponse = CallAPI_appNewsletter(apiRoot, String.Format("s={0}&e={1}&c={2}&a={3}", Uri.EscapeDataString(mApp), Uri.EscapeDataString(mEmail), Uri.EscapeDataString(mCompany), "add"))
        RaiseEvent OnAppNewsletter("add", response.Result, response.Response)
        Return response
    End Function
    ''' <summary>
    ''' Does the same work as appNewsletterSubscription_Add followed by
    ''' RunappNewsletterSubscription_Add, but on the calling thread, returning the response
    ''' directly.
    ''' </summary>
    Public Function RunNowappNewsletterSubscription_Add(mApp As String, mEmail As String) As clsResponse
        Dim myUrl As String = String.Format("{0}/api/appNewsletter.aspx", MyTS_apiRoot)
        Dim myCompany As Object = appNewsletter_Company()
        myCompany = String.Format("{0}|{1}", myCompany, dbu_ID)
        Dim response As clsResponse = CallAPI_appNewsletter(myUrl, String.Format("s={0}&e={1}&c={2}&a={3}", Uri.EscapeDataString(mApp), Uri.EscapeDataString(mEmail), Uri.EscapeDataString(myCompany), "add"))
        RaiseEvent OnAppNewsletter("add", response.Result, response.Response)
        Return response
    End Function

    Public Sub appNewsletterSubscription_Delete(mApp As String)
        Dim myUrl As String = String.Format("{0}/api/appNewsletter.aspx", MyTS_apiRoot)
        Dim myCompany As Object = appNewsletter_Company()
        myCompany = String.Format("{0}|{1}", myCompany, dbu_ID)
        Dim tasks As Task = New Task(Sub() RunappNewsletterSubscription_Delete(myUrl, mApp, myCompany))
        tasks.Start()
    End Sub

    Public Function RunappNewsletterSubscription_Delete(apiRoot As String, mApp As String, mCompany As String) As clsResponse
        Dim response As clsResponse = CallAPI_appNewsletter(apiRoot, String.Format("s={0}&c={1}&a={2}", Uri.EscapeDataString(mApp), Uri.EscapeDataString(mCompany), "delete"))
        RaiseEvent OnAppNewsletter("delete", response.Result, response.Response)
        Return response
    End Function


    ''' <summary>
    ''' Shape of the JSON reply. Json.NET maps the reply's Result and Response fields onto these
    ''' properties, and a field absent from the reply stays 0 or Nothing. Negative Result values -9
    ''' and -99 are also set locally by CallAPI_appNewsletter on failure.
    ''' </summary>
    Public Class clsResponse
        Public Property Result As Integer
        Public Property Response As String
    End Class


    ''' <summary>
    ''' Site is the full endpoint URL and Message an already-escaped query string. They combine as
    ''' Site?Message, for example "R/api/appNewsletter.aspx?s=A&amp;c=X%7C5&amp;a=check". An empty
    ''' Message sends Site alone.
    ''' </summary>
    Private Function CallAPI_appNewsletter(Site As String, Message As String) As clsResponse
        Dim strMeErr As String = ""
        Dim response As New clsResponse
        Dim myMessage As String = String.Format("CallAPI_appNewsletter: site: {0}; message: {1}", Site, Message)
        Try
            Dim myUrl As String = ""
            If Message <> "" Then
                myUrl = String.Format("{0}?{1}", Site, Message)
            Else
                myUrl = Site
            End If

            Dim myRequest As WebRequest = WebRequest.Create(myUrl)
            CType(myRequest, HttpWebRequest).UserAgent = "MyTS"
            myRequest.Method = "GET"
            ' ContentType is set even though a GET carries no body here.
            myRequest.ContentType = "application/json; charset=utf-8"
            CType(myRequest, HttpWebRequest).KeepAlive = True
            ' A non-success HTTP status makes GetResponse throw WebException, so such replies end
            ' in the -9 branch rather than being parsed.
            Dim myResponse As WebResponse = myRequest.GetResponse()
            Dim readerS As New StreamReader(myResponse.GetResponseStream())
            Dim responseText = readerS.ReadToEnd
            myResponse.Close() ' frees the connection: unclosed, the third call waits forever for one
            ' A body that is not valid JSON throws from Json.NET and is reported through the
            ' general branch as -99 "Error".
            response = JsonConvert.DeserializeObject(Of clsResponse)(responseText)
            Return response
        Catch ex As WebException
            ' Network and HTTP failures are reported as Result -9 with "ErrorWeb"; all other
            ' failures are reported as -99 with "Error". No exception leaves this method.
            response.Result = -9
            response.Response = "ErrorWeb"
            strMeErr += String.Format("Exception:{1}: {2}{0}", vbNewLine, myMessage, ex.ToString)
        Catch ex As Exception
            response.Result = -99
            response.Response = "Error"
            strMeErr += String.Format("Exception:{1}: {2}{0}", vbNewLine, myMessage, ex.ToString)
        End Try
        Return response
    End Function


    ''' <summary>
    ''' Uses the shared Conn; the data adapter opens it for the query if it is closed and restores
    ''' that state afterward. TOP (1) has no ORDER BY, so with several companies of status 0 the
    ''' chosen one is not fixed. No match returns "".
    ''' </summary>
    Public Function appNewsletter_Company() As String
        Dim myCompany As String = ""
        Dim myCmd As New SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        myCmd.CommandText = "SELECT TOP (1) cy_name FROM dbo.tblCompany WHERE cy_status = 0"
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = Conn
        myCmd.CommandTimeout = ConnectionTimeout
        Try
            da.SelectCommand = myCmd
            da.Fill(ds)
            If IsDatasetUsableAndTableIndexWithRecords(ds, 0) Then
                myCompany = ds.Tables(0).Rows(0).Item("cy_name")
            Else
                myCompany = ""
            End If
        Catch ex As SqlException
            myCompany = ""
            ' SQL Server error 2601 is a duplicate key on a unique index. Exceptions other than
            ' SqlException are not caught here and reach the caller, on the caller's thread even
            ' for the Task-based variants.
            Select Case ex.Number
                Case 2601
                    MyMsgBox("Already in Database!", MsgBoxStyle.Critical, Nothing, 0)
                Case Else
                    MyErrorBox(ex)
            End Select
        Finally
            myCmd.Dispose()
            da.Dispose()
            ds.Dispose()
        End Try
        Return myCompany
    End Function

#End Region

#Region "Casting to Non COMPILER Strict"
    ''' <summary>
    ''' All three fields start as "", so an unfilled instance yields empty strings rather than
    ''' Nothing.
    ''' </summary>
    Public Class clsGetSalesPersonFromUser
        Public sp_ID As String
        Public sp_name As String
        Public sp_email As String
        Public Sub New()
            sp_ID = ""
            sp_name = ""
            sp_email = ""
        End Sub
    End Class

    ''' <summary>
    ''' Plain holder with public fields; mBirthdate stays Date.MinValue unless assigned.
    ''' </summary>
    Public Class ZiuaLui
        Public mName As String
        Public mFullName As String
        Public mBirthdate As Date
    End Class

#End Region

    ''' <summary>
    ''' The caller fills the Friend fields first, then runs SomeTask, whose parameterless signature
    ''' fits a thread or task start. API is the root without trailing slash, since "/api/..." is
    ''' appended directly.
    ''' </summary>
    Private Class TasksUpdateVersionOnline
        Friend API As String = ""
        Friend mULogginName As String
        Friend mSerial As String
        Friend mVer_app As String
        Friend mVer_db As String
        Friend m_update_online As Integer
        Public Sub SomeTask()
            Try
                ' The JSON body below carries the same serial and versions as this string, plus
                ' the user name and update flag.
                Dim myCommand As String = String.Format("ls={0}&ver_app={1}&ver_db={2}", mSerial, mVer_app, mVer_db)

                Dim js As String = "{"
                js = js & String.Format("""LicenceSerial"":""{0}"",", mSerial)
                js = js & String.Format("""UserName"":""{0}"",", mULogginName)
                js = js & String.Format("""Ver_app"":""{0}"",", mVer_app)
                js = js & String.Format("""Ver_db"":""{0}"",", mVer_db)
                ' update_online is sent as a quoted string, so 1 becomes "update_online":"1". A
                ' body might read
                ' {"LicenceSerial":"S1","UserName":"u","Ver_app":"2","Ver_db":"3","update_online":"1"}.
                js = js & String.Format("""update_online"":""{0}""", m_update_online.ToString)
                js = js & "}"


                ' The reply is not inspected, and any exception is swallowed, so a failed update
                ' leaves no trace for the caller.
                Dim ret As String = HttpPost(String.Format("{0}/api/updatesoftwareversion.aspx", API), js)
                Dim n As Object = 0
            Catch ex As Exception
                Dim v As Object = 0
            End Try
        End Sub

        ''' <summary>
        ''' Returns the trimmed response body, or "ERROR" on any exception. req and sr are declared
        ''' As Object, so their members are bound late at run time.
        ''' </summary>
        Private Function HttpPost(url As String, Parameters As String) As String
            Dim responseText As String = ""
            Try
                Dim req As Object = System.Net.WebRequest.Create(url)
                req.ContentType = "application/x-www-form-urlencoded"
                req.Method = "POST"
                ' ASCII encoding turns each non-ASCII character into "?", so such names or serials
                ' reach the server altered. ContentLength must match these bytes before the stream
                ' is written.
                Dim bytes = System.Text.Encoding.ASCII.GetBytes(Parameters)
                req.ContentLength = bytes.Length
                Dim os As Stream = req.GetRequestStream
                os.Write(bytes, 0, bytes.Length)
                os.Close()
                Dim resp As System.Net.WebResponse = req.GetResponse
                If resp Is Nothing Then Return Nothing
                Dim sr As Object = New System.IO.StreamReader(resp.GetResponseStream)
                responseText = sr.ReadToEnd.Trim
            Catch ex As Exception
                responseText = "ERROR"
            End Try
            Return responseText
        End Function
    End Class
End Class

''' <summary>
''' Immutable after construction only by convention; all three properties remain publicly settable.
''' </summary>
Public Class RightsList
    Public Property rghtNume As String
    Public Property rghtOrd As Integer
    Public Property rghtMainSec As Boolean

    Public Sub New(m_nume As String, m_ord As Integer, m_ms As Boolean)
        rghtNume = m_nume
        rghtOrd = m_ord
        rghtMainSec = m_ms
    End Sub
End Class

''' <summary>
''' Pairs a channel id string with an integer ChMainSec, both set once by the constructor and
''' publicly settable afterward.
''' </summary>
Public Class ChannelsList
    Public Property ChID As String
    Public Property ChMainSec As Integer

    Public Sub New(m_chID As String, m_ms As Integer)
        ChID = m_chID
        ChMainSec = m_ms
    End Sub
End Class
