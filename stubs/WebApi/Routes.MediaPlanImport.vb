' Stand-in for the MyTSp web API (continued): the two routes only the media-plan import calls (003
' forMediaPlan MediaPlan_Insert_items_API and MediaPlan_Items_DeleteOrMarkAsDeleted_API); the plan,
' channel, update-info, action and view routes it also calls are those of Routes.MediaPlans.vb.
Imports Newtonsoft.Json.Linq

Public Module RoutesMediaPlanImport

    Public Sub Register()
        Add("POST", "MediaPlan/InsertItems", AddressOf ItemsInsert)
        Add("POST", "MediaPlan/Items/DeleteOrMarkAsDeleted", AddressOf ItemsDeleteOrMarkAsDeleted)
    End Sub

    ''' <summary>Saves the items (each as MediaPlan/InsertItem does) in one transaction; answers each item's row with its id and status "ok".</summary>
    Private Function ItemsInsert(r As ApiRequest) As String
        Dim result As New JArray
        Using tx = r.Db.BeginTransaction()
            For Each it As JObject In CType(JObject.Parse(r.Body)("items"), JArray)
                Dim id = MediaPlanRoutes.InsertItem(New ApiRequest With {.Db = r.Db, .Body = it.ToString(Newtonsoft.Json.Formatting.None)})
                result.Add(New JObject From {{"id", CLng(id)}, {"rowID", it("rowID")}, {"status", "ok"}})
            Next
            tx.Commit()
        End Using
        Return New JObject From {{"items", result}}.ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ''' <summary>
    ''' A replace: a channel entry's spots from fromDate on go (those not imported are deleted, the
    ''' imported ones marked deleted); answers how many.
    ''' </summary>
    Private Function ItemsDeleteOrMarkAsDeleted(r As ApiRequest) As String
        Dim b = JObject.Parse(r.Body)
        Return NumberReply(MediaPlanRoutes.TakeOut(r.Db, b.Value(Of Long)("mpc_id"), "date(mp_date) >= date(@from)", b.Value(Of String)("user_email"),
                                                   "@from", b.Value(Of DateTime)("fromDate").ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)))
    End Function

End Module
