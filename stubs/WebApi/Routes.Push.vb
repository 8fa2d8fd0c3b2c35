' Stand-in for the MyTSp web API (see Server.vb): the routes 003's clsMyTSP_push and the station-side
' schedule functions of forIntegration call (spots read and deleted, channel-days and their status,
' deal premiums, program inventory), on tblSchedule, tblDaysStatus, tblDealPremium and
' tblScheduleInventory. Days are DateTime ticks; a range's end day is included.
Imports Newtonsoft.Json.Linq

Public Module RoutesPush
    Private Const TicksPerDay As Long = 864000000000L

    Public Sub Register()
        ' Schedule_Get_API, Schedule_Delete_API, Schedule_DeleteChDate_API
        Add("GET", "Schedule", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblSchedule WHERE cm_ch_ID = @ch AND cm_date >= @s AND cm_date < @e ORDER BY cm_date, sch_ID",
                                                              "@ch", r.Value("ChID"), "@s", r.Int("DateStart"), "@e", r.Int("DateEnd") + TicksPerDay)))
        Add("DELETE", "Schedule/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblSchedule WHERE sch_ID = @id", "@id", r.Int("id"))))
        Add("POST", "Schedule/DeleteChDate", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblSchedule WHERE cm_ch_ID = @ch AND cm_date >= @d AND cm_date < @d + @day",
                                                                                               "@ch", CStr(o("cm_ch_ID")), "@d", CLng(o("cm_date")), "@day", TicksPerDay))))
        ' DaysStatus_Set_API, DaysStatus_Get_API, DaysStatus_DeleteChDate_API
        Add("POST", "DaysStatus", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "INSERT INTO tblDaysStatus (di_ch_id, di_dateticks, di_status, di_freezedateticks, di_md_date) " &
                                                                                    "VALUES (@ch, @d, @st, @fr, datetime('now', 'localtime')) ON CONFLICT (di_ch_id, di_dateticks) DO UPDATE SET " &
                                                                                    "di_status = excluded.di_status, di_freezedateticks = excluded.di_freezedateticks, di_md_date = excluded.di_md_date",
                                                                                    "@ch", CInt(o("di_ch_id")), "@d", CLng(o("di_dateticks")), "@st", CInt(o("di_status")), "@fr", CLng(o("di_freezedateticks"))))))
        Add("POST", "DaysStatus/Get", AddressOf DaysStatusGet)
        Add("POST", "DaysStatus/DeleteChDate", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "DELETE FROM tblDaysStatus WHERE di_ch_id = @ch AND di_dateticks = @d",
                                                                                                 "@ch", CInt(o("di_ch_id")), "@d", CLng(o("di_dateticks"))))))
        ' Schedule_GetDealPremium_API, ScheduleDealPremium_InsetUpdate(Table)_API, _Delete_API, _DeleteMany_API
        Add("GET", "DealPremium", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblDealPremium WHERE de_ch_ID = @ch AND (@cy = '' OR de_cy_ID = @cy) ORDER BY premium_ID",
                                                                 "@ch", r.Value("ChID"), "@cy", r.Value("CyID"))))
        Add("POST", "DealPremium/PostDealPremium", Function(r) Body(r, Function(o) NumberReply(o("dealPremiums").Sum(Function(p) SavePremium(r, CType(p, JObject))))))
        Add("POST", "DealPremium", Function(r) Body(r, Function(o) NumberReply(SavePremium(r, o))))
        Add("POST", "DealPremium/DeleteMany", Function(r) NumberReply(JArray.Parse(r.Body).Sum(Function(id) Exec(r.Db, "DELETE FROM tblDealPremium WHERE premium_ID = @id", "@id", CLng(id)))))
        Add("DELETE", "DealPremium/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblDealPremium WHERE premium_ID = @id", "@id", r.Int("id"))))
        ' Schedule_GetInventory_API, ScheduleInventory_InsetUpdate(Table)_API, _MarkAsDel_API, _DeleteOld_API
        Add("GET", "ScheduleInventory", Function(r) DataSetReply(Query(r.Db, "SELECT * FROM tblScheduleInventory WHERE ch_ID = @ch AND so_dateticks >= @s AND so_dateticks < @e AND so_deleted = 0 ORDER BY so_dateticks, dpp_hmin",
                                                                       "@ch", r.Value("ChID"), "@s", r.Int("DateStart"), "@e", r.Int("DateEnd") + TicksPerDay)))
        Add("POST", "ScheduleInventory/PostInventory", Function(r) Body(r, Function(o) NumberReply(o("inventory").Sum(Function(p) SaveInventory(r, CType(p, JObject))))))
        Add("POST", "ScheduleInventory", Function(r) Body(r, Function(o) NumberReply(SaveInventory(r, o))))
        Add("GET", "ScheduleInventory/MarkAsDel", Function(r) NumberReply(Exec(r.Db, "UPDATE tblScheduleInventory SET so_deleted = 1, so_md_date = datetime('now', 'localtime') WHERE so_ID = @id", "@id", r.Int("ID"))))
        Add("DELETE", "ScheduleInventory/ScheduleInventory_DeleteOld", Function(r) NumberReply(Exec(r.Db, "DELETE FROM tblScheduleInventory WHERE so_deleted = 1 OR so_dateticks < @today", "@today", Date.Today.Ticks)))
        ' 003 forEmails: EmailTemplate_Insert_API (answers the new id), EmailTemplate_Update_API, DeleteEmailTemplate_API
        Add("POST", "Email/Templates/Insert", Function(r) Body(r, Function(o) NumberReply(CLng(Query(r.Db, "INSERT INTO sys_EmailTemplates (emt_id, emt_name, emt_subject, emt_variabiles, emt_body) " &
                                                                                                "SELECT IFNULL(MAX(emt_id), 0) + 1, @n, @s, @v, @b FROM sys_EmailTemplates; SELECT MAX(emt_id) FROM sys_EmailTemplates",
                                                                                                "@n", CStr(o("emt_name")), "@s", CStr(o("emt_subject")), "@v", If(CStr(o("emt_variabiles")), ""), "@b", CStr(o("emt_body"))).Rows(0)(0)))))
        Add("POST", "Email/Templates/Update", Function(r) Body(r, Function(o) NumberReply(Exec(r.Db, "UPDATE sys_EmailTemplates SET emt_name = @n, emt_subject = @s, emt_variabiles = @v, emt_body = @b WHERE emt_id = @id",
                                                                                                "@id", CInt(o("emt_id")), "@n", CStr(o("emt_name")), "@s", CStr(o("emt_subject")), "@v", If(CStr(o("emt_variabiles")), ""), "@b", CStr(o("emt_body"))))))
        Add("GET", "Email/Templates/Delete/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM sys_EmailTemplates WHERE emt_id = @id", "@id", r.Int("id"))))
    End Sub

    Private Function Body(r As ApiRequest, f As Func(Of JObject, String)) As String
        Return f(JObject.Parse(r.Body))
    End Function

    ''' <summary>Channel-days of the channels asked for between two days, with their status.</summary>
    Private Function DaysStatusGet(r As ApiRequest) As String
        Dim o = JObject.Parse(r.Body)
        Dim ids = String.Join(",", o("ar_ch_IDs").Select(Function(i) CLng(i).ToString()))
        Return DataSetReply(Query(r.Db, $"SELECT d.di_ch_id, c.ch_name, d.di_dateticks, d.di_status, d.di_freezedateticks, d.di_md_date FROM tblDaysStatus d " &
                                  $"LEFT JOIN tblChannels c ON c.ch_ID = d.di_ch_id WHERE d.di_ch_id IN ({ids}) AND d.di_dateticks BETWEEN @s AND @e ORDER BY d.di_dateticks, d.di_ch_id",
                                  "@s", CLng(o("di_dateticks_start")), "@e", CLng(o("di_dateticks_end"))))
    End Function

    ''' <summary>
    ''' Inserts the premium or updates the one with its dv_ID; with Check_md_date a stored premium whose
    ''' premium_md_date is later than the one posted stays. Returns the rows written.
    ''' </summary>
    Private Function SavePremium(r As ApiRequest, p As JObject) As Integer
        Dim dvID = CStr(p("dv_ID"))
        Dim md = CDate(p("premium_md_date"))
        If p.Value(Of Boolean?)("Check_md_date").GetValueOrDefault() Then
            Dim stored = Query(r.Db, "SELECT premium_md_date FROM tblDealPremium WHERE dv_ID = @id", "@id", dvID)
            If stored.Rows.Count > 0 AndAlso Not IsDBNull(stored.Rows(0)(0)) AndAlso CDate(stored.Rows(0)(0)) > md Then Return 0
        End If
        Return Exec(r.Db, "INSERT INTO tblDealPremium (dv_ID, dv_de_ID, de_ch_ID, de_cy_ID, cy_MyTSp_link_id, dv_v1, dv_value1, dv_md_date, premium_md_date) " &
                    "VALUES (@id, @de, @ch, @cy, @link, @v1, @value1, @dvmd, @md) ON CONFLICT (dv_ID) DO UPDATE SET dv_de_ID = excluded.dv_de_ID, de_ch_ID = excluded.de_ch_ID, " &
                    "de_cy_ID = excluded.de_cy_ID, cy_MyTSp_link_id = excluded.cy_MyTSp_link_id, dv_v1 = excluded.dv_v1, dv_value1 = excluded.dv_value1, " &
                    "dv_md_date = excluded.dv_md_date, premium_md_date = excluded.premium_md_date",
                    "@id", dvID, "@de", CStr(p("dv_de_ID")), "@ch", CStr(p("de_ch_ID")), "@cy", CStr(p("de_cy_ID")), "@link", CInt(p("cy_MyTSp_link_id")),
                    "@v1", CDec(p("dv_v1")), "@value1", CDec(p("dv_value1")), "@dvmd", DbText(CDate(p("dv_md_date"))), "@md", DbText(md))
    End Function

    ''' <summary>Inserts the program's inventory or updates the one with its dpp_ID (a row marked deleted comes back). Returns the rows written.</summary>
    Private Function SaveInventory(r As ApiRequest, p As JObject) As Integer
        Dim day = CDate(p("dpp_date"))
        Dim names = {"cy_MyTSp_link_id", "cy_ID", "ch_MyTSp_link_id", "ch_ID", "dpp_prog", "dpphmin", "dpp_hmin", "dpphmax", "dpp_hmax", "ch_name",
                     "dpp_ispremium", "dpp_ispremiumvalue", "dpb_timelimit", "cm_splg", "delta", "TimebandS", "TimebandE", "Timeband"}
        Dim values As New List(Of Object) From {"@so_dpp_ID", CStr(p("dpp_ID")), "@dpp_date", DbText(day), "@so_dateticks", day.Date.Ticks}
        For Each n In names
            values.Add("@" & n) : values.Add(CType(p(n), JValue)?.Value)
        Next
        Dim cols = {"so_dpp_ID", "dpp_date", "so_dateticks"}.Concat(names).ToList()
        Return Exec(r.Db, $"INSERT INTO tblScheduleInventory ({String.Join(", ", cols)}, so_deleted, so_md_date) VALUES ({String.Join(", ", cols.Select(Function(c) "@" & c))}, 0, datetime('now', 'localtime')) " &
                    $"ON CONFLICT (so_dpp_ID) DO UPDATE SET {String.Join(", ", cols.Skip(1).Select(Function(c) $"{c} = excluded.{c}"))}, so_deleted = 0, so_md_date = excluded.so_md_date", values.ToArray())
    End Function

    Private Function DbText(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
