Imports Xunit

Public Class LibMsgTests

    <Fact>
    Public Sub Message_box_closes_on_its_timeout_with_its_default_button()
        ' With no click, the box closes after the timeout given as the last argument and answers
        ' with its default button. For YesNoCancel, DefaultButton2 is No.
        Dim r = New Global.LibMsg.MyMsgBox().MsgBox("Send it now?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, "Test", 300)
        Assert.Equal(MsgBoxResult.No, r)
    End Sub

    <Fact>
    Public Sub Message_box_closed_by_its_title_bar_answers_Cancel()
        ' Closes the dialog as the title-bar close box does, once it is open.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   If TypeOf frm Is Global.LibMsg.MyFrm_MsgBox Then
                                       ' Stops the timer before closing, so a later tick cannot
                                       ' close a second box.
                                       t.Stop()
                                       frm.Close()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim r = New Global.LibMsg.MyMsgBox().MsgBox("Delete the schedule?", MsgBoxStyle.OkCancel, "Test")
        t.Stop()
        ' Closing the form from outside, as the title-bar close box does, must give Cancel.
        Assert.Equal(MsgBoxResult.Cancel, r)
    End Sub

    <Fact>
    Public Sub Error_box_saves_its_details_after_a_time_stamp_line()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "libmsg-" & Guid.NewGuid().ToString("N"))).FullName
        Using f As New Global.LibMsg.MyFrm_Error("Connection failed", "ErrSource: test")
            ' Saves into a fresh temp folder, so the file name the dialog returns belongs to this
            ' test alone.
            Dim dlg = DirectCast(Friendly(f, "SaveFileDialog1"), SaveFileDialog)
            dlg.InitialDirectory = dir
            f.Show()
            ' Answers the save dialog with its Save button once it is open.
            Dim t As New Timer With {.Interval = 500}
            ' Presses Save on the first other open form whose controls hold a Save button, then
            ' stops, so it clicks only once.
            AddHandler t.Tick, Sub()
                                   For Each frm As Form In Application.OpenForms
                                       Dim b = FindButton(frm, "Save")
                                       If b IsNot Nothing AndAlso frm IsNot f Then
                                           t.Stop()
                                           b.PerformClick()
                                           Return
                                       End If
                                   Next
                               End Sub
            t.Start()
            ' The form's save button opens the save dialog. The timer above answers it, and this
            ' call returns once the file is written.
            DirectCast(Friendly(f, "cmdSave"), Button).PerformClick()
            t.Stop()
            Dim text = IO.File.ReadAllText(dlg.FileName)
            Assert.StartsWith("Error saved on ", text)
            ' The file starts with a time-stamp line and ends with the details after one blank
            ' line.
            Assert.EndsWith(vbCrLf & vbCrLf & "ErrSource: test", text)
        End Using
    End Sub

    ''' <summary>A designer field of a form (they are Friend).</summary>
    Private Shared Function Friendly(ByVal f As Form, ByVal name As String) As Object
        ' Reads the named designer member by reflection, as a non-public instance property.
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>
    ''' Searches the control tree depth first and returns the first button whose text, with &amp;
    ''' removed, matches. Without the removal, "&amp;Save" would not match "Save". It returns
    ''' Nothing when no button matches.
    ''' </summary>
    Private Shared Function FindButton(ByVal c As Control, ByVal text As String) As Button
        For Each ch As Control In c.Controls
            If TypeOf ch Is Button AndAlso ch.Text.Replace("&", "") = text Then Return DirectCast(ch, Button)
            Dim b = FindButton(ch, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Wait_dialog_B_opens_with_its_caption_and_takes_a_new_one()
        Using d As New Global.LibMsg.Utils.WaitDialogFormB("Reading the file")
            ' The dialog is already visible once the constructor returns.
            Assert.True(d.Visible)
            Assert.Equal("Reading the file", d.Caption)
            d.Caption = "Saving"
            Assert.Equal("Saving", d.Caption)
        End Using
    End Sub

    <Fact>
    Public Sub Time_span_text_has_hours_minutes_and_seconds_and_rounds_short_spans_up()
        ' 90 minutes shows all three parts, including 0s. 2.4 seconds shows seconds only, rounded
        ' up to 3s.
        Assert.Equal("1h30m0s", Global.LibMsg.Utils.WaitDialogFormB.clsTimeSpanFormat.FormatTimeSpan(TimeSpan.FromMinutes(90)).mTimeSpanFormated)
        Assert.Equal("3s", Global.LibMsg.Utils.WaitDialogFormB.clsTimeSpanFormat.FormatTimeSpan(TimeSpan.FromMilliseconds(2400)).mTimeSpanFormated)
    End Sub

End Class
