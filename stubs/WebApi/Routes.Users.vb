' Stand-in routes of the user screens (user editor, change notification, version check).
' SoftwareUpdate/get_software_version.aspx stands in for the update site that 009 ObdeRo/clsSoftwareVersion
' asks (no token: that site is not the token-secured API); it answers the published version as bare text
' from the second catalog DATADIR/softwareupdates.db (db/softwareupdates).
Public Module RoutesUsers

    Public Sub Register()
        Add("GET", "SoftwareUpdate/get_software_version.aspx", AddressOf SoftwareVersion)
        Anonymous.Add("SoftwareUpdate/get_software_version.aspx")
    End Sub

    ''' <summary>what=app: the newest published program version; what=upd: the updater's version; "" when none.</summary>
    Private Function SoftwareVersion(r As ApiRequest) As String
        Dim file = Path.Combine(Path.GetDirectoryName(r.Db.DataSource), "softwareupdates.db")
        Using db As New SqliteConnection($"Data Source={file};Mode=ReadOnly")
            db.Open()
            Dim t As DataTable
            Select Case r.Value("what")
                Case "app" : t = Query(db, "SELECT version_app FROM SoftwareVersion ORDER BY sv_id DESC LIMIT 1")
                Case "upd" : t = Query(db, "SELECT version FROM updSoftware WHERE filename = 'ObdeRoUpdate.exe' ORDER BY upd_id DESC LIMIT 1")
                Case Else : Throw New ArgumentException("what must be app or upd")
            End Select
            Return If(t.Rows.Count = 0, "", t.Rows(0)(0).ToString())
        End Using
    End Function
End Module
