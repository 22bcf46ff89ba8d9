Imports System.IO.Compression
Imports System.Reflection
Imports System.Text

''' <summary>
''' The settings menu's maintenance jobs (backup, delete-all, help, paid support), each reached as the
''' program reaches it: FrmMain → FrmB0100 → 設定 → FrmC0100.
''' </summary>
Public Class MaintenanceTests

    ''' <summary>Starts the program, opens the settings menu and plays steps there; then closes the menu and the list.</summary>
    Private Shared Function Menu(steps As Action(Of UiDriver), Optional close As Boolean = True) As UiDriver
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        Dim ui As New UiDriver()
        ' The list's settings button opens FrmC0100, where every test's steps begin.
        ui.OnForm(Of FrmB0100)(Sub(f) f.btnSetting.PerformClick())
        steps(ui)
        ' With close False, the steps end the program themselves, so no closing steps are queued
        ' after them.
        If close Then
            ui.OnForm(Of FrmC0100)(Sub(f) f.btnClose.PerformClick())
            ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        End If
        ' Plays the queued steps; the driver is returned so tests can read the messages that were
        ' shown.
        TestEnv.StartProgram(ui)
        Return ui
    End Function

    ''' <summary>
    ''' This machine's Mono (6.8, Debian) hands no folder, URL or PDF to an opener (not even an xdg-open on PATH):
    ''' Process.Start throws Win32Exception and the code's own Catch shows it. An open is seen as that message,
    ''' naming the method that tried it.
    ''' </summary>
    Private Shared Sub AssertOpenTried(ui As UiDriver, method As String)
        ' The " (" after the method name ties the match to that exact stack frame, so a longer
        ' method name starting the same way cannot satisfy it.
        Assert.Contains(ui.Messages, Function(m) m.Contains("Win32Exception") AndAlso m.Contains("DenshiTorihikiMng." & method & " ("))
    End Sub

    ''' <summary>
    ''' The file's content is its own relative path, which makes each file recognisable after
    ''' extraction.
    ''' </summary>
    Private Shared Sub SaveFile(relPath As String)
        Dim p = Path.Combine(TestEnv.SaveDir, relPath)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllText(p, relPath)
    End Sub

    ''' <summary>
    ''' Fills only the columns the maintenance jobs use. kbn may be DBNull.Value for a row with no
    ''' 区分, whose files then start at the month folder under the save root.
    ''' </summary>
    Private Shared Sub AddDenshi(seq As Integer, kbn As Object, trdt As Integer)
        TestEnv.Sql("DCData.mdb", "INSERT INTO D01DENSHI (D01SEQ, D01KBN, D01TRDT, D01TR, D01DELFLG) VALUES (?, ?, ?, ?, ?)", seq, kbn, trdt, "取引先", "0")
    End Sub

    ''' <summary>
    ''' The &amp; "" turns a DBNull KEYNAME into "", which is how an unset backup date reads.
    ''' </summary>
    Private Shared Function BackupDt() As String
        Return TestEnv.Sql("DCUser.mdb", "SELECT KEYNAME FROM LOCALINFO WHERE KEYCD = 'BACKUP_DT'").Rows(0)(0) & ""
    End Function

    <Fact>
    Public Sub BackupPacksBothDatabasesAndTheSavedFilesIntoOneDatedArchive()
        TestEnv.Reset()
        AddDenshi(1, "売手", 20240115)
        SaveFile("売手\202401\取引先\1\請求書.pdf")
        SaveFile("rireki\1\旧請求書.pdf")
        ' Freed pages that a compaction drops.
        For Each mdb In {"DCData.mdb", "DCUser.mdb"}
            TestEnv.Sql(mdb, "CREATE TABLE PAD (X TEXT)")
            ' One 300,000-character row written and then dropped leaves pages that only compaction
            ' gives back. The copies in the archive must therefore come out at least 200,000 bytes
            ' smaller than the live files.
            TestEnv.Sql(mdb, "INSERT INTO PAD VALUES (?)", New String("x"c, 300000))
            TestEnv.Sql(mdb, "DROP TABLE PAD")
        Next
        Dim ui = Menu(Sub(u)
                          ' Backup runs from FrmC0200. After the completion box the program tries
                          ' to open the backup folder, which this Mono refuses, so a
                          ' Win32Exception box follows.
                          u.OnForm(Of FrmC0100)(Sub(f) f.btnBackup.PerformClick())
                          u.OnForm(Of FrmC0200)(Sub(f) f.btnEnter.PerformClick())
                          u.Answer("バックアップ完了")
                          u.Answer("Win32Exception")
                          u.OnForm(Of FrmC0200)(Sub(f) f.btnCancel.PerformClick())
                      End Sub)
        Dim root = Path.Combine(TestEnv.ExeDir, "バックアップ")
        ' Exactly one entry appears: the archive, named by its creation time as 14 digits with no
        ' extension.
        Dim archive = Directory.GetFileSystemEntries(root).Single()
        Assert.Matches("^\d{14}$", Path.GetFileName(archive))
        Dim work = Path.Combine(TestEnv.ExeDir, "Temp", "unzipped")
        ' A leftover folder would make ExtractToDirectory fail on files that already exist.
        If Directory.Exists(work) Then Directory.Delete(work, True)
        ' Entry names are decoded as Shift_JIS so the Japanese folder and file names compare
        ' equal.
        Using zip = ZipFile.Open(archive, ZipArchiveMode.Read, Encoding.GetEncoding("shift_jis"))
            ' Backslashes become slashes and an ordinal sort fixes the order: the two databases at
            ' the root, then the saved files with their relative paths.
            Dim names = zip.Entries.Select(Function(x) x.FullName.Replace("\", "/")).OrderBy(Function(x) x, StringComparer.Ordinal)
            Assert.Equal({"DCData.mdb", "DCUser.mdb", "rireki/1/旧請求書.pdf", "売手/202401/取引先/1/請求書.pdf"}, names)
            zip.ExtractToDirectory(work)
        End Using
        ' The copies were compacted and still open with their rows.
        For Each mdb In {"DCData.mdb", "DCUser.mdb"}
            ' The lower bound of 1 says the copy is not empty. The upper bound is the live file's
            ' size less 200,000 bytes, which only a compacted copy meets.
            Assert.InRange(New FileInfo(Path.Combine(work, mdb)).Length, 1, New FileInfo(Path.Combine(TestEnv.ExeDir, "MDB", mdb)).Length - 200000)
        Next
        ' The compacted copies still open and still hold the test's record and the USE user.
        Assert.Equal("売手", TestEnv.Sql(Path.Combine(work, "DCData.mdb"), "SELECT D01KBN FROM D01DENSHI WHERE D01SEQ = 1").Rows(0)(0))
        Assert.Equal(1, TestEnv.Sql(Path.Combine(work, "DCUser.mdb"), "SELECT USERID FROM USERINFO WHERE USERID = 'USE'").Rows.Count)
        ' A finished backup records today's date as BACKUP_DT.
        Assert.Equal(Now.ToString("yyyy/MM/dd"), BackupDt())
        AssertOpenTried(ui, "FrmC0200.backupMDB")
        ' Only two messages appear: the completion and the failed folder open.
        Assert.Equal(2, ui.Messages.Count)
    End Sub

    <Fact>
    Public Sub BackupToAMissingBackupPathIsRefused()
        TestEnv.Reset()
        Dim missing = Path.Combine(TestEnv.ExeDir, "Temp", "無いフォルダ")
        ' BACKUP_PATH points to a folder that does not exist.
        TestEnv.SetLocal("BACKUP_PATH", missing)
        Dim ui = Menu(Sub(u)
                          u.OnForm(Of FrmC0100)(Sub(f) f.btnBackup.PerformClick())
                          u.OnForm(Of FrmC0200)(Sub(f) f.btnEnter.PerformClick())
                          u.Answer("バックアップ先が存在しません")
                          u.OnForm(Of FrmC0200)(Sub(f) f.btnCancel.PerformClick())
                      End Sub)
        ' The refusal creates neither that folder nor the default バックアップ folder, and BACKUP_DT
        ' stays unset.
        Assert.False(Directory.Exists(missing))
        Assert.False(Directory.Exists(Path.Combine(TestEnv.ExeDir, "バックアップ")))
        Assert.Equal("", BackupDt())
        Assert.Single(ui.Messages)
    End Sub

    <Fact>
    Public Sub DeleteAllRemovesTheSavedDataAndTheNextStartMakesFreshDatabases()
        TestEnv.Reset()
        AddDenshi(1, "売手", 20240115)
        ' Record 2 has no 区分, so its files start at the month folder 202305 directly under the
        ' save root.
        AddDenshi(2, DBNull.Value, 20230505)
        SaveFile("売手\202401\取引先\1\請求書.pdf")
        SaveFile("202305\取引先\2\見積書.pdf")
        SaveFile("rireki\1\旧請求書.pdf")
        ' This file belongs to no record and must survive the delete.
        SaveFile("残す.txt")
        ' _resetMode is a static field of FrmB0100, so it outlives the run. The Finally writes 0
        ' back whatever the outcome, so later tests in the same process start without it.
        Dim resetMode = GetType(FrmB0100).GetField("_resetMode", BindingFlags.NonPublic Or BindingFlags.Static)
        Try
            Menu(Sub(u)
                     ' The path to delete-all runs through local settings FrmM0200, system reset,
                     ' the FrmC0400 confirmation screen, and then the confirm and success boxes.
                     u.OnForm(Of FrmC0100)(Sub(f) f.btnLocalInfo.PerformClick())
                     u.OnForm(Of FrmM0200)(Sub(f) f.btnSystemReset.PerformClick())
                     u.OnForm(Of FrmC0400)(Sub(f) f.btnEnter.PerformClick())
                     u.Answer("削除確認")
                     u.Answer("削除成功")
                 End Sub, close:=False)
            ' Every screen closed with OK down to FrmMain; a row without 区分 (before 1.0.1) did not take the save root along.
            Assert.Equal({Path.Combine(TestEnv.SaveDir, "残す.txt")}, Directory.GetFileSystemEntries(TestEnv.SaveDir))
            ' The registration file and both databases are gone as well.
            For Each f In {"UserEntry.txt", "MDB/DCData.mdb", "MDB/DCUser.mdb"}
                Assert.False(File.Exists(Path.Combine(TestEnv.ExeDir, f)), f)
            Next
        Finally
            resetMode.SetValue(Nothing, 0)
        End Try
        ' Not registered any more: the next start asks for registration, after making the databases from the templates.
        Dim ui As New UiDriver()
        ' Cancelling the registration screen ends this start; by then the databases exist again.
        ui.OnForm(Of FrmA0300)(Sub(f) f.btnCancel.PerformClick())
        TestEnv.StartProgram(ui)
        ' The new databases hold no records but already carry the BACKUP_DT key.
        Assert.Equal(0, TestEnv.Sql("DCData.mdb", "SELECT D01SEQ FROM D01DENSHI").Rows.Count)
        Assert.Equal(1, TestEnv.Sql("DCUser.mdb", "SELECT KEYCD FROM LOCALINFO WHERE KEYCD = 'BACKUP_DT'").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteAllStoppedByAFolderItCannotDeleteLetsGoOfTheDatabase()
        TestEnv.Reset()
        AddDenshi(1, "売手", 20240115)
        SaveFile("売手\202401\取引先\1\請求書.pdf")
        ' A file that cannot be removed (as one open in another program on Windows) stops the folder's delete.
        Dim locked As String = Path.Combine(TestEnv.SaveDir, "売手", "202401", "取引先", "1", "請求書.pdf")
        ' chattr +i marks the file immutable, so not even its owner can delete it, and the folder
        ' delete fails on it.
        Diagnostics.Process.Start("chattr", "+i """ & locked & """").WaitForExit()
        Dim held As Integer = -1
        Try
            Dim ui = Menu(Sub(u)
                              u.OnForm(Of FrmC0100)(Sub(f) f.btnLocalInfo.PerformClick())
                              u.OnForm(Of FrmM0200)(Sub(f) f.btnSystemReset.PerformClick())
                              u.OnForm(Of FrmC0400)(Sub(f) f.btnEnter.PerformClick())
                              u.Answer("削除確認")
                              ' Delete-all stops with an error box and returns to FrmC0400.
                              u.Answer("削除エラー")
                              u.OnForm(Of FrmC0400)(Sub(f)
                                                        ' Counted while FrmC0400 is still open after the
                                                        ' failure; 0 means the database was let go despite
                                                        ' the error.
                                                        held = TestEnv.OpenHandles("DCData.mdb")
                                                        f.btnCancel.PerformClick()
                                                    End Sub)
                              u.OnForm(Of FrmM0200)(Sub(f) f.btnCancel.PerformClick())
                          End Sub)
            ' The error names the 売手 folder it could not remove.
            Assert.Contains(ui.Messages, Function(m) m.Contains(Path.Combine(TestEnv.SaveDir, "売手")))
        Finally
            ' The Finally always clears the flag, so the next test's reset can remove the file.
            Diagnostics.Process.Start("chattr", "-i """ & locked & """").WaitForExit()
        End Try
        Assert.Equal(0, held)
        ' The database file is still in place after the stopped delete.
        Assert.True(File.Exists(Path.Combine(TestEnv.ExeDir, "MDB", "DCData.mdb")))
    End Sub

    <Fact>
    Public Sub HelpShowsEachTopicTheVersionHistoryTheManualAndTheLinks()
        TestEnv.Reset()
        Dim panels As New List(Of String)
        Dim ver As List(Of String()) = Nothing
        Dim links As LinkLabel() = Nothing
        ' Raises LinkClicked through the protected OnLinkClicked with the label's first link, as a
        ' mouse click would.
        Dim click = Sub(l As LinkLabel) GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
        Dim ui = Menu(Sub(u)
                          u.OnForm(Of FrmC0100)(Sub(f) f.btnHelp.PerformClick())
                          u.OnForm(Of FrmC9900)(Sub(f)
                                                    ' Selects each topic in turn; only that topic's
                                                    ' panel may be visible, from pnlNode1 for the first
                                                    ' topic to pnlNode5 for the fifth.
                                                    For Each n As TreeNode In f.TrvHelp.Nodes
                                                        f.TrvHelp.SelectedNode = n
                                                        panels.Add(String.Join(",", {f.pnlNode1, f.pnlNode2, f.pnlNode3, f.pnlNode4, f.pnlNode5}.Where(Function(p) p.Visible).Select(Function(p) p.Name)))
                                                    Next
                                                    ' Reads each version-history row as the texts of its
                                                    ' cells.
                                                    ver = TestEnv.Grid(f.spdVer).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value & "")).ToArray()).ToList()
                                                    links = {f.lnkCompany, f.lnkCompanyDenshiTorihikiMng, f.lnkCompanyQ}
                                                    ' Returns to the first topic, whose panel holds the
                                                    ' manual button. Opening the manual then fails on
                                                    ' this Mono and shows a Win32Exception.
                                                    f.TrvHelp.SelectedNode = f.TrvHelp.Nodes(0)
                                                    f.btnManual.PerformClick()
                                                End Sub)
                          u.Answer("Win32Exception")
                          For i = 0 To 2
                              ' k keeps this iteration's value, because the lambda runs only when
                              ' the driver plays it, by which time i has moved on.
                              Dim k = i
                              u.OnForm(Of FrmC9900)(Sub(f)
                                                        ' The first link sits on topic index 2 and the other
                                                        ' two on index 3, so the topic is selected before
                                                        ' each click.
                                                        f.TrvHelp.SelectedNode = f.TrvHelp.Nodes(If(k = 0, 2, 3))
                                                        click(links(k))
                                                    End Sub)
                              u.Answer("Win32Exception")
                          Next
                          u.OnForm(Of FrmC9900)(Sub(f) f.Close())
                      End Sub)
        Assert.Equal({"pnlNode1", "pnlNode2", "pnlNode3", "pnlNode4", "pnlNode5"}, panels)
        ' There are ten version rows; row 0 is the first release, and row 8 has an empty version
        ' cell.
        Assert.Equal(10, ver.Count)
        Assert.Equal({"1.0.0", "2021/11/22", "電子取引データ管理システム リリース"}, ver(0))
        Assert.Equal({"", "2023/12/26", "機能改善"}, ver(8))
        Assert.Equal({"https://www.sample-soft.example/", "https://www.sample-soft.example/inquiry.html?k=13", "https://www.sample-soft.example/inquiry.html?k=5"}, links.Select(Function(l) l.Text))
        ' Each of the four opens (the manual and three links) left its own Win32Exception message
        ' naming its handler.
        For Each m In {"btnManual_Click", "lnkCompany_LinkClicked", "lnkCompanyDenshiChoboMng_LinkClicked", "lnkCompanyQ_LinkClicked"}
            AssertOpenTried(ui, "FrmC9900." & m)
        Next
    End Sub

    <Fact>
    Public Sub HelpUserRegistrationKeepsTheRegistrantAfterTheDateLineAndItsChangeShowsIt()
        TestEnv.Reset()
        ' The first line of UserEntry.txt must come through every save below unchanged.
        Dim firstLine = File.ReadAllLines(Path.Combine(TestEnv.ExeDir, "UserEntry.txt"))(0)
        Dim shown As String() = Nothing
        ' Fills all four fields and presses OK.
        Dim fill = Sub(f As FrmA0100, company As String, person As String)
                       f.txtCompanyNm.Text = company
                       f.txtTantoNm.Text = person
                       f.txtTel.Text = "03-0000-0000"
                       f.txtMail.Text = "a@example.jp"
                       f.btnOk.PerformClick()
                   End Sub
        Dim ui = Menu(Sub(u)
                          u.OnForm(Of FrmC0100)(Sub(f) f.btnHelp.PerformClick())
                          u.OnForm(Of FrmC9900)(Sub(f)
                                                    f.TrvHelp.SelectedNode = f.TrvHelp.Nodes(4)
                                                    f.btnUserEntry.PerformClick()
                                                End Sub)
                          u.OnForm(Of FrmA0100)(Sub(f)
                                                    Assert.Equal("ユーザー登録", f.Text)
                                                    ' A company name of one space counts as empty and is
                                                    ' refused.
                                                    fill(f, " ", "担当 太郎")
                                                End Sub)
                          u.Answer("会社名を入力してください")
                          ' Next, a missing person name is refused.
                          u.OnForm(Of FrmA0100)(Sub(f) fill(f, "見本商事", ""))
                          u.Answer("ご担当者名を入力してください")
                          ' Valid input saves without any message box.
                          u.OnForm(Of FrmA0100)(Sub(f) fill(f, "見本商事", "担当 太郎"))
                          ' The change button opens the same form, titled ユーザー変更 and filled from
                          ' the file.
                          u.OnForm(Of FrmC9900)(Sub(f) f.btnUserUpdate.PerformClick())
                          u.OnForm(Of FrmA0100)(Sub(f)
                                                    shown = {f.Text, f.txtCompanyNm.Text, f.txtTantoNm.Text, f.txtTel.Text, f.txtMail.Text}
                                                    ' An edit that is then cancelled must not reach the
                                                    ' file.
                                                    f.txtCompanyNm.Text = "別の会社"
                                                    f.btnCancel.PerformClick()
                                                End Sub)
                          u.OnForm(Of FrmC9900)(Sub(f) f.Close())
                      End Sub)
        Assert.Equal({"ユーザー変更", "見本商事", "担当 太郎", "03-0000-0000", "a@example.jp"}, shown)
        ' The file keeps its first line, followed by the four saved fields in form order.
        Assert.Equal({firstLine, "見本商事", "担当 太郎", "03-0000-0000", "a@example.jp"}, File.ReadAllLines(Path.Combine(TestEnv.ExeDir, "UserEntry.txt")))
        ' Only the two refusals were shown.
        Assert.Equal(2, ui.Messages.Count)
    End Sub

    <Fact>
    Public Sub PaidSupportShowsItsPageAndOpensIt()
        TestEnv.Reset()
        Dim url As String = Nothing
        Dim ui = Menu(Sub(u)
                          u.OnForm(Of FrmC0100)(Sub(f) f.btnYusyou.PerformClick())
                          u.OnForm(Of FrmC0300)(Sub(f)
                                                    ' The page address shown on the form is captured;
                                                    ' opening it then fails on this Mono, like the other
                                                    ' opens.
                                                    url = f.lblUrl.Text
                                                    f.btnOpen.PerformClick()
                                                End Sub)
                          u.Answer("Win32Exception")
                          u.OnForm(Of FrmC0300)(Sub(f) f.btnClose.PerformClick())
                      End Sub)
        Assert.Equal("https://www.sample-soft.example/inquiry.html?k=5", url)
        AssertOpenTried(ui, "FrmC0300.btnOpen_Click")
    End Sub

End Class
