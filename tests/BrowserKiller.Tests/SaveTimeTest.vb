Imports System.IO
Imports BrowserKiller

''' <summary>
''' The usage file (clsSaveTime) that jobs 8 and 9 rest on.
''' </summary>
Public Class SaveTimeTest
    Inherits FormTest

    <Fact>
    Public Sub ReadFile_NowYearWithoutFile_CreatesZeroLinesForEnabledBrowsers()
        ' Only the four browsers still targeted should get lines.
        Settings.Target_Chrome = False
        Settings.Target_Safari = False

        ' With no usage folder, since FormTest's constructor removed it, reading this year's data
        ' creates the file.
        Dim dtbRead As DataTable = clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.NOW_YEAR_DATA)

        Dim strToday As String = Now.ToString("yyyy/MM/dd")
        ' There is one zero line per enabled browser for today, in grid order, with Chrome and
        ' Safari left out.
        Assert.Equal({strToday & ",Internet Explorer,00:00:00", strToday & ",Firefox,00:00:00",
                      strToday & ",Opera Internet Browser,00:00:00", strToday & ",Microsoft Edge,00:00:00"},
                     File.ReadAllLines(strYearFile))
        Assert.Equal(4, dtbRead.Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveFile_ThenReadFile_KeepsGoodLinesWithSortKeys()
        ' The first argument names the date. The content mixes good lines with a line dated month
        ' 13 and a line with a fourth field.
        clsSaveTime.SaveFile("2025/03/01", "2025/03/01,Internet Explorer,00:01:00" & vbCrLf &
                             "2025/03/01,Google Chrome,00:02:00" & vbCrLf &
                             "2025/13/45,Firefox,00:03:00" & vbCrLf &
                             "2025/03/02,Firefox,00:04:00,extra" & vbCrLf &
                             "2025/03/02,Safari,00:05:00" & vbCrLf &
                             "2025/03/02,Opera Internet Browser,00:06:00" & vbCrLf &
                             "2025/03/03,Microsoft Edge,00:07:00" & vbCrLf &
                             "2025/03/03,Firefox,00:08:00" & vbCrLf)

        Dim dtbRead As DataTable = clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.ALL_YEAR_DATA)

        ' The two bad lines are dropped and the rest keep file order. browser_sortkey follows grid
        ' order: Internet Explorer 1, Chrome 2, Firefox 3, Safari 4, Opera 5, Edge 6.
        Assert.Equal({"Internet Explorer 1 00:01:00", "Google Chrome 2 00:02:00", "Safari 4 00:05:00",
                      "Opera Internet Browser 5 00:06:00", "Microsoft Edge 6 00:07:00", "Firefox 3 00:08:00"},
                     dtbRead.Rows.Cast(Of DataRow).Select(Function(dtr) dtr("browser") & " " & dtr("browser_sortkey") & " " & dtr("time")))
        ' The date column holds a Date parsed from the yyyy/MM/dd text.
        Assert.Equal(New Date(2025, 3, 3), dtbRead.Rows(5)("date"))
    End Sub

    <Fact>
    Public Sub ReadFile_AllYearsWithNoFile_ReturnsNothing()
        ' An existing but empty folder gives Nothing rather than an empty table.
        Directory.CreateDirectory(strUsageFolder)

        Assert.Null(clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.ALL_YEAR_DATA))
    End Sub

    <Fact>
    Public Sub SumTime_ByMonthAndYear_SumsEachPeriodForEveryBrowser()
        WriteUsage("2025", "2025/12/31,Safari,03:00:00")
        WriteUsage("2026", "2026/01/05,Firefox,20:00:00", "2026/01/20,Firefox,06:05:00",
                   "2026/02/28,Google Chrome,00:30:30", "2026/03/01,Firefox,00:00:01")
        Dim dtbRead As DataTable = clsSaveTime.ReadFile(clsSaveTime.enmGetFileType.ALL_YEAR_DATA)

        ' In the month span, whole months are summed, so 2026/01/05 (before the 15th) and
        ' 2026/02/28 (after the 10th) still count. 20:00:00 plus 06:05:00 gives 26:05:00, which
        ' runs past 24 hours.
        Dim dtbMonth As DataTable = clsSaveTime.SumTime(dtbRead, New Date(2026, 1, 15), New Date(2026, 2, 10), clsSaveTime.enmGetReadSpan.MONTH)
        Dim dtbYear As DataTable = clsSaveTime.SumTime(dtbRead, New Date(2025, 6, 1), New Date(2026, 1, 1), clsSaveTime.enmGetReadSpan.YEAR)

        Dim fncRows = Function(dtbSum As DataTable) dtbSum.Rows.Cast(Of DataRow).Select(
            Function(dtr) CDate(dtr("date")).ToString("yyyy/MM") & " " & dtr("browser_sortkey") & " " & dtr("time")).ToArray
        ' Each period has one row per sort key, 1 to 6, with 00:00:00 where nothing was used; the
        ' March line falls outside.
        Assert.Equal({"2026/01 1 00:00:00", "2026/01 2 00:00:00", "2026/01 3 26:05:00", "2026/01 4 00:00:00", "2026/01 5 00:00:00", "2026/01 6 00:00:00",
                      "2026/02 1 00:00:00", "2026/02 2 00:30:30", "2026/02 3 00:00:00", "2026/02 4 00:00:00", "2026/02 5 00:00:00", "2026/02 6 00:00:00"},
                     fncRows(dtbMonth))
        ' In the year span, rows carry the start date moved by whole years, so both show month 06.
        ' 2026 sums all its lines: Firefox 20:00:00 + 06:05:00 + 00:00:01 = 26:05:01.
        Assert.Equal({"2025/06 1 00:00:00", "2025/06 2 00:00:00", "2025/06 3 00:00:00", "2025/06 4 03:00:00", "2025/06 5 00:00:00", "2025/06 6 00:00:00",
                      "2026/06 1 00:00:00", "2026/06 2 00:30:30", "2026/06 3 26:05:01", "2026/06 4 00:00:00", "2026/06 5 00:00:00", "2026/06 6 00:00:00"},
                     fncRows(dtbYear))
    End Sub

End Class
