Imports System.Net
Imports System.Net.Mail

Namespace Global.MyTSpEmail

    ''' <summary>
    ''' Names the program's mail code shares: the appSettings keys of the mail server and the
    ''' template of the password-reset mail.
    ''' </summary>
    Public Class clsConstants
        Public Const AppSettingEnableSsl As String = "EnableSsl"
        Public Const TemplateNameColumn As String = "emt_name"
    End Class

    ''' <summary>
    ''' A mail template from the web API; hasError is 0 when it was found.
    ''' </summary>
    Public Class clsEmailTemplate
        Public hasError As Integer = 1
        Public Name As String = ""
        Public Subject As String = ""
        Public Body As String = ""
    End Class

    ''' <summary>
    ''' Sends the program's mails through an SMTP server (System.Net.Mail); a failed send shows the error box. Addresses in a list are
    ''' separated by ";" or "," (an entry that is no address is left out); bodies are HTML. SSL is used when the caller asks for it unless
    ''' the appSettings key EnableSsl says "false" (the local mail stand-in has no TLS).
    ''' </summary>
    Public Class clsFunctiiEmail
        Private ReadOnly mAPIroot As String
        Private ReadOnly mHost As String
        Private ReadOnly mPort As Integer
        Private ReadOnly mSsl As Boolean
        Private ReadOnly mUser As String
        Private ReadOnly mPassword As String
        Private ReadOnly mContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current ' the thread that made it shows a failed send

        Public Sub New(ByVal apiRoot As String, ByVal smtpHost As String, ByVal port As Integer, ByVal ssl As Boolean, ByVal from As String, ByVal password As String)
            mAPIroot = apiRoot
            mHost = smtpHost
            mPort = port
            mSsl = ssl AndAlso Not String.Equals(Global.System.Configuration.ConfigurationManager.AppSettings(clsConstants.AppSettingEnableSsl), "false", StringComparison.OrdinalIgnoreCase)
            mUser = from
            mPassword = password
        End Sub

        ''' <summary>
        ''' Tells the company's administrators (toAddresses) that userLogin asks for access.
        ''' </summary>
        Public Function SendEmail_UserAccessRequest(ByVal toAddresses As String, ByVal fromAddress As String, ByVal userLogin As String) As Boolean
            Dim body As String = String.Format("User <b>{0}</b> has registered and waits for your approval.<br/>Please review the request in MyTSp.", WebUtility.HtmlEncode(userLogin))
            Return SendMail(fromAddress, toAddresses, "", "", "MyTSp - user access request", body)
        End Function

        ''' <summary>
        ''' Mails the password-reset code to the user (whose login is the mail address).
        ''' </summary>
        Public Function SendEmail_PasswordResteCode(ByVal userLogin As String, ByVal fromAddress As String, ByVal code As String) As Boolean
            Dim body As String = String.Format("Your MyTSp password reset code is: <b>{0}</b><br/>The code is valid for 24 hours.", WebUtility.HtmlEncode(code))
            Return SendMail(fromAddress, userLogin, "", "", "MyTSp - password reset code", body)
        End Function

        ''' <summary>
        ''' Sends in the background and returns at once; the task's result says whether it went.
        ''' </summary>
        Public Function SendEmail(ByVal toAddresses As String, ByVal ccAddresses As String, ByVal bccAddresses As String, ByVal subject As String, ByVal body As String) As Task(Of Boolean)
            Return Task.Run(Function() SendEmailNow(toAddresses, ccAddresses, bccAddresses, subject, body))
        End Function

        ''' <summary>
        ''' Sends before returning; False when the server refused it or could not be reached.
        ''' </summary>
        Public Function SendEmailNow(ByVal toAddresses As String, ByVal ccAddresses As String, ByVal bccAddresses As String, ByVal subject As String, ByVal body As String) As Boolean
            Return SendMail(mUser, toAddresses, ccAddresses, bccAddresses, subject, body)
        End Function

        ''' <summary>
        ''' The template of that name from the web API (Email/Templates), placeholders restored.
        ''' </summary>
        Public Function GetEmailTemplate_API(ByVal templateName As String) As Task(Of clsEmailTemplate)
            Return Task.Run(Function()
                                Dim res As New clsEmailTemplate With {.Name = templateName}
                                Dim ar = DBConnectorMsSQL.forEmails.GetEmailsTemplates_API(mAPIroot)
                                Dim ds As DataSet = TryCast(ar.Result, DataSet)
                                If Not ar.hasError AndAlso ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Columns.Contains(clsConstants.TemplateNameColumn) Then
                                    For Each row As DataRow In ds.Tables(0).Rows
                                        If row.RowState <> DataRowState.Deleted AndAlso String.Equals(row(clsConstants.TemplateNameColumn).ToString.Trim, templateName, StringComparison.OrdinalIgnoreCase) Then
                                            res.Subject = row("emt_subject").ToString
                                            res.Body = row("emt_body").ToString
                                            res.hasError = 0
                                            Exit For
                                        End If
                                    Next
                                End If
                                Return res
                            End Function)
        End Function

        Private Function SendMail(ByVal fromAddress As String, ByVal toAddresses As String, ByVal ccAddresses As String, ByVal bccAddresses As String, ByVal subject As String, ByVal body As String) As Boolean
            Try
                Using msg As New MailMessage()
                    msg.From = New MailAddress(If(String.IsNullOrWhiteSpace(fromAddress), mUser, fromAddress))
                    AddAddresses(msg.To, toAddresses)
                    AddAddresses(msg.CC, ccAddresses)
                    AddAddresses(msg.Bcc, bccAddresses)
                    msg.Subject = subject
                    msg.Body = body
                    msg.IsBodyHtml = True
                    Using client As New SmtpClient(mHost, mPort)
                        client.EnableSsl = mSsl
                        If Not String.IsNullOrEmpty(mPassword) Then client.Credentials = New NetworkCredential(mUser, mPassword)
                        client.Send(msg)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Trace.WriteLine("MyTSpEmail: " & ex.Message)
                ' The error box the program shows for its errors, on the caller's thread (SendEmail sends on another).
                If mContext IsNot Nothing Then
                    mContext.Post(Sub(o) MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyErrorBox(ex), Nothing)
                Else
                    MyLibUtils.MyMsgBox.ModuleUtilsMsgBox.MyErrorBox(ex)
                End If
                Return False
            End Try
        End Function

        Private Shared Sub AddAddresses(ByVal list As MailAddressCollection, ByVal addresses As String)
            If String.IsNullOrWhiteSpace(addresses) Then Return
            For Each a As String In addresses.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                Try
                    If a.Trim <> "" Then list.Add(a.Trim)
                Catch ex As FormatException ' no mail address (a login such as "admin"): left out, the others still get it
                End Try
            Next
        End Sub
    End Class

End Namespace
