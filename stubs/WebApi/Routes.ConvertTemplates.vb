' Stand-in for the MyTSp web API (continued): the conversion / import templates (003
' forConvertTemplatesSettings), over the table ConvertTemplatesSettings (db/mytspdatabase/tables/selectlists.sql).
Imports Newtonsoft.Json.Linq

Public Module RoutesConvertTemplates

    ''' <summary>The fields UpdateField may set (by ctgl_ID).</summary>
    Private ReadOnly SettableFields As String() = {"ctgl_Defa", "ctgl_Status", "ctgl_Public"}

    Public Sub Register()
        Add("POST", "ConvertTemplatesSettings", AddressOf View)
        Add("POST", "ConvertTemplatesSettings/Insert", Function(r) Save(r, True))
        Add("POST", "ConvertTemplatesSettings/Update", Function(r) Save(r, False))
        Add("POST", "ConvertTemplatesSettings/UpdateField", AddressOf UpdateField)
        Add("POST", "ConvertTemplatesSettings/CheckName", AddressOf CheckName)
        Add("DELETE", "ConvertTemplatesSettings/{id}", Function(r) NumberReply(Exec(r.Db, "DELETE FROM ConvertTemplatesSettings WHERE ctgl_ID = @id", "@id", r.Int("id"))))
    End Sub

    Private Function Stamp() As String
        Return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The user's templates and (m_ctgl_public 1) the public ones: Public Everybody (ctgl_Public 2), and Public
    ''' Agency (1) of the user's company; mStatus 0 the active, else the disabled.</summary>
    Private Function View(r As ApiRequest) As String
        Dim b = JObject.Parse(r.Body)
        Return DataSetReply(Query(r.Db, "SELECT t.ctgl_ID, t.ctgl_name, t.ctgl_description, t.ctgl_type, t.ctgl_Public AS ctgl_public, t.ctgl_Status AS ctgl_status, " &
            "t.ctgl_Defa AS ctgl_defa, t.ctgl_created_u_id, u.u_login AS ctgl_created_by, t.ctgl_created_at, t.ctgl_updated_at FROM ConvertTemplatesSettings t " &
            "LEFT JOIN sys_Users u ON u.u_id = t.ctgl_created_u_id WHERE ((@st = 0 AND t.ctgl_Status = 0) OR (@st <> 0 AND t.ctgl_Status <> 0)) " &
            "AND (t.ctgl_created_u_id = @u OR (@pub = 1 AND (t.ctgl_Public = 2 OR (t.ctgl_Public = 1 AND " &
            "u.u_cy_id = (SELECT me.u_cy_id FROM sys_Users me WHERE me.u_id = @u))))) ORDER BY t.ctgl_name",
            "@st", b.Value(Of Integer)("mStatus"), "@u", b.Value(Of Integer)("m_u_id"), "@pub", b.Value(Of Integer)("m_ctgl_public")))
    End Function

    ''' <summary>
    ''' Inserts or updates a template; a default one (ctgl_defa) takes the default from the author's
    ''' other templates of its type. Answers an action result whose Result is the template's id and name.
    ''' </summary>
    Private Function Save(r As ApiRequest, addNew As Boolean) As String
        Dim b = JObject.Parse(r.Body)
        Dim img = b.Value(Of String)("ctgl_image")
        Dim args As Object() = {"@name", b.Value(Of String)("ctgl_name"), "@descr", b.Value(Of String)("ctgl_description"), "@type", b.Value(Of Integer)("ctgl_type"),
            "@settings", b.Value(Of String)("ctgl_settings"), "@image", If(String.IsNullOrEmpty(img), Nothing, Convert.FromBase64String(img)),
            "@pub", b.Value(Of Integer)("ctgl_public"), "@st", b.Value(Of Integer)("ctgl_status"), "@defa", b.Value(Of Integer)("ctgl_defa"),
            "@cu", b.Value(Of Integer)("ctgl_created_u_id"), "@uu", b.Value(Of Integer)("ctgl_updated_u_id"), "@now", Stamp(), "@id", b.Value(Of Integer)("ctgl_ID")}
        Dim id As Long
        If addNew Then
            Exec(r.Db, "INSERT INTO ConvertTemplatesSettings (ctgl_name, ctgl_description, ctgl_type, ctgl_settings, ctgl_image, ctgl_Public, ctgl_Status, ctgl_Defa, " &
                 "ctgl_created_u_id, ctgl_created_at, ctgl_updated_u_id, ctgl_updated_at) VALUES (@name, @descr, @type, @settings, @image, @pub, @st, @defa, @cu, @now, @uu, @now)", args)
            id = CLng(Query(r.Db, "SELECT last_insert_rowid()").Rows(0)(0))
        Else
            If Exec(r.Db, "UPDATE ConvertTemplatesSettings SET ctgl_name = @name, ctgl_description = @descr, ctgl_type = @type, ctgl_settings = @settings, " &
                    "ctgl_image = COALESCE(@image, ctgl_image), ctgl_Public = @pub, ctgl_Status = @st, ctgl_Defa = @defa, ctgl_updated_u_id = @uu, ctgl_updated_at = @now WHERE ctgl_ID = @id", args) = 0 Then
                Return JsonConvert.SerializeObject(New With {.hasError = True, .ErrorNr = -1, .ErrorMessage = "No template " & b.Value(Of Integer)("ctgl_ID"), .Result = CObj(Nothing)})
            End If
            id = b.Value(Of Integer)("ctgl_ID")
        End If
        If b.Value(Of Integer)("ctgl_defa") <> 0 Then OnlyDefault(r, id)
        Return JsonConvert.SerializeObject(New With {.hasError = False, .ErrorNr = 0, .ErrorMessage = "", .Result = New With {.ctgl_ID = id}})
    End Function

    ''' <summary>The template is the only default among its author's templates of its type.</summary>
    Private Sub OnlyDefault(r As ApiRequest, id As Long)
        Exec(r.Db, "UPDATE ConvertTemplatesSettings SET ctgl_Defa = 0 WHERE ctgl_ID <> @id AND ctgl_Defa <> 0 AND ctgl_type = (SELECT ctgl_type FROM ConvertTemplatesSettings WHERE ctgl_ID = @id) " &
             "AND ctgl_created_u_id = (SELECT ctgl_created_u_id FROM ConvertTemplatesSettings WHERE ctgl_ID = @id)", "@id", id)
    End Sub

    ''' <summary>Sets one flag of one template; answers the template's row.</summary>
    Private Function UpdateField(r As ApiRequest) As String
        Dim b = JObject.Parse(r.Body)
        Dim field = SettableFields.FirstOrDefault(Function(f) f.Equals(b.Value(Of String)("mField"), StringComparison.OrdinalIgnoreCase))
        If field Is Nothing OrElse Not "ctgl_ID".Equals(b.Value(Of String)("mFieldID"), StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("not a field that can be set")
        Dim id = b.Value(Of Long)("mID")
        Exec(r.Db, $"UPDATE ConvertTemplatesSettings SET [{field}] = @v, ctgl_updated_at = @now WHERE ctgl_ID = @id", "@v", b.Value(Of Integer)("mValue"), "@now", Stamp(), "@id", id)
        If field = "ctgl_Defa" AndAlso b.Value(Of Integer)("mValue") <> 0 Then OnlyDefault(r, id)
        Return DataSetReply(Query(r.Db, "SELECT ctgl_ID, ctgl_name, ctgl_Defa AS ctgl_defa, ctgl_Status AS ctgl_status, ctgl_Public AS ctgl_public FROM ConvertTemplatesSettings WHERE ctgl_ID = @id", "@id", id))
    End Function

    ''' <summary>The templates named mParams (any case): id and author.</summary>
    Private Function CheckName(r As ApiRequest) As String
        Return DataSetReply(Query(r.Db, "SELECT ctgl_ID AS ctgl_id, ctgl_name, ctgl_created_u_id, ctgl_type FROM ConvertTemplatesSettings WHERE lower(ctgl_name) = lower(@n)", "@n", r.Value("mParams")))
    End Function

End Module
