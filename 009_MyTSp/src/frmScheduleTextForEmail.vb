' Shows a prepared email (subject, plain text, HTML and JSON) in a form, lets the user pick
' recipients and sends it. Loading the form fills the To and CC token lists with the addresses
' stored for the media ID passed to the constructor. The validate handler accepts only tokens that
' parse as mail addresses. On send, the form saves every new CC and To address through the API,
' checks that To and the subject are filled in, and mails the HTML from the rich editor with copy
' settings read from the app config.
Imports System.Configuration
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports MyTSpEmail
Imports MyLibUtils.MyMsgBox

Public Class frmScheduleTextForEmail

    ''' <summary>
    ''' Channel ID kept from the constructor; nothing in this form reads it.
    ''' </summary>
    Private mChID As Integer
    ''' <summary>
    ''' Media ID that scopes which stored addresses are loaded, checked and saved.
    ''' </summary>
    Private mMediaID As Integer

    ''' <summary>
    ''' The compatibility font settings are set before InitializeComponent, so the rich editor is
    ''' built with Tahoma 12 and not the theme fonts.
    ''' </summary>
    Sub New(ByVal pSubject As String, mText As String, mHtml As String, mJson As String, pChID As Integer, pMediaID As Integer)

        ' This call is required by the Windows Form Designer.
        RichEditControlCompatibility.UseThemeFonts = False
        RichEditControlCompatibility.DefaultFontSize = 12
        RichEditControlCompatibility.DefaultFontName = "Tahoma"

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MemoEdit1.Text = mText
        ' The JSON and plain text go to read-only-style memos, and the HTML is loaded into the
        ' rich editor, which is what gets sent.
        MemoEdit2.Text = mJson
        RichEditControl1.HtmlText = mHtml
        mChID = pChID
        mMediaID = pMediaID
        Me.txtSubject.Text = pSubject

    End Sub

    Private Sub frmShceduleTextForEmail_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call GetEmails()
    End Sub


    ''' <summary>
    ''' Runs after HtmlText is loaded. It resets the default character font to Verdana 10 for text
    ''' the user types later.
    ''' </summary>
    Private Sub RichEditControl1_DocumentLoaded(sender As Object, e As EventArgs) Handles RichEditControl1.DocumentLoaded
        Me.RichEditControl1.Document.DefaultCharacterProperties.FontName = "Verdana"
        Me.RichEditControl1.Document.DefaultCharacterProperties.FontSize = 10
    End Sub


    Private Sub RichEditControl1_EmptyDocumentCreated(sender As Object, e As EventArgs) Handles RichEditControl1.EmptyDocumentCreated
    End Sub

    ''' <summary>
    ''' Shared by To and CC. A token is valid only when ValidateEmail accepts its text.
    ''' </summary>
    Private Sub txtTo_ValidateToken(sender As Object, e As TokenEditValidateTokenEventArgs) Handles txtTo.ValidateToken, txtCC.ValidateToken
        If ValidateEmail(e.Description) Then
            e.IsValid = True
        Else
            e.IsValid = False
        End If
    End Sub

    ''' <summary>
    ''' Any custom header button on the tab control closes the form.
    ''' </summary>
    Private Sub XtraTabControl1_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Blocks on the API task's Result. Both token lists are cleared, then each row's address is
    ''' added to both. The per-row Try blocks let one failing row be skipped without stopping the
    ''' rest. Any outer failure is swallowed, leaving the lists as they were at that point.
    ''' </summary>
    Private Sub GetEmails()
        Dim RapData As New DataSet
        Try
            RapData = DBConnectorMsSQL.forEmails.GetEmails_API(oUser.mAPIroot, oUser.u_ID, mMediaID).Result
            If IsDatasetUsableAndTableIndex(RapData, 0) Then
                txtTo.Properties.Tokens.Clear()
                txtCC.Properties.Tokens.Clear()
                For Each dr As DataRow In RapData.Tables(0).Rows
                    Try
                        txtTo.Properties.Tokens.AddToken(dr.Item("email_email"), dr.Item("email_email"))
                    Catch ex As Exception
                    End Try
                    Try
                        txtCC.Properties.Tokens.AddToken(dr.Item("email_email"), dr.Item("email_email"))
                    Catch ex As Exception
                    End Try
                Next
            Else
                'Emails dont exist
            End If
        Catch ex As Exception
            RapData = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Uses the MailAddress constructor as the format check. It throws on empty or malformed text,
    ''' which maps to False.
    ''' </summary>
    Function ValidateEmail(ByVal strCheck As String) As Boolean
        Try
            Dim MyValidateEmail = New System.Net.Mail.MailAddress(strCheck)
        Catch
            Return False
        End Try
        Return True
    End Function
    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        Dim mSubject As String
        Dim mBody As String
        ' The CC value is a comma-separated list. Each part is trimmed, lowercased and checked. A
        ' check result of 0 leads to a save, so the address is offered as a token next time.
        If Not IsDBNullOrNothingOrEmpty(txtCC.EditValue) Then
            Dim emails() As String = txtCC.EditValue.ToString.ToLower.Split(",")
            For Each email As String In emails
                Dim result As DBConnectorMsSQL.forIntegration.clsActionResult = DBConnectorMsSQL.forEmails.CheckEmail_API(oUser.mAPIroot, oUser.u_ID, mMediaID, email.Trim.ToLower)
                If result.Result = 0 Then
                    DBConnectorMsSQL.forEmails.SaveEmail_API(oUser.mAPIroot, oUser.u_ID, mMediaID, email.Trim.ToLower)
                    If result.Result <= 0 Then
                        Dim aaa As Integer = 0
                    End If
                Else
                    Dim bbb As Integer = 0
                End If
            Next
        End If
        ' To is handled the same way. If To is empty, the send stops here, but new CC addresses
        ' have already been saved.
        If Not IsDBNullOrNothingOrEmpty(txtTo.EditValue) Then
            Dim emails() As String = txtTo.EditValue.ToString.ToLower.Split(",")
            For Each email As String In emails
                Dim result As DBConnectorMsSQL.forIntegration.clsActionResult = DBConnectorMsSQL.forEmails.CheckEmail_API(oUser.mAPIroot, oUser.u_ID, mMediaID, email.Trim.ToLower)
                If result.Result = 0 Then
                    DBConnectorMsSQL.forEmails.SaveEmail_API(oUser.mAPIroot, oUser.u_ID, mMediaID, email.Trim.ToLower)
                    If result.Result <= 0 Then
                        Dim aaa As Integer = 0
                    End If
                Else
                    Dim bbb As Integer = 0
                End If
            Next
        Else
            MyMsgBox("To address can't be empty!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The subject is required. The text from txtSubject is used as is.
        If IsDBNullOrNothingOrEmpty(txtSubject.EditValue) Then
            MyMsgBox("Subject can't be empty!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            mSubject = txtSubject.Text
        End If
        mBody = ""
        mBody &= RichEditControl1.HtmlText
        Try
            Dim CC As String = ""
            If IsDBNullOrNothingOrEmpty(txtCC.EditValue) Then
                CC = oUser.ULogginName
            Else
                CC = txtCC.EditValue & "," & oUser.ULogginName
            End If
            Dim emailFromConfig As String = ConfigurationManager.AppSettings("Office365WebserivceURL")
            ' A missing port key converts to 0. A non-numeric value throws, which the Catch below
            ' reports as "Email not sent".
            Dim emailPortFromConfig As Integer = Convert.ToInt32(ConfigurationManager.AppSettings("Office365WebserivcePort"))
            Dim emailBypassServerValidationFromConfig As Boolean = False
            Dim SenderEmailidFromConfig As String = ConfigurationManager.AppSettings("SenderEmailid")
            Dim PasswordFromConfig As String = ConfigurationManager.AppSettings("Password")
            Dim emailFunctions As New clsFunctiiEmail(oUser.mAPIroot, emailFromConfig, emailPortFromConfig, emailBypassServerValidationFromConfig, SenderEmailidFromConfig, PasswordFromConfig)
            ' Any exception during sending is shown with its message. The success box appears only
            ' if SendEmail returns normally.
            emailFunctions.SendEmail(txtTo.EditValue, CC, "sender@company.example", mSubject, mBody)
            MyMsgBox("Email sent", MsgBoxStyle.Information)
        Catch ex As Exception
            MyMsgBox("Email not sent: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
