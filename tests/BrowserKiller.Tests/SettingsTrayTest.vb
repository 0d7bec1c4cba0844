Imports System.Reflection

''' <summary>
''' Jobs 10 and 12: settings, tray and closing.
''' </summary>
Public Class SettingsTrayTest
    Inherits FormTest

    ''' <summary>
    ''' Confirmation asked before the program closes while monitoring.
    ''' </summary>
    Private Const QUESTION As String = "監視を終了します。よろしいですか？"

    ''' <summary>
    ''' A user's edit of a grid cell. Mono's grid opens no combo editor and never raises CurrentCellDirtyStateChanged,
    ''' so the value is put in the cell and the event raised as .NET's grid raises it.
    ''' </summary>
    Private Sub EditCell(ByVal dgcEdit As DataGridViewCell, ByVal objValue As Object)
        ' Making the cell current and then ending any pending edit mirrors a user moving into the
        ' cell.
        dgcEdit.DataGridView.CurrentCell = dgcEdit
        dgcEdit.DataGridView.EndEdit()
        dgcEdit.Value = objValue
        ' OnCurrentCellDirtyStateChanged is protected, so reflection raises it for the form's
        ' handlers.
        GetType(DataGridView).GetMethod("OnCurrentCellDirtyStateChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(
            dgcEdit.DataGridView, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SettingControlsAndGrid_WriteSettingsSavedOnExit()
        Dim blnShowChrome As Boolean = True

        ' This runs the whole program. The settings asserted below are only those the program
        ' wrote on exit, reread from the file by Reload.
        RunProgram(Function(frm)
                       frm.tabMain.SelectedTab = frm.tabSetting
                       ' Clicking rdoCrashExit and then rdoTryKill should leave both Exit_Mode and
                       ' EndFailure False.
                       frm.rdoCrashExit.PerformClick()
                       frm.rdoTryKill.PerformClick()
                       ' Each numeric control gets focus before its value changes, as when a user
                       ' types into it.
                       frm.nmcEverytime.Focus()
                       frm.nmcEverytime.Value = 4
                       frm.nmcRegular1.Focus()
                       frm.nmcRegular1.Value = 9
                       frm.nmcRegular2.Focus()
                       frm.nmcRegular2.Value = 3
                       frm.chkRestartLimit.Checked = True
                       frm.nmcRestartLimit.Focus()
                       frm.nmcRestartLimit.Value = 12
                       frm.chkSaveTime.Focus()
                       frm.chkSaveTime.Checked = False
                       frm.chkBalloon.Checked = False
                       frm.chkTaskTray.Checked = True
                       frm.chkAutoStart.Checked = True

                       frm.tabMain.SelectedTab = frm.tabKiller
                       ' Unchecking the Chrome row is expected to uncheck chkShowChrome too, which
                       ' is read before the form closes.
                       EditCell(frm.DgvList.Rows(1).Cells(0), False)
                       EditCell(frm.DgvList.Rows(2).Cells(2), "1 分")
                       blnShowChrome = frm.chkShowChrome.Checked
                       frm.Close()
                       Return True
                   End Function)
        Settings.Reload()

        Assert.False(blnShowChrome)
        ' Balloon_Type is expected to be 2 even though only the regular-interval values were
        ' changed here.
        Assert.Equal({False, False, 4, 2, 9, 3, True, 12, False, False, True, True},
                     {Settings.Exit_Mode, Settings.EndFailure, Settings.Balloon_Everytime, Settings.Balloon_Type,
                      Settings.Balloon_Regular1, Settings.Balloon_Regular2, Settings.RestartLimit, Settings.RestartLimit_Time,
                      Settings.SaveTime, Settings.Balloon, Settings.Show_Not_Taskbar, Settings.Auto_Start})
        Assert.False(Settings.Target_Chrome)
        Assert.True(Settings.Target_Firefox)
        Assert.Equal("1 分", Settings.Timer_Firefox)
        ' Chrome keeps the 15 分 default; only Firefox's timer was edited.
        Assert.Equal("15 分", Settings.Timer_Chrome)
    End Sub

    <Fact>
    Public Sub TrayOnly_HidesMinimizedWindow_TrayClickShowsIt()
        Dim frm = OpenForm()
        ' This is set on the open form rather than in Settings, so the checkbox's own handling
        ' must take effect.
        frm.chkTaskTray.Checked = True

        frm.WindowState = FormWindowState.Minimized
        Dim blnHidden As Boolean = WaitFor(Function() Not frm.Visible)
        ClickTrayIcon(frm)
        Dim blnRestored As Boolean = WaitFor(Function() frm.WindowState = FormWindowState.Normal)
        ' Under Mono the window shows while still minimized, so the Resize handler hides it once more and the
        ' restored window shows at the next click.
        ClickTrayIcon(frm)

        Assert.True(blnHidden)
        Assert.True(blnRestored)
        Assert.True(WaitFor(Function() frm.Visible))
        ' After restoring, the window is back in the taskbar.
        Assert.True(frm.ShowInTaskbar)
    End Sub

    Private Sub ClickTrayIcon(ByVal frm As Global.BrowserKiller.FrmMain)
        ' OnMouseDown is protected, so reflection raises a left click on the tray icon.
        GetType(NotifyIcon).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(
            frm.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub Close_WhileMonitoring_AsksAndCancelKeepsBoth()
        Dim frm = OpenForm()
        Dim blnKept As Boolean = False

        Monitor(Function()
                    ' The long-lived answering timer reads enmAnswer when the question shows
                    ' inside PerformClick, so Cancel is set before the click and OK restored after
                    ' it.
                    enmAnswer = DialogResult.Cancel
                    frm.NotifyIconMenuItemExit.PerformClick()
                    ' After Cancel, the window is still shown and monitoring goes on.
                    blnKept = frm.Visible AndAlso frm.btnEnd.Enabled
                    enmAnswer = DialogResult.OK
                    ' With OK, the second question closes and disposes the form, which gives two
                    ' identical questions in lstMessages.
                    frm.Close()
                    Return True
                End Function)

        Assert.True(blnKept)
        Assert.True(frm.IsDisposed)
        Assert.Equal({QUESTION, QUESTION}, lstMessages)
    End Sub

    <Fact>
    Public Sub Close_AtSessionEnd_AsksNothing()
        ' SystemShutdown is a private shared field of FrmMain, looked up here so it can be reset.
        Dim fldShutdown As FieldInfo = GetType(Global.BrowserKiller.FrmMain).GetField("SystemShutdown", BindingFlags.Static Or BindingFlags.NonPublic)
        Dim frm = OpenForm()
        Try
            Monitor(Function()
                        Dim mthWndProc As MethodInfo = GetType(Global.BrowserKiller.FrmMain).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
                        ' WndProc is protected, so reflection hands the message straight to the
                        ' form.
                        mthWndProc.Invoke(frm, {Message.Create(frm.Handle, &H11, IntPtr.Zero, IntPtr.Zero)})
                        frm.Close()
                        Return True
                    End Function)

            Assert.True(frm.IsDisposed)
            ' Closing after that message asks nothing, even while monitoring.
            Assert.Empty(lstMessages)
        Finally
            ' Being shared, the flag would outlive this form and skip the question in later tests,
            ' so it is cleared even when an assertion fails.
            fldShutdown.SetValue(Nothing, False)
        End Try
    End Sub

End Class
