Imports FarPoint.Win.Spread

''' <summary>
''' 履歴一覧・履歴詳細、Excel出力、終了時のバックアップのお知らせ、利用者分類ごとの権限（FrmB0100 から）。
''' </summary>
Public Class HistoryTests

    ''' <summary>
    ''' Today's date as yyyyMMdd, taken once when the class is first used. MakeEditedTwice and Nm
    ''' both build from it, so the row dates and the file names agree within a run.
    ''' </summary>
    Private Shared ReadOnly Today8 As String = Now.ToString("yyyyMMdd")

    ''' <summary>
    ''' Builds the stored file name for an amount: date, partner ABC, amount, the category's first
    ''' character and the kind. RecordTests.AddRecord builds names in the same order. For example,
    ''' Nm(2000) gives today's yyyyMMdd followed by _ABC_2000_売_請求書.txt.
    ''' </summary>
    Private Shared Function Nm(kin As Integer) As String
        Return Today8 & "_ABC_" & kin & "_売_請求書.txt"
    End Function

    ''' <summary>
    ''' 2回訂正した記録を FrmB0120 が残すとおりに作る：D01 の今の行（金額3000）と、訂正前の写し D02 の2行
    ''' （金額1000、2000）、保存先のファイルと rireki\区分\yyyyMM\取引先\履歴番号 の旧ファイル。
    ''' </summary>
    Private Shared Sub MakeEditedTwice()
        ' The month folder (yyyyMM) is shared by the archived copies and the live file, so both
        ' sit where a record traded today is looked for.
        Dim ym As String = Now.ToString("yyyyMM")
        ' Live record 1 has amount 3000 and was added at 09:00:00 and last updated at 11:00:00 by
        ' USE, whom the list shows as システム管理者. The trade date goes in as a yyyyMMdd number, while
        ' the add and update dates go in as text.
        TestEnv.Sql("DCData.mdb", "INSERT INTO D01DENSHI (D01SEQ, D01KBN, D01KIND, D01FILENM, D01TRDT, D01TR, D01KIN, D01DENSHINM, D01BIKO, D01DELFLG, " &
                    "D01ADDDT, D01ADDTM, D01ADDUSERID, D01UPDDT, D01UPDTM, D01UPDUSERID) VALUES (1, '売手', '請求書', 'c.txt', ?, 'ABC', 3000, ?, '', '0', ?, '090000', 'USE', ?, '110000', 'USE')",
                    CDec(Today8), Nm(3000), Today8, Today8)
        ' History i (1, then 2) is the version replaced by edit i, with amount i*1000 and reason
        ' 訂正i. It was last updated at (i+8):00 and replaced at (i+9):00. So history 1 runs from
        ' 09:00 to 10:00, and history 2 from 10:00 to 11:00, which is the live row's last update.
        For i As Integer = 1 To 2
            TestEnv.Sql("DCData.mdb", "INSERT INTO D02RIREKI (D02SEQ, D02DENSHISEQ, D02RIYU, D02KBN, D02KIND, D02FILENM, D02TRDT, D02TR, D02KIN, D02DENSHINM, D02BIKO, D02DELFLG, " &
                        "D02RADDDT, D02RADDTM, D02RADDUSERID, D02RUPDDT, D02RUPDTM, D02RUPDUSERID, D02UPDDT, D02UPDTM, D02UPDUSERID) " &
                        "VALUES (?, 1, ?, '売手', '請求書', ?, ?, 'ABC', ?, ?, '', '', ?, '090000', 'USE', ?, ?, 'USE', ?, ?, 'USE')",
                        CDec(i), "訂正" & i, "v" & i & ".txt", CDec(Today8), CDec(i * 1000), Nm(i * 1000), Today8, Today8, (i + 8).ToString("00") & "0000", Today8, (i + 9).ToString("00") & "0000")
            ' The archived file of history i is marked v1 or v2, so each line in the open log
            ' tells which version ran.
            PutFile(Path.Combine(TestEnv.SaveDir, "rireki", "売手", ym, "ABC", i.ToString, Nm(i * 1000)), "v" & i)
        Next
        ' The live file in the record's own folder is marked v3. No step opens it, so a v3 line in
        ' the log would fail the pattern check below.
        PutFile(Path.Combine(TestEnv.SaveDir, "売手", ym, "ABC", "1", Nm(3000)), "v3")
    End Sub

    ''' <summary>Files the archived copies write to when they are opened.</summary>
    Private Shared ReadOnly OpenedLog As String = Path.Combine(TestEnv.ExeDir, "opened.log")

    ''' <summary>
    ''' An archived file that, when opened, writes its version and the path it was opened from to OpenedLog.
    ''' Mono's Process.Start runs a file that has the execute bit and never hands a document to xdg-open
    ''' (this Mono returns "Access denied" even with xdg-open on PATH), so the file is its own harmless opener.
    ''' </summary>
    Private Shared Sub PutFile(file As String, ver As String)
        ' Creates the whole folder chain first, because WriteAllText does not create missing
        ' folders.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' In the script, $0 expands to the path the shell was started with. Each log line
        ' therefore reads version, space, path, and the path shows whether the archived file or a
        ' copy of it ran.
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo """ & ver & " $0"" >> """ & OpenedLog & """" & vbLf)
        ' Runs chmod directly, without a shell, and waits for it, so the execute bit is set before
        ' any form can try to open the file.
        Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("chmod", "+x """ & file & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>
    ''' Each opened script runs as its own process and appends to the log later, so this polls up to
    ''' 100 times 100 ms for at least count lines. It then returns whatever lines exist, or an empty
    ''' array if the log is missing, so a shortfall fails the length check instead of hanging.
    ''' </summary>
    Private Shared Function Opened(count As Integer) As String()
        For i = 1 To 100
            If IO.File.Exists(OpenedLog) AndAlso IO.File.ReadAllLines(OpenedLog).Length >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(OpenedLog), IO.File.ReadAllLines(OpenedLog), {})
    End Function

    Private Shared Function Spd(f As Form) As FpSpread
        Return TestEnv.Field(Of FpSpread)(f, "spdMain")
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return TestEnv.Field(Of T)(f, name)
    End Function

    ''' <summary>
    ''' Joins the first cols cells of each row with |. The &amp; "" turns Nothing into an empty
    ''' string, so empty cells keep their place.
    ''' </summary>
    Private Shared Function Rows(sh As SheetView, cols As Integer) As String()
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(0, cols).Select(Function(c) CStr(sh.Cells(r, c).Value & "")))).ToArray()
    End Function

    ''' <summary>
    ''' Reads the workbook without a header row, so the heading line comes back as the first entry.
    ''' Each cell is trimmed and the row is joined with |.
    ''' </summary>
    Private Shared Function Sheet(file As String) As String()
        Return MiniExcelLibs.MiniExcel.Query(file).Cast(Of IDictionary(Of String, Object))().Select(Function(r) String.Join("|", r.Values.Select(Function(v) Trim(v & "")))).ToArray()
    End Function

    ''' <summary>Clicks the Excel button (a UcExcel) of the list or history form.</summary>
    Private Shared Sub ClickExcel(f As Form)
        ' UcExcel wraps the real button, so the first Button among its child controls is the one
        ' clicked.
        TestEnv.Field(Of UICommon.UcExcel)(f, "btnExcel").Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    ''' <summary>A user of the given category and the login screen on start.</summary>
    Private Shared Sub AddUser(id As String, kbn As String)
        ' Stores the password pw that Login types. kbn is the user category whose rights the
        ' permission tests exercise.
        TestEnv.Sql("DCUser.mdb", "INSERT INTO USERINFO (USERID, USERNAME, USERNAMEKANA, USERPASS, BUNRUIKBN, BIKO, DELFLG, UPDID, UPDDT, UPDTIME) " &
                    "VALUES (?, ?, '', 'pw', ?, '', '0', 'USE', '20240101', '000000')", id, id & "さん", kbn)
        TestEnv.SetLocal("LOGINKBN", "1")
    End Sub

    ''' <summary>
    ''' Answers the login screen FrmA0010 with the fixed password that AddUser stores.
    ''' </summary>
    Private Shared Sub Login(ui As UiDriver, id As String)
        ui.OnForm(Of FrmA0010)(Sub(f)
                                   Ctl(Of TextBox)(f, "txtUserId").Text = id
                                   Ctl(Of TextBox)(f, "txtUserPass").Text = "pw"
                                   Ctl(Of Button)(f, "btnOk").PerformClick()
                               End Sub)
    End Sub

    Private Shared Function Start() As UiDriver
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        ' The old open log is removed so that Opened counts only lines written in this test.
        IO.File.Delete(OpenedLog)
        Return New UiDriver()
    End Function

#Region "4. 履歴一覧・履歴詳細"

    <Fact>
    Public Sub HistoryListAndDetailOfARecordEditedTwiceOpenTheArchivedFiles()
        Dim ui = Start()
        MakeEditedTwice()
        Dim listRows() As String = Nothing
        Dim detail As String = "", held As Integer = -1
        ' Column 16 of row 0 is the history button of record 1; clicking it opens the history list
        ' FrmB0200.
        ui.OnForm(Of FrmB0100)(Sub(f) TestEnv.ClickCell(Spd(f), 0, 16))
        ui.OnForm(Of FrmB0200)(Sub(f)
                                   listRows = Rows(Spd(f).ActiveSheet, 15)
                                   ' Column 15 opens the file of history row 0, which is history
                                   ' 1, so its v1 file should be copied and run.
                                   TestEnv.ClickCell(Spd(f), 0, 15)
                                   TestEnv.ClickCell(Spd(f), 0, 15) ' 同じ秒にもう一度（同じ一時フォルダへ）
                                   ' Double-clicking row 1 (history 2) opens the detail form
                                   ' FrmB0210.
                                   TestEnv.DoubleClickCell(Spd(f), 1, 0)
                               End Sub)
        ui.OnForm(Of FrmB0210)(Sub(f)
                                   ' Measured while the detail is still open; 0 handles means the
                                   ' form let go of the database after loading.
                                   held = TestEnv.OpenHandles("DCData.mdb")
                                   detail = String.Join("|", {"txtRiyu", "txtSeq", "txtKbn", "txtTr", "txtTrDt", "txtKin", "txtDFile", "txtUpdateDt", "txtUpdateUser", "txtRUpdateDt"}.Select(Function(n) Ctl(Of Control)(f, n).Text))
                                   ' Opens history 2's archived file, then closes the detail.
                                   Ctl(Of Button)(f, "btnOpen").PerformClick()
                                   Ctl(Of Button)(f, "btnClose").PerformClick()
                               End Sub)
        ui.OnForm(Of FrmB0200)(Sub(f) Ctl(Of Button)(f, "btnClose").PerformClick())
        ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        ' The queued steps above run only now, as the program plays them; the captured variables
        ' are read after it returns.
        TestEnv.StartProgram(ui)
        Dim d As String = Now.ToString("yyyy/MM/dd")
        ' The list columns run: replaced at, by, reason, category, kind, trade date, partner,
        ' amount, added at, by, last updated at, by, delete mark, history number and built name.
        ' Amounts stay unformatted here.
        Assert.Equal({$"{d} 10:00:00|システム管理者|訂正1|売手|請求書|{d}|ABC|1000|{d} 09:00:00|システム管理者|{d} 09:00:00|システム管理者||1|{Nm(1000)}",
                      $"{d} 11:00:00|システム管理者|訂正2|売手|請求書|{d}|ABC|2000|{d} 09:00:00|システム管理者|{d} 10:00:00|システム管理者||2|{Nm(2000)}"}, listRows)
        ' Unlike the list, the detail shows the amount with a thousands separator (2,000), along
        ' with the reason and times of history 2.
        Assert.Equal($"訂正2|1|売手|ABC|{d}|2,000|{Nm(2000)}|{d} 11:00:00|システム管理者|{d} 10:00:00", detail)
        Assert.Equal(0, held)
        ' No message box appeared anywhere in the run.
        Assert.Empty(ui.Messages)
        ' 一覧の行1（2回）は履歴1の旧ファイル、詳細（行2）は履歴2の旧ファイルを、それぞれ Temp\日時\ への写しで開く
        Dim files = Opened(3).OrderBy(Function(x) x).ToArray()
        Assert.Equal(3, files.Length)
        For j = 0 To 2
            ' Every line starts with its version, so after sorting, entries 0 and 1 are the two v1
            ' opens and entry 2 is the v2 one. Each path must be a copy in a 14-digit time-stamped
            ' folder under CopyDir, not the archived file itself.
            Dim i = If(j < 2, 1, 2)
            Assert.Matches("^v" & i & " " & Text.RegularExpressions.Regex.Escape(PrjConsts.CopyDir) & "/\d{14}/" & Nm(i * 1000) & "$", files(j))
        Next
    End Sub

#End Region

#Region "5. Excel出力"

    <Fact>
    Public Sub ExcelButtonsOfTheListAndTheHistoryWriteTheNamedFiles()
        Dim ui = Start()
        MakeEditedTwice()
        Dim list As String = Path.Combine(TestEnv.ExeDir, "list.xlsx"), hist As String = Path.Combine(TestEnv.ExeDir, "hist.xlsx")
        ' Old exports are removed so the sheets read later come from this run.
        IO.File.Delete(list) : IO.File.Delete(hist)
        Dim titles As New List(Of String)
        ui.OnForm(Of FrmB0100)(Sub(f) ClickExcel(f))
        ' The save dialog is answered with list.xlsx, and the completion message is answered next.
        ui.FileDialog(list, "Save")
        ui.Answer("保存が完了しました。")
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   ' The title is read after the export, to check that the edition
                                   ' suffix is still there.
                                   titles.Add(f.Text)
                                   TestEnv.ClickCell(Spd(f), 0, 16)
                               End Sub)
        ui.OnForm(Of FrmB0200)(Sub(f) ClickExcel(f))
        ui.FileDialog(hist, "Save")
        ui.Answer("保存が完了しました。")
        ui.OnForm(Of FrmB0200)(Sub(f)
                                   titles.Add(f.Text)
                                   f.Close()
                               End Sub)
        ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Dim d As String = Now.ToString("yyyy/MM/dd")
        ' The list export has 16 columns, the last two without a heading. Amounts are plain
        ' numbers, and the live row's 11:00:00 update appears.
        Assert.Equal({"電子取引番号|区分|種類|取引日付|取引先|金額|登録ファイル|電子取引ファイル|備考|追加日時|追加者|最終更新日時|最終更新者|削除||",
                      $"1|売手|請求書|{d}|ABC|3000|c.txt|{Nm(3000)}||{d} 09:00:00|システム管理者|{d} 11:00:00|システム管理者|||"}, Sheet(list))
        ' The history export lists both replaced versions in order, history 1 first.
        Assert.Equal({"訂正削除日時|訂正削除者|訂正削除理由|区分|種類|取引日付|取引先|金額|追加日時|追加者|最終更新日時|最終更新者|削除|電子取引ファイル",
                      $"{d} 10:00:00|システム管理者|訂正1|売手|請求書|{d}|ABC|1000|{d} 09:00:00|システム管理者|{d} 09:00:00|システム管理者||",
                      $"{d} 11:00:00|システム管理者|訂正2|売手|請求書|{d}|ABC|2000|{d} 09:00:00|システム管理者|{d} 10:00:00|システム管理者||"}, Sheet(hist))
        ' 出力のあとも画面タイトルは版の表示つきのまま
        Assert.Equal({"電子取引一覧（スタンドアロン版）", "電子取引履歴一覧（スタンドアロン版）"}, titles)
    End Sub

#End Region

#Region "6. バックアップのお知らせ"

    Private Shared Function CloseList(answer As Boolean) As List(Of String)
        ' Unlike Start, this does not reset, so settings the caller wrote stay in force. answer
        ' says whether a reminder box is expected before the program ends, and the returned
        ' messages show what appeared.
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) Ctl(Of Button)(f, "btnClose").PerformClick())
        If answer Then ui.Answer("バックアップのお知らせ")
        TestEnv.StartProgram(ui)
        Return ui.Messages
    End Function

    <Fact>
    Public Sub ClosingTheListRemindsOfABackupOlderThanTheWarningDays()
        Start()
        ' The last backup was 11 days ago against a limit of 10. Since 11 > 10, closing the list
        ' shows the reminder with that date.
        Dim last As String = Today.AddDays(-11).ToString("yyyy/MM/dd")
        TestEnv.SetLocal("BACKUP_DT", last)
        TestEnv.SetLocal("BACKUP_WARNING_DAYS", "10")
        Assert.Equal({"バックアップのお知らせ: 前回のデータバックアップの実行から10日以上経過しております。" & vbCrLf & " 前回：" & last & vbCrLf & vbCrLf &
                      "データバックアップは、[設定]-[バックアップ]より実行ができます。"}, CloseList(True))
    End Sub

    <Fact>
    Public Sub BackupReminderCountsFromTheRegistrationDateAtFirstAndOnlyPastTheWarningDays()
        Start()
        ' The registration date, 31 days ago, is the first line of UserEntry.txt. The message
        ' names 30 days, which is the limit in force here, and 31 > 30.
        IO.File.WriteAllText(Path.Combine(TestEnv.ExeDir, "UserEntry.txt"), Today.AddDays(-31).ToString("yyyy/MM/dd") & vbCrLf & "テスト会社" & vbCrLf)
        ' 初回（BACKUP_DT が空）は UserEntry.txt の登録日から数える
        Assert.Equal({"バックアップのお知らせ: 初回起動から30日以上バックアップが実行されていません。" & vbCrLf & vbCrLf &
                      "データバックアップは、[設定]-[バックアップ]より実行ができます。"}, CloseList(True))
        ' ちょうど日数（30日前）ではまだ知らせない
        TestEnv.SetLocal("BACKUP_DT", Today.AddDays(-30).ToString("yyyy/MM/dd"))
        ' Exactly 30 days is not past 30, so no box shows and nothing needs answering.
        Assert.Empty(CloseList(False))
    End Sub

#End Region

#Region "7. 権限"

    <Fact>
    Public Sub PrintUserViewsAndExportsButCannotAddEditOrDelete()
        Dim ui = Start()
        MakeEditedTwice()
        AddUser("PRT", "USER_BUNRUIKBN002")
        Dim xlsx As String = Path.Combine(TestEnv.ExeDir, "prt.xlsx")
        IO.File.Delete(xlsx)
        Dim shown() As String = Nothing
        Login(ui, "PRT")
        ' Each change button answers with the refusal instead of opening the entry screen.
        For Each b In {"btnAdd", "btnUpdate", "btnDelete"}
            ui.OnForm(Of FrmB0100)(Sub(f) Ctl(Of Button)(f, b).PerformClick())
            ui.Answer("権限がありません。")
        Next
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   ' This user still sees the record with its usual columns.
                                   shown = Rows(Spd(f).ActiveSheet, 8)
                                   ' Double-clicking a row would open the entry screen, so it is
                                   ' refused too, making four refusals.
                                   TestEnv.DoubleClickCell(Spd(f), 0, 2)
                               End Sub)
        ui.Answer("権限がありません。")
        ui.OnForm(Of FrmB0100)(Sub(f) ClickExcel(f))
        ui.FileDialog(xlsx, "Save")
        ui.Answer("保存が完了しました。")
        ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Assert.Equal("PRT", GlobalInfo.LoginUser.USERID)
        Assert.Equal({$"1|売手|請求書|{Now:yyyy/MM/dd}|ABC|3000|c.txt|{Nm(3000)}"}, shown)
        ' Four refusals come first, then the save message, in that order.
        Assert.Equal(Enumerable.Repeat("権限チェック（FrmB0100）: 権限がありません。", 4).Concat({"保存完了: 保存が完了しました。"}), ui.Messages)
        ' The sheet holds the heading line plus the one record.
        Assert.Equal(2, Sheet(xlsx).Length)
        ' Nothing changed: the amount is still 3000 and both history rows remain.
        Assert.Equal(3000, CInt(TestEnv.Sql("DCData.mdb", "SELECT D01KIN FROM D01DENSHI").Rows(0)(0)))
        Assert.Equal(2, TestEnv.Sql("DCData.mdb", "SELECT * FROM D02RIREKI").Rows.Count)
    End Sub

    <Fact>
    Public Sub ReferenceUserViewsTheListAndHistoryButCannotExport()
        Dim ui = Start()
        MakeEditedTwice()
        AddUser("REF", "USER_BUNRUIKBN003")
        Dim counts As New List(Of String)
        Login(ui, "REF")
        ' For category 003 the list's Excel button answers with the refusal instead of a save
        ' dialog.
        ui.OnForm(Of FrmB0100)(Sub(f) ClickExcel(f))
        ui.Answer("権限がありません。")
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   ' The count label reads 1 record on the list and, on FrmB0200
                                   ' below, 2 history rows.
                                   counts.Add(Ctl(Of Label)(f, "lblKenSuu").Text)
                                   TestEnv.ClickCell(Spd(f), 0, 16)
                               End Sub)
        ui.OnForm(Of FrmB0200)(Sub(f)
                                   counts.Add(Ctl(Of Label)(f, "lblKenSuu").Text)
                                   ClickExcel(f)
                               End Sub)
        ui.Answer("権限がありません。")
        ui.OnForm(Of FrmB0200)(Sub(f) f.Close())
        ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Assert.Equal({"件数 ： 1", "件数 ： 2"}, counts)
        ' There is one refusal per form, each naming the form whose check refused.
        Assert.Equal({"権限チェック（FrmB0100）: 権限がありません。", "権限チェック（FrmB0200）: 権限がありません。"}, ui.Messages)
    End Sub

#End Region

End Class
