Imports System.Configuration
Imports System.Data.SqlClient
Imports MyTSpLibObj

''' <summary>
''' The host's part for 004_MyTSpLibObj: a MyTSpLibP session on the database of the settings, then
''' one form with the multi-select drop-down (ucDropDownSelect, channels), the data-set viewer
''' (frmViewDataset), the spot special types (moduleSpotSpecialTypes) and the countdown bar
''' (ucTimerProgressBar).
''' </summary>
Module Program
    ''' <summary>
    ''' Only the session object and its connection string are set up here; no login call is made. If
    ''' the config file has no "mytspdatabase" entry, the indexer gives Nothing and reading
    ''' ConnectionString throws NullReferenceException.
    ''' </summary>
    Public Function NewSession() As MyTSpLibP.CUser
        Dim oUser As New MyTSpLibP.CUser("MyTSpLibObj.Example")
        oUser.mConnectString = ConfigurationManager.ConnectionStrings("mytspdatabase").ConnectionString
        Return oUser
    End Function

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        ' The session is built before the form and handed to its constructor, which passes it on
        ' to the drop-down and keeps it for the data-set button.
        Application.Run(New frmLibObj(NewSession()))
    End Sub
End Module

Public Class frmLibObj
    Inherits Form

    Private ReadOnly oUser As MyTSpLibP.CUser
    Friend WithEvents UcDropDownSelect1 As New ucDropDownSelect With {.Width = 420}
    Friend lblChannels As New Label With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
    Friend WithEvents cmdViewDataset As New Button With {.Text = "View data set...", .AutoSize = True}
    ''' <summary>
    ''' The countdown length is limited to 1 to 3600 seconds and starts at 30.
    ''' </summary>
    Friend numSeconds As New NumericUpDown With {.Minimum = 1, .Maximum = 3600, .Value = 30, .Width = 60}
    Friend WithEvents cmdCountdown As New Button With {.Text = "Start countdown", .AutoSize = True}
    Friend UcTimerProgressBar1 As New ucTimerProgressBar With {.Width = 420}

    Public Sub New(ByVal _oUser As MyTSpLibP.CUser)
        oUser = _oUser
        Text = "MyTSpLibObj example"
        Size = New Size(760, 420)
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(6)}
        panel.Controls.AddRange(New Control() {New Label With {.Text = "Channels:", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}, UcDropDownSelect1, lblChannels,
                                               cmdViewDataset, New Label With {.Text = "Seconds:", .AutoSize = True, .Padding = New Padding(12, 6, 0, 0)}, numSeconds, cmdCountdown, UcTimerProgressBar1})
        ' The two flow breaks lay the controls out in three lines: the channel picker and its
        ' label, then the data-set button with the countdown controls, then the progress bar
        ' alone.
        panel.SetFlowBreak(lblChannels, True)
        panel.SetFlowBreak(cmdCountdown, True)
        Controls.Add(panel)
        ' The drop-down gets its procedure, extra-column settings and session before Populate,
        ' which is called last. The same stored procedure feeds the Channels table in
        ' cmdViewDataset_Click.
        UcDropDownSelect1.Procedure = "prcChannels_ForSelect"
        UcDropDownSelect1.fcolExtra = "fExtra"
        UcDropDownSelect1.fcolExtraCaption = "Media"
        UcDropDownSelect1.fcolExtraVisible = True
        UcDropDownSelect1.SetUser(oUser)
        UcDropDownSelect1.Populate()
    End Sub

    Private Sub UcDropDownSelect1_OnEditValueChanged() Handles UcDropDownSelect1.OnEditValueChanged
        ' The label joins propValue1 of each selected item with commas. Cast throws
        ' InvalidCastException if any selected item is not a clsObject4prop.
        lblChannels.Text = String.Join(", ", UcDropDownSelect1.GetSelectedItems().Cast(Of MyTSpLibP.clsObject4prop).Select(Function(o) o.propValue1))
    End Sub

    ''' <summary>The spot special types and the channels of the database, in the data-set viewer.</summary>
    Private Sub cmdViewDataset_Click(sender As Object, e As EventArgs) Handles cmdViewDataset.Click
        Dim ds As New DataSet
        Dim types As DataTable = moduleSpotSpecialTypes.SpotSpecialTypesDataTable()
        ' The table is renamed before it is added, and the viewer receives both tables under their
        ' names.
        types.TableName = "Spot special types"
        ds.Tables.Add(types)
        ' Fill opens the closed connection itself and closes it again afterwards. The Using block
        ' then disposes the adapter and the connection.
        Using cn As New SqlConnection(oUser.mConnectString), da As New SqlDataAdapter("prcChannels_ForSelect", cn)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.AddWithValue("@Status", 0)
            ' The procedure's first result set becomes the "Channels" table. Any further result
            ' sets are added as Channels1, Channels2 and so on.
            da.Fill(ds, "Channels")
        End Using
        Using f As New frmViewDataset(ds)
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdCountdown_Click(sender As Object, e As EventArgs) Handles cmdCountdown.Click
        ' Start receives an absolute end time, not a duration. For example, 30 seconds chosen at
        ' 10:00:00 gives 10:00:30.
        UcTimerProgressBar1.Start(Now.AddSeconds(CDbl(numSeconds.Value)))
    End Sub
End Class
