' Stand-in for the MyTSp web API: the routes, each doing its work on the SQLite database.
' Add a screen's routes in Register, above the generic {what}/{id} route, which must stay last.
Public Module Routes

    Public Sub Register()
        RoutesLibP.Register() ' 008 LibP: newsletter and version report (Routes.LibP.vb)
        ' 010 clsPasswordPolicy (through 003 Get_PasswordPolicy_API / ..._InsertDefaultValues_API)
        Add("GET", "PasswordPolicy/InsetDefaultValues", Function(r) NumberReply(PasswordPolicyInsertDefaults(r)))
        Add("GET", "PasswordPolicy", AddressOf PasswordPolicy)
        ' 009 ucUser, frmUserSetStatusRole (003 Get_Roles_API, Get_UsersStatuses_API, Companies_Get_ForCombo_API)
        Add("GET", "Roles/{role}", AddressOf Roles)
        Add("GET", "UserStatuses/{0}", AddressOf UserStatuses)
        Add("GET", "Company/CompaniesForCombo", AddressOf CompaniesForCombo)
        ' 003 forEmails: GetEmailsTemplates_API, GetEmailTemplate_API
        Add("GET", "Email/Templates", Function(r) EmailTemplates(r, Nothing))
        Add("GET", "Email/Templates/{id}", Function(r) EmailTemplates(r, r.Value("id")))
        ' 003 forMediaPlan: 009 frmMediaPlans, ucMediaPlan, ucMediaPlanViewGrid
        MediaPlanRoutes.Register()
        ' 003 forMediaPlan: 009 ucMediaPlanImportFromExcel, ucMediaPlanImport
        RoutesMediaPlanImport.Register()
        ' 003 forConvertTemplatesSettings: the import wizard's and the converter's templates
        RoutesConvertTemplates.Register()
        ' 009 frmScheduleMediaPlans, frmScheduleStatistics and the spots 003 posts
        RoutesScheduleMediaPlans.Register()
        ' 009 ObdeRo/clsSoftwareVersion (the update site)
        RoutesUsers.Register()
        ' 003 clsMyTSP_push and the station-side schedule functions of forIntegration (before RoutesSchedule:
        ' its GET ScheduleInventory also takes a station's channel, POST DaysStatus is the same)
        RoutesPush.Register()
        ' 009 frmSchedule and the screens it opens (Routes.Schedule.vb)
        RoutesSchedule.Register()
        ' 010 CUser.UpdateVersionOnline and 008 LibP's version report (the vendor's version service)
        RoutesSession.Register()
        ' 003 forObData.ReadData_API: keep last
        Add("GET", "{what}/{id}", AddressOf ReadOne)
    End Sub

    ''' <summary>The password policy, always with a row: the default one is written when there is none.</summary>
    Private Function PasswordPolicy(r As ApiRequest) As String
        PasswordPolicyInsertDefaults(r)
        Return DataSetReply(Query(r.Db, "SELECT * FROM sys_PasswordPolicy ORDER BY pp_ID LIMIT 1"))
    End Function

    ''' <summary>Writes the default policy when the table is empty; returns the rows written.</summary>
    Private Function PasswordPolicyInsertDefaults(r As ApiRequest) As Integer
        Return Exec(r.Db, "INSERT INTO sys_PasswordPolicy (pp_minlength, pp_lower, pp_upper, pp_digit, pp_changedays, pp_nrhist, pp_sirNot, pp_locktimes) " &
                    "SELECT @minlength, @lower, @upper, @digit, @changedays, @nrhist, @sirNot, @locktimes WHERE NOT EXISTS (SELECT 1 FROM sys_PasswordPolicy)",
                    "@minlength", 8, "@lower", 1, "@upper", 1, "@digit", 1, "@changedays", 0, "@nrhist", 3, "@sirNot", "'", "@locktimes", 5)
    End Function

    ''' <summary>
    ''' The roles a user of the given role may hand out: its own and those below it (strongest first: 2
    ''' administrator, 3 company administrator, 4 user, 1 collaborator (read only), 5 deleted).
    ''' </summary>
    Private Function Roles(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT r_id AS ID, r_name AS title FROM sys_Roles " &
                                  "WHERE (CASE r_id WHEN 1 THEN 4.5 ELSE r_id END) >= (CASE @role WHEN 1 THEN 4.5 ELSE @role END) AND EXISTS (SELECT 1 FROM sys_Roles WHERE r_id = @role) ORDER BY r_id", "@role", r.Int("role")))
    End Function

    Private Function UserStatuses(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT stat_id AS ID, stat_title AS title FROM sys_UserStatus ORDER BY stat_id DESC"))
    End Function

    ''' <summary>status=0: the active companies (cy_status 0); any other status: all of them.</summary>
    Private Function CompaniesForCombo(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT cy_id AS ID, cy_name AS title FROM Companies WHERE (@status <> 0 OR cy_status = 0) ORDER BY cy_name",
                                  "@status", r.Int("status")))
    End Function

    ''' <summary>
    ''' All templates, or the one with this id (or name). Braces and the body's quotes go out as the
    ''' markers the client turns back (_paraOpen_, _paraClose_, &amp;quot;).
    ''' </summary>
    Private Function EmailTemplates(r As ApiRequest, id As String) As String
        Dim t = Query(r.Db, "SELECT * FROM sys_EmailTemplates WHERE @id IS NULL OR CAST(emt_id AS TEXT) = @id OR emt_name = @id ORDER BY emt_id", "@id", id)
        For Each row As DataRow In t.Rows
            For Each c In {"emt_subject", "emt_variabiles", "emt_body"}
                row(c) = row(c).ToString().Replace("{{", "_paraOpen_").Replace("}}", "_paraClose_")
            Next
            row("emt_body") = row("emt_body").ToString().Replace("""", "&quot;")
        Next
        Return DataSetReply(t)
    End Function

    ''' <summary>
    ''' The generic read of forObData: {what} names a table (or tbl{what}), {id} its key value.
    ''' </summary>
    Private Function ReadOne(r As ApiRequest) As String
        Dim id = r.Int("id")
        Dim names = Query(r.Db, "SELECT name FROM sqlite_master WHERE type = 'table' AND lower(name) IN (lower(@w), 'tbl' || lower(@w)) ORDER BY length(name)", "@w", r.Value("what"))
        If names.Rows.Count = 0 Then Throw New KeyNotFoundException("No table " & r.Value("what"))
        Dim table = names.Rows(0)(0).ToString()
        Dim cols = Query(r.Db, "SELECT name FROM pragma_table_info(@t) ORDER BY pk DESC, cid", "@t", table)
        Dim key = cols.Rows(0)(0).ToString()
        Return DataSetReply(Query(r.Db, $"SELECT * FROM [{table}] WHERE [{key}] = @id", "@id", id))
    End Function
End Module
