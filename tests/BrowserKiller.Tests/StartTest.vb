''' <summary>
''' Job 1: the start opens FrmMain with every control restored from My.Settings.
''' </summary>
Public Class StartTest
    Inherits FormTest

    <Fact>
    Public Sub Start_RestoresGridAndVersion()
        Settings.Timer_Firefox = "1 分"
        Settings.Timer_Opera = "7 分"
        Settings.Target_Safari = False

        Dim frm = OpenForm()

        Assert.Equal(6, frm.DgvList.Rows.Count)
        For intRow As Integer = 0 To 5
            Assert.Equal(frm.strProgramTitle(intRow), frm.DgvList.Rows(intRow).Cells(1).Value)
        Next
        Assert.Equal({"Internet Explorer", "Google Chrome", "Firefox", "Safari", "Opera Internet Browser", "Microsoft Edge"}, frm.strProgramTitle)
        Assert.Equal(17, frm.colTimer.Items.Count)
        Assert.Equal("1 分", frm.DgvList.Rows(2).Cells(2).Value)
        Assert.Equal("15 分", frm.DgvList.Rows(4).Cells(2).Value)
        Assert.Equal("15 分", Settings.Timer_Opera)
        Assert.Equal(False, frm.DgvList.Rows(3).Cells(0).Value)
        Assert.False(frm.chkShowSafari.Checked)
        Assert.Matches("^Ver \d+\.\d+\.\d+\.\d+$", frm.lblVer.Text)
        Assert.True(frm.rdoNormalExit.Checked)
        Assert.True(frm.chkBalloon.Checked)
    End Sub

End Class
