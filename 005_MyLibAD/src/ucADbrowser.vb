''' <summary>
''' A button-sized control that lets the user pick a directory account: clicking its button runs
''' clsAD.BrowseAD with this control and mIntialPath. On success it stores the login in upper case
''' and the user name, then raises OnSelectUser with both. On failure it clears both and raises no
''' event. Enabled only reads and sets the button.
''' </summary>
Public Class ucADbrowser

    Public Event OnSelectUser(ByVal _mLogin As String, ByVal _mUserName As String) 'ak id a user kattint

    Private _mLogin As String
    Private _mUserName As String
    Private _mIntialPath As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property Enabled() As Boolean
        Get
            Return cmdAD.Enabled
        End Get
        Set(ByVal value As Boolean)
            cmdAD.Enabled = value
        End Set
    End Property
    Public Property mLogin As String
        Get
            Return _mLogin
        End Get
        Set(ByVal value As String)
            _mLogin = value
        End Set
    End Property
    Public Property mUserName As String
        Get
            Return _mUserName
        End Get
        Set(ByVal value As String)
            _mUserName = value
        End Set
    End Property
    Public Property mIntialPath As String
        Get
            Return _mIntialPath
        End Get
        Set(ByVal value As String)
            _mIntialPath = value
        End Set
    End Property
    Private Sub cmdAD_Click(sender As Object, e As EventArgs) Handles cmdAD.Click
        Dim ad = New clsAD()
        If ad.BrowseAD(Me, _mIntialPath) Then
            mLogin = ad.mLogin.ToUpper
            mUserName = ad.mUserName
            RaiseEvent OnSelectUser(mLogin, mUserName)
        Else
            ' Clearing keeps an earlier selection from staying in mLogin and mUserName after a
            ' failed browse.
            mLogin = ""
            mUserName = ""
        End If
    End Sub

    Private Sub ucADbrowser_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Any resize snaps the control back to 50 by 40.
        Me.Width = 50
        Me.Height = 40
    End Sub
End Class
