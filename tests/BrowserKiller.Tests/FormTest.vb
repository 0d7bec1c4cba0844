Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: the program's own form (My.Forms.FrmMain, as OnCreateMainForm hands it on) under
''' a temporary HOME, with default settings, an empty usage folder and stand-in browsers. Message boxes
''' are answered from a WinForms timer with enmAnswer, and their texts kept in lstMessages.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    ''' <summary>
    ''' 一時 HOME（テスト実行中のみ）
    ''' </summary>
    Protected Shared ReadOnly strHome As String = Path.Combine(Path.GetTempPath(), "browserkiller-test-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' 使用時間ファイルの保存場所
    ''' </summary>
    Protected Shared ReadOnly strUsageFolder As String = Path.Combine(strHome, ".local", "share", "Brarovex-Software", "BrowserKiller")

    ''' <summary>
    ''' 今年の使用時間ファイル
    ''' </summary>
    Protected Shared ReadOnly strYearFile As String = Path.Combine(strUsageFolder, "BrowserKiller" & Now.Year)

    ''' <summary>
    ''' 表示されたメッセージボックスの文言
    ''' </summary>
    Protected lstMessages As New List(Of String)

    ''' <summary>
    ''' メッセージボックスへの応答
    ''' </summary>
    Protected enmAnswer As DialogResult = DialogResult.OK

    ''' <summary>
    ''' 表示されたバルーン（タイトルと文言）
    ''' </summary>
    Protected lstBalloons As New List(Of String)

    Private lstBrowsers As New List(Of Process)
    Private lstTimers As New List(Of Timer)
    Private frmTarget As Global.BrowserKiller.FrmMain

    Shared Sub New()
        ' Mono reads XDG_DATA_HOME and XDG_CONFIG_HOME at each call, so settings and usage files go here.
        Environment.SetEnvironmentVariable("HOME", strHome)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(strHome, ".local", "share"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(strHome, ".config"))
    End Sub

    Protected Sub New()
        Settings.Reset()
        If Directory.Exists(strUsageFolder) Then Directory.Delete(strUsageFolder, True)
    End Sub

    ''' <summary>
    ''' My.Settings of the program
    ''' </summary>
    Friend ReadOnly Property Settings As Global.BrowserKiller.My.MySettings
        Get
            Return Global.BrowserKiller.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The program's main form, shown as at the start (Load runs here) with the settings saved by an earlier run.
    ''' </summary>
    Protected Function OpenForm() As Global.BrowserKiller.FrmMain
        Settings.Save()
        ' Answers message boxes for the whole test, also those shown inside another timer's tick.
        StartTimer(Function() False, 3600)
        frmTarget = Global.BrowserKiller.My.MyProject.Forms.FrmMain
        AddHandler frmTarget.NotifyIcon1.BalloonTipShown,
            Sub() lstBalloons.Add(frmTarget.NotifyIcon1.BalloonTipTitle & " " & frmTarget.NotifyIcon1.BalloonTipText)
        frmTarget.Show()
        Application.DoEvents()
        Return frmTarget
    End Function

    ''' <summary>
    ''' Runs the program's start (My.Application.Run) until the main form closes; fncTick drives the form from
    ''' a WinForms timer as in StartTimer. Settings are saved by the program on exit.
    ''' </summary>
    Protected Sub RunProgram(ByVal fncTick As Func(Of Global.BrowserKiller.FrmMain, Boolean))
        Settings.Save()
        StartTimer(Function() False, 3600)
        StartTimer(Function() fncTick(Global.BrowserKiller.My.MyProject.Forms.FrmMain))
        Global.BrowserKiller.My.MyProject.Application.Run(New String() {})
    End Sub

    ''' <summary>
    ''' Starts a stand-in browser: a copy of strCopyOf (/bin/sleep) under the process name strName.
    ''' </summary>
    Protected Function StartBrowser(ByVal strName As String, Optional ByVal strCopyOf As String = "/bin/sleep",
                                    Optional ByVal strArgs As String = "300") As Process
        Dim strFile As String = Path.Combine(strHome, "browsers", Path.GetFileName(strCopyOf), strName)
        If Not File.Exists(strFile) Then
            Directory.CreateDirectory(Path.GetDirectoryName(strFile))
            File.Copy(strCopyOf, strFile)
        End If
        Dim prcBrowser As Process = Process.Start(New ProcessStartInfo(strFile, strArgs) With {.UseShellExecute = False})
        lstBrowsers.Add(prcBrowser)
        Return prcBrowser
    End Function

    ''' <summary>
    ''' Starts a 100 ms WinForms timer. Each tick answers open message boxes with enmAnswer, keeping their
    ''' texts, then calls fncTick; the timer stops when fncTick returns True or after intSeconds.
    ''' </summary>
    Protected Sub StartTimer(ByVal fncTick As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20)
        Dim dteLimit As Date = Now.AddSeconds(intSeconds)
        Dim tmrTick As New Timer With {.Interval = 100}
        lstTimers.Add(tmrTick)
        AddHandler tmrTick.Tick,
            Sub()
                AnswerMessageBoxes()
                If fncTick() OrElse Now > dteLimit Then tmrTick.Stop()
            End Sub
        tmrTick.Start()
    End Sub

    ''' <summary>
    ''' Clicks 監視開始 and stays inside the monitoring loop until fncDone returns True (or intSeconds pass),
    ''' then clicks 監視終了. Returns whether fncDone was met.
    ''' </summary>
    Protected Function Monitor(ByVal fncDone As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20) As Boolean
        Dim blnDone As Boolean = False
        Dim dteLimit As Date = Now.AddSeconds(intSeconds)
        StartTimer(Function()
                       blnDone = fncDone()
                       If blnDone OrElse Now > dteLimit OrElse Not frmTarget.btnEnd.Enabled Then
                           frmTarget.btnEnd.PerformClick()
                           Return True
                       End If
                       Return False
                   End Function, intSeconds + 10)
        frmTarget.btnStart.PerformClick()
        Return blnDone
    End Function

    ''' <summary>
    ''' Pumps messages until fncDone returns True, for at most 5 seconds.
    ''' </summary>
    Protected Function WaitFor(ByVal fncDone As Func(Of Boolean)) As Boolean
        Dim dteLimit As Date = Now.AddSeconds(5)
        Do Until fncDone()
            If Now > dteLimit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Writes a usage file of the year strYear with the given lines.
    ''' </summary>
    Protected Sub WriteUsage(ByVal strYear As String, ByVal ParamArray strLines() As String)
        Directory.CreateDirectory(strUsageFolder)
        File.WriteAllText(Path.Combine(strUsageFolder, "BrowserKiller" & strYear), String.Join(vbCrLf, strLines) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Status text of the browser row intIndex
    ''' </summary>
    Protected Function Status(ByVal intIndex As Integer) As String
        Return frmTarget.DgvList.Rows(intIndex).Cells(3).Value.ToString
    End Function

    Private Sub AnswerMessageBoxes()
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList
            If frmOpen.GetType.Name <> "MessageBoxForm" Then Continue For
            ' Mono's message box keeps its text in msgbox_text. Setting DialogResult closes it with that answer.
            lstMessages.Add(CStr(frmOpen.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frmOpen)))
            frmOpen.DialogResult = enmAnswer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each tmrTick As Timer In lstTimers
            tmrTick.Dispose()
        Next
        For Each prcBrowser As Process In lstBrowsers
            If Not prcBrowser.HasExited Then prcBrowser.Kill()
        Next
        ' Disposes the default instance, whether a test opened it or clsSaveTime created it.
        Global.BrowserKiller.My.MyProject.Forms.FrmMain = Nothing
    End Sub

End Class
