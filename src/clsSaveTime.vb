''' <summary>
''' Keeps per-browser usage times in one comma-separated text file per year under the local
''' application data folder, and turns them into tables for display. CreateFile seeds a year file
''' with a zero-time line for each enabled browser and hands the text to SaveFile, which overwrites
''' the file. ReadFile loads either the current year's file, creating it first when missing, or
''' every file sharing the name prefix, into a DataTable of date, browser, sort key and time.
''' SumTime totals that table per browser for each month or year in a range. Browser titles and
''' their order come from FrmMain.strProgramTitle, indices 0 to 5.
''' </summary>
Public Class clsSaveTime

    '保存ファイル名
    Private Const FILE_NAME As String = "BrowserKiller"

    'エンコード
    Private Const FILE_ENCODING As String = "utf-8"

    'ファイルの保存場所
    Private Shared SaveFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Brarovex-Software\BrowserKiller\"

    ''' <summary>
    ''' 読み込み対象区分
    ''' </summary>
    Public Enum enmGetFileType
        ''' <summary>
        ''' Read only the current year's file, creating it if it does not exist yet.
        ''' </summary>
        NOW_YEAR_DATA
        ''' <summary>
        ''' Read every file in the save folder whose name starts with the file name prefix, whatever
        ''' its year.
        ''' </summary>
        ALL_YEAR_DATA
    End Enum

    ''' <summary>
    ''' 平均取得区分
    ''' </summary>
    Public Enum enmGetReadSpan
        ''' <summary>
        ''' Total per calendar month; the range end is compared as year and month.
        ''' </summary>
        MONTH
        ''' <summary>
        ''' Total per calendar year; only the year of the range end matters.
        ''' </summary>
        YEAR
    End Enum

    ''' <summary>
    ''' ファイル作成
    ''' </summary>
    Public Shared Sub CreateFile(ByVal strStandardDate As String)

        ' Each line has the form date,title,HH:mm:ss, the layout ReadFile splits on commas. With
        ' no target enabled the text stays empty and an empty file is still written.
        Dim strFileText As String = ""

        'アイテム毎処理(IE)
        If My.Settings.Target_IE = True Then
            ' A new file starts every enabled browser at zero time on strStandardDate.
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(0) & ",00:00:00" & vbCrLf
        End If

        'アイテム毎処理(Chrome)
        If My.Settings.Target_Chrome = True Then
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(1) & ",00:00:00" & vbCrLf
        End If

        'アイテム毎処理(Firefox)
        If My.Settings.Target_Firefox = True Then
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(2) & ",00:00:00" & vbCrLf
        End If

        'アイテム毎処理(Safari)
        If My.Settings.Target_Safari = True Then
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(3) & ",00:00:00" & vbCrLf
        End If

        'アイテム毎処理(Opera)
        If My.Settings.Target_Opera = True Then
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(4) & ",00:00:00" & vbCrLf
        End If

        'アイテム毎処理(Edge)
        If My.Settings.Target_Edge = True Then
            strFileText &= strStandardDate & "," & FrmMain.strProgramTitle(5) & ",00:00:00" & vbCrLf
        End If

        ' SaveFile replaces any existing file for that year, so seeding belongs only where the
        ' year file is missing, which ReadFile checks before calling.
        SaveFile(strStandardDate, strFileText)

    End Sub

    ''' <summary>
    ''' ファイル保存
    ''' </summary>
    ''' <param name="strStandardDate">Date型ではなくて意図はない</param>
    ''' <param name="strFileText">ファイルに書き込む文字列</param>
    Public Shared Sub SaveFile(ByVal strStandardDate As String, ByVal strFileText As String)

        ' Folder, fixed name and four-digit year with no extension, so a date of 2024/05/17 gives
        ' BrowserKiller2024 in the save folder.
        Dim strYearFile As String '年度ファイル個別名

        '年度ファイル個別名
        strYearFile = SaveFolderPath & FILE_NAME & GetYear(strStandardDate)

        'ディレクトリがなければ作成しておく
        IO.Directory.CreateDirectory(SaveFolderPath)

        '対象ファイルがあればプロパティ(属性)を「通常」にする
        If IO.File.Exists(strYearFile) Then
            ' Clears attributes such as read-only or hidden so the StreamWriter below can open the
            ' existing file for writing.
            IO.File.SetAttributes(strYearFile, IO.FileAttributes.Normal)
        End If

        'ファイル作成
        Using objSw = New IO.StreamWriter(strYearFile, False, System.Text.Encoding.GetEncoding(FILE_ENCODING))
            ' Append is False, so the previous contents are replaced rather than extended.
            objSw.Write(strFileText)
        End Using

    End Sub

    ''' <summary>
    ''' ファイル読込(全般)
    ''' </summary>
    Public Shared Function ReadFile(ByVal intType As enmGetFileType) As DataTable

        Const READDATA_COL_DATE As Integer = 0
        Const READDATA_COL_PROG_NAME As Integer = 1
        Const READDATA_COL_TIME As Integer = 2

        ' Stays Nothing, and is returned that way, when no file is found.
        Dim dtbReturn As DataTable = Nothing
        Dim dtrIns As DataRow
        Dim strColList() As String
        Dim strLine As String
        Dim strFiles() As String
        Dim intCol As Integer
        ' Declared outside the loop so the Finally block can close a reader left open when an
        ' exception escapes partway through a file.
        Dim sr As IO.StreamReader = Nothing

        Try

            If intType = enmGetFileType.NOW_YEAR_DATA Then

                'ファイル一覧(年度)
                Dim strYearMonthDay As String
                ' Only the first four characters of this text are used, to pick the year file.
                strYearMonthDay = Now.ToString("yyyy/MM/dd")

                'ファイル(年度)が無かったら作成する
                If IO.File.Exists(SaveFolderPath & FILE_NAME & GetYear(strYearMonthDay)) = False Then
                    ' Seeding means a fresh year still returns one zero-time row per enabled
                    ' browser.
                    CreateFile(strYearMonthDay)
                End If

                'ファイル一覧(年度)
                ReDim strFiles(0)
                strFiles(0) = SaveFolderPath & FILE_NAME & GetYear(strYearMonthDay)

            Else

                'ファイル一覧(すべて)
                strFiles = IO.Directory.GetFiles(SaveFolderPath, FILE_NAME & "*")

            End If

            'ファイルが無ければ抜ける
            If strFiles Is Nothing OrElse strFiles.Length = 0 Then
                ' Callers get Nothing here, not an empty table.
                Return Nothing
            End If

            'List → DataTableに変換
            dtbReturn = New DataTable
            dtbReturn.Columns.Add("date", System.Type.GetType("System.DateTime"))
            dtbReturn.Columns.Add("browser", System.Type.GetType("System.String"))
            ' Not stored in the file; derived from the title so rows can be ordered 1 to 6 in
            ' title-array order.
            dtbReturn.Columns.Add("browser_sortkey", System.Type.GetType("System.Int32"))
            dtbReturn.Columns.Add("time", System.Type.GetType("System.String"))

            'ひとつづつファイル読込
            For Each strYearFileName As String In strFiles

                sr = New IO.StreamReader(strYearFileName, System.Text.Encoding.GetEncoding(FILE_ENCODING))

                'ファイルの末尾まで読込
                Do While sr.Peek() > -1

                    'ファイルの末尾じゃなかったら
                    dtrIns = dtbReturn.NewRow
                    ' intCol is the target column for the next field and jumps over the sort key
                    ' column, so file fields 0, 1, 2 land in columns 0, 1, 3.
                    intCol = 0

                    Try

                        '読みだした1行をコンマ区切りで、列配列に入れる
                        strLine = sr.ReadLine()
                        ' A line date,title,01:20:00 splits into three fields.
                        strColList = strLine.Split(","c)

                        '各列を全て処理する
                        For Each strValue As String In strColList

                            'DataTable格納
                            dtrIns(intCol) = strValue
                            intCol += 1

                            'ブラウザの場合は順番をつけておく
                            If intCol = 2 Then
                                ' After the title is stored intCol is 2, the sort key column; a
                                ' title not in the array leaves the key empty but the column is
                                ' still skipped.
                                Select Case strValue
                                    Case FrmMain.strProgramTitle(0)
                                        dtrIns(intCol) = 1
                                    Case FrmMain.strProgramTitle(1)
                                        dtrIns(intCol) = 2
                                    Case FrmMain.strProgramTitle(2)
                                        dtrIns(intCol) = 3
                                    Case FrmMain.strProgramTitle(3)
                                        dtrIns(intCol) = 4
                                    Case FrmMain.strProgramTitle(4)
                                        dtrIns(intCol) = 5
                                    Case FrmMain.strProgramTitle(5)
                                        dtrIns(intCol) = 6
                                End Select
                                ' Moves past the sort key so the time field goes to column 3.
                                intCol += 1
                            End If

                        Next

                        ' A field the column cannot convert, or a line with more than three
                        ' fields, throws before this Add, so the whole line is dropped by the
                        ' Catch below.
                        dtbReturn.Rows.Add(dtrIns)

                    Catch ex As Exception
                        'エラーなら読み飛ばす
                    End Try

                Loop

                'その年度ファイルを閉じる作業
                sr.Close()
                ' Setting sr to Nothing after closing keeps the Finally block from closing the
                ' same reader again.
                sr.Dispose()
                sr = Nothing

            Next

        Catch ex As Exception

            'ファイルがないならエラーを戻す
            Throw ex

        Finally

            'ファイルを開いていたら閉じる
            If sr IsNot Nothing Then
                ' Only non-Nothing when an exception left a file open mid-loop.
                sr.Close()
                sr.Dispose()
                sr = Nothing
            End If

        End Try

        Return dtbReturn

    End Function

    ''' <summary>
    ''' 時間加算処理
    ''' </summary>
    ''' <param name="dtCsv">DataTable</param>
    ''' <param name="dteFrom">開始日付</param>
    ''' <returns>集計結果</returns>
    Public Shared Function SumTime(ByVal dtCsv As DataTable, ByVal dteFrom As Date, ByVal dteTo As Date, ByVal enmReadSpan As enmGetReadSpan) As DataTable

        ' Built by Clone, which copies the columns of dtCsv but none of its rows.
        Dim dtbReturn As DataTable
        Dim dtrSum As DataRow
        Dim dtrFrom As DataRow()
        Dim tspSum As TimeSpan
        Dim tspTime As TimeSpan
        Dim dteTime As Date

        '箱作成
        dtbReturn = dtCsv.Clone

        '期間設定
        If enmReadSpan = enmGetReadSpan.MONTH Then
            ' Steps back one period because the loop advances before its first pass, so the first
            ' period totalled is the one containing dteFrom.
            dteFrom = dteFrom.AddMonths(-1)
        Else
            dteFrom = dteFrom.AddYears(-1)
        End If

        '期間逆転まで加算
        Do

            '期間設定
            If enmReadSpan = enmGetReadSpan.MONTH Then
                dteFrom = dteFrom.AddMonths(1)
            Else
                dteFrom = dteFrom.AddYears(1)
            End If

            'プログラム分作成
            For Each strProgName As String In FrmMain.strProgramTitle

                'クリア
                tspSum = New TimeSpan(0, 0, 0)

                'データ抽出(月ごと)
                If enmReadSpan = enmGetReadSpan.MONTH Then

                    ' Bounds run from day 1 to the month's last day, e.g. 2024/2/01 to 2024/2/29;
                    ' this runs for every title in the array, enabled or not, giving one row per
                    ' title per period.
                    dtrFrom = dtCsv.Select(" date >= '" & dteFrom.Year & "/" & dteFrom.Month & "/01' AND date <= '" & dteFrom.Year & "/" & dteFrom.Month & "/" & Date.DaysInMonth(dteFrom.Year, dteFrom.Month) & "' AND browser = '" & strProgName & "' ")

                Else

                    dtrFrom = dtCsv.Select(" date >= '" & dteFrom.Year & "/01/01' AND date <= '" & dteFrom.Year & "/12/31' AND browser = '" & strProgName & "' ")

                End If

                '時間加算
                For Each drFrom As DataRow In dtrFrom
                    ' Each stored time is parsed as a time of day, so a single value must stay
                    ' below 24:00:00; only the sum may go past it.
                    dteTime = Date.Parse(drFrom("time").ToString)
                    tspTime = New TimeSpan(dteTime.Hour, dteTime.Minute, dteTime.Second)
                    tspSum += tspTime
                Next

                'データ入力
                dtrSum = dtbReturn.NewRow
                ' Period text year/month; in YEAR mode it still carries dteFrom's month.
                dtrSum.Item("date") = dteFrom.Year & "/" & dteFrom.Month
                dtrSum.Item("browser") = strProgName
                Select Case strProgName
                    Case FrmMain.strProgramTitle(0)
                        dtrSum.Item("browser_sortkey") = 1
                    Case FrmMain.strProgramTitle(1)
                        dtrSum.Item("browser_sortkey") = 2
                    Case FrmMain.strProgramTitle(2)
                        dtrSum.Item("browser_sortkey") = 3
                    Case FrmMain.strProgramTitle(3)
                        dtrSum.Item("browser_sortkey") = 4
                    Case FrmMain.strProgramTitle(4)
                        dtrSum.Item("browser_sortkey") = 5
                    Case FrmMain.strProgramTitle(5)
                        dtrSum.Item("browser_sortkey") = 6
                End Select

                ' Whole days are folded into the hours: 23:00:00 plus 02:30:00 is one day and
                ' 1:30, written 25:30:00.
                dtrSum.Item("time") = ((tspSum.Hours + tspSum.Days * 24).ToString("00") & ":" & tspSum.Minutes.ToString("00") & ":" & tspSum.Seconds.ToString("00"))
                dtbReturn.Rows.Add(dtrSum)
            Next


            '読込期間最終の場合
            If enmReadSpan = enmGetReadSpan.MONTH Then
                ' Zero-padded yyyyMM strings compare in numeric order, so dteTo's month is
                ' included: from 2023/11 to 2024/02 gives four months. A dteTo before dteFrom
                ' still yields one period.
                If dteFrom.Year.ToString("0000") & dteFrom.Month.ToString("00") >= dteTo.Year.ToString("0000") & dteTo.Month.ToString("00") Then
                    Exit Do
                End If
            Else
                ' Same test on four-digit years alone, so dteTo's year is included.
                If dteFrom.Year.ToString("0000") >= dteTo.Year.ToString("0000") Then
                    Exit Do
                End If
            End If

        Loop


        ' Rows come in period order, and within each period in title-array order.
        Return dtbReturn
        
    End Function

    ''' <summary>
    ''' 年度取得
    ''' </summary>
    ''' <param name="strStandardDate">yyyy/mm/dd</param>
    ''' <returns>yyyy</returns>
    Private Shared Function GetYear(ByVal strStandardDate As String) As String
        ' Expects the text to start with a four-digit year, as in yyyy/MM/dd: 2024/05/17 gives
        ' 2024, and text shorter than four characters throws.
        Return strStandardDate.Substring(0, 4)
    End Function


End Class
