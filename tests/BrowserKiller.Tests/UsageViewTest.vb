''' <summary>
''' Job 9: the usage view (使用時間 tab, 表示) by day, month and year.
''' </summary>
Public Class UsageViewTest
    Inherits FormTest

    ''' <summary>
    ''' The visible cells of each row, as the grid shows them.
    ''' </summary>
    Private Function Shown(ByVal dgvView As DataGridView) As String()
        ' FormattedValue gives the text as displayed, so dates come out in the grids' Japanese
        ' formats.
        Return dgvView.Rows.Cast(Of DataGridViewRow).Select(
            Function(dgr) String.Join(" ", dgr.Cells.Cast(Of DataGridViewCell).Where(
                Function(dgc) dgc.OwningColumn.Visible).Select(Function(dgc) dgc.FormattedValue.ToString))).ToArray
    End Function

    Private Function OpenUsageTab() As Global.BrowserKiller.FrmMain
        ' The lines for December 1 and 2 fall inside the picked range, and one on November 20
        ' falls outside it.
        WriteUsage("2026", "2026/12/01,Google Chrome,01:30:00", "2026/12/01,Firefox,00:45:10",
                   "2026/12/02,Google Chrome,00:45:10", "2026/11/20,Firefox,02:00:00")
        Dim frm = OpenForm()
        frm.tabMain.SelectedTab = frm.tabTime
        frm.dtpFrom.Value = New Date(2026, 12, 1)
        frm.dtpTo.Value = New Date(2026, 12, 15)
        Return frm
    End Function

    <Fact>
    Public Sub ShowTime_ByDayMonthYear_ShowsTickedBrowsersWithTime()
        Dim frm = OpenUsageTab()

        frm.btnShowTime.PerformClick()
        ' The day view lists only recorded lines, newest date first and, within a day, in sort-key
        ' order; November 20 is left out.
        Assert.Equal({"2026年12月02日 Google Chrome 00:45:10", "2026年12月01日 Google Chrome 01:30:00",
                      "2026年12月01日 Firefox 00:45:10"}, Shown(frm.dgvDay))

        frm.chkShowChrome.Checked = False
        frm.rdoSumMonth.Checked = True
        frm.btnShowTime.PerformClick()
        Assert.False(frm.dgvDay.Visible)
        ' The month view gives every ticked browser a row, zero where unused; Firefox has only its
        ' December 00:45:10.
        Assert.Equal({"2026年12月 Internet Explorer 00:00:00", "2026年12月 Firefox 00:45:10", "2026年12月 Safari 00:00:00",
                      "2026年12月 Opera Internet Browser 00:00:00", "2026年12月 Microsoft Edge 00:00:00"}, Shown(frm.dgvMonth))

        frm.chkShowIE.Checked = False
        frm.chkShowSafari.Checked = False
        frm.chkShowOpera.Checked = False
        frm.chkShowEdge.Checked = False
        frm.rdoSumYear.Checked = True
        frm.btnShowTime.PerformClick()
        ' The year view takes the whole year, so Firefox adds November's 02:00:00 to December's
        ' 00:45:10, giving 02:45:10.
        Assert.Equal({"2026年 Firefox 02:45:10"}, Shown(frm.dgvYear))
        Assert.Empty(lstMessages)
    End Sub

    <Fact>
    Public Sub ShowTime_NothingToShow_Tells()
        Dim frm = OpenUsageTab()

        ' October has no lines, which gives the first message.
        frm.dtpFrom.Value = New Date(2026, 10, 1)
        frm.dtpTo.Value = New Date(2026, 10, 31)
        frm.btnShowTime.PerformClick()
        frm.dtpTo.Value = New Date(2026, 12, 15)
        For Each chkShow In {frm.chkShowIE, frm.chkShowChrome, frm.chkShowFirefox, frm.chkShowSafari, frm.chkShowOpera, frm.chkShowEdge}
            chkShow.Checked = False
        Next
        ' With no browser ticked, the second message shows.
        frm.btnShowTime.PerformClick()
        IO.File.Delete(IO.Path.Combine(strUsageFolder, "BrowserKiller2026"))
        ' Without the file, the first message shows again.
        frm.btnShowTime.PerformClick()

        Assert.Equal({"該当期間の使用時間は記録されていません", "表示対象ブラウザを選択してください",
                      "該当期間の使用時間は記録されていません"}, lstMessages)
    End Sub

End Class
