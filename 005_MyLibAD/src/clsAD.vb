Imports System.DirectoryServices

''' <summary>
''' Active Directory (LDAP) access through System.DirectoryServices: a credential check and a
''' user picker. Users are person entries; the login is sAMAccountName (AD) or uid (other LDAP).
''' </summary>
Public Class clsAD

    Public Property mLogin As String = ""
    Public Property mUserName As String = ""

    Private Const UserFilter As String = "(&(objectClass=person){0})"

    ''' <summary>
    ''' True when ldapPath accepts the user and password and finds the user there. Active Directory
    ''' takes the login name itself; other LDAP servers take the DN of the user's entry, which is
    ''' looked up first. bSilent keeps the directory's error to itself; otherwise it is shown.
    ''' </summary>
    Public Function IsAuthenticated(ByVal user As String, ByVal pass As String, ByVal ldapPath As String, ByVal bSilent As Boolean) As Boolean
        If String.IsNullOrEmpty(user) OrElse String.IsNullOrEmpty(pass) Then Return False
        Try
            If FindUser(New DirectoryEntry(ldapPath, user, pass, AuthenticationTypes.Secure), user) IsNot Nothing Then Return True
        Catch ex As Exception
        End Try
        Try
            Dim found As SearchResult = FindUser(New DirectoryEntry(ldapPath), user)
            If found Is Nothing Then Return False
            Dim dn As String = found.Path.Substring(found.Path.LastIndexOf("/"c) + 1)
            Return FindUser(New DirectoryEntry(ldapPath, dn, pass, AuthenticationTypes.None), user) IsNot Nothing
        Catch ex As Exception
            If Not bSilent Then MsgBox("Active Directory: " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Private Shared Function FindUser(ByVal entry As DirectoryEntry, ByVal user As String) As SearchResult
        Using entry
            Using search As New DirectorySearcher(entry, String.Format(UserFilter, LoginFilter(user)))
                Return search.FindOne()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Lists the users under path (the default directory when empty) and lets the user pick one.
    ''' True with mLogin/mUserName set when one is picked; False when cancelled or on error.
    ''' </summary>
    Public Function BrowseAD(ByVal owner As IWin32Window, ByVal path As String) As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("Login")
        dt.Columns.Add("Name")
        Try
            Using entry As DirectoryEntry = If(String.IsNullOrEmpty(path), New DirectoryEntry(), New DirectoryEntry(path))
                Using search As New DirectorySearcher(entry, String.Format(UserFilter, ""))
                    search.PropertiesToLoad.AddRange(New String() {"sAMAccountName", "uid", "displayName", "cn"})
                    For Each r As SearchResult In search.FindAll()
                        Dim login = FirstValue(r, "sAMAccountName", "uid")
                        If login <> "" Then dt.Rows.Add(login, FirstValue(r, "displayName", "cn"))
                    Next
                End Using
            End Using
        Catch ex As Exception
            MsgBox("Active Directory: " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        dt.DefaultView.Sort = "Name"

        Using frm As New Form With {.Text = "Active Directory users", .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(420, 380), .MinimizeBox = False, .ShowInTaskbar = False}
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt.DefaultView, .ReadOnly = True, .AllowUserToAddRows = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            AddHandler grid.CellDoubleClick, Sub() frm.DialogResult = DialogResult.OK
            frm.Controls.Add(grid)
            frm.Controls.Add(ok)
            frm.AcceptButton = ok
            If frm.ShowDialog(owner) <> DialogResult.OK OrElse grid.CurrentRow Is Nothing Then Return False
            mLogin = grid.CurrentRow.Cells("Login").Value.ToString
            mUserName = grid.CurrentRow.Cells("Name").Value.ToString
        End Using
        Return True
    End Function

    Private Shared Function LoginFilter(ByVal user As String) As String
        Dim u = user.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29")
        Return String.Format("(|(sAMAccountName={0})(uid={0}))", u)
    End Function

    Private Shared Function FirstValue(ByVal r As SearchResult, ParamArray names() As String) As String
        For Each n In names
            If r.Properties.Contains(n) AndAlso r.Properties(n).Count > 0 Then Return r.Properties(n)(0).ToString
        Next
        Return ""
    End Function

End Class
