' Shows an error dialog with a short message and a detail text that starts hidden, and can close
' itself after a timeout. The Details button enlarges the form and reveals the detail text. The
' Save button writes that detail text to a file the user picks, under a timestamp header.
Imports System.IO

Public Class MyFrm_Error
    ''' <summary>
    ''' The expanded form height and the Exit button position that apply once details are shown.
    ''' </summary>
    Private hExpanded As Integer = 413, xExit As Integer = 248, yExit As Integer = 375
    Public Sub New(ByVal mMes1 As String, ByVal mMes2 As String, Optional Timeout As Integer = 0)

        Me.AutoScaleMode = AutoScaleMode.Dpi

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.AutoScaleMode = AutoScaleMode.Dpi 'Visualizza corretta su monitor High Res

        txtMes1.EditValue = mMes1
        txtMes2.EditValue = mMes2

        Me.TopMost = True

        ' Interval is in milliseconds, so zero or a negative value leaves the timer off and the
        ' form stays open.
        If Timeout > 0 Then
            Timer1.Interval = Timeout
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The current tick count gives a fresh default name for each save.
        Dim FileName As String = "err" + Now.Ticks.ToString() + ".txt"
        Dim mTXT As String
        Dim f As FileInfo

        SaveFileDialog1.FileName = FileName

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            f = New FileInfo(SaveFileDialog1.FileName)

            ' The file holds the header, a blank line, then only the detail text, without the
            ' short message.
            mTXT = ("Error saved on " & Now.ToShortDateString() & " - " & Now.ToLongTimeString() & Chr(13) & Chr(10) & Chr(13) & Chr(10)) + txtMes2.EditValue

            ' CreateText overwrites a file that already exists.
            Using sw As StreamWriter = f.CreateText()
                sw.Write(mTXT)
                sw.Flush()
                sw.Close()
            End Using
        End If
    End Sub


    Private Sub cmdDetails_Click(sender As Object, e As EventArgs) Handles cmdDetails.Click
        cmdExit.Location = New Point(xExit, yExit)
        ' The button hides itself, so the form is expanded only once.
        cmdDetails.Visible = False
        Me.Height = hExpanded
        txtMes2.Visible = True
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The first tick closes the form, so the timeout fires once.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
End Class
