''' <summary>
''' Login dialog of CUser.LoggIn: user, password and, when the INI lists more than one database
''' section, the section to connect to. OK returns the entries; nothing is checked here.
''' </summary>
Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents txtUser As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbDBs As New DevExpress.XtraEditors.ComboBoxEdit
    Friend lblDB As New DevExpress.XtraEditors.LabelControl
    Friend lblServer As New DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdOk As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As New DevExpress.XtraEditors.SimpleButton

    Private mApplication As String
    Private mStartupPath As String
    Private mForCheck As Boolean
    ''' <summary>
    ''' The section set through Section; it is re-applied each time the list is rebuilt, and
    ''' SectionSelected falls back to it when the combo holds no value.
    ''' </summary>
    Private mSection As String = ""
    Private mSections As List(Of LibINI.Node)

    ''' <summary>Windows user name of the session, offered when the user field is left empty.</summary>
    Public Property cUserWindows As String = ""

    Public Sub New(ByVal _cApplication As String, ByVal _startupPath As String, ByVal _forCheck As Boolean)
        mApplication = _cApplication
        mStartupPath = _startupPath
        mForCheck = _forCheck

        Text = _cApplication & " - Login"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 150)

        Dim lblUser As New DevExpress.XtraEditors.LabelControl With {.Text = "User:", .Location = New Point(15, 15), .AutoSize = True}
        Dim lblPass As New DevExpress.XtraEditors.LabelControl With {.Text = "Password:", .Location = New Point(15, 41), .AutoSize = True}
        lblDB.Text = "Database:" : lblDB.Location = New Point(15, 67) : lblDB.AutoSize = True
        ' lblServer starts without text and shows nothing until cServer is assigned, which writes
        ' the "Server: " prefix.
        lblServer.Location = New Point(15, 93) : lblServer.AutoSize = True
        txtUser.SetBounds(90, 12, 190, 20)
        txtUser.Name = "txtUser"
        txtUser.ReadOnly = _forCheck  ' a re-check keeps the logged user
        txtPassword.SetBounds(90, 38, 190, 20)
        txtPassword.Name = "txtPassword"
        txtPassword.Properties.PasswordChar = "*"c
        cmbDBs.SetBounds(90, 64, 190, 20)
        cmbDBs.Name = "cmbDBs"
        cmdOk.Text = "OK" : cmdOk.SetBounds(124, 115, 75, 23) : cmdOk.DialogResult = DialogResult.OK
        cmdCancel.Text = "Cancel" : cmdCancel.SetBounds(205, 115, 75, 23) : cmdCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lblUser, lblPass, lblDB, lblServer, txtUser, txtPassword, cmbDBs, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        ' At this point mSections is still Nothing, so the combo starts empty and hidden; it is
        ' filled only when Sections is assigned after the form is constructed.
        ShowSections()
    End Sub

    Public Property cUser As String
        Get
            Return txtUser.Text.Trim
        End Get
        Set(ByVal value As String)
            txtUser.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Not trimmed, unlike cUser, so leading or trailing spaces stay part of the password.
    ''' </summary>
    Public ReadOnly Property cPassword As String
        Get
            Return txtPassword.Text
        End Get
    End Property

    Public Property cServer As String
        Get
            ' Strips the prefix written by the setter: setting "srv1" stores "Server: srv1" and
            ' this returns "srv1"; before any set it returns an empty string.
            Return lblServer.Text.Replace("Server: ", "")
        End Get
        Set(ByVal value As String)
            lblServer.Text = "Server: " & value
        End Set
    End Property

    Public Property Section As String
        Get
            Return mSection
        End Get
        Set(ByVal value As String)
            mSection = value
            cmbDBs.EditValue = value
        End Set
    End Property

    ''' <summary>Node 0 is the INI's name space, as in ucLogin; the others are listed.</summary>
    Public Property Sections As List(Of LibINI.Node)
        Get
            Return mSections
        End Get
        Set(ByVal value As List(Of LibINI.Node))
            mSections = value
            ' Rebuilding re-applies mSection, so Section and Sections may be set in either order
            ' and the chosen section stays selected.
            ShowSections()
        End Set
    End Property

    Public ReadOnly Property SectionSelected As String
        Get
            ' An empty or missing combo value, as when nothing was chosen, returns the section set
            ' through Section.
            If cmbDBs.EditValue Is Nothing OrElse cmbDBs.EditValue.ToString = "" Then Return mSection
            Return cmbDBs.EditValue.ToString
        End Get
    End Property

    Private Sub ShowSections()
        cmbDBs.Properties.Items.Clear()
        If mSections IsNot Nothing Then
            ' Starts at 1 to skip node 0; a list of three nodes adds the names at indices 1 and 2,
            ' and a list of one node or none adds nothing.
            For idx As Integer = 1 To mSections.Count - 1
                cmbDBs.Properties.Items.Add(mSections(idx).Name)
            Next
        End If
        cmbDBs.EditValue = mSection
        ' Set from the count: Visible reads False until the form itself is shown.
        Dim bSeveral As Boolean = cmbDBs.Properties.Items.Count > 1
        lblDB.Visible = bSeveral
        cmbDBs.Visible = bSeveral
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs after the form appears: a blank user field takes the Windows name, and focus then
        ' goes to the password whenever a user name is present, else to the user field.
        If txtUser.Text.Trim = "" Then txtUser.Text = cUserWindows
        If txtUser.Text = "" Then txtUser.Focus() Else txtPassword.Focus()
    End Sub
End Class
