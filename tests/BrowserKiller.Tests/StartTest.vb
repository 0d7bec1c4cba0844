''' <summary>
''' Job 1: the program's start opens FrmMain with every control restored from My.Settings.
''' </summary>
Public Class StartTest
    Inherits FormTest

    <Fact>
    Public Sub Start_OpensMainFormRestoredFromSettings()
        ' The changed settings go in before RunProgram saves them for the program's start.
        Settings.Timer_Firefox = "1 分"
        Settings.Timer_Opera = "7 分"
        Settings.Target_Safari = False
        Settings.Exit_Mode = False
        Settings.Balloon_Regular1 = 9
        Dim frmShown As Global.BrowserKiller.FrmMain = Nothing
        Dim strRows() As String = Nothing
        Dim strTabs() As String = Nothing

        RunProgram(Function(frm)
                       frmShown = frm
                       ' Each row is joined as check, name, timer and an empty status cell.
                       strRows = frm.DgvList.Rows.Cast(Of DataGridViewRow).Select(
                           Function(dgr) String.Join(" ", dgr.Cells.Cast(Of DataGridViewCell).Select(Function(dgc) dgc.Value))).ToArray
                       strTabs = frm.tabMain.TabPages.Cast(Of TabPage).Select(Function(tab) tab.Text).ToArray
                       frm.Close()
                       Return True
                   End Function)

        ' Unchanged rows show the default 15 分, and Safari's row is unchecked because
        ' Target_Safari is False.
        Assert.Equal({"True Internet Explorer 15 分 ", "True Google Chrome 15 分 ", "True Firefox 1 分 ",
                      "False Safari 15 分 ", "True Opera Internet Browser 15 分 ", "True Microsoft Edge 15 分 "}, strRows)
        Assert.Equal("ブラウザキラー", frmShown.Text)
        Assert.Matches("^Ver \d+\.\d+\.\d+\.\d+$", frmShown.lblVer.Text)
        ' colTimer offers 17 timer choices.
        Assert.Equal(17, frmShown.colTimer.Items.Count)
        Assert.Equal({"ブラウザ監視", "使用時間", "設定変更"}, strTabs)
        ' Exit_Mode False selects rdoCrashExit, and the unchecked Safari also leaves chkShowSafari
        ' cleared.
        Assert.True(frmShown.rdoCrashExit.Checked)
        Assert.Equal(9D, frmShown.nmcRegular1.Value)
        Assert.False(frmShown.chkShowSafari.Checked)
        Assert.NotNull(frmShown.NotifyIcon1.Icon)
    End Sub

End Class
