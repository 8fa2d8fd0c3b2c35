' Lets a user compose and send a release-notes email to every user whose sys_Users status is 1. On
' load it fetches a named template through the email API, reads those users, takes the
' executable's file version and pulls the newest version block from the embedded History.txt. View
' merges that block and the version number into the template placeholders and stores the result in
' mBodyToSend, which both send buttons require. Sending goes to a fixed test list, to batches of
' up to 400 users in BCC, or as one message per user, each time through clsFunctiiEmail built from
' the same app settings.
Imports DevExpress.Utils.Menu
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports MyTSpEmail.clsConstants
Imports System.Configuration
Imports MyLibUtils.MyMsgBox

Public Class frmUserChangesNotification

    ''' <summary>
    ''' Recipient rows from GetRecipients. The Load handler fills it, and the bulk send and the
    ''' recipients dialog read it.
    ''' </summary>
    Private mDS As DataSet
    ''' <summary>
    ''' Raw template body as fetched. It still holds the {{ver}} and {{vernr}} placeholders that
    ''' View fills.
    ''' </summary>
    Private mBody As String = ""
    Private mSubject As String = ""
    ''' <summary>
    ''' Merged HTML produced by View. An empty value here is how both send handlers tell that View
    ''' has not run yet.
    ''' </summary>
    Private mBodyToSend As String = ""
    ''' <summary>
    ''' The three prefixes below are matched by LineType to classify History.txt lines, and they are
    ''' stripped when a value is parsed out.
    ''' </summary>
    Private mVerApp As String = "ver. "
    Private mVerDb As String = "needs Database"
    Private mVerDate As String = "ReleaseDate:"
    Private Sub frmUserChangesNotification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The template is looked up by its name, and .Result blocks the UI thread until the API
        ' call completes.
        Dim mEmail As MyTSpEmail.clsEmailTemplate = New MyTSpEmail.clsFunctiiEmail(oUser.mAPIroot,
                System.Configuration.ConfigurationManager.AppSettings("Office365WebserivceURL"),
                Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("Office365WebserivcePort")),
                True,
                System.Configuration.ConfigurationManager.AppSettings("SenderEmailid"),
                System.Configuration.ConfigurationManager.AppSettings("Password")).GetEmailTemplate_API("User changes notification").Result

        ' A hasError of 0 is treated as success. Recipients are loaded only in that case, so mDS
        ' stays Nothing when the template fails.
        If mEmail.hasError = 0 Then

            mSubject = mEmail.Subject
            mBody = mEmail.Body

            RichEditControl_body.HtmlText = mBody
            txtSubject.Text = mSubject
            mDS = GetRecipients()
            If IsDatasetUsableAndTableIndexWithRecords(mDS, 0) Then
                lblUsers.Text = String.Format("{0} recipients", mDS.Tables(0).Rows.Count)
            Else
                lblUsers.Text = "NO recipients"
            End If

        Else
            MyMsgBox("email template not found!", MsgBoxStyle.Critical)
        End If
        ' The version and the history text are filled whether or not the template was found.
        txtAppVersionNr.EditValue = GetVersion("MyTSp.exe")
        Dim mRes As String
        mRes = GetversionsfromHistorytx()
        txt_for_body.EditValue = mRes
    End Sub

    ''' <summary>
    ''' Loads the id, login and names of users with u_status = 1, ordered by login. The u_login
    ''' value is later used directly as the email address. Any exception makes the result Nothing
    ''' instead of a partly filled DataSet, and Finally disposes the adapter, command and connection
    ''' on both paths.
    ''' </summary>
    Private Function GetRecipients() As DataSet
        Dim mDs As New DataSet
        Dim da As New SqlDataAdapter
        Dim cn As New SqlConnection
        Dim cmd As New SqlCommand
        Try
            cn.ConnectionString = oUser.mConnectString

            cn.Open()
            cmd.CommandText = "SELECT u_id, u_login, u_first_name, u_last_name " & "FROM   dbo.sys_Users WHERE (u_status = 1)" & " ORDER BY u_login"

            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = oUser.ConnectionTimeout
            cmd.Connection = cn
            da.SelectCommand = cmd
            da.Fill(mDs)
            cn.Close()

        Catch ex As Exception
            mDs = Nothing
        Finally
            da.Dispose()
            cmd.Dispose()
            cn.Dispose()
        End Try
        Return mDs
    End Function

    Private Sub cmdView_Click(sender As Object, e As EventArgs) Handles cmdView.Click
        Dim mPart1 As String
        Dim mNewSubject As String
        Try
            If IsDBNullOrNothingOrEmpty(mBody) Then
                MyMsgBox("missing Body!", MsgBoxStyle.Critical)
            End If
            If IsDBNullOrNothingOrEmpty(mSubject) Then
                MyMsgBox("missing Subject!", MsgBoxStyle.Critical)
            End If
            If IsDBNullOrNothingOrEmpty(txt_for_body.EditValue) Then
                MyMsgBox("missing Message!", MsgBoxStyle.Critical)
            End If
            If IsDBNullOrNothingOrEmpty(txtAppVersionNr.EditValue) Then
                MyMsgBox("missing Version!", MsgBoxStyle.Critical)
            End If


            mPart1 = CType(txt_for_body.EditValue, String)
            ' Turns the plain-text history into HTML. Newlines become <br/> and the known keywords
            ' are wrapped in <strong>. For example, "ver. 1.0" followed by "New: x" becomes
            ' "<strong>ver. 1.0<br/></strong><strong>New:</strong> x", because the first New:
            ' replacement inserts a closing tag and the second one then wraps New: itself.
            mPart1 = mPart1.Replace(vbNewLine, "<br/>").Replace("ver.", "<strong>ver.").Replace("New:", "</strong>New:").Replace("New:", "<strong>New:</strong>").Replace("Change:", "<strong>Change:</strong>").Replace("Changes:", "<strong>Changes:</strong>")
            mPart1 = String.Format("<div>{0}</div>", mPart1)
            mBodyToSend = mBody
            ' The template body is copied first so that mBody keeps its placeholders and View can
            ' be run again after the text is edited.
            mBodyToSend = mBodyToSend.Replace("{{ver}}", mPart1)
            mBodyToSend = mBodyToSend.Replace("{{vernr}}", CStr(txtAppVersionNr.EditValue))

            mNewSubject = Me.mSubject
            ' The subject uses only the version-number placeholder.
            mNewSubject = Me.mSubject.Replace("{{vernr}}", CStr(txtAppVersionNr.EditValue))

            ' The preview and the subject box show the merged result. The send handlers read
            ' txtSubject.Text, so a subject edited here is the one that gets sent.
            RichEditControl_body.HtmlText = mBodyToSend
            txtSubject.Text = mNewSubject


        Catch ex As Exception
            MyErrorBox(ex, 0)
        End Try
    End Sub

    Private Sub barSendTest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSendTest.ItemClick

        ' mBodyToSend stays empty until View has merged the template; nothing is sent before.
        If IsDBNullOrNothingOrEmpty(mBodyToSend) Then
            MyMsgBox("Missing Body", MsgBoxStyle.Critical)
            Return
        End If
        If MyMsgBox("Sent TEST email?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
            Return
        End If

        Dim mSendFrom As String
        mSendFrom = "sender@company.example"

        ' SendEmailNow is used here, while the bulk send uses SendEmail. The third argument
        ' carries the test list, which the confirmation message reports as BCC.
        Dim mmyEmail As MyTSpEmail.clsFunctiiEmail = New MyTSpEmail.clsFunctiiEmail(oUser.mAPIroot,
                System.Configuration.ConfigurationManager.AppSettings("Office365WebserivceURL"),
                Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("Office365WebserivcePort")),
                True,
                System.Configuration.ConfigurationManager.AppSettings("SenderEmailid"),
                System.Configuration.ConfigurationManager.AppSettings("Password"))
        mmyEmail.SendEmailNow(mSendFrom, "", "tester1@mail.example;tester2@mail.example", txtSubject.Text, mBodyToSend)

        MyMsgBox("Sent to sender@company.example BCC: tester1@mail.example;tester2@mail.example")
    End Sub

    Private Sub barSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSend.ItemClick
        If IsDBNullOrNothingOrEmpty(mBodyToSend) Then
            MyMsgBox("Missing Body", MsgBoxStyle.Critical)
            Return
        End If
        ' mDS is Nothing or empty when the template or the recipient query failed during load.
        If Not IsDatasetUsableAndTableIndexWithRecords(mDS, 0) Then
            MyMsgBox("No recipients!", MsgBoxStyle.Critical)
            Return
        End If

        If MyMsgBox("Sent email to users?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
            Return
        End If

        Dim mResult As MsgBoxResult
        ' Only Cancel aborts. A Yes result selects the batched BCC path, and any other result
        ' sends one message per user.
        mResult = MyMsgBox("Sent email as BCC (all users in BCC)?" & vbNewLine & "Otherwise will be sent separate emails for each user",
                           MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore)
        If mResult = MsgBoxResult.Cancel Then
            Return
        End If
        Dim mStep As Integer
        ' Batch size for the BCC path. It caps how many addresses are joined into a single
        ' message.
        mStep = 400
        Dim m As Integer = 0
        Dim mSentEmails As Integer = 0
        Dim mMaxPage As Integer = 0

        If mResult = MsgBoxResult.Yes Then
            Dim mrow As DataRow
            Dim mBCCtoaddr As String = ""
            ' Number of batches, rounded up. For 950 rows this is Ceiling(2.375) = 3, and the
            ' inner loop then covers rows 0–399, 400–799 and 800–949, because the upper bound is
            ' clamped by Math.Min to the last row.
            mMaxPage = Math.Ceiling(mDS.Tables(0).Rows.Count / mStep)
            For mPage = 1 To mMaxPage
                mBCCtoaddr = ""
                For i = mStep * (mPage - 1) To Math.Min(mStep * mPage - 1, mDS.Tables(0).Rows.Count - 1)
                    mrow = mDS.Tables(0).Rows(i)
                    ' Builds a semicolon-separated address list without a leading separator.
                    If mBCCtoaddr <> "" Then
                        mBCCtoaddr = mBCCtoaddr & ";" & mrow("u_login").ToString.Trim
                    Else
                        mBCCtoaddr = mrow("u_login").ToString.Trim
                    End If


                    m += 1
                Next
                ' A new client is created for each batch. Each batch goes out as one message with
                ' its addresses in the third argument, so mSentEmails counts batches, not users.
                Dim mmyEmail As MyTSpEmail.clsFunctiiEmail = New MyTSpEmail.clsFunctiiEmail(oUser.mAPIroot,
                System.Configuration.ConfigurationManager.AppSettings("Office365WebserivceURL"),
                Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("Office365WebserivcePort")),
                True,
                System.Configuration.ConfigurationManager.AppSettings("SenderEmailid"),
                System.Configuration.ConfigurationManager.AppSettings("Password"))
                mmyEmail.SendEmail("sender@company.example", "", mBCCtoaddr, txtSubject.Text, mBodyToSend)

                mSentEmails += 1
            Next
            MyMsgBox(String.Format("Scheduled to be sent {0} emails", mSentEmails))
        Else
            ' A single client is reused for all users. Each login goes in the first argument, so
            ' every user gets a separate message.
            Dim mmyEmail As MyTSpEmail.clsFunctiiEmail = New MyTSpEmail.clsFunctiiEmail(oUser.mAPIroot,
                System.Configuration.ConfigurationManager.AppSettings("Office365WebserivceURL"),
                Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("Office365WebserivcePort")),
                True,
                System.Configuration.ConfigurationManager.AppSettings("SenderEmailid"),
                System.Configuration.ConfigurationManager.AppSettings("Password"))
            For Each mrow As DataRow In mDS.Tables(0).Rows
                mmyEmail.SendEmail(mrow("u_login").ToString.Trim, "", "", txtSubject.Text, mBodyToSend)
                mSentEmails += 1
            Next

            MyMsgBox(String.Format("Scheduled to be sent {0} emails", mSentEmails))
        End If
    End Sub

    Private Sub lblUsers_Click(sender As Object, e As EventArgs) Handles lblUsers.Click
        ' Shows the recipient rows in a modal dialog, and Using disposes the dialog when it
        ' closes.
        Using n As New frmUserChangesNotificationRecipients(mDS)
            n.ShowDialog(Me)
        End Using
    End Sub
    ''' <summary>
    ''' Reads the file version of the named file in the startup folder and formats it as
    ''' major.minor.build.private, for example 2.5.0.14.
    ''' </summary>
    Private Function GetVersion(fileName As String) As String
        Dim mversion As String = ""
        Dim fullPath As String = System.Windows.Forms.Application.StartupPath & "\" & fileName
        Dim vi As FileVersionInfo = FileVersionInfo.GetVersionInfo(fullPath)
        Dim buildDate As String = vi.FileMajorPart & "." & vi.FileMinorPart & "." & vi.FileBuildPart & "." & vi.FilePrivatePart
        Try
            mversion = buildDate
        Catch ex As Exception
            mversion = ex.Message
        End Try
        Return mversion
    End Function

    ''' <summary>
    ''' Returns only the first version block of the embedded History.txt: a "ver. " line, an
    ''' optional "needs Database" line, an optional "ReleaseDate:" line, and every following line up
    ''' to the next "ver. " line or the end. Empty lines are dropped by the split, so line positions
    ''' count non-empty lines only.
    ''' </summary>
    Private Function GetversionsfromHistorytx() As String
        Dim mhistoryTXT As String = GetResourceContent("History.txt")

        Dim mLine As String
        Dim mNextLine As String
        Dim mList As String = ""
        Dim mDate As Date = Nothing
        Dim mParse As String
        Dim mSplit() As String
        Dim mSplit1() As String
        Dim mDot() As String = {"."}
        Dim mSplitNewLine() As String = {vbNewLine}
        Dim mAllLines() As String = mhistoryTXT.Split(mSplitNewLine, StringSplitOptions.RemoveEmptyEntries)
        Dim mStep As Integer
        Dim mMaxRecordsForCheck As Integer = mAllLines.Length

        Try
            mStep = 0
            While mStep <= (mAllLines.Length - 1)

                mDate = Nothing
                mList = ""
                mLine = mAllLines(mStep)
                ' Lines before the first "ver. " line are skipped by the outer loop.
                If LineType(mLine) = 1 Then
                    'first has to be ver
                    mList &= mLine & vbNewLine

                    mSplit1 = mLine.Split(mDot, StringSplitOptions.RemoveEmptyEntries)


                    mParse = mSplit1(mSplit1.Length - 1)
                    mParse = mLine.Replace(mVerApp, "")

                    Try 'readVersion
                        If mStep = 0 Then
                            mDate = Now
                        Else
                            mDate = Nothing
                        End If

                        mStep = mStep + 1
                        ' If the version line is the last line, this index is out of range. The
                        ' readVersion Catch swallows that, and the result is just the version
                        ' line.
                        mLine = mAllLines(mStep)

                        If LineType(mLine) = 2 Then 'needs database

                            mList &= mLine & vbNewLine
                            mSplit1 = mLine.Split(mDot, StringSplitOptions.RemoveEmptyEntries)

                            Try 'needsdatabase
                                ' The database line's value is the text after its last dot. If it
                                ' does not convert to an integer, the Catch below skips the
                                ' release-date step.
                                mParse = mSplit1(mSplit1.Length - 1)
                                Dim intDB As Integer = Convert.ToInt32(mParse)

                                If mStep + 1 <= mAllLines.Length - 1 Then
                                    mNextLine = mAllLines(mStep + 1)
                                    If LineType(mNextLine) = 3 Then 'date = changes
                                        mStep = mStep + 1
                                        ' Reports progress as a percentage of the lines read. For
                                        ' example, 10 lines with mStep at 2 gives 30.
                                        SetProgressWaitDialog((((mStep) + 1) * 100) / mMaxRecordsForCheck)
                                        mLine = mAllLines(mStep)
                                        mList &= mLine & vbNewLine
                                        mParse = mLine.Replace(mVerDate, "").Trim
                                        ' The date text after the prefix is split on dashes.
                                        ' Exactly three parts are read as year, month and day, and
                                        ' only a successful parse advances past the date line.
                                        mSplit = mParse.Split("-"c)
                                        Try
                                            If mSplit.Length = 3 Then
                                                mDate = New Date(Convert.ToInt32(mSplit(0)), Convert.ToInt32(mSplit(1)), Convert.ToInt32(mSplit(2)))
                                                mStep = mStep + 1
                                            End If

                                        Catch ex As Exception '3rsplit
                                        End Try
                                    Else
                                        ' When no date line follows, this steps past the database
                                        ' line so that collection starts at the next line.
                                        mStep = mStep + 1
                                    End If

                                End If
                            Catch ex As Exception 'needsdatabase
                            End Try

                        End If '2nd line

                        'until the end of file or the next version
                        While mStep <= (mAllLines.Length - 1)
                            mLine = mAllLines(mStep)
                            If LineType(mLine) = 1 Then
                                ' Steps back so the next version line is not counted as consumed.
                                ' The Exit While below still ends the outer loop, so only one
                                ' block is returned.
                                mStep = mStep - 1
                                Exit While
                            Else
                                mList &= mLine & vbNewLine
                            End If

                            mStep = mStep + 1
                        End While

                        ' Leaves the outer loop after the first version block has been collected.
                        Exit While
                    Catch ex As Exception
                    End Try ' readVersion
                End If

                mStep = mStep + 1
            End While
        Catch ex As Exception
            MyErrorBox(ex, 0)
        Finally
            ' Runs on every path, including a caught error, so the progress dialog started by
            ' SetProgressWaitDialog is always closed.
            CloseWaitDialog()
        End Try
        Return mList
    End Function

    ''' <summary>
    ''' Classifies a line by its prefix: 1 for a version line, 2 for a database line, 3 for a
    ''' release date, and -1 otherwise. The line must be strictly longer than the prefix, so a line
    ''' holding only the prefix gives -1.
    ''' </summary>
    Private Function LineType(mLine As String) As Integer

        If mLine.Length > mVerApp.Length AndAlso Microsoft.VisualBasic.Left(mLine, mVerApp.Length) = mVerApp Then
            Return 1
        End If
        If mLine.Length > mVerDb.Length AndAlso Microsoft.VisualBasic.Left(mLine, mVerDb.Length) = mVerDb Then
            Return 2
        End If
        If mLine.Length > mVerDate.Length AndAlso Microsoft.VisualBasic.Left(mLine, mVerDate.Length) = mVerDate Then
            Return 3
        End If

        Return -1
    End Function

    Private Function GetResourceContent(filename As String) As String
        Dim assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' Embedded resources are named with the root namespace before the file name, so this looks
        ' up "MyTSp.History.txt".
        Dim stream = assembly.GetManifestResourceStream(String.Format("{0}.{1}", "MyTSp", filename))
        If stream IsNot Nothing Then
            Dim reader = New IO.StreamReader(stream)
            Dim mcontent As String = reader.ReadToEnd
            ' Closing the reader also closes the resource stream.
            reader.Close()
            Return mcontent
        End If
        ' Returns Nothing when the resource is not in the assembly.
        Return Nothing
    End Function
End Class
