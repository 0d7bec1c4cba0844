' Watches a fixed set of browser processes, closes each one when the timer chosen for its row in
' DgvList runs out, can block restarts for a set time, and adds up daily usage per browser.
' Monitoring runs on the UI thread: btnStart_Click calls StartMonitoring, whose loop calls
' EndOfProgram for every selected row and pumps messages with DoEvents. The stop button, tray menu
' and closing handlers therefore act only by setting blnStopCommand, which each loop checks.
' Per-browser state lives in arrays indexed like the grid rows and lasts between passes until
' ClearTimer, a deselect or an expired countdown resets it. Settings are loaded into the controls
' on Load and written back by each control's handler, and usage totals are stored and summed
' through clsSaveTime.
Imports System.ComponentModel
Imports System.IO
Imports BrarovexSoftwareCore
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading

''' <summary>
''' Every per-browser array below and each row of DgvList share one index, 0 to 5, in the order of
''' ProgramName. In the grid, cell 0 holds the target check, cell 1 the title, cell 2 the chosen
''' timer text and cell 3 the status message. TimerName and intTimer are paired by index in the same
''' way, so an entry added to one must go in at the same place in the other. Field initializers run
''' in declaration order, which is why ProgramCount and intDefaultLastBalloon must stay below the
''' arrays they read.
''' </summary>
Public Class FrmMain

    ''' <summary>
    ''' ブラウザ名の variable
    ''' </summary>
    ''' <remarks></remarks>
    Public strProgramTitle() As String = {"Internet Explorer", "Google Chrome", "Firefox", "Safari", "Opera Internet Browser", "Microsoft Edge"}
    ''' <summary>
    ''' プロセス名の variable
    ''' </summary>
    ''' <remarks></remarks>
    Private ProgramName() As String = {"iexplore", "chrome", "firefox", "Safari", "opera", "msedge"}
    ''' <summary>
    ''' プロセス数（定数）
    ''' </summary>
    ''' <remarks></remarks>
    Private ProgramCount As Integer = ProgramName.Length - 1
    ''' <summary>
    ''' タイマー上に記載するテキスト名（配列）
    ''' </summary>
    ''' <remarks></remarks>
    Private TimerName() As String = {"すぐに終了", "1 分", "2 分", "3 分", "5 分", "10 分", "15 分", "20 分", "25 分", "30 分", "45 分", "1時間", "2時間", "3時間", "4時間", "5時間", "監視のみ(終了しない)"}
    ''' <summary>
    ''' タイマー時間（1分単位）
    ''' </summary>
    ''' <remarks></remarks>
    Private intTimer() As Integer = {0, 1, 2, 3, 5, 10, 15, 20, 25, 30, 45, 60, 120, 180, 240, 300, -1}

    ''' <summary>
    ''' プロセスの終了予定時刻（配列）
    ''' </summary>
    ''' <remarks></remarks>
    Private dteEndTime() As Date = {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}
    ''' <summary>
    ''' プロセスの終了予定時刻判定用変数
    ''' </summary>
    ''' <remarks></remarks>
    Private strEndTime() As String = {"", "", "", "", "", ""}

    ''' <summary>
    ''' 時間帰結用
    ''' </summary>
    ''' <remarks></remarks>
    Private dteProgramLastExecute() As Date = {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}

    ' 再起動制約時間
    Private dteLastExitTime() As Date = {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}

    ''' <summary>
    ''' バルーン表示用（最後に表示した残り時間(分)）
    ''' </summary>
    ''' <remarks></remarks>
    Private intDefaultLastBalloon As Integer = intTimer(intTimer.Length - 1) + 1
    ''' <summary>
    ''' intDefaultLastBalloon is the last intTimer entry plus one, -1 + 1 = 0. Each browser
    ''' therefore starts with a last shown count of 0, and its first interval check in EndOfProgram
    ''' measures against the full remaining minutes. StartMonitoring and the deselect branch reset
    ''' entries to this value.
    ''' </summary>
    Private intLastBalloon() As Integer = {intDefaultLastBalloon, intDefaultLastBalloon, intDefaultLastBalloon, intDefaultLastBalloon, intDefaultLastBalloon, intDefaultLastBalloon}

    ''' <summary>
    ''' 各種メッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const ERR_MSG As String = "エラー発生"
    ''' <summary>
    ''' Also used as a marker: EndOfProgram leaves the status cell alone when it holds exactly this
    ''' text, and during a lockout it appends RESTART_LIMIT to it.
    ''' </summary>
    Private Const TIMER_FINISHED As String = "自動的に終了しました。"
    ''' <summary>
    ''' The X is replaced with the lockout end, formatted as HH:mm, before the text is shown.
    ''' </summary>
    Private Const RESTART_LIMIT As String = "(Xまで再起動できません。)"
    ''' <summary>
    ''' ClearTimer compares the status cell with this exact text and keeps it on a normal stop, so
    ''' the reason monitoring ended stays visible.
    ''' </summary>
    Private Const STOP_MONITORING As String = "ブラウザ終了に失敗したため、監視を中止しました。"
    Private Const TRY_KILL As String = "ブラウザ終了に失敗したため、強制終了を試しました。"
    Private Const KEEP_MONITORING As String = "監視中です（ブラウザの終了は行いません）"
    Private Const MSG_TITLE As String = "確認"

    ''' <summary>
    ''' フォームを表示するフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private blnShowForm As Boolean = False

    ''' <summary>
    ''' 「監視終了」や「×」で停止する為のフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private blnStopCommand As Boolean = True

    ''' <summary>
    ''' アプリのアクティベート時に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Activated
        ' On activation the form hides from both screen and taskbar only while it is minimized in
        ' tray mode. blnShowForm, set by a tray-icon click, lets one activation through, and the
        ' Else branch clears it so the next minimize hides the form again.
        If Me.WindowState = FormWindowState.Minimized AndAlso
            My.Settings.Show_Not_Taskbar = True AndAlso
            blnShowForm = False Then

            Me.Visible = False
            Me.ShowInTaskbar = False
        Else
            blnShowForm = False
            Me.ShowInTaskbar = True
        End If

    End Sub

    ''' <summary>
    ''' フォームのロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Load
        ' ２重起動チェック
        If Diagnostics.Process.GetProcessesByName(
                Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' GetProcessesByName also counts this instance, so more than one match means another
            ' copy is running. End then stops the program at once, before any grid row is built.
            SYTATIAMsg.Info("ブラウザキラーは既に起動しています。２重起動はできません。", MessageBoxButtons.OK)
            End
        End If

        ' バージョンアップ時に設定値を継続するための処理
        If My.Settings.UpdateRequired Then
            ' Upgrade carries stored settings forward while UpdateRequired is still True. Saving
            ' it as False afterwards keeps this from running again on later starts.
            My.Settings.Upgrade()
            My.Settings.UpdateRequired = False
            My.Settings.Save()
        End If

        ' Any radio or check control whose value changes here raises its changed handler, which
        ' writes the same value back into My.Settings.
        Call RestoreSetting()

        ' The usage view range defaults to the first day of the current month through now.
        dtpFrom.Value = New Date(Now.Year, Now.Month, 1)
        dtpTo.Value = Now

        ' タイマー上に記載するテキスト名
        colTimer.Items.AddRange(TimerName)

        ' タイマーのデフォルト値(ブラウザ)
        My.Settings.Timer_IE = RestoreTimer(My.Settings.Timer_IE)
        ' As for the first browser above, a stored text that is not in TimerName is replaced by
        ' RestoreTimer's default before it reaches the grid.
        My.Settings.Timer_Chrome = RestoreTimer(My.Settings.Timer_Chrome)
        My.Settings.Timer_Firefox = RestoreTimer(My.Settings.Timer_Firefox)
        My.Settings.Timer_Safari = RestoreTimer(My.Settings.Timer_Safari)
        My.Settings.Timer_Opera = RestoreTimer(My.Settings.Timer_Opera)
        My.Settings.Timer_Edge = RestoreTimer(My.Settings.Timer_Edge)
        ' ブラウザデータの書き込み
        DgvList.Rows.Add(My.Settings.Target_IE, strProgramTitle(0),
                         My.Settings.Timer_IE, "")
        ' Rows are added in ProgramName order, which is what lets every index-based lookup
        ' elsewhere address the right browser.
        DgvList.Rows.Add(My.Settings.Target_Chrome, strProgramTitle(1),
                         My.Settings.Timer_Chrome, "")
        DgvList.Rows.Add(My.Settings.Target_Firefox, strProgramTitle(2),
                         My.Settings.Timer_Firefox, "")
        DgvList.Rows.Add(My.Settings.Target_Safari, strProgramTitle(3),
                         My.Settings.Timer_Safari, "")
        DgvList.Rows.Add(My.Settings.Target_Opera, strProgramTitle(4),
                         My.Settings.Timer_Opera, "")
        DgvList.Rows.Add(My.Settings.Target_Edge, strProgramTitle(5),
                         My.Settings.Timer_Edge, "")
        ' The show-time check boxes start as copies of the monitored targets, and
        ' DgvList_CurrentCellDirtyStateChanged keeps them in step afterwards.
        chkShowIE.Checked = My.Settings.Target_IE
        chkShowChrome.Checked = My.Settings.Target_Chrome
        chkShowFirefox.Checked = My.Settings.Target_Firefox
        chkShowSafari.Checked = My.Settings.Target_Safari
        chkShowOpera.Checked = My.Settings.Target_Opera
        chkShowEdge.Checked = My.Settings.Target_Edge

        ' バージョン表記
        lblVer.Text = "Ver " + FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileVersion
        ' Starting minimized in tray mode hides the form before it is first shown.
        If Me.WindowState = FormWindowState.Minimized AndAlso
            My.Settings.Show_Not_Taskbar Then

            Me.Visible = False
            Me.ShowInTaskbar = False
        End If


        'タブを左側に配置する
        tabMain.Alignment = System.Windows.Forms.TabAlignment.Left
        ' Fixed sizing with OwnerDrawFixed gives every tab the same ItemSize and sends painting to
        ' tabMain_DrawItem, which draws each caption vertically to suit tabs placed on the left.
        tabMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        'タブの大きさを設定する
        tabMain.ItemSize = New System.Drawing.Size(100, 20)
        'タブを手動で描画する
        tabMain.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        'tabMain_DrawItemイベントを作成後、ここにイベント処理を追加。
        AddHandler tabMain.DrawItem, AddressOf tabMain_DrawItem

        ' 起動時自動監視モード
        If My.Settings.Auto_Start Then
            ' A hidden tray-mode form stays hidden. A visible one is restored before monitoring
            ' takes over the UI thread.
            If Me.Visible Then
                Me.WindowState = FormWindowState.Normal
            End If
            ' Called directly, as a click on the hidden button of a form kept in the tray is ignored.
            ' btnStart_Click returns only after monitoring stops, so Load stays inside the monitoring
            ' loop until then.
            Call btnStart_Click(btnStart, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' タイマー設定の読み込み
    ''' </summary>
    ''' <param name="strRestoreTimer"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RestoreTimer(ByVal strRestoreTimer As String) As String
        ' Returns the stored text when it exactly matches a TimerName entry, and TimerName(6)
        ' otherwise. An empty or stale text thus becomes the 15-minute choice, whose intTimer
        ' entry is 15.
        Dim blnFind As Boolean = False
        For Each strTemp As String In TimerName
            If strRestoreTimer = strTemp Then
                blnFind = True
                Exit For
            End If
        Next
        If Not blnFind Then
            Return TimerName(6)
        Else
            Return strRestoreTimer
        End If

    End Function

    ''' <summary>
    ''' 設定の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RestoreSetting()
        ' ターミネイトタイプ
        If My.Settings.Exit_Mode Then
            ' Each radio pair maps one Boolean setting: True selects the first button and False
            ' the second.
            rdoNormalExit.Checked = True
        Else
            rdoCrashExit.Checked = True
        End If
        ' 終了失敗時の動作
        If My.Settings.EndFailure Then
            rdoStopMonitoring.Checked = True
        Else
            rdoTryKill.Checked = True
        End If
        ' バルーン表示
        chkBalloon.Checked = My.Settings.Balloon
        ' バルーン表示タイプ
        If My.Settings.Balloon_Type = 1 Then
            ' Balloon_Type 1 means a balloon on every minute change. Any other stored value
            ' selects the regular mode, which rdoRegular_CheckedChanged stores as 2.
            rdoEverytime.Checked = True
        Else
            rdoRegular.Checked = True
        End If
        ' バルーン表示設定（毎回）
        nmcEverytime.Value = My.Settings.Balloon_Everytime
        ' バルーン表示設定（通常）
        nmcRegular1.Value = My.Settings.Balloon_Regular1
        nmcRegular2.Value = My.Settings.Balloon_Regular2
        ' 指定時間まで再起動不可
        chkRestartLimit.Checked = My.Settings.RestartLimit
        ' Assigning a NumericUpDown value outside its Minimum and Maximum throws, so each stored
        ' number here and above must stay inside the designer range or Load fails.
        nmcRestartLimit.Value = My.Settings.RestartLimit_Time
        ' 使用時間計測
        chkSaveTime.Checked = My.Settings.SaveTime
        chkTaskTray.Checked = My.Settings.Show_Not_Taskbar
        chkAutoStart.Checked = My.Settings.Auto_Start

    End Sub

    ''' <summary>
    ''' シャットダウン要求のメッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared WM_QUERYENDSESSION As Integer = &H11

    ''' <summary>
    ''' シャットダウン中フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared SystemShutdown As Boolean = False

    ''' <summary>
    ''' シャットダウン要求の検知
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_QUERYENDSESSION (0x11) is the message Windows sends to ask whether the session may
        ' end. Recording it lets the closing handlers tell a shutdown from a user close. The flag
        ' is shared and is never cleared, and any exception raised while a message is handled is
        ' discarded here.
        Try
            If m.Msg = WM_QUERYENDSESSION Then SystemShutdown = True
            MyBase.WndProc(m)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' シャットダウン時のクロージングイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles Me.Closing
        ' During a shutdown this only sets the stop flag, and only while monitoring runs (btnStart
        ' disabled). The loop sees the flag at its next check and unwinds through the Finally of
        ' btnStart_Click.
        If SystemShutdown Then
            'シャットダウン時、監視中であれば監視を停止する
            If btnStart.Enabled = False Then
                blnStopCommand = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' クロージング時に発生するイベント（×ボタン）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_FormClosing(ByVal sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' btnStart is disabled exactly while monitoring runs, so the prompt appears only then.
        ' During a shutdown it is skipped so that no dialog waits on the user.
        If btnStart.Enabled = False Then
            If SystemShutdown Then Exit Sub
            If SYTATIAMsg.Question("監視を終了します。よろしいですか？", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                blnStopCommand = True
                Call btnEnd.PerformClick()    ' 強制終了する場合、監視を停止する処理を挟み込んでいる
            Else
                ' Cancelling keeps the form open and the monitoring loop running.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' 「監視開始」ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnStart.Click

        ' The disabled btnStart doubles as the flag that monitoring is running, and the closing
        ' handlers read it. The tray menu swaps Start for Stop for the same period.
        Try
            ' 監視開始
            btnStart.Enabled = False
            btnStart.Text = "   監視中・・・"
            btnEnd.Enabled = True

            NotifyIcon1.Text = "監視中 - ブラウザキラー"
            NotifyIconMenuItemStart.Visible = False
            NotifyIconMenuItemStop.Visible = True
            ' With True, ClearTimer also blanks a failure message that the previous run
            ' deliberately left in place.
            Call ClearTimer(True)
            ' The flag must be False before StartMonitoring starts, or its first check would
            ' return at once.
            blnStopCommand = False
            ' StartMonitoring returns only once the stop flag is set or no browser is selected.
            ' Until then this handler stays on the stack while DoEvents services other events.
            Call StartMonitoring()
        Catch Ex As Exception
            SYTATIAMsg.Err(ERR_MSG, Ex, MessageBoxButtons.OK)
        Finally
            ' Finally restores the idle buttons and menu however the loop ended, including after
            ' an error.
            Call StopMonitoring()
        End Try
    End Sub

    ''' <summary>
    ''' 「監視停止」ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnEnd.Click

        Try
            ' Only raises the flag. The loops in StartMonitoring and EndOfProgram notice it at
            ' their next check, after which the Finally of btnStart_Click resets the UI.
            blnStopCommand = True
        Catch Ex As Exception
            SYTATIAMsg.Err(ERR_MSG, Ex, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' 監視開始メイン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartMonitoring()

        ' Balloon counters go back to the default on every run, so interval checks do not carry
        ' over from an earlier run.
        Try
            intLastBalloon(0) = intDefaultLastBalloon
            intLastBalloon(1) = intDefaultLastBalloon
            intLastBalloon(2) = intDefaultLastBalloon
            intLastBalloon(3) = intDefaultLastBalloon
            intLastBalloon(4) = intDefaultLastBalloon
            intLastBalloon(5) = intDefaultLastBalloon


            ' 1つもプログラムが選択されていない場合、監視を終了する。
            Dim blnAllEndflg As Boolean = False
            ' 今年の使用時間ファイルの読み込み（メモリにリストを作成）
            Dim dtSaveTimeTable As DataTable = clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.NOW_YEAR_DATA)


            ' The usage table is read once per run and kept in memory, and every pass updates it.
            ' Each pass visits all rows in index order. blnAllEndflg records whether any row was
            ' selected, and the loop ends after a whole pass that found none. A pass waits 200 ms
            ' per row plus the time EndOfProgram spends, so six rows take at least 1.2 s.
            Do
                blnAllEndflg = False
                ' 監視対象のプログラム分、監視終了処理を行う
                For intCount As Integer = 0 To ProgramCount
                    ' DoEvents lets clicks, grid edits and closing requests run between the steps
                    ' of this loop, which otherwise holds the UI thread.
                    Application.DoEvents()

                    Dim blnProgramFinished As Boolean = False

                    ' 停止命令
                    If blnStopCommand Then Exit Sub

                    ' Grid Viewのセル（select）がtrueだった場合、処理を行う。
                    If DgvList.Rows(intCount).Cells(0).Value.ToString.Equals(Boolean.TrueString, StringComparison.Ordinal) Then

                        ' The day key is zero-padded yyyy/MM/dd, so the text comparisons in the
                        ' row filters below order the same way as the dates do.
                        Dim strNow As String = Now.ToString("yyyy/MM/dd")
                        Dim dteUsageTime As Date

                        ' A browser seen for the first time, or after a pass in which it was
                        ' absent, starts its usage clock now, so its first recorded span is short.
                        If dteProgramLastExecute(intCount) = Nothing Then dteProgramLastExecute(intCount) = Now

                        blnAllEndflg = True


                        ' True when EndOfProgram found at least one process of this browser during
                        ' the call, including one that it then closed.
                        blnProgramFinished = EndOfProgram(intCount)


                        ' 時間記録チェック
                        If My.Settings.SaveTime AndAlso blnProgramFinished Then
                            ' Usage is kept per day and per browser. A missing row is created with
                            ' 00:00:00 and selected again, so drdSaveTime(0) exists below.
                            Dim drdSaveTime() As DataRow
                            drdSaveTime = dtSaveTimeTable.Select("date = '" & strNow & "' AND browser = '" _
                                        & strProgramTitle(intCount) & "' ")
                            If drdSaveTime.Length = 0 Then
                                Dim drdFromData As DataRow
                                drdFromData = dtSaveTimeTable.NewRow
                                drdFromData("date") = strNow
                                drdFromData("browser") = strProgramTitle(intCount)
                                drdFromData("browser_sortkey") = intCount
                                drdFromData("time") = "00:00:00"
                                dtSaveTimeTable.Rows.Add(drdFromData)
                                drdSaveTime = dtSaveTimeTable.Select("date = '" & strNow & "' AND browser = '" _
                                            & strProgramTitle(intCount) & "' ")

                            End If

                            Try

                                With drdSaveTime(0)
                                    ' Column 3 holds the HH:mm:ss total. Parsing it on a fixed
                                    ' base date turns it into a time of day, and the seconds since
                                    ' the last pass are added to it. For example, a stored
                                    ' 00:10:00 plus 1.4 s formats back as 00:10:01, because
                                    ' HH:mm:ss drops the fraction.
                                    dteUsageTime = Date.Parse("0001/01/01 " + drdSaveTime(0)(3).ToString)
                                    dteUsageTime = dteUsageTime.AddSeconds(
                                        DateTime.Now.Subtract(dteProgramLastExecute(intCount)).TotalSeconds)
                                    .Item(3) = dteUsageTime.ToString("HH:mm:ss")
                                End With

                            Catch Ex As ArgumentOutOfRangeException
                                ' 1日以上に及んだ場合、放置され過ぎと判定し、1秒だけ加算する
                                With drdSaveTime(0)
                                    ' When the addition is out of range, the total grows by one
                                    ' second instead, so the row still advances.
                                    dteUsageTime = Date.Parse("0001/01/01 " + drdSaveTime(0)(3).ToString)
                                    dteUsageTime = dteUsageTime.AddSeconds(1)
                                    .Item(3) = dteUsageTime.ToString("HH:mm:ss")
                                End With

                            End Try

                            ' 保存処理
                            Dim strYearData As String = ""
                            ' 時間単位（年、月、日）
                            For Each drSaveYearData As DataRow In dtSaveTimeTable.Select(
                                "date >= '" & strNow.Substring(0, 4) & "/01/01'")
                                ' Each row from this year on becomes one CSV line of columns 0, 1
                                ' and 3: the date as yyyy/MM/dd, the browser title and the total.
                                ' Column 2, the sort key, is skipped. The trailing comma is then
                                ' cut and CRLF added, giving a line like
                                ' yyyy/MM/dd,<title>,00:42:10.
                                Dim intColumnCount As Integer = 0

                                Do
                                    Select Case intColumnCount
                                        Case 0
                                            strYearData += Date.Parse(drSaveYearData(intColumnCount).ToString).ToString(
                                                "yyyy/MM/dd") + ","
                                        Case 1, 3
                                            strYearData += drSaveYearData(intColumnCount).ToString + ","
                                        Case Else
                                    End Select
                                    intColumnCount += 1
                                Loop Until intColumnCount >= 4
                                strYearData = strYearData.Substring(0, strYearData.Length() - 1) + vbCrLf

                            Next

                            Try
                                ' The whole year's text is written on every pass while a browser
                                ' runs. An IOException, such as from a locked file, drops only
                                ' this write, and a later pass writes the newer totals.
                                clsSaveTime.SaveFile(strNow, strYearData)
                            Catch ex2 As IOException
                                ' 何もしない（エラー回避処理）
                            End Try

                            ' Restarting the clock after each addition keeps each second counted
                            ' once.
                            dteProgramLastExecute(intCount) = Now
                        Else
                            ' クリア
                            dteProgramLastExecute(intCount) = Nothing

                        End If

                    Else
                        '対象から外された場合、EndTimeをクリアする
                        dteEndTime(intCount) = Nothing
                        ' A deselected row loses its countdown and balloon history, so selecting
                        ' it again starts from the full timer.
                        intLastBalloon(intCount) = intDefaultLastBalloon
                        DgvList.Rows(intCount).Cells(3).Value = ""
                    End If

                    Application.DoEvents()


                    ' Sleep blocks the UI thread. With DoEvents on either side, the form still
                    ' answers between browsers.
                    Thread.Sleep(200)


                Next
            Loop While blnAllEndflg

            ' 停止命令
            blnStopCommand = True

            ' Reached only after a full pass found no selected row. Setting the flag makes the
            ' state agree with a user stop before btnStart_Click's Finally runs.
            SYTATIAMsg.Info("監視対象が１件も選択されていないため、監視を終了しました。", MessageBoxButtons.OK)

        Catch Ex As Exception
            ' On any error the flag is set before the message, as on a normal end, and
            ' btnStart_Click's Finally then resets the UI.
            blnStopCommand = True
            SYTATIAMsg.Err(ERR_MSG, Ex, MessageBoxButtons.OK)

        End Try

    End Sub

    ''' <summary>
    ''' 監視停止メイン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StopMonitoring()
        ' Called without the all-clear flag, ClearTimer removes countdowns and messages but keeps
        ' a STOP_MONITORING text visible. Finally returns the buttons and tray menu to the idle
        ' state even if that step throws.
        Try
            ' タイマー操作
            Call ClearTimer()

            NotifyIcon1.Text = "監視停止中 - ブラウザキラー"
        Catch ex As Exception
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        Finally
            'スレッド終了
            btnStart.Enabled = True
            btnStart.Text = "  監視開始"
            btnEnd.Enabled = False
            NotifyIconMenuItemStart.Visible = True
            NotifyIconMenuItemStop.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' プログラム監視（戻り値：
    ''' True…プログラムが起動していた
    ''' False..プログラムが起動していなかった
    ''' ）
    ''' </summary>
    ''' <param name="intIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function EndOfProgram(ByVal intIndex As Integer) As Boolean
        ' Runs up to 201 rounds for one browser. In each round it finds the browser's processes,
        ' and the first process found decides once per call whether to close (blnExitFlg) and why
        ' (intReturnCode 1 for the timer or the immediate choice, 2 for a lockout). Every process
        ' is then closed if needed. Rounds repeat 200 ms apart only while closing is wanted and
        ' processes remain, so a browser reopened during that time is closed again.
        Dim blnProgramExistChk As Boolean = True
        Dim blnExitFlg As Boolean = False
        Dim lngTimerCount As Integer
        Dim blnProgramFinished As Boolean = False
        Dim intReturnCode As Integer

        Dim intTimerCount As Integer

        Try
            ' Leaving the loop early keeps lngTimerCount at or below 200. Running every round
            ' leaves it at 201, which the failure check after the loop tests.
            For lngTimerCount = 0 To 200
                'ループ終了用
                Application.DoEvents()
                If blnStopCommand Then Return blnProgramFinished


                intTimerCount = 0

                ' Without the restart limit, a leftover lockout time is dropped each round, so
                ' switching the option off ends any lockout at once.
                If Not My.Settings.RestartLimit Then
                    dteLastExitTime(intIndex) = Nothing
                End If

                ' プログラムの個数分処理を行う（通常は1つしか見つからない）
                Dim prcBrowsers As Process() = Process.GetProcessesByName(ProgramName(intIndex))

                '指定したプログラムのプロセス(各種ブラウザ)が見つかった時
                For Each prcBrowser As Process In prcBrowsers

                    Application.DoEvents()
                    ' Set as soon as any process of this name is seen. This is the return value
                    ' that the caller's usage clock depends on.
                    blnProgramFinished = True

                    ' 停止命令
                    If blnStopCommand Then Return blnProgramFinished


                    ' blnProgramExistChk starts True and falls to False at the first process. The
                    ' timer decision therefore runs once per call, for one process, and applies to
                    ' all of them.
                    If blnProgramExistChk Then
                        ' タイマー判定は１度に行う為、１回しか重複して行わない
                        blnProgramExistChk = False
                        ' 「すぐに終了」オプション時の処理
                        If DgvList.Rows(intIndex).Cells(2).Value.ToString = TimerName(0) Then
                            ' The immediate choice closes at once, with no countdown and no
                            ' lockout.
                            blnExitFlg = True
                            intReturnCode = 1

                            ' 「監視のみ」オプション時の処理
                        ElseIf DgvList.Rows(intIndex).Cells(2).Value.ToString = TimerName(16) Then
                            ' Monitor-only shows the status and never sets the exit flag, so its
                            ' processes are counted for usage but left running.
                            DgvList.Rows(intIndex).Cells(3).Value = KEEP_MONITORING
                        Else

                            ' 未定の場合、TimerNameを探す
                            If dteEndTime(intIndex) = Nothing OrElse strEndTime(intIndex) <> DgvList.Rows(intIndex).Cells(2).Value.ToString Then
                                ' TimerNameを探し、見つかった時点で時刻を設定して処理終了
                                For intTimerCount = 0 To TimerName.Length - 1
                                    If DgvList.Rows(intIndex).Cells(2).Value.ToString = TimerName(intTimerCount) Then
                                        ' The deadline is now plus the chosen minutes, less one
                                        ' second; for example, the 15-minute choice made at
                                        ' 10:00:00 gives 10:14:59. A new deadline is taken when
                                        ' none exists or when the grid's timer text differs from
                                        ' strEndTime, so changing the choice restarts the
                                        ' countdown from now.
                                        dteEndTime(intIndex) = Now.AddMinutes(intTimer(intTimerCount)) _
                                                                .AddSeconds(-1)
                                        Exit For
                                    End If
                                Next
                            Else
                                ' 再起動制約時間が設定されていて、監視再開時間に達していない
                                If dteLastExitTime(intIndex) <> Nothing AndAlso My.Settings.RestartLimit Then

                                    If Now < dteLastExitTime(intIndex) Then
                                        ' During a lockout, every running process of this browser
                                        ' is closed again, and the status later shows the time the
                                        ' lockout ends.
                                        intReturnCode = 2
                                        blnExitFlg = True
                                    Else
                                        ' Once the lockout has passed, both times are cleared so
                                        ' that the next call starts a fresh countdown.
                                        dteEndTime(intIndex) = Nothing
                                        dteLastExitTime(intIndex) = Nothing
                                    End If

                                Else
                                    ' A passed deadline triggers closing. With the restart limit,
                                    ' the deadline is kept and a lockout time is set, which sends
                                    ' later calls into the lockout branch above. Without it, the
                                    ' deadline is cleared so the browser gets a new countdown the
                                    ' next time it runs.
                                    If Now > dteEndTime(intIndex) Then
                                        ' 現在時刻が終了時刻以降なら終了処理を行う
                                        blnExitFlg = True
                                        intReturnCode = 1
                                        ' 再起動制約用処理
                                        If My.Settings.RestartLimit Then
                                            ' For example, with RestartLimit_Time at 30, a close
                                            ' at 11:00 blocks restarts until 11:30.
                                            dteLastExitTime(intIndex) = Now.AddMinutes(My.Settings.RestartLimit_Time)
                                        Else
                                            dteEndTime(intIndex) = Nothing
                                        End If


                                    End If
                                End If
                            End If
                            ' Records which timer text the current deadline came from, for the
                            ' comparison above.
                            strEndTime(intIndex) = DgvList.Rows(intIndex).Cells(2).Value.ToString

                            ' An expired lockout has just cleared dteEndTime, so no count is shown
                            ' until the next round starts a new countdown.
                            If Not blnExitFlg AndAlso dteEndTime(intIndex) <> Nothing Then
                                ' 前回のコメントと異なっていれば処理を行う
                                If My.Settings.Balloon Then

                                    ' Remaining minutes are DateDiff's count of minute boundaries
                                    ' plus one: from 10:00:30 to 10:14:59 that is 14 + 1 = 15. The
                                    ' status cell is rewritten below in every round, so this
                                    ' balloon check runs only on the first round of each new
                                    ' minute value.
                                    If DgvList.Rows(intIndex).Cells(3).Value.ToString <> DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1 & "分後に自動的に終了します。" Then

                                        Dim blnBalloonTime As Boolean = False
                                        ' 毎時間　or 一定時間以内に自動終了する場合
                                        If My.Settings.Balloon_Type = 1 Then
                                            ' Type 1 considers every minute. The regular type
                                            ' considers only minutes at or below Balloon_Regular1.
                                            blnBalloonTime = True
                                        ElseIf CInt(DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1) <= My.Settings.Balloon_Regular1 Then
                                            blnBalloonTime = True
                                        End If

                                        If blnBalloonTime Then
                                            ' 表示間隔が設定値を満たしていればバルーンを表示
                                            Dim intLastBalloonDiff As Integer
                                            ' A balloon is shown when the remaining count has
                                            ' moved at least the set interval away from the last
                                            ' shown count. For example, in regular mode with
                                            ' Regular1 at 5 and Regular2 at 2, starting from 0 it
                                            ' shows at 5 (difference 5), skips 4, shows at 3,
                                            ' skips 2 and shows at 1.
                                            intLastBalloonDiff =
                                                Math.Abs(intLastBalloon(intIndex) -
                                                         CInt(DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1))
                                            Dim intSettingBalloonDiff As Integer

                                            If My.Settings.Balloon_Type = 1 Then
                                                intSettingBalloonDiff = My.Settings.Balloon_Everytime
                                            Else
                                                intSettingBalloonDiff = My.Settings.Balloon_Regular2
                                            End If

                                            If intLastBalloonDiff >= intSettingBalloonDiff Then

                                                intLastBalloon(intIndex) =
                                                (DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1)

                                                ShowBalloon(DgvList.Rows(intIndex).Cells(1).Value.ToString,
                                                            DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1 &
                                                            "分後に自動的に終了します。")
                                            End If

                                        End If
                                    End If

                                End If

                                ' The status cell gets the current count in every round, even with
                                ' balloons off.
                                DgvList.Rows(intIndex).Cells(3).Value = DateDiff(DateInterval.Minute, Now, dteEndTime(intIndex)) + 1 &
                                    "分後に自動的に終了します。"
                            End If
                        End If
                    End If

                    ' 終了処理
                    If blnExitFlg Then
                        Try
                            ' DoEvents paints the in-progress status before the close calls run.
                            DgvList.Rows(intIndex).Cells(3).Value = "ブラウザ終了処理中・・・"
                            Application.DoEvents()

                            ' The process is looked up again by Id. If it has already exited,
                            ' GetProcessById throws, the Catch below absorbs it, and the next
                            ' process is tried.
                            Dim prcTarget As Process = Process.GetProcessById(prcBrowser.Id)
                            ' With Exit_Mode True, only the main-window close is requested. With
                            ' False, the process is killed when CloseMainWindow reports no window
                            ' or a failed request.
                            If My.Settings.Exit_Mode Then
                                'クロームは丁寧にタイトルバーのバツで終了しよう！
                                If prcTarget.CloseMainWindow() = False Then
                                End If
                            Else
                                If prcTarget.CloseMainWindow() = False Then
                                    prcTarget.Kill()
                                End If
                            End If

                        Catch Ex As Exception

                        End Try
                    End If
                Next
                ' 強制リターン
                If blnProgramExistChk Then
                    ' Reached only when this call found no process in its first round. While a
                    ' lockout is still running, all state is kept so that a restart is caught.
                    If dteLastExitTime(intIndex) <> Nothing AndAlso
                Now < dteLastExitTime(intIndex) Then
                        Exit For
                    End If
                    ' 自動終了後にメッセージが残っていれば消し去る
                    If DgvList.Rows(intIndex).Cells(3).Value.ToString <> TIMER_FINISHED Then
                        DgvList.Rows(intIndex).Cells(3).Value = ""
                    End If
                    ' Clearing the deadline means a browser closed before its time starts a new
                    ' full countdown the next time it runs.
                    dteEndTime(intIndex) = Nothing
                    dteLastExitTime(intIndex) = Nothing
                    Exit For
                End If

                '各ブラウザが終了したら再検索を終了する
                '既にプロセスは終了されている or 今回のタイマーが終了した後の場合終了する
                If prcBrowsers.Length = 0 Or blnExitFlg = False Then
                    ' Another round follows only when processes were found and closing was wanted.
                    ' The round after the last process has gone finds none and ends here.
                    Exit For
                End If

                '２度目以降は処理を一時停止させる
                Application.DoEvents()
                'もし0.2秒の間に又、ブラウザが起動されていたら再び終了処理をする
                System.Threading.Thread.Sleep(200)
                Application.DoEvents()
            Next

            ' バルーン表示処理
            If intReturnCode = 2 Then
                ' 再起動制約
                DgvList.Rows(intIndex).Cells(3).Value = TIMER_FINISHED + RESTART_LIMIT.Replace("X", dteLastExitTime(intIndex).ToString("HH:mm"))
            ElseIf intReturnCode = 1 Then
                ' 通常
                DgvList.Rows(intIndex).Cells(3).Value = TIMER_FINISHED
            End If

            ' The balloon repeats the status text just set. intReturnCode stays 0 when nothing was
            ' closed, so no balloon appears then.
            If My.Settings.Balloon And intReturnCode > 0 Then

                ShowBalloon(DgvList.Rows(intIndex).Cells(1).Value.ToString,
                            DgvList.Rows(intIndex).Cells(3).Value.ToString)
            End If

            ' 停止命令
            If blnStopCommand Then Return blnProgramFinished

            ' 201 means every round ran with processes still being found and closing still wanted,
            ' about 40 s of 200 ms waits. A fresh search decides whether any process survived.
            If lngTimerCount >= 201 Then

                Dim prcBrowsers As Process() = Process.GetProcessesByName(ProgramName(intIndex))
                '各ブラウザが終了していなければ失敗時の動作を行う
                If prcBrowsers.Length <> 0 Then
                    ' EndFailure True ends all monitoring by raising the stop flag, which
                    ' StartMonitoring sees on its next check. Otherwise each surviving process is
                    ' killed when CloseMainWindow fails.
                    If My.Settings.EndFailure Then
                        ShowBalloon(DgvList.Rows(intIndex).Cells(1).Value.ToString, STOP_MONITORING)
                        DgvList.Rows(intIndex).Cells(3).Value = STOP_MONITORING
                        blnStopCommand = True
                    Else
                        ShowBalloon(DgvList.Rows(intIndex).Cells(1).Value.ToString, TRY_KILL)
                        DgvList.Rows(intIndex).Cells(3).Value = TRY_KILL
                        For Each prcBrowser As Process In prcBrowsers
                            ' A process that has exited since the search throws here and is
                            ' skipped.
                            Try
                                Dim prcTarget As Process = Process.GetProcessById(prcBrowser.Id)
                                If prcTarget.CloseMainWindow() = False Then
                                    prcTarget.Kill()
                                End If
                            Catch Ex As ArgumentException
                            Catch Ex As InvalidOperationException
                            End Try
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any other error also ends monitoring, with the flag set before the message is shown.
            blnStopCommand = True
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        End Try
        Return blnProgramFinished
    End Function

    ''' <summary>
    ''' タイマー消去
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearTimer(Optional ByVal blnAllClear As Boolean = False)
        ' タイマー操作
        For intCount As Integer = 0 To dteEndTime.Length - 1
            ' Clears the deadline and lockout of every browser. Rows.Count guards an empty grid.
            ' With blnAllClear False, a STOP_MONITORING text is kept; with True, every status is
            ' blanked.
            dteEndTime(intCount) = Nothing
            dteLastExitTime(intCount) = Nothing
            If DgvList.Rows.Count <> 0 Then

                ' 終了失敗で監視を中止した場合
                If (Not blnAllClear) AndAlso DgvList.Rows(intCount).Cells(3).Value.ToString = STOP_MONITORING Then
                    ' エラー時終止
                    '' 何もしない（エラーメッセージをクリアしない）！
                Else
                    ' メッセージクリア
                    DgvList.Rows(intCount).Cells(3).Value = ""
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' リンク設定（HP）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkWebSite_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) _
                                        Handles LinkWebSite.LinkClicked

        ' The label's own text is what gets passed to Process.Start to open.
        Try
            LinkWebSite.LinkVisited = True
            System.Diagnostics.Process.Start(LinkWebSite.Text)
        Catch ex As Exception
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' チェックボックスの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DgvList_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles DgvList.CurrentCellDirtyStateChanged
        Try
            ' Committing at once stores a checkbox or combo change in the cell immediately, so
            ' settings and the running loop see it without leaving the cell.
            DgvList.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ' Check cells hold Boolean values, stored here as their text and converted back when
            ' assigned to the Boolean settings and check boxes. Every target and timer is
            ' rewritten on each edit, and StartMonitoring and EndOfProgram compare the cell text
            ' against TrueString and TimerName.
            My.Settings.Target_IE = (DgvList.Rows(0).Cells(0).Value.ToString)
            My.Settings.Target_Chrome = (DgvList.Rows(1).Cells(0).Value.ToString)
            My.Settings.Target_Firefox = (DgvList.Rows(2).Cells(0).Value.ToString)
            My.Settings.Target_Safari = (DgvList.Rows(3).Cells(0).Value.ToString)
            My.Settings.Target_Opera = (DgvList.Rows(4).Cells(0).Value.ToString)
            My.Settings.Target_Edge = (DgvList.Rows(5).Cells(0).Value.ToString)
            My.Settings.Timer_IE = DgvList.Rows(0).Cells(2).Value.ToString
            My.Settings.Timer_Chrome = DgvList.Rows(1).Cells(2).Value.ToString
            My.Settings.Timer_Firefox = DgvList.Rows(2).Cells(2).Value.ToString
            My.Settings.Timer_Safari = DgvList.Rows(3).Cells(2).Value.ToString
            My.Settings.Timer_Opera = DgvList.Rows(4).Cells(2).Value.ToString
            My.Settings.Timer_Edge = DgvList.Rows(5).Cells(2).Value.ToString
            chkShowIE.Checked = DgvList.Rows(0).Cells(0).Value.ToString
            chkShowChrome.Checked = DgvList.Rows(1).Cells(0).Value.ToString
            chkShowFirefox.Checked = DgvList.Rows(2).Cells(0).Value.ToString
            chkShowSafari.Checked = DgvList.Rows(3).Cells(0).Value.ToString
            chkShowOpera.Checked = DgvList.Rows(4).Cells(0).Value.ToString
            chkShowEdge.Checked = DgvList.Rows(5).Cells(0).Value.ToString

        Catch ex As Exception
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' フォームのリサイズ時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Resize
        Try
            ' Minimizing in tray mode hides the form; a MouseDown on the tray icon brings it back.
            If Me.WindowState = FormWindowState.Minimized AndAlso
                My.Settings.Show_Not_Taskbar Then

                Me.Visible = False
            End If
        Catch ex As Exception
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' トレイアイコンのクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub NotifyIcon1_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles NotifyIcon1.MouseDown
        Try
            ' blnShowForm lets the next Activated event leave the form shown even though tray mode
            ' is on.
            blnShowForm = True
            Me.Visible = True
            Me.ShowInTaskbar = True
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Catch ex As Exception
            SYTATIAMsg.Err(ERR_MSG, ex, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' タブを縦書きで描画する（自作）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tabMain_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        'sender内のe.Indexの文字をtabPageに代入。
        Dim tabPage As System.Windows.Forms.TabPage
        ' Called for each tab of the owner-drawn control. The page at e.Index supplies the text,
        ' colors and font.
        tabPage = CType(sender, System.Windows.Forms.TabControl).TabPages(e.Index)

        Dim strTab As String
        strTab = tabPage.Text

        'System.Drawing.StringFormatは、文字列の書式情報(文字の配置、改行など)を
        '指定するためのクラス
        Dim stringFormat As New System.Drawing.StringFormat()
        ' 文字列を左から右に表示するか、右から左に表示するか、上から下に表示するかを
        '指定する（今回はVertical（垂直）にする)
        stringFormat.FormatFlags =
        Drawing.StringFormatFlags.DirectionVertical

        ' 行揃え。今回は行の中で中央(center)
        stringFormat.LineAlignment = System.Drawing.StringAlignment.Center
        ' 文字揃え。今回は上下なので縦列の中で中央(center)
        stringFormat.Alignment = System.Drawing.StringAlignment.Center
        ' 一部しか表示できない行は表示しない
        stringFormat.FormatFlags = stringFormat.FormatFlags Or Drawing.StringFormatFlags.LineLimit

        'タブの背景を塗りつぶすブラシ
        Dim sb As System.Drawing.Brush
        ' The tab area is first filled with the page background, and then the caption is drawn
        ' vertically, centered in e.Bounds. LineLimit hides any line that would be cut off.
        sb = New System.Drawing.SolidBrush(tabPage.BackColor)

        '一回白紙に戻す
        e.Graphics.FillRectangle(sb, e.Bounds)
        ' Each paint creates new brushes and a new format, so each is disposed right after use.
        sb.Dispose()

        'tab等に文字を塗る
        Dim sb2 As System.Drawing.Brush
        sb2 = New System.Drawing.SolidBrush(tabPage.ForeColor)
        e.Graphics.DrawString(strTab, tabPage.Font, sb2, e.Bounds, stringFormat)
        sb2.Dispose()
        stringFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Title and text are set on the single tray icon before each show, and 10000 ms is the
    ''' requested display time.
    ''' </summary>
    Private Sub ShowBalloon(ByVal strTitle As String, ByVal strMessage As String)
        NotifyIcon1.BalloonTipTitle = strTitle
        NotifyIcon1.BalloonTipText = strMessage
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.ShowBalloonTip(10000)
    End Sub


#Region "使用時間"

    ''' <summary>
    ''' 使用時間一覧を表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnShowTime_Click(sender As Object, e As EventArgs) _
        Handles btnShowTime.Click

        ' Reads every year's usage into one table and shows it in one of three grids: the raw rows
        ' per day, or the table that clsSaveTime.SumTime returns for a month or year span.
        Try
            ' 全期間の使用時間ファイルの読み込み（メモリにリストを作成）
            Dim dtSaveTimeTable As DataTable = clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.ALL_YEAR_DATA)

            ' A Nothing table is reported the same way as an empty range.
            If dtSaveTimeTable Is Nothing Then
                SYTATIAMsg.Info("該当期間の使用時間は記録されていません", MessageBoxButtons.OK)
                Exit Sub
            End If

            dgvDay.Show()

            'チェックボックスの値に基づいて表示対象ブラウザを設定
            Dim strFilter As String = ""
            ' The filter joins one equality per checked browser with OR; two checked browsers
            ' give, for example, browser = '<first>'  OR browser = '<second>'. An empty filter
            ' means no browser is checked.
            If chkShowIE.Checked Then
                strFilter = "browser = '" & strProgramTitle(0) & "' "
            End If
            If chkShowChrome.Checked Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                End If
                strFilter = strFilter & "browser = '" & strProgramTitle(1) & "' "
            End If
            If chkShowFirefox.Checked Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                End If
                strFilter = strFilter & "browser = '" & strProgramTitle(2) & "' "
            End If
            If chkShowSafari.Checked Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                End If
                strFilter = strFilter & "browser = '" & strProgramTitle(3) & "' "
            End If
            If chkShowOpera.Checked Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                End If
                strFilter = strFilter & "browser = '" & strProgramTitle(4) & "'"
            End If
            If chkShowEdge.Checked Then
                If strFilter.Length > 0 Then
                    strFilter = strFilter & " OR "
                End If
                strFilter = strFilter & "browser = '" & strProgramTitle(5) & "'"
            End If


            If strFilter.Length = 0 Then
                SYTATIAMsg.Info("表示対象ブラウザを選択してください", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' All three grids are hidden first so that only the chosen one shows.
            dgvYear.Hide()
            dgvMonth.Hide()
            dgvDay.Hide()

            If rdoSumDay.Checked Then
                ' 日単位で集計する場合
                dgvDay.Show()
                ' The day view filters the raw rows. The OR list is bracketed so that the date
                ' range applies to every browser in it.
                dgvDay.DataSource = New DataView(dtSaveTimeTable)

                Dim dvDateView As DataView = dgvDay.DataSource
                dvDateView.RowFilter = "(" & strFilter &
                    ") AND ( date >= '" & CStr(dtpFrom.Value.Year) & "/" & CStr(dtpFrom.Value.Month) & "/" & CStr(dtpFrom.Value.Day) &
                    "' AND date <= '" & CStr(dtpTo.Value.Year) & "/" & CStr(dtpTo.Value.Month) & "/" & CStr(dtpTo.Value.Day) & "') "

                ' Newest dates come first, then browsers in ProgramName order through
                ' browser_sortkey, which is hidden because it only serves sorting.
                dvDateView.Sort = "date desc,browser_sortkey"
                dgvDay.Columns("browser_sortkey").Visible = False
                ' RowCount reflects the filtered view, so an empty range is caught here.
                If dgvDay.RowCount = 0 Then
                    SYTATIAMsg.Info("該当期間の使用時間は記録されていません", MessageBoxButtons.OK)
                    Exit Sub
                End If

                dgvDay.AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
            ElseIf rdoSumMonth.Checked Then
                ' 月単位で集計する場合
                dgvMonth.Show()
                ' The date range goes to SumTime as arguments, so only the browser filter is
                ' applied to the view.
                dgvMonth.DataSource = New DataView(clsSaveTime.SumTime(dtSaveTimeTable,
                    dtpFrom.Value, dtpTo.Value, clsSaveTime.enmGetReadSpan.MONTH))

                Dim dvDateView As DataView = dgvMonth.DataSource

                dvDateView.RowFilter = strFilter
                dvDateView.Sort = "date desc,browser_sortkey"
                dgvMonth.Columns("browser_sortkey").Visible = False
                dgvMonth.AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
            ElseIf rdoSumYear.Checked Then
                ' 年単位で集計する場合
                dgvYear.Show()
                dgvYear.DataSource = New DataView(clsSaveTime.SumTime(dtSaveTimeTable,
                    dtpFrom.Value, dtpTo.Value, clsSaveTime.enmGetReadSpan.YEAR))

                Dim dvDateView As DataView = dgvYear.DataSource

                dvDateView.RowFilter = strFilter
                dvDateView.Sort = "date desc,browser_sortkey"
                dgvYear.Columns("browser_sortkey").Visible = False
                dgvYear.AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender

            End If

        Catch ex1 As IOException
            ' ReadFile passes on the error of a missing usage folder: nothing has been recorded yet.
            SYTATIAMsg.Info("該当期間の使用時間は記録されていません", MessageBoxButtons.OK)
        Catch ex2 As Exception
            SYTATIAMsg.Err(ERR_MSG, ex2, MessageBoxButtons.OK)
        End Try

    End Sub


#End Region

#Region "設定変更"

    ''' <summary>
    ''' 通常終了モードに設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoNormalExit_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoNormalExit.CheckedChanged
        ' Each radio handler writes only when its own button becomes checked, so the other button
        ' of the pair unchecking changes nothing.
        If rdoNormalExit.Checked Then
            My.Settings.Exit_Mode = True
        End If
    End Sub

    ''' <summary>
    ''' 強制終了モードに設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoCrashExit_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoCrashExit.CheckedChanged
        If rdoCrashExit.Checked Then
            My.Settings.Exit_Mode = False
        End If
    End Sub

    ''' <summary>
    ''' ブラウザ終了失敗時の動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoStopMonitoring_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoStopMonitoring.CheckedChanged
        If rdoStopMonitoring.Checked Then
            My.Settings.EndFailure = True
        End If
    End Sub

    ''' <summary>
    ''' ブラウザ終了失敗時の動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoTryKill_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoTryKill.CheckedChanged
        If rdoTryKill.Checked Then
            My.Settings.EndFailure = False
        End If
    End Sub

    ''' <summary>
    ''' バルーンを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkBalloon_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles chkBalloon.CheckedChanged
        ' Turning balloons off greys out their mode and interval controls. Their saved values stay
        ' as they are.
        If chkBalloon.Checked Then
            rdoEverytime.Enabled = True
            nmcEverytime.Enabled = True
            rdoRegular.Enabled = True
            nmcRegular1.Enabled = True
            nmcRegular2.Enabled = True
        Else
            rdoEverytime.Enabled = False
            nmcEverytime.Enabled = False
            rdoRegular.Enabled = False
            nmcRegular1.Enabled = False
            nmcRegular2.Enabled = False
        End If
        My.Settings.Balloon = chkBalloon.Checked
    End Sub

    ''' <summary>
    ''' 毎回バルーンを表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoEverytime_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoEverytime.CheckedChanged
        If rdoEverytime.Checked Then
            ' 1 and 2 are the Balloon_Type values that EndOfProgram and RestoreSetting test.
            My.Settings.Balloon_Type = 1
        End If
    End Sub

    ''' <summary>
    ''' 通常表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoRegular_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rdoRegular.CheckedChanged
        If rdoRegular.Checked Then
            My.Settings.Balloon_Type = 2
        End If
    End Sub

    ''' <summary>
    ''' 毎回バルーンを表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcEverytime_Enter(sender As System.Object, e As System.EventArgs) _
        Handles nmcEverytime.Enter
        ' Entering an interval box selects its mode, so an edited value always belongs to the
        ' active mode.
        rdoEverytime.Checked = True
    End Sub

    ''' <summary>
    ''' 毎回バルーンを表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcEverytime_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) _
        Handles nmcEverytime.Validating
        ' Validating stores the value when focus leaves the box, so a value typed but not yet
        ' validated is not in the settings.
        My.Settings.Balloon_Everytime = nmcEverytime.Value
    End Sub

    ''' <summary>
    ''' 通常表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcRegular_Enter(sender As System.Object, e As System.EventArgs) _
        Handles nmcRegular2.Enter, nmcRegular1.Enter
        ' Either regular box selects the regular mode when entered.
        rdoRegular.Checked = True
    End Sub

    ''' <summary>
    ''' 通常表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcRegular1_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) _
        Handles nmcRegular1.Validating
        My.Settings.Balloon_Regular1 = nmcRegular1.Value
    End Sub

    ''' <summary>
    ''' 通常表示する場合の表示間隔
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcRegular2_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) _
        Handles nmcRegular2.Validating
        My.Settings.Balloon_Regular2 = nmcRegular2.Value
    End Sub


    ''' <summary>
    ''' N分後に再起動を行えるようになる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkRestartLimit_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles chkRestartLimit.CheckedChanged
        ' Disabling the box keeps its value; EndOfProgram reads only RestartLimit to decide
        ' whether a lockout applies.
        If chkRestartLimit.Checked Then
            nmcRestartLimit.Enabled = True
            lblRestartLimit2.Enabled = True
        Else
            nmcRestartLimit.Enabled = False
            lblRestartLimit2.Enabled = False
        End If
        My.Settings.RestartLimit = chkRestartLimit.Checked
    End Sub

    ''' <summary>
    ''' N分後に再起動を行えるようになる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nmcRestartLimit_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) _
            Handles nmcRestartLimit.Validating
        ' EndOfProgram reads this when a deadline passes and adds it, in minutes, to the closing
        ' time.
        My.Settings.RestartLimit_Time = nmcRestartLimit.Value
    End Sub

    ''' <summary>
    ''' 使用時間を記録する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSaveTime_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles chkSaveTime.CheckedChanged
        ' Read on every pass of StartMonitoring, so a change takes effect while monitoring runs.
        My.Settings.SaveTime = chkSaveTime.Checked
    End Sub

    ''' <summary>
    ''' 最小化時、タスクトレイにのみ表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTaskTray_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles chkTaskTray.CheckedChanged
        ' Read by Load, Activated and Resize when the form is minimized.
        My.Settings.Show_Not_Taskbar = chkTaskTray.Checked
    End Sub

    ''' <summary>
    ''' 起動時に自動で監視を開始する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkAutoStart_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles chkAutoStart.CheckedChanged
        ' Used only in Load, at the next start.
        My.Settings.Auto_Start = chkAutoStart.Checked
    End Sub

