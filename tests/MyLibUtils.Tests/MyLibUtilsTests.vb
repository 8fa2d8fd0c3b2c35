Imports Xunit
Imports MyLibUtils.MyWaitDialog

Public Class MyLibUtilsTests

    <Fact>
    Public Sub MyMsgBox_wrapper_returns_the_default_button_on_timeout()
        ' The test expects the call to come back by itself with Cancel, the second button of the
        ' OK/Cancel pair, chosen as default by DefaultButton2.
        Assert.Equal(MsgBoxResult.Cancel, Global.MyLibUtils.MyMsgBox.MyMsgBox("Continue?", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, "Test", 300))
    End Sub

    <Fact>
    Public Sub CreateWaitDialog_reuses_the_open_dialog_and_CloseWaitDialog_drops_it()
        CreateWaitDialog("working...", "Read file")
        Dim first = dlg
        ' This call passes only a caption, so the title from the first call must stay and dlg must
        ' still hold the same dialog object.
        CreateWaitDialog("Setup columns")
        Assert.Same(first, dlg)
        Assert.Equal("Setup columns", dlg.Caption)
        Assert.Equal("Read file", dlg.Title)
        ' CloseWaitDialog has to dispose the dialog and also clear dlg, so that the next
        ' CreateWaitDialog builds a fresh one.
        CloseWaitDialog()
        Assert.Null(dlg)
        Assert.True(first.IsDisposed)
    End Sub

    <Fact>
    Public Sub CheckCUI_Format_accepts_the_right_Romanian_check_digit_only()
        Dim v As New Global.MyLibUtils.MyVAT.clsVerifyVAT
        ' The two codes differ only in their last digit and exactly one passes, so the last digit
        ' is checked against the others. A code with more digits fails as well.
        Assert.True(v.CheckCUI_Format("RO12345674"))
        Assert.False(v.CheckCUI_Format("RO12345675"))
        Assert.False(v.CheckCUI_Format("RO12345678901"))
    End Sub

End Class
