Imports System.IO

''' <summary>
''' Jobs 3 to 8 and 11: monitoring through the form as a user runs it, with stand-in browsers.
''' </summary>
Public Class MonitoringTest
    Inherits FormTest

    ''' <summary>
    ''' Status and balloon text once a browser has been closed. Under a restart lockout the status
    ''' goes on with "(" and the time the lockout ends, which the RestartLimit test matches by
    ''' prefix.
    ''' </summary>
    Private Const FINISHED As String = "自動的に終了しました。"
    ''' <summary>
    ''' Status of a row whose timer is 監視のみ(終了しない): the browser is watched but never closed.
    ''' </summary>
    Private Const KEEP_MONITORING As String = "監視中です（ブラウザの終了は行いません）"
    ''' <summary>
    ''' Status and balloon text when closing failed and Settings.EndFailure is False, so a forced
    ''' kill was tried and monitoring goes on.
    ''' </summary>
    Private Const TRY_KILL As String = "ブラウザ終了に失敗したため、強制終了を試しました。"

    ''' <summary>
    ''' A stand-in browser that ignores SIGTERM, so CloseMainWindow never closes it.
    ''' </summary>
    Private Function StartRefusingChrome() As Process
        ' A copy of bash named chrome sets an empty handler for SIGTERM, so the signal is ignored,
        ' and then loops forever. Because StartBrowser keeps copies under browsers/bash, it does
        ' not clash with the sleep-based chrome.
        Return StartBrowser("chrome", "/bin/bash", "-c ""trap '' TERM; while :; do sleep 1; done""")
    End Function

    ''' <summary>
    ''' Grid rows follow a fixed order, as StartTest checks: 0 Internet Explorer, 1 Google Chrome, 2
    ''' Firefox, 3 Safari, 4 Opera, 5 Edge.
    ''' </summary>
    <Fact>
    Public Sub Monitor_TimersCloseWatchOrSkipEachRow()
        ' Settings go in before OpenForm, which saves them so that the form's Load restores them
        ' into the grid.
        Settings.Timer_Firefox = "1 分"
        Settings.Timer_Chrome = "監視のみ(終了しない)"
        Settings.Target_Opera = False
        Dim prcFirefox = StartBrowser("firefox")
        Dim prcChrome = StartBrowser("chrome")
        Dim prcOpera = StartBrowser("opera")
        Dim frm = OpenForm()
        Dim strCountdown As String = Nothing
        Dim strWatch As String = Nothing

        ' The callback runs on every 100 ms tick inside the monitoring loop. Its first branch
        ' waits until the loop has written both statuses, records them once, and then edits the
        ' grid while monitoring runs.
        Assert.True(Monitor(Function()
                                If strCountdown Is Nothing Then
                                    If Status(2) = "" OrElse Status(1) = "" Then Return False
                                    strCountdown = Status(2)
                                    strWatch = Status(1)
                                    ' A changed timer restarts the row; an unchecked row is skipped and cleared.
                                    frm.DgvList.Rows(2).Cells(2).Value = "すぐに終了"
                                    frm.DgvList.Rows(1).Cells(0).Value = False
                                End If
                                ' Done only when Firefox, re-timed to すぐに終了, has been closed and
                                ' the unchecked Chrome row has been emptied; Chrome itself keeps
                                ' running.
                                Return prcFirefox.HasExited AndAlso Status(2) = FINISHED AndAlso Status(1) = ""
                            End Function))

        Assert.Equal("1分後に自動的に終了します。", strCountdown)
        Assert.Equal(KEEP_MONITORING, strWatch)
        Assert.False(prcChrome.HasExited)
        Assert.False(prcOpera.HasExited)
        ' Opera's row stays blank because Target_Opera False leaves it unchecked from the start.
        Assert.Equal("", Status(4))
        ' There are exactly two balloons, in order: the 1-minute countdown and the close. The
        ' watch-only Chrome row and the switch to すぐに終了 add none.
        Assert.Equal({"Firefox 1分後に自動的に終了します。", "Firefox " & FINISHED}, lstBalloons)
    End Sub

    <Fact>
    Public Sub Monitor_ForcedModeCloses_NoRowCheckedEnds()
        ' Exit_Mode False is the forced close mode, restored into rdoCrashExit.
        Settings.Exit_Mode = False
        Settings.Timer_Firefox = "すぐに終了"
        Dim prcFirefox = StartBrowser("firefox")
        Dim frm = OpenForm()

        Assert.True(frm.rdoCrashExit.Checked)
        Assert.True(Monitor(Function() prcFirefox.HasExited AndAlso Status(2) = FINISHED))
        For Each dgrRow As DataGridViewRow In frm.DgvList.Rows
            dgrRow.Cells(0).Value = False
        Next
        ' With every row unchecked, monitoring stops on its own. Monitor's tick ends as soon as
        ' btnEnd is no longer enabled, so this call need not wait the full 20 s.
        Monitor(Function() False)

        ' This single message also shows that the forced close in the first run raised no message
        ' box.
        Assert.Equal({"監視対象が１件も選択されていないため、監視を終了しました。"}, lstMessages)
        Assert.True(frm.btnStart.Enabled)
    End Sub

    <Fact>
    Public Sub TrayMenu_StartsAndStopsMonitoring_WhileHiddenInTray()
        ' Show_Not_Taskbar makes a minimized window hide into the tray, which the wait below
        ' checks before the tray menu is used.
        Settings.Show_Not_Taskbar = True
        Dim frm = OpenForm()
        frm.WindowState = FormWindowState.Minimized
        Assert.True(WaitFor(Function() Not frm.Visible))
        Dim blnRunning As Boolean = False
        ' The start click below stays inside the monitoring loop until monitoring stops. So the
        ' running state is sampled, and 停止 clicked, from this timer's first tick.
        StartTimer(Function()
                       blnRunning = frm.btnEnd.Enabled AndAlso Not frm.btnStart.Enabled AndAlso
                           frm.NotifyIconMenuItemStop.Available AndAlso Not frm.NotifyIconMenuItemStart.Available
                       frm.NotifyIconMenuItemStop.PerformClick()
                       Return True
                   End Function)

        frm.NotifyIconMenuItemStart.PerformClick()

        ' The sampled state must show both buttons and both tray items switched. After the stop,
        ' everything returns to the idle state checked below.
        Assert.True(blnRunning)
        Assert.True(frm.btnStart.Enabled)
        Assert.Equal("  監視開始", frm.btnStart.Text)
        Assert.False(frm.btnEnd.Enabled)
        Assert.True(frm.NotifyIconMenuItemStart.Available)
        Assert.False(frm.NotifyIconMenuItemStop.Available)
        Assert.Equal("監視停止中 - ブラウザキラー", frm.NotifyIcon1.Text)
    End Sub

    ''' <summary>
    ''' The callback moves through stages. First it waits for Firefox to be closed after its
    ''' 1-minute countdown and starts it again. The second instance should then be closed at once
    ''' with the lockout text. Finally a third one is started 2 s after the 1-minute lockout and
    ''' should get an ordinary countdown.
    ''' </summary>
    <Fact>
    Public Sub RestartLimit_ClosesRestartUntilLockoutEnds()
        Settings.RestartLimit = True
        Settings.RestartLimit_Time = 1
        Settings.Timer_Firefox = "1 分"
        Dim prcFirst = StartBrowser("firefox")
        Dim frm = OpenForm()
        Dim prcAgain As Process = Nothing
        Dim prcLater As Process = Nothing
        Dim dteClosed As Date
        Dim strLockout As String = Nothing

        ' The 200 s limit covers about one minute of countdown, one minute of lockout, and a
        ' margin.
        Assert.True(Monitor(Function()
                                If prcAgain Is Nothing Then
                                    If prcFirst.HasExited AndAlso Status(2) = FINISHED Then
                                        dteClosed = Now
                                        prcAgain = StartBrowser("firefox")
                                    End If
                                ElseIf strLockout Is Nothing Then
                                    If prcAgain.HasExited AndAlso Status(2).StartsWith(FINISHED & "(") Then strLockout = Status(2)
                                ElseIf prcLater Is Nothing Then
                                    If Now > dteClosed.AddMinutes(1).AddSeconds(2) Then prcLater = StartBrowser("firefox")
                                Else
                                    Return Status(2) = "1分後に自動的に終了します。"
                                End If
                                Return False
                            End Function, 200))

        ' dteClosed is taken on the tick that sees the close, a little after the close itself, so
        ' the shown end minute may be one earlier. For example, closed at 10:00:59.5 and seen at
        ' 10:01:00.1: dteClosed plus 1 minute gives 10:02, the close plus 1 minute gives 10:01,
        ' and dteClosed plus 58 s still gives 10:01.
        Assert.Contains(strLockout, {FINISHED & "(" & dteClosed.AddMinutes(1).ToString("HH:mm") & "まで再起動できません。)",
                                     FINISHED & "(" & dteClosed.AddSeconds(58).ToString("HH:mm") & "まで再起動できません。)"})
        ' Started after the lockout, the third Firefox got a countdown and was not closed.
        Assert.False(prcLater.HasExited)
    End Sub

    <Fact>
    Public Sub CloseFailure_StopMonitoring_KeepsStatus()
        ' A browser that refuses to close, with the default EndFailure, makes the close fail and
        ' monitoring stop.
        Settings.Timer_Chrome = "すぐに終了"
        Dim prcChrome = StartRefusingChrome()
        Dim frm = OpenForm()

        ' The 90 s limit leaves the program time to give up on closing; Monitor returns earlier
        ' once btnEnd is disabled.
        Monitor(Function() False, 90)

        Assert.True(frm.btnStart.Enabled)
        ' The process survives because it ignores SIGTERM and no kill is tried in this mode.
        Assert.False(prcChrome.HasExited)
        Assert.Equal("ブラウザ終了に失敗したため、監視を中止しました。", Status(1))
        Assert.Contains("Google Chrome ブラウザ終了に失敗したため、監視を中止しました。", lstBalloons)
    End Sub

    <Fact>
    Public Sub CloseFailure_TryKill_TellsAndGoesOn_EvenIfOneHasExited()
        ' With EndFailure False, a failed close is followed by a forced kill and monitoring
        ' continues.
        Settings.EndFailure = False
        Settings.Timer_Chrome = "すぐに終了"
        Dim prcStaying = StartRefusingChrome()
        ' A second one under a shell, which reaps it at once when it ends; this process never knew it as a child.
        StartBrowser("sh", "/bin/sh", "-c '""$0"" -c ""$1"" & wait' " & prcStaying.StartInfo.FileName &
                     " ""trap '' TERM; while :; do sleep 1; done""")
        ' The shell's child takes a moment to appear, so WaitFor looks it up by name, skipping
        ' prcStaying, for up to 5 s.
        Dim prcLeaving As Process = Nothing
        Assert.True(WaitFor(Function()
                                prcLeaving = Process.GetProcessesByName("chrome").FirstOrDefault(Function(prc) prc.Id <> prcStaying.Id)
                                Return prcLeaving IsNot Nothing
                            End Function))
        Dim frm = OpenForm()
        Dim blnStillMonitoring As Boolean = False
        ' It exits after the last search found it, while the failure balloon shows.
        AddHandler frm.NotifyIcon1.BalloonTipShown,
            Sub()
                ' /proc is checked rather than HasExited because this process is not its parent;
                ' the directory disappears once the shell has reaped it.
                If frm.NotifyIcon1.BalloonTipText = TRY_KILL AndAlso Directory.Exists("/proc/" & prcLeaving.Id) Then
                    prcLeaving.Kill()
                    WaitFor(Function() Not Directory.Exists("/proc/" & prcLeaving.Id))
                End If
            End Sub

        Assert.True(Monitor(Function()
                                ' Sampled on each tick, so the value kept is the one from the tick
                                ' where TRY_KILL first shows.
                                blnStillMonitoring = frm.btnEnd.Enabled
                                Return Status(1) = TRY_KILL
                            End Function, 90))

        Assert.True(blnStillMonitoring)
        ' No message box appears, though one of the found processes vanished before it could be
        ' killed.
        Assert.Empty(lstMessages)
        Assert.Contains("Google Chrome " & TRY_KILL, lstBalloons)
    End Sub

    <Fact>
    Public Sub Balloons_RegularOnlyUnderLimit_AndOnClose()
        ' Balloon_Type 2 is the regular-balloon mode, restored into rdoRegular.
        Settings.Balloon_Type = 2
        Settings.Timer_Firefox = "3 分"
        Settings.Timer_Chrome = "10 分"
        Dim prcFirefox = StartBrowser("firefox")
        StartBrowser("chrome")
        Dim frm = OpenForm()

        Assert.True(frm.rdoRegular.Checked)
        ' Once both countdowns show, Firefox is switched to すぐに終了 so that its close balloon
        ' follows quickly.
        Assert.True(Monitor(Function()
                                If Status(2) = "3分後に自動的に終了します。" AndAlso Status(1) = "10分後に自動的に終了します。" Then
                                    frm.DgvList.Rows(2).Cells(2).Value = "すぐに終了"
                                End If
                                Return prcFirefox.HasExited AndAlso Status(2) = FINISHED
                            End Function))

        ' Only Firefox's 3-minute countdown and its close give balloons; Chrome's 10-minute
        ' countdown shows none in this mode.
        Assert.Equal({"Firefox 3分後に自動的に終了します。", "Firefox " & FINISHED}, lstBalloons)
    End Sub

    <Fact>
    Public Sub SaveTime_AddsRunningTimeToToday()
        Settings.Timer_Firefox = "監視のみ(終了しない)"
        Settings.Target_Chrome = False
        StartBrowser("firefox")
        StartBrowser("chrome")
        Dim frm = OpenForm()

        ' fncDone never holds, so monitoring runs until the 4 s limit, then 監視終了 is clicked and
        ' the year file is read.
        Monitor(Function() False, 4)

        Dim strToday As String = Now.ToString("yyyy/MM/dd")
        Dim strLines() As String = File.ReadAllLines(strYearFile)
        ' Enabled browsers with no time still get a zero line for today, while the untargeted
        ' Chrome gets none.
        Assert.Contains(strToday & ",Internet Explorer,00:00:00", strLines)
        Assert.DoesNotContain(strLines, Function(strLine) strLine.Contains("Google Chrome"))
        ' Firefox, watched for about 4 s, needs exactly one line for today; the 2 s bound leaves
        ' slack for start-up and tick timing.
        Dim strFirefox As String = Assert.Single(strLines, Function(strLine) strLine.StartsWith(strToday & ",Firefox,"))
        Assert.True(TimeSpan.Parse(strFirefox.Split(","c)(2)) >= TimeSpan.FromSeconds(2), strFirefox)
    End Sub

    <Fact>
    Public Sub AutoStart_StartsMonitoringOnLoad_StartingMinimizedInTray()
        Settings.Auto_Start = True
        Settings.Show_Not_Taskbar = True
        ' Touching the default instance creates the form now, so it starts minimized; OpenForm
        ' then takes this same instance.
        Global.BrowserKiller.My.MyProject.Forms.FrmMain.WindowState = FormWindowState.Minimized
        Dim blnMonitoring As Boolean = False
        ' This timer is registered before OpenForm because, with Auto_Start, the Load inside Show
        ' enters the monitoring loop, and Show does not return until monitoring stops. Each tick
        ' waits for btnEnd, then samples visibility and stops monitoring through the tray menu.
        StartTimer(Function()
                       Dim frmLoading = Global.BrowserKiller.My.MyProject.Forms.FrmMain
                       If Not frmLoading.btnEnd.Enabled Then Return False
                       blnMonitoring = Not frmLoading.Visible
                       frmLoading.NotifyIconMenuItemStop.PerformClick()
                       Return True
                   End Function)

        Dim frm = OpenForm()

        ' Monitoring was running with the window hidden, and after the tray stop the start button
        ' is usable again.
        Assert.True(blnMonitoring)
        Assert.True(frm.chkAutoStart.Checked)
        Assert.True(frm.btnStart.Enabled)
    End Sub

End Class
