Imports System.Reflection
Imports FarPoint.Win.Spread

''' <summary>
''' The list (FrmB0100), its filter (FrmB0110) and the entry screen (FrmB0120), each reached from FrmB0100
''' as the program reaches it, on records that the test writes.
''' </summary>
Public Class RecordTests

    ' A date inside the list's default range (the last three months).
    Private Shared ReadOnly D0 As Date = Today.AddDays(-5)

#Region "helpers"

    ''' <summary>Writes a D01 row and its stored file as FrmB0120 leaves them; returns the file's path.</summary>
    Private Shared Function AddRecord(seq As Integer, Optional kbn As String = "売手", Optional kind As String = "請求書",
                                      Optional trdt As Date? = Nothing, Optional tr As String = "A社", Optional kin As Integer = 1000,
                                      Optional fileNm As String = "a.pdf", Optional biko As String = "", Optional del As String = "0") As String
        ' With no trade date given, D0 is used, which lies inside the list's default range.
        Dim d As Date = If(trdt, D0)
        ' The built name is trade date, partner, amount, the category's first character, kind and
        ' the picked file's extension. For example, AddRecord(1) gives D0 as yyyyMMdd followed by
        ' _A社_1000_売_請求書.pdf.
        Dim dname As String = String.Format("{0:yyyyMMdd}_{1}_{2}_{3}_{4}{5}", d, tr, kin, kbn(0), kind, Path.GetExtension(fileNm))
        ' Fixed add and update stamps, both by USE, give the list test known values. D01TRDT goes
        ' in as a yyyyMMdd number.
        TestEnv.Sql("DCData.mdb", "INSERT INTO D01DENSHI (D01SEQ, D01KBN, D01KIND, D01FILENM, D01TRDT, D01TR, D01KIN, D01DENSHINM, D01BIKO, D01DELFLG," &
                    " D01ADDDT, D01ADDTM, D01ADDUSERID, D01UPDDT, D01UPDTM, D01UPDUSERID) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                    seq, kbn, kind, fileNm, CDec(d.ToString("yyyyMMdd")), tr, kin, dname, biko, del, "20240101", "093005", "USE", "20240102", "101010", "USE")
        ' The file is stored under save root, category, yyyyMM, partner, record number and built
        ' name, the layout that the edit and delete tests check.
        Dim p As String = Path.Combine(TestEnv.SaveDir, kbn, d.ToString("yyyyMM"), tr, seq.ToString(), dname)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        ' The content "stored n" lets later asserts recognise which file moved where.
        File.WriteAllText(p, "stored " & seq)
        Return p
    End Function

    ''' <summary>
    ''' Writes only the history number, the link to record seq and the reason. That is enough for
    ''' the history mark, the history button and the reason keyword.
    ''' </summary>
    Private Shared Sub AddHistory(seq As Integer, d02seq As Integer, riyu As String)
        TestEnv.Sql("DCData.mdb", "INSERT INTO D02RIREKI (D02SEQ, D02DENSHISEQ, D02RIYU) VALUES (?,?,?)", d02seq, seq, riyu)
    End Sub

    ''' <summary>A file to pick or drop, outside the save folder.</summary>
    Private Shared Function Src(name As String, Optional text As String = "new file") As String
        ' Kept outside the save folder, so a copy stored by the entry screen is a separate file.
        Dim p As String = Path.Combine(TestEnv.ExeDir, "src", name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllText(p, text)
        Return p
    End Function

    Private Shared Function Rows(sql As String, ParamArray values() As Object) As DataRow()
        Return TestEnv.Sql("DCData.mdb", sql, values).Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>Column c of every row of the list.</summary>
    Private Shared Function Col(f As FrmB0100, c As Integer) As String()
        ' The & "" keeps empty cells as "" in their place.
        Return Enumerable.Range(0, f.spdMain_Sheet1.RowCount).Select(Function(r) CStr(f.spdMain_Sheet1.Cells(r, c).Value & "")).ToArray()
    End Function

    ''' <summary>
    ''' Written before the program starts; the queued steps then run inside StartProgram.
    ''' </summary>
    Private Shared Sub Start(ui As UiDriver)
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        TestEnv.StartProgram(ui)
    End Sub

    ''' <summary>Pumps messages until cond holds (at most 10 s).</summary>
    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        ' DoEvents runs pending messages, timers and Shown handlers while the test action holds
        ' the UI thread. Reaching the limit just returns, so the assert that follows reports the
        ' failure.
        Dim limit As Date = Now.AddSeconds(10)
        While Not cond() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Drags file onto the control and drops it, as the mouse would.</summary>
    Private Shared Sub Drop(target As Control, file As String)
        ' One event-argument object, with Copy allowed and Effect starting as None, goes through
        ' OnDragEnter and then OnDragDrop, in the order a real drag raises them. The final check
        ' shows the control's drag-enter handling accepted the file.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        For Each m In {"OnDragEnter", "OnDragDrop"}
            GetType(Control).GetMethod(m, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
        Next
        Assert.Equal(DragDropEffects.Copy, e.Effect)
    End Sub

    Private Shared Function LogTexts() As String()
        ' Returns the operation log in write order, each entry as key:text.
        Return TestEnv.Sql("DCUser.mdb", "SELECT SOSAKEY, SOSANAIYO FROM LOGINFO ORDER BY LOGKEY").Rows.Cast(Of DataRow)().
            Select(Function(r) CStr(r("SOSAKEY") & ":" & r("SOSANAIYO"))).ToArray()
    End Function

#End Region

#Region "FrmB0100 一覧"

    <Fact>
    Public Sub ListShowsTheRecordsWithTheirHistoryTheEditionAndTheVersion()
        TestEnv.Reset()
        AddRecord(1)
        AddRecord(2, kbn:="買手", tr:="B社", kin:=2500)
        AddHistory(2, 1, "訂正")
        ' Record 3 is flagged deleted, so the default list leaves it out and counts 2.
        AddRecord(3, del:="1")
        Dim title = "", ver = "", count = "", lines As String() = Nothing, historyButton As Boolean, lockedNoHistory As Boolean
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   title = f.Text : ver = f.lblVersion.Text : count = f.lblKenSuu.Text
                                   ' The checked columns are number, category, kind, trade date,
                                   ' partner, amount, built name, added at, by, updated at, column
                                   ' 13 (the delete mark) and column 14 (the history mark).
                                   lines = Enumerable.Range(0, f.spdMain_Sheet1.RowCount).Select(
                                       Function(r) String.Join("|", {0, 1, 2, 3, 4, 5, 7, 9, 10, 11, 13, 14}.Select(Function(c) f.spdMain_Sheet1.Cells(r, c).Value & ""))).ToArray()
                                   ' Only the row whose record has history gets a button cell in
                                   ' column 16; the row without history is locked there.
                                   historyButton = TypeOf f.spdMain_Sheet1.Cells(1, 16).CellType Is CellType.ButtonCellType
                                   lockedNoHistory = f.spdMain_Sheet1.Cells(0, 16).Locked
                                   f.Close()
                               End Sub)
        Start(ui)
        Dim d As String = D0.ToString("yyyy/MM/dd"), n As String = D0.ToString("yyyyMMdd")
        Assert.EndsWith("（スタンドアロン版）", title)
        ' The version label is built from the assembly's major, minor and build numbers.
        Dim v As Version = GetType(FrmB0100).Assembly.GetName().Version
        Assert.Equal(String.Format("Ver:{0}.{1}.{2}", v.Major, v.Minor, v.Build), ver)
        Assert.Equal("件数 ： 2", count)
        Assert.Equal({$"1|売手|請求書|{d}|A社|1000|{n}_A社_1000_売_請求書.pdf|2024/01/01 09:30:05|システム管理者|2024/01/02 10:10:10||",
                      $"2|買手|請求書|{d}|B社|2500|{n}_B社_2500_買_請求書.pdf|2024/01/01 09:30:05|システム管理者|2024/01/02 10:10:10||●"}, lines)
        Assert.True(historyButton)
        Assert.True(lockedNoHistory)
    End Sub

    <Fact>
    Public Sub ReDisplayShowsRecordsAddedMeanwhileInTheMultiUserEdition()
        TestEnv.Reset()
        ' The multi-user setting changes the title suffix. With an empty interval, the timed
        ' re-display stays unchecked.
        TestEnv.SetConfig("DenshiTorihikiMngMultiUserFlg", "1")
        TestEnv.SetLocal("B0100_REDISP_INTERVAL", "")
        AddRecord(1)
        Dim title = "", before = 0, after As String() = Nothing, timed As Boolean = True
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   title = f.Text : before = f.spdMain_Sheet1.RowCount : timed = f.chkReDisp.Checked
                                   ' Record 2 is written while the list is open, and only the
                                   ' re-display button brings it in.
                                   AddRecord(2, tr:="B社")
                                   f.btnReDisp.PerformClick()
                                   after = Col(f, 4)
                                   f.Close()
                               End Sub)
        Start(ui)
        Assert.EndsWith("（マルチユーザー版）", title)
        Assert.Equal(1, before)
        Assert.False(timed)
        Assert.Equal({"A社", "B社"}, after)
    End Sub

    <Fact>
    Public Sub TimedReDisplayFollowsTheIntervalSettingUntilTurnedOff()
        TestEnv.Reset()
        TestEnv.SetConfig("DenshiTorihikiMngMultiUserFlg", "1")
        ' Interval 1 yields a 1000 ms timer, so the setting is in seconds.
        TestEnv.SetLocal("B0100_REDISP_INTERVAL", "1")
        AddRecord(1)
        Dim interval = 0, timedRows = 0, stopped As Boolean
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   interval = If(f.chkReDisp.Checked AndAlso f.tmrReDisp.Enabled, f.tmrReDisp.Interval, 0)
                                   AddRecord(2, tr:="B社")
                                   ' No button is pressed here; the timer alone must bring in
                                   ' record 2.
                                   WaitFor(Function() f.spdMain_Sheet1.RowCount = 2)
                                   timedRows = f.spdMain_Sheet1.RowCount
                                   ' Unchecking the box also stops the timer.
                                   f.chkReDisp.Checked = False
                                   stopped = Not f.tmrReDisp.Enabled
                                   f.Close()
                               End Sub)
        Start(ui)
        Assert.Equal(1000, interval)
        Assert.Equal(2, timedRows)
        Assert.True(stopped)
    End Sub

    <Fact>
    Public Sub DoubleClickAndEnterOpenTheSelectedRecord()
        TestEnv.Reset()
        AddRecord(1)
        AddRecord(2, tr:="B社")
        Dim opened As New List(Of String)
        Dim ui As New UiDriver()
        ' Rows follow record number, so the double-click on row 1 opens record 2, and Enter on row
        ' 0 later opens record 1.
        ui.OnForm(Of FrmB0100)(Sub(f) TestEnv.DoubleClickCell(f.spdMain, 1, 4)) _
          .OnForm(Of FrmB0120)(Sub(f)
                                   opened.Add(f.txtSeq.Text & " " & f.cmbTr.Text)
                                   f.btnClose.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   TestEnv.ClickCell(f.spdMain, 0, 4)
                                   ' Enter is sent through the protected OnKeyDown, which is where
                                   ' the grid's key handling runs.
                                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.spdMain, {New KeyEventArgs(Keys.Enter)})
                               End Sub) _
          .OnForm(Of FrmB0120)(Sub(f)
                                   opened.Add(f.txtSeq.Text & " " & f.cmbTr.Text)
                                   f.btnClose.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        Assert.Equal({"2 B社", "1 A社"}, opened)
    End Sub

    ''' <summary>
    ''' Mono cannot hand a document to another program (its shell-execute never runs xdg-open), so Process.Start
    ''' only succeeds on an executable file: the stored "document" is a harmless script that notes where it was run from.
    ''' </summary>
    <Fact>
    Public Sub FileButtonOpensACopyOfTheStoredFileInANewTimeStampedFolder()
        TestEnv.Reset()
        Dim marker As String = Path.Combine(TestEnv.SaveDir, "opened.txt")
        Dim stored As String = AddRecord(1)
        ' The stored file becomes a script that writes the path it was run from into marker.
        File.WriteAllText(stored, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & marker & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & stored & """").WaitForExit()
        ' Record 2 exists but its file was removed, so its file button must show the not-found
        ' message.
        File.Delete(AddRecord(2, tr:="B社"))
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   ' Column 15 is the file button. The copy runs as a separate
                                   ' process, hence the wait for marker.
                                   TestEnv.ClickCell(f.spdMain, 0, 15)
                                   WaitFor(Function() File.Exists(marker))
                                   TestEnv.ClickCell(f.spdMain, 1, 15)
                               End Sub) _
          .Answer("対象の電子取引ファイルが存在しません。") _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        ' There is exactly one copy, because record 2's click found no file, and it sits in a
        ' 14-digit time-stamped folder under CopyDir.
        Dim copies = Directory.GetFiles(PrjConsts.CopyDir, "*", SearchOption.AllDirectories)
        Dim copy As String = Assert.Single(copies)
        Assert.Equal(Path.GetFileName(stored), Path.GetFileName(copy))
        Assert.Matches("^\d{14}$", Path.GetFileName(Path.GetDirectoryName(copy)))
        Assert.Equal(File.ReadAllText(stored), File.ReadAllText(copy))
        ' marker holds the copy's path, which shows the program ran the copy and not the stored
        ' file.
        Assert.Equal(copy, File.ReadAllText(marker).Trim())
        Assert.DoesNotContain(ui.Messages, Function(m) m.Contains("予期せぬエラー"))
    End Sub

    <Fact>
    Public Sub AnEmptyListAndTheFilterLetGoOfTheDatabase()
        TestEnv.Reset()
        Dim held As New List(Of Integer)
        Dim ui As New UiDriver()
        ' Each screen is measured once its Shown handler has loaded it.
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   WaitFor(Function() f.lblKenSuu.Text <> "")
                                   ' No records exist, and the list must still hold no open handle
                                   ' on the database after loading.
                                   held.Add(TestEnv.OpenHandles("DCData.mdb"))
                                   f.btnDisp.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0110)(Sub(f)
                                   ' The filter screen has finished loading once its first sort
                                   ' box has items.
                                   WaitFor(Function() f.cmbJyun1.Items.Count > 0)
                                   held.Add(TestEnv.OpenHandles("DCData.mdb"))
                                   f.btnClose.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        Assert.Equal({0, 0}, held)
    End Sub

#End Region

#Region "FrmB0110 表示条件"

    <Fact>
    Public Sub FilterAndSortSelectTheListAndComeBackNextTime()
        TestEnv.Reset()
        ' 1 and 11 match every condition; each other record fails one of them.
        AddRecord(1, kin:=500, fileNm:="請求_a.pdf")
        ' Records 2 to 8 each break one condition: category 買手, kind 見積書, a date before the range
        ' and one after it, partner B社, and amounts above and below the range.
        AddRecord(2, kbn:="買手", fileNm:="請求.pdf")
        AddRecord(3, kind:="見積書", fileNm:="請求.pdf")
        AddRecord(4, trdt:=D0.AddDays(-30), fileNm:="請求.pdf")
        AddRecord(5, trdt:=D0.AddDays(4), fileNm:="請求.pdf")
        AddRecord(6, tr:="B社", fileNm:="請求.pdf")
        AddRecord(7, kin:=5000, fileNm:="請求.pdf")
        AddRecord(8, kin:=50, fileNm:="請求.pdf")
        ' Record 9's picked name lacks 請求, while record 11 carries it only in its remark and is
        ' still listed, being deleted and shown because chkDelFlg is ticked.
        AddRecord(9, fileNm:="b.pdf")
        AddRecord(10, fileNm:="請求.pdf")
        AddRecord(11, kind:="領収書", kin:=300, fileNm:="r.pdf", biko:="請求書在中", del:="1")
        For Each s In {1, 2, 3, 4, 5, 6, 7, 8, 9, 11}
            AddHistory(s, s, "金額を訂正")
        Next
        ' Only record 10's reason lacks 訂正, so the history keyword leaves it out.
        AddHistory(10, 10, "その他")
        Dim listed As String() = Nothing, back As String = Nothing, after As String() = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnDisp.PerformClick()) _
          .OnForm(Of FrmB0110)(Sub(f)
                                   f.chkKai.Checked = False
                                   f.chkAll.Checked = False
                                   f.chkKind1.Checked = True : f.chkKind2.Checked = True
                                   f.txtTrDtS.Value = D0.AddDays(-10) : f.txtTrDtE.Value = D0.AddDays(3)
                                   f.cmbTr.SelectedValue = "A社"
                                   f.txtKinS.Text = "100" : f.txtKinE.Text = "1000"
                                   f.txtKeyword.Text = "請求" : f.txtKeyWordRireki.Text = "訂正"
                                   f.chkDelFlg.Checked = True
                                   ' Sorting by amount puts record 11 (300) before record 1 (500).
                                   f.cmbJyun1.SelectedCode = "D01KIN"
                                   f.btnOK.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   listed = Col(f, 0)
                                   ' Reopening the filter shows the conditions kept from the last
                                   ' OK.
                                   f.btnDisp.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0110)(Sub(f)
                                   back = String.Join("|", f.chkUri.Checked, f.chkKai.Checked, f.chkAll.Checked, f.chkKind1.Checked, f.chkKind2.Checked, f.chkKind3.Checked,
                                                      f.txtTrDtS.Text, f.txtTrDtE.Text, f.cmbTr.SelectedValue, f.txtKinS.Text, f.txtKinE.Text,
                                                      f.txtKeyword.Text, f.txtKeyWordRireki.Text, f.chkDelFlg.Checked, f.cmbJyun1.SelectedCode, f.cmbJyun2.SelectedCode)
                                   f.btnClose.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   ' Closing the filter without OK leaves the list as it was;
                                   ' column 13 marks record 11 as deleted.
                                   after = Col(f, 13)
                                   f.Close()
                               End Sub)
        Start(ui)
        Assert.Equal({"11", "1"}, listed)
        ' The upper amount comes back formatted as 1,000, and the second sort box stays empty.
        Assert.Equal(String.Format("True|False|False|True|True|False|{0:yyyy/MM/dd}|{1:yyyy/MM/dd}|A社|100|1,000|請求|訂正|True|D01KIN|",
                                   D0.AddDays(-10), D0.AddDays(3)), back)
        Assert.Equal({"●", ""}, after)
    End Sub

    <Fact>
    Public Sub FilterRefusesReversedRanges()
        TestEnv.Reset()
        AddRecord(1, kin:=5)
        AddRecord(2, kin:=20)
        Dim listed As String() = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnDisp.PerformClick()) _
          .OnForm(Of FrmB0110)(Sub(f)
                                   ' The end date is one day before the start.
                                   f.txtTrDtS.Value = D0 : f.txtTrDtE.Value = D0.AddDays(-1)
                                   f.btnOK.PerformClick()
                               End Sub) _
          .Answer("取引日付の範囲が逆転しています。") _
          .OnForm(Of FrmB0110)(Sub(f)
                                   f.txtTrDtE.Value = D0
                                   ' The dates are fixed now, and the amounts are reversed, 10 to
                                   ' 9.
                                   f.txtKinS.Text = "10" : f.txtKinE.Text = "9"
                                   f.btnOK.PerformClick()
                               End Sub) _
          .Answer("金額の範囲が逆転しています。") _
          .OnForm(Of FrmB0110)(Sub(f)
                                   ' With only a lower bound of 10, record 1 (5) drops out and
                                   ' record 2 (20) stays.
                                   f.txtKinE.Text = ""
                                   f.btnOK.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   listed = Col(f, 0)
                                   f.Close()
                               End Sub)
        Start(ui)
        Assert.Equal({"2"}, listed)
    End Sub

#End Region

#Region "FrmB0120 入力"

    <Fact>
    Public Sub AddStoresTheRecordAndTheFileChosenInTheDialog()
        TestEnv.Reset()
        Dim picked As String = Src("見積 1.pdf", "quote")
        Dim listed As String() = Nothing, active = -1
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnAdd.PerformClick()) _
          .OnForm(Of FrmB0120)(Sub(f)
                                   ' rdoKai picks 買手 and rdo3 picks 見積書, as the stored row shows.
                                   f.rdoKai.Checked = True : f.rdo3.Checked = True
                                   f.txtTrDt.Value = D0 : f.cmbTr.Text = "C商事" : f.txtKin.Value = 12345 : f.txtBiko.Text = "備考1"
                                   ' Reference opens the file dialog, which is answered next with
                                   ' picked.
                                   f.btnReference.PerformClick()
                               End Sub)
        ui.FileDialog(picked, "Open").OnForm(Of FrmB0120)(Sub(f) f.btnRegist.PerformClick()) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   listed = Col(f, 4) : active = f.spdMain_Sheet1.ActiveRowIndex
                                   f.Close()
                               End Sub)
        Start(ui)
        ' The built name comes from the fields plus the picked file's extension.
        Dim name As String = D0.ToString("yyyyMMdd") & "_C商事_12345_買_見積書.pdf"
        Dim r As DataRow = Assert.Single(Rows("SELECT * FROM D01DENSHI"))
        ' D01FILENM keeps the picked name with its space, and the first record gets number 1 and
        ' today's add date.
        Assert.Equal($"1|買手|見積書|見積 1.pdf|{D0:yyyyMMdd}|C商事|12345|{name}|備考1|0|USE|USE|{Today:yyyyMMdd}",
                     String.Join("|", {"D01SEQ", "D01KBN", "D01KIND", "D01FILENM", "D01TRDT", "D01TR", "D01KIN", "D01DENSHINM", "D01BIKO", "D01DELFLG", "D01ADDUSERID", "D01UPDUSERID", "D01ADDDT"}.Select(Function(c) r(c) & "")))
        ' The picked content was copied under 買手, month, C商事, record 1, with the built name.
        Assert.Equal("quote", File.ReadAllText(Path.Combine(TestEnv.SaveDir, "買手", D0.ToString("yyyyMM"), "C商事", "1", name)))
        ' One log entry names the action and the record number.
        Assert.Equal({"FrmB0120:電子取引データ追加　電子取引番号：1"}, LogTexts())
        Assert.Equal({"C商事"}, listed)
        ' The new record is selected as the active row.
        Assert.Equal(0, active)
    End Sub

    <Fact>
    Public Sub EditUpdatesTheRecordKeepsTheOldFileInHistoryAndStoresTheDroppedOne()
        TestEnv.Reset()
        Dim old As String = AddRecord(1)
        ' Added and last updated at exactly 00:00:00: the screen shows the dates alone.
        TestEnv.Sql("DCData.mdb", "UPDATE D01DENSHI SET D01ADDTM = ?, D01UPDTM = ?", "000000", "000000")
        ' Dropping this file replaces the stored one, and its .txt extension changes the built
        ' name.
        Dim dropped As String = Src("b.txt", "replacement")
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnUpdate.PerformClick()) _
          .OnForm(Of FrmB0120)(Sub(f)
                                   f.cmbTr.Text = "B社" : f.txtKin.Value = 2000
                                   Drop(f.txtDrop, dropped)
                                   ' Registering an edit without a reason is refused first.
                                   f.btnRegist.PerformClick()
                               End Sub) _
          .Answer("訂正削除理由を入力してください。") _
          .OnForm(Of FrmB0120)(Sub(f)
                                   f.txtRiyu.Text = "金額訂正"
                                   f.btnRegist.PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        Dim ym As String = D0.ToString("yyyyMM"), oldName As String = Path.GetFileName(old)
        Dim name As String = D0.ToString("yyyyMMdd") & "_B社_2000_売_請求書.txt"
        Dim r As DataRow = Assert.Single(Rows("SELECT * FROM D01DENSHI"))
        ' The add date stays as it was, and the update date becomes today.
        Assert.Equal($"B社|2000|b.txt|{name}|0|20240101|{Today:yyyyMMdd}",
                     String.Join("|", {"D01TR", "D01KIN", "D01FILENM", "D01DENSHINM", "D01DELFLG", "D01ADDDT", "D01UPDDT"}.Select(Function(c) r(c) & "")))
        Dim h As DataRow = Assert.Single(Rows("SELECT * FROM D02RIREKI"))
        ' The history row holds the values from before the edit, including the 000000 times, and
        ' records USE and today as who replaced it and when.
        Assert.Equal($"1|1|金額訂正|A社|1000|a.pdf|{oldName}|20240101|000000|20240102|000000|USE|{Today:yyyyMMdd}",
                     String.Join("|", {"D02SEQ", "D02DENSHISEQ", "D02RIYU", "D02TR", "D02KIN", "D02FILENM", "D02DENSHINM", "D02RADDDT", "D02RADDTM", "D02RUPDDT", "D02RUPDTM", "D02UPDUSERID", "D02UPDDT"}.Select(Function(c) h(c) & "")))
        ' The old file moved into rireki under the old category, month and partner.
        Assert.Equal("stored 1", File.ReadAllText(Path.Combine(TestEnv.SaveDir, "rireki", "売手", ym, "A社", "1", oldName)))
        ' The old record folder is removed rather than left empty.
        Assert.False(Directory.Exists(Path.GetDirectoryName(old)))
        ' The dropped file is stored under the new partner with the new built name.
        Assert.Equal("replacement", File.ReadAllText(Path.Combine(TestEnv.SaveDir, "売手", ym, "B社", "1", name)))
        Assert.Equal({"FrmB0120:電子取引データ更新　電子取引番号：1"}, LogTexts())
    End Sub

    <Fact>
    Public Sub DeleteWithAReasonFlagsTheRecordAndKeepsItsFileInHistory()
        TestEnv.Reset()
        Dim stored As String = AddRecord(1)
        AddRecord(2, tr:="B社")
        Dim listed As String() = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnDelete.PerformClick()) _
          .OnForm(Of FrmB0120)(Sub(f) f.btnRegist.PerformClick()) _
          .Answer("訂正削除理由を入力してください。") _
          .OnForm(Of FrmB0120)(Sub(f)
                                   f.txtRiyu.Text = "重複登録"
                                   f.btnRegist.PerformClick()
                               End Sub) _
          .Answer("電子帳票データを削除します。", DialogResult.OK) _
          .OnForm(Of FrmB0100)(Sub(f)
                                   listed = Col(f, 0)
                                   f.Close()
                               End Sub)
        Start(ui)
        ' Record 1 is flagged deleted, not removed, and record 2 is untouched.
        Assert.Equal({"1|1", "2|0"}, Rows("SELECT D01SEQ, D01DELFLG FROM D01DENSHI ORDER BY D01SEQ").Select(Function(r) CStr(r(0) & "|" & r(1))).ToArray())
        Dim h As DataRow = Assert.Single(Rows("SELECT * FROM D02RIREKI"))
        ' The history row keeps the deleted version, with its own delete flag set.
        Assert.Equal("1|重複登録|1|A社", String.Join("|", h("D02DENSHISEQ"), h("D02RIYU"), h("D02DELFLG"), h("D02TR")))
        ' The file moves into rireki just as it does for an edit.
        Assert.Equal("stored 1", File.ReadAllText(Path.Combine(TestEnv.SaveDir, "rireki", "売手", D0.ToString("yyyyMM"), "A社", "1", Path.GetFileName(stored))))
        Assert.False(Directory.Exists(Path.GetDirectoryName(stored)))
        Assert.Equal({"FrmB0120:電子取引データ論理削除　電子取引番号：1"}, LogTexts())
        ' The deleted record leaves the list.
        Assert.Equal({"2"}, listed)
    End Sub

    <Fact>
    Public Sub EntryRefusesEachMissingOrForbiddenInput()
        TestEnv.Reset()
        ' The .EXE is in capitals, and the later refusal shows the extension check ignores case.
        Dim exe As String = Src("tool.EXE"), gone As String = Src("gone.pdf")
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnAdd.PerformClick())
        ' Each step leaves the earlier checks satisfied and trips the next one.
        Dim refuse = Sub(act As Action(Of FrmB0120), msg As String)
                         ui.OnForm(Of FrmB0120)(Sub(f)
                                                    act(f)
                                                    f.btnRegist.PerformClick()
                                                End Sub).Answer(msg)
                     End Sub
        ' A fresh add screen has no file yet, so clearing the date still trips the file check
        ' first.
        refuse(Sub(f) f.txtTrDt.Value = Nothing, "登録ファイルを選択してください。")
        ' A name typed into the file box has no file behind it.
        refuse(Sub(f) f.txtFile.Text = "typed.pdf", "取引日付を入力してください。")
        refuse(Sub(f) f.txtTrDt.Value = D0, "取引先を入力してください。")
        ' A 50-character partner passes, and the amount check comes next.
        refuse(Sub(f) f.cmbTr.Text = New String("T"c, 50), "金額を入力してください。")
        ' Once an amount is given, the typed name is checked on disk and found missing.
        refuse(Sub(f) f.txtKin.Value = 100, "選択した登録ファイルが存在しません。")
        ' 247 a's plus .pdf make a 251-character picked name, one past 250.
        refuse(Sub(f) Drop(f.txtDrop, Src(New String("a"c, 247) & ".pdf")), "登録ファイルは250文字以内で入力してください。")
        ' The built name is 69 characters before the extension.
        refuse(Sub(f) Drop(f.txtDrop, Src("x." & New String("e"c, 31))), "電子取引ファイルは100文字以内で入力してください。")
        ' A file dropped onto the file box itself is still refused by its extension.
        refuse(Sub(f) Drop(f.txtFile, exe), "登録できない拡張子　：　exe,bat,cmd,com,vbs,js,msi")
        ' The file exists when dropped and is deleted before registering.
        refuse(Sub(f)
                   Drop(f.txtDrop, gone)
                   File.Delete(gone)
               End Sub, "選択した登録ファイルが存在しません。")
        ' With 30 e's the built name is exactly 100 characters and passes, but the full save path
        ' under the 50-character partner folder is refused as too long.
        refuse(Sub(f) Drop(f.txtDrop, Src("x." & New String("e"c, 30))), "電子取引ファイルを保存するためのパスが長すぎます。")
        ' Closing with changes asks first; OK discards them.
        ui.OnForm(Of FrmB0120)(Sub(f) f.btnClose.PerformClick()) _
          .Answer("内容が変更されています。", DialogResult.OK) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        Assert.Empty(Rows("SELECT * FROM D01DENSHI"))
        ' After all the refusals there is no record and nothing in the save folder.
        Assert.Empty(Directory.GetFileSystemEntries(TestEnv.SaveDir))
    End Sub

    <Fact>
    Public Sub CloseAsksBeforeLosingChanges()
        TestEnv.Reset()
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnAdd.PerformClick()) _
          .OnForm(Of FrmB0120)(Sub(f)
                                   f.txtBiko.Text = "書きかけ"
                                   ' The first close is answered Cancel, which keeps the screen;
                                   ' the second is answered OK and closes it without saving.
                                   f.btnClose.PerformClick()
                               End Sub) _
          .Answer("内容が変更されています。", DialogResult.Cancel) _
          .OnForm(Of FrmB0120)(Sub(f) f.btnClose.PerformClick()) _
          .Answer("内容が変更されています。", DialogResult.OK) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        Start(ui)
        ' Only the two questions appeared.
        Assert.Equal(2, ui.Messages.Count)
        Assert.Empty(Rows("SELECT * FROM D01DENSHI"))
    End Sub

#End Region

End Class