#End Region

    ''' <summary>
    ''' ドロップダウンリストを開く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DgvList_CellEnter(sender As Object, e As DataGridViewCellEventArgs) _
            Handles DgvList.CellEnter
        ' Sending F4 as a combo cell is entered opens its drop-down at once, so a timer can be
        ' picked with one click.
        If TypeOf Me.DgvList.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            SendKeys.Send("{F4}")
        End If
    End Sub

#Region "タスクトレイメニュー"


    Private Sub NotifyIconMenuItemStart_Click(sender As System.Object, e As System.EventArgs) _
        Handles NotifyIconMenuItemStart.Click
        ' The handlers are called directly: a click on a button of the hidden form is ignored.
        Call btnStart_Click(btnStart, EventArgs.Empty)
    End Sub


    Private Sub NotifyIconMenuItemStop_Click(sender As System.Object, e As System.EventArgs) _
            Handles NotifyIconMenuItemStop.Click
        ' Only raises the stop flag, as the button does.
        Call btnEnd_Click(btnEnd, EventArgs.Empty)
    End Sub

    Private Sub NotifyIconMenuItemExit_Click(sender As System.Object, e As System.EventArgs) _
            Handles NotifyIconMenuItemExit.Click
        ' Close goes through FormClosing, so the confirmation prompt still applies while
        ' monitoring runs.
        Me.Close()
    End Sub


#End Region

End Class
