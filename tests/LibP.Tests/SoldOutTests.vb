Imports System.Data.SqlClient
Imports LibEnms
Imports Xunit

''' <summary>
''' 001's sold-out limits as examples/LibEnms.Example hosts them: a LibP session on the SQL stand-in
''' (scripts/standins.sh) and the seeded channel-day of db/mytspdatabase/seed/soldout.sql.
''' </summary>
Public Class SoldOutTests
    ''' <summary>
    ''' Host and port in SQL Server's "host,port" form. The direct connection in SetSoldOutPercent
    ''' and every session's Server both use it, so they reach the same database.
    ''' </summary>
    Private Const Server As String = "127.0.0.1,14330"
    Private Const DemoChannel As String = "90"
    ''' <summary>
    ''' The day is held as Ticks because GetTLfrmBr takes its start and end in that form. Adding
    ''' TimeSpan.TicksPerDay gives the following day.
    ''' </summary>
    Private Shared ReadOnly DemoDay As Long = New Date(2026, 1, 15).Ticks

    ''' <summary>
    ''' Runs the action and closes every modal box it opens (GetU's error box among them); returns the
    ''' texts of the plain message boxes (MsgBox), which Mono draws from a private field.
    ''' </summary>
    Private Shared Function CloseBoxes(ByVal action As Action) As List(Of String)
        ' Filled from the timer's Tick handler. The handler runs on this thread while a modal box
        ' opened by the action pumps messages.
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Modal Then Continue For
                                       ' On Mono only message boxes carry msgbox_text. For any
                                       ' other modal form the lookup returns Nothing, and the form
                                       ' is closed without a text being recorded.
                                       Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       If text IsNot Nothing Then texts.Add(CStr(text.GetValue(f)))
                                       f.Close()
                                   Next
                               End Sub
            ' Started before the action, so a box opened inside it is found on a later tick, about
            ' 200 ms apart.
            t.Start()
            action()
        End Using
        Return texts
    End Function

    Private Shared Sub SetSoldOutPercent(ByVal value As String)
        ' Connects directly rather than through a session, so the row changes before
        ' clsSoldoutSettings reads it. If no row matches the filter, the UPDATE changes nothing
        ' and raises no error.
        Using cn As New SqlConnection(String.Format("Data Source={0};Initial Catalog=mytspdatabase;User ID=sa;Password=sa", Server)),
              cmd As New SqlCommand("UPDATE sys_LayoutSettings SET valoare = @v WHERE aria = 'SoldOutPercent' AND setare = 'SoldOutPercent' AND [user] = ''", cn)
            cmd.Parameters.AddWithValue("@v", value)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function NewSession() As LibP.CUser
        Dim u As New LibP.CUser("LibP.Tests", False)
        u.Server = Server
        u.defdb = "mytspdatabase"
        ' Any box that CheckConnection opens is closed, so it cannot block the test while the
        ' connection is checked.
        CloseBoxes(Sub() Assert.True(u.CheckConnection()))
        Return u
    End Function

    <Fact>
    Public Sub clsSoldoutSettings_gives_the_band_limits_of_the_seeded_channel_day()
        Dim u = NewSession()
        Dim so As clsSoldoutSettings = Nothing
        ' The Finally puts back 20 even if construction throws, so later readers of the setting
        ' see that value again.
        SetSoldOutPercent("25")
        Try
            CloseBoxes(Sub() so = New clsSoldoutSettings(u))
        Finally
            SetSoldOutPercent("20")
        End Try
        ' The stored text "25" comes back as the fraction 0.25.
        Assert.Equal(0.25D, so.mTL_percent)
        Assert.Equal(270000L, so.mTL1_TL)
        Assert.Equal(135000L, so.mTL2_TL)
        ' The same day is passed as start and end, with each band's hours as the window. The two
        ' bands give different totals, 12000 and 13500.
        Assert.Equal(12000L, so.GetTLfrmBr(u, DemoChannel, DemoDay, DemoDay, so.mTL1_start, so.mTL1_end))
        Assert.Equal(13500L, so.GetTLfrmBr(u, DemoChannel, DemoDay, DemoDay, so.mTL2_start, so.mTL2_end))
        ' The following day has no seeded breaks, so the total is 0 rather than an exception.
        Assert.Equal(0L, so.GetTLfrmBr(u, DemoChannel, DemoDay + TimeSpan.TicksPerDay, DemoDay + TimeSpan.TicksPerDay, so.mTL1_start, so.mTL1_end))
        ' Each row of the first table is one break: its dpb_cod and the band it falls in. Both
        ' assertions below depend on the row order.
        Dim breaks = so.GetTLfrmBrBreaks(u, DemoChannel, DemoDay, DemoDay, so.mTL1_start, so.mTL1_end, so.mTL2_start, so.mTL2_end).Tables(0)
        Assert.Equal({"B0700", "B1200", "B1730", "B1900", "B2100"}, breaks.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("dpb_cod"))).ToArray())
        ' The first three breaks fall in band 1 and the last two in band 2, matching the two band
        ' windows passed in.
        Assert.Equal({1, 1, 1, 2, 2}, breaks.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("timeband"))).ToArray())
    End Sub

    <Fact>
    Public Sub clsSoldoutSettings_keeps_the_connection_string_out_of_its_box_when_the_server_is_down()
        Dim u As New LibP.CUser("LibP.Tests", False)
        u.Server = "127.0.0.1,1" ' nothing listens there
        u.defdb = "mytspdatabase"
        ' A one-second timeout keeps the failing connection attempts short.
        u.ConnectionTimeout = 1
        CloseBoxes(Sub() Assert.False(u.CheckConnection()))
        Dim so As clsSoldoutSettings = Nothing
        ' Without a server, construction still completes. mTL_percent falls back to 0.2, and the
        ' boxes it opens are closed and their texts kept.
        Dim texts = CloseBoxes(Sub() so = New clsSoldoutSettings(u))
        Assert.Equal(0.2D, so.mTL_percent)
        ' The whole text is compared and exactly one box is expected, so any extra text in the
        ' box, such as the connection details, fails the test.
        Assert.Equal({"The layout setting could not be read."}, texts.ToArray())
    End Sub

End Class
