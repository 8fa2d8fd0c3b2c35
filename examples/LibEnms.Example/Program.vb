Imports System.Configuration
Imports LibEnms
Imports LibEnms.Utils

''' <summary>
''' The host's part for 001_LibEnms: a LibP session on the database of the settings, then one form
''' that shows the sold-out time limits of a channel-day (clsSoldoutSettings) and the captions of the
''' coefficient codes (CoeffCorrespondenceModule).
''' </summary>
Module Program
    ''' <summary>A LibP session connected to the database that App.config names.</summary>
    Public Function NewSession() As LibP.CUser
        Dim oUser As New LibP.CUser("LibEnms.Example", False)
        ' The server and database names come from App.config appSettings.
        oUser.Server = ConfigurationManager.AppSettings("Server")
        oUser.defdb = ConfigurationManager.AppSettings("Database")
        ' Checks the connection before handing the session to the form.
        oUser.CheckConnection()
        Return oUser
    End Function

    ''' <summary>
    ''' Windows Forms requires the UI thread to run in a single-threaded apartment.
    ''' </summary>
    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmSoldOut(NewSession()))
    End Sub
End Module

Public Class frmSoldOut
    Inherits Form

    Private ReadOnly oUser As LibP.CUser
    Friend txtChannel As New TextBox With {.Text = "90", .Width = 60}
    Friend dtDay As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Value = New Date(2026, 1, 15), .Width = 110}
    Friend WithEvents cmdShow As New Button With {.Text = "Show limits", .AutoSize = True}
    Friend lblLimits As New Label With {.AutoSize = True}
    Friend gridBreaks As New DataGridView With {.ReadOnly = True, .AllowUserToAddRows = False, .Dock = DockStyle.Fill, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Friend lstCoeff As New ListBox With {.Dock = DockStyle.Right, .Width = 180}

    Public Sub New(ByVal _oUser As LibP.CUser)
        oUser = _oUser
        Text = "LibEnms example: sold-out limits"
        Size = New Size(760, 480)
        Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 64, .Padding = New Padding(4)}
        top.Controls.AddRange(New Control() {New Label With {.Text = "Channel ID:", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}, txtChannel,
                                             New Label With {.Text = "Day:", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}, dtDay, cmdShow, lblLimits})
        ' The flow break after the button moves lblLimits onto its own row inside the
        ' 64-pixel-high panel.
        top.SetFlowBreak(cmdShow, True)
        ' Docking is laid out in reverse order of adding, so top takes the upper edge first,
        ' lstCoeff the right edge next, and the Fill grid gets what is left.
        Controls.Add(gridBreaks)
        Controls.Add(lstCoeff)
        Controls.Add(top)
        ' Lists one line per coefficient code: the key followed by its caption.
        For Each kv In CoeffCorrespondenceModule.CoeffCorrespondence_Dictionary()
            lstCoeff.Items.Add(String.Format("{0}: {1}", kv.Key, CoeffCorrespondenceModule.CoeffCorrespondence_GetCaption(kv.Key)))
        Next
    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        Dim so As New clsSoldoutSettings(oUser)
        ' The day's midnight ticks are passed as both the start and the end of the range.
        Dim mDay As Long = dtDay.Value.Date.Ticks
        ' The same call is made once per time band, each with that band's start and end from the
        ' settings object.
        Dim tl1 As Long = so.GetTLfrmBr(oUser, txtChannel.Text, mDay, mDay, so.mTL1_start, so.mTL1_end)
        Dim tl2 As Long = so.GetTLfrmBr(oUser, txtChannel.Text, mDay, mDay, so.mTL2_start, so.mTL2_end)
        ' mTL_percent is a fraction shown as a percentage, so 0.85 appears as "85%".
        lblLimits.Text = String.Format("Sold-out share {0:0.##}%. Band {1}-{2} h: limit {3} frames, breaks' limits {4}. Band {5}-{6} h: limit {7} frames, breaks' limits {8}.",
                                       so.mTL_percent * 100, so.mTL1_startH, so.mTL1_endH, so.mTL1_TL, tl1, so.mTL2_startH, so.mTL2_endH, so.mTL2_TL, tl2)
        Dim ds As DataSet = so.GetTLfrmBrBreaks(oUser, txtChannel.Text, mDay, mDay, so.mTL1_start, so.mTL1_end, so.mTL2_start, so.mTL2_end)
        ' Clears the grid when nothing comes back.
        gridBreaks.DataSource = If(ds Is Nothing OrElse ds.Tables.Count = 0, Nothing, ds.Tables(0))
    End Sub
End Class
