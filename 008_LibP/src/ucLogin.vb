' A login user control that keeps its panel centred, warns when CAPS LOCK is on, and lets the user
' pick a database section before signing in through CUser. The Sections setter fills the section
' combo and switches the layout between one and two rows, while Section and the combo's selection
' feed SectionSelected. On Enter, a changed selection copies server and database from oUser's
' sections before LoggInSilent runs. OnKeyAction then reports the outcome to the host.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports LibINI
Imports System.Threading

Public Class ucLogin

    ''' <summary>
    ''' Raised with False on Escape, and with True only after LoggInSilent succeeds.
    ''' </summary>
    Public Event OnKeyAction(ByVal mKeyOnOff As Boolean)

    Protected oUser As CUser

    Private cApplication As String = ""
    Private mSections As List(Of Node)

    Private mSection As String = ""
    Private mSectionSelected As String = ""


    Public WriteOnly Property Sections As List(Of Node)
        Set(value As List(Of Node))
            mSections = value

            cmbDBs.Properties.Items.Clear()
            If Not value Is Nothing Then
                ' Index 0 is skipped, so a list of n nodes adds n-1 names, and a single-node list
                ' leaves the combo empty.
                For idx As Integer = 1 To value.Count - 1
                    cmbDBs.Properties.Items.Add(value(idx).Name)
                Next
                ' Re-applies the current Section so the combo can show it now that items exist.
                cmbDBs.EditValue = Section
            End If


            ' The picker is shown only with two or more entries. The group box then grows by 30
            ' pixels and moves up by 30, so its bottom stays at 323 in both layouts.
            If cmbDBs.Properties.Items.Count > 1 Then
                LabelControl3.Visible = True
                cmbDBs.Visible = True
                GroupControlLoggin.Top = 215
                GroupControlLoggin.Height = 108
            Else
                GroupControlLoggin.Height = 78
                GroupControlLoggin.Top = 245
                LabelControl3.Visible = False
                cmbDBs.Visible = False
            End If

        End Set
    End Property
    Public Property Section As String
        Set(value As String)
            mSection = value
            cmbDBs.EditValue = mSection
            ' Reading EditValue back makes SectionSelected match what the combo actually holds.
            mSectionSelected = cmbDBs.EditValue
        End Set
        Get
            Return mSection
        End Get
    End Property
    Public ReadOnly Property SectionSelected As String
        Get
            Return mSectionSelected
        End Get

    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal _cApplication As String, ByRef _oUser As CUser, ByVal _clu As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cApplication = _cApplication
        oUser = _oUser
        txtUser.Text = _clu
    End Sub

    Private Sub ucLogin_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Any other application name leaves the panel without a background image.
        If cApplication = "AdTS" Or cApplication = "AdTSAdm" Then
            PanelControl1.ContentImage = My.Resources.AdTSlogin02
        ElseIf cApplication = "MyTS2" Or cApplication = "MyTS2Adm" Then
            PanelControl1.ContentImage = My.Resources.MyTSlogin10
        Else
            PanelControl1.ContentImage = Nothing
        End If

        IsCAPSon()

        txtPassword.Focus()

    End Sub

    Private Function IsCAPSon() As Boolean
        ' Set a ToolTip for a TextBox to indicate the CAPS LOCK status.
        If Control.IsKeyLocked(Keys.CapsLock) Then
            IsCAPSon = True
            Dim ti As New ToolTipControlInfo(txtPassword, "CAPS LOCK is on")
            ToolTipController1.ShowHint(ti)
            GroupControlLoggin.Text = "LOGIN [CAPS LOCK is ON]"
        Else
            GroupControlLoggin.Text = "Login"
            IsCAPSon = False
        End If

    End Function

    Private Sub ucLogin_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        SetLocation()
    End Sub

    Public Sub SetLocation()
        Dim nLeft As Integer
        Dim nTop As Integer

        ' Assigning the "/" result to an Integer rounds it. For example, a width of 801 with a
        ' panel of 400 gives 200.5, which rounds to 200.
        nLeft = (Me.Width - PanelControl1.Width) / 2
        nTop = (Me.Height - PanelControl1.Height) / 2

        PanelControl1.Location = New System.Drawing.Point(nLeft, nTop)
    End Sub

    Private Sub ucLogin_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SetLocation()
    End Sub

    ''' <summary>
    ''' One handler serves the user, password and section fields.
    ''' </summary>
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown, txtUser.KeyDown, cmbDBs.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                RaiseEvent OnKeyAction(False)
            Case Keys.Enter
                ' Server and defdb are overwritten only when the chosen section differs from the
                ' initial one. The match loop skips index 0, just as the combo filling does.
                If Section <> SectionSelected Then
                    For iDb As Integer = 1 To oUser.Sections.Count - 1 'empiezo en el 2 porque el idx=0 "NameSpace"
                        If oUser.Sections(iDb).Name = SectionSelected Then
                            oUser.Server = oUser.Sections(iDb).Server
                            oUser.defdb = oUser.Sections(iDb).DataBase
                        End If
                    Next
                End If
                ' A failed login raises no event, so the control stays open.
                If oUser.LoggInSilent(txtUser.Text, txtPassword.Text) Then RaiseEvent OnKeyAction(True)
            Case Keys.CapsLock
                IsCAPSon()

        End Select
    End Sub

    Private Sub cmbDBs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDBs.SelectedIndexChanged
        ' Keeps SectionSelected in step with picks made in the combo.
        mSectionSelected = cmbDBs.EditValue
    End Sub
End Class
