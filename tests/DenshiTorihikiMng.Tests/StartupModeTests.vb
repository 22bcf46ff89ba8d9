''' <summary>
''' FrmMain's start-up branches: first start, version-up of old databases, SQL Server mode, the backup-folder
''' warning and the second copy. Paths that end with End run the program's exe as its own process, answered
''' with xdotool on the same display.
''' </summary>
Public Class StartupModeTests

    <Fact>
    Public Sub FirstStartMakesTheDatabasesFromTheTemplatesAndAsksForRegistration()
        TestEnv.Reset(registered:=False)
        ' Deleting both database files forces the start to create them anew; the asserts below
        ' then expect the built-in USE user in USERINFO and no rows in D01DENSHI.
        File.Delete(Path.Combine(ExeDir, "MDB\DCData.mdb"))
        File.Delete(Path.Combine(ExeDir, "MDB\DCUser.mdb"))
        Dim ui As New UiDriver()
        ' Cancelling registration is the only UI step, so afterwards UserEntry.txt must not exist,
        ' LOGINKBN stays "0" and LoginUser stays Nothing.
        ui.OnForm(Of FrmA0300)(Sub(f) Field(Of Button)(f, "btnCancel").PerformClick())
        TestEnv.StartProgram(ui)
        Assert.Equal(1, Sql("DCUser.mdb", "SELECT USERID FROM USERINFO WHERE USERID = ?", "USE").Rows.Count)
        Assert.Equal(0, Sql("DCData.mdb", "SELECT * FROM D01DENSHI").Rows.Count)
        Assert.Equal("0", GlobalInfo.LOCALINFOList.GetName("LOGINKBN"))
        Assert.False(File.Exists(Path.Combine(ExeDir, "UserEntry.txt")))
        Assert.Null(GlobalInfo.LoginUser)
    End Sub

    <Fact>
    Public Sub OldDatabasesAreBroughtToTheCurrentLayoutOnStart()
        ' MakeOldLayout resets the databases and shrinks them to the old schema, with record 7's
        ' file at SaveDir\202304\ABC商事\a.pdf.
        Dim oldFile As String = MakeOldLayout()
        ' A settings file under the old name must be renamed: the asserts expect FormSettings.xml
        ' gone and FormSettings_DenshiTorihikiMng.xml present.
        File.WriteAllText(Path.Combine(ExeDir, "FormSettings.xml"), "<x/>")
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        ' The file of record 7 must move one level deeper, into a folder named after its D01SEQ:
        ' 202304\ABC商事\a.pdf becomes 202304\ABC商事\7\a.pdf with the same "pdf" content.
        Assert.False(File.Exists(oldFile))
        Assert.Equal("pdf", File.ReadAllText(Path.Combine(SaveDir, "202304", "ABC商事", "7", "a.pdf")))
        Assert.True(File.Exists(Path.Combine(ExeDir, "FormSettings_DenshiTorihikiMng.xml")))
        Assert.False(File.Exists(Path.Combine(ExeDir, "FormSettings.xml")))
        Assert.Contains("電子取引番号：7", File.ReadAllText(Path.Combine(ExeDir, "DenshiTorihikiMng_VU103.log")))
        ' The user-ID columns that MakeOldLayout narrowed to VARCHAR(20) must be widened to 100,
        ' and the dropped 備考 columns come back as LONGTEXT; for D02KBN the test only requires that
        ' the column exists.
        Assert.Equal("VARCHAR(100)", ColumnType("DCData.mdb", "D01DENSHI", "D01ADDUSERID"))
        Assert.Equal("VARCHAR(100)", ColumnType("DCData.mdb", "D02RIREKI", "D02UPDUSERID"))
        Assert.Equal("VARCHAR(100)", ColumnType("DCUser.mdb", "USERINFO", "USERID"))
        Assert.Equal("LONGTEXT", ColumnType("DCData.mdb", "D01DENSHI", "D01BIKO"))
        Assert.Equal("LONGTEXT", ColumnType("DCData.mdb", "D02RIREKI", "D02BIKO"))
        Assert.NotNull(ColumnType("DCData.mdb", "D02RIREKI", "D02KBN"))
        ' the masters are read again: the new settings are in the list (and the warning is off)
        Assert.Equal("1", GlobalInfo.LOCALINFOList.GetName("BACKUP_WARNING_PATH_CHK"))
        Assert.Equal("exe,bat,cmd,com,vbs,js,msi", GlobalInfo.LOCALINFOList.GetName("EXCLUDED_FILE"))
    End Sub

    <Fact>
    Public Sub AMissingSaveFolderStopsTheVersionUp()
        MakeOldLayout()
        ' The save path points at a folder that does not exist, so the version-up must stop before
        ' it changes anything: D01BIKO stays absent, EXCLUDED_FILE is not added, and a.pdf stays
        ' in the old folder layout.
        SetLocal("DENSHI_CHOBO_SAVE_PATH", Path.Combine(ExeDir, "NoSuchFolder"))
        ' This path ends the process, so the exe runs in its own mono process, and each of its two
        ' message boxes is confirmed with Return through xdotool.
        Using p = StartExe("mono")
            Try
                PressOn("存在チェック", "Return")
                PressOn("強制終了メッセージ", "Return")
                ' The wait is bounded at 30 s, and the Finally kills a process that is still
                ' running, so a failing assert does not leave the exe open.
                Assert.True(p.WaitForExit(30000))
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        Assert.Null(ColumnType("DCData.mdb", "D01DENSHI", "D01BIKO"))
        Assert.Equal(0, Sql("DCUser.mdb", "SELECT * FROM LOCALINFO WHERE KEYCD = ?", "EXCLUDED_FILE").Rows.Count)
        Assert.True(File.Exists(Path.Combine(SaveDir, "202304", "ABC商事", "a.pdf")))
    End Sub

    <Fact>
    Public Sub SqlServerModeAsksForTheServerAndOpensItsDatabases()
        TestEnv.Reset()
        TestEnv.SetConfig("DenshiTorihikiMngSQLServerFlg", "1")
        File.Delete(Path.Combine(ExeDir, "MDB\DCData.mdb"))
        File.Delete(Path.Combine(ExeDir, "MDB\DCUser.mdb"))
        ' The server srv1 gets its own databases, and its COMPANYNM differs from the local value,
        ' so reading it back proves which database was opened.
        MakeServer("srv1")
        Dim ui As New UiDriver()
        ' The first OK, with the name still empty, draws the message asking for a server name; the
        ' retry types " srv1 " with spaces, and the entry file ends up holding just "srv1", so the
        ' name is trimmed before it is stored.
        ui.OnForm(Of FrmA0200)(Sub(f) Field(Of Button)(f, "btnOk").PerformClick()) _
          .Answer("サーバー名、又は、サーバーのIPアドレスを入力してください。") _
          .OnForm(Of FrmA0200)(Sub(f)
                                   Field(Of TextBox)(f, "txtName").Text = " srv1 "
                                   Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Assert.Equal({"srv1"}, File.ReadAllLines(Path.Combine(ExeDir, "SQLServerEntry.txt")))
        Assert.True(GlobalInfo.SQLServerFlg)
        Assert.Equal("サーバー上の会社", GlobalInfo.LOCALINFOList.GetName("COMPANYNM"))
        Assert.Equal("USE", GlobalInfo.LoginUser.USERID)
        ' In this mode no local DCData.mdb is created, even though both local files were deleted
        ' beforehand.
        Assert.False(File.Exists(Path.Combine(ExeDir, "MDB\DCData.mdb")))
    End Sub

    <Fact>
    Public Sub AnUnreachableServerIsAskedForAgainWithTheStoredName()
        Dim ui As New UiDriver()
        ' The entry file holds "nosrv" plus a line break: the connection error naming nosrv comes
        ' first, then the dialog opens showing "nosrv" without the line break, and entering srv1
        ' there loads the server's company name.
        Dim shown As String = StartWithServerEntry("nosrv" & vbCrLf, ui.Answer("【サーバー情報：nosrv】"))
        Assert.Equal("nosrv", shown)
        Assert.Contains("サーバー接続エラー", ui.Messages(0))
        Assert.Equal("サーバー上の会社", GlobalInfo.LOCALINFOList.GetName("COMPANYNM"))
    End Sub

    <Fact>
    Public Sub AnEmptyServerEntryAsksForTheServer()
        ' With an empty entry file, no message step is queued before the dialog, and the dialog
        ' opens with an empty name.
        Dim shown As String = StartWithServerEntry("", New UiDriver())
        Assert.Equal("", shown)
        Assert.Equal("サーバー上の会社", GlobalInfo.LOCALINFOList.GetName("COMPANYNM"))
    End Sub

    <Fact>
    Public Sub AServerEntryThatCannotBeWrittenKeepsTheServerDialogOpen()
        TestEnv.Reset()
        TestEnv.SetConfig("DenshiTorihikiMngSQLServerFlg", "1")
        Dim entry As String = Path.Combine(ExeDir, "SQLServerEntry.txt")
        ' A folder in the file's place: the write is refused, as in a folder the user may not write to.
        Directory.CreateDirectory(entry)
        MakeServer("srv1")
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmA0200)(Sub(f)
                                   Field(Of TextBox)(f, "txtName").Text = "srv1"
                                   Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub) _
          .Answer("WriteFileServerEntry") _
          .OnForm(Of FrmA0200)(Sub(f)
                                   ' The folder is removed only inside the second dialog; removing
                                   ' it earlier would let the first write succeed, and the
                                   ' expected message would never appear.
                                   Directory.Delete(entry)
                                   Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Assert.Equal({"srv1"}, File.ReadAllLines(entry))
    End Sub

    <Fact>
    Public Sub ASecondFailedConnectionEndsTheProgram()
        TestEnv.Reset()
        File.WriteAllText(Path.Combine(ExeDir, "SQLServerEntry.txt"), "nosrv" & vbCrLf)
        Dim conf As String = Path.Combine(ExeDir, "DenshiTorihikiMng.exe.config")
        Dim text As String = File.ReadAllText(conf)
        ' The exe runs in its own process and reads DenshiTorihikiMng.exe.config, so the flag is
        ' switched in that file; Replace changes nothing unless the setting is written exactly
        ' with value="0".
        File.WriteAllText(conf, text.Replace("""DenshiTorihikiMngSQLServerFlg"" value=""0""", """DenshiTorihikiMngSQLServerFlg"" value=""1"""))
        Try
            Using p = StartExe("mono")
                Try
                    PressOn("サーバー接続エラー", "Return")
                    ' Tab then Return answers the server dialog; after the second connection error
                    ' the process must exit, and the entry file still holds only nosrv.
                    PressOn("サーバー情報登録", "Tab Return")
                    PressOn("サーバー接続エラー", "Return")
                    Assert.True(p.WaitForExit(30000))
                Finally
                    If Not p.HasExited Then p.Kill()
                End Try
            End Using
        Finally
            ' Restoring the config text in a Finally means later tests in the same ExeDir start
            ' with the original flag, even if this test fails.
            File.WriteAllText(conf, text)
        End Try
        Assert.Equal({"nosrv"}, File.ReadAllLines(Path.Combine(ExeDir, "SQLServerEntry.txt")))
    End Sub

    <Fact>
    Public Sub AnAdministratorIsWarnedOfABackupFolderOnTheSaveDrive()
        TestEnv.Reset()
        ' The new folder lies under the default ExeDir\バックアップ, which the dialog is expected to
        ' show before the test overwrites it.
        Dim other As String = Path.Combine(ExeDir, "バックアップ", "別")
        Directory.CreateDirectory(other)
        Dim shown As String = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmC0500)(Sub(f)
                                   shown = Field(Of TextBox)(f, "txtBackupPath").Text
                                   Field(Of TextBox)(f, "txtBackupPath").Text = other
                                   ' Checking chkNoWarning is what stores BACKUP_WARNING_PATH_CHK
                                   ' as "1", and that value keeps FrmC0500 from opening on the
                                   ' second start.
                                   Field(Of CheckBox)(f, "chkNoWarning").Checked = True
                                   Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Assert.Equal(Path.Combine(ExeDir, "バックアップ"), shown)
        Assert.Equal(other, Sql("DCUser.mdb", "SELECT KEYNAME FROM LOCALINFO WHERE KEYCD = ?", "BACKUP_PATH").Rows(0)(0))
        Assert.Equal("1", Sql("DCUser.mdb", "SELECT KEYNAME FROM LOCALINFO WHERE KEYCD = ?", "BACKUP_WARNING_PATH_CHK").Rows(0)(0))
        ' switched off: the next start goes straight to the list
        Dim ui2 As New UiDriver()
        ui2.OnForm(Of FrmB0100)(Sub(f)
                                    Assert.Empty(Application.OpenForms.OfType(Of FrmC0500)())
                                    f.Close()
                                End Sub)
        TestEnv.StartProgram(ui2)
        ' a user who is not an administrator is not asked
        SetLocal("BACKUP_WARNING_PATH_CHK", "0")
        SetLocal("LOGINKBN", "1")
        Sql("DCUser.mdb", "INSERT INTO USERINFO (USERID, USERNAME, USERPASS, BUNRUIKBN, DELFLG) VALUES (?, ?, ?, ?, ?)", "U1", "一般", "pw", "USER_BUNRUIKBN001", "0")
        Dim login As Form = Nothing
        Dim ui3 As New UiDriver()
        ui3.OnForm(Of FrmA0010)(Sub(f)
                                    login = f
                                    Field(Of TextBox)(f, "txtUserId").Text = "U1"
                                    Field(Of TextBox)(f, "txtUserPass").Text = "pw"
                                    Field(Of Button)(f, "btnOk").PerformClick()
                                End Sub) _
           .OnForm(Of FrmB0100)(Sub(f)
                                    Assert.Empty(Application.OpenForms.OfType(Of FrmC0500)())
                                    f.Close()
                                End Sub)
        TestEnv.StartProgram(ui3)
        login.Dispose()
        Assert.Equal("U1", GlobalInfo.LoginUser.USERID)
    End Sub

    <Fact>
    Public Sub ASecondCopyShowsItsMessageAndEnds()
        TestEnv.Reset()
        ' With the warning flag at 1 the first copy does not stop at FrmC0500, so it reaches its
        ' list window before the second copy starts.
        SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        ' Both copies start as the README starts the program: through the runtime that the build names after it.
        Dim rt As String = Path.Combine(ExeDir, "DenshiTorihikiMng")
        Using first = StartExe(rt)
            Try
                ' The second copy is started only after the first copy's list window is visible.
                WaitWindow("電子取引一覧")
                Using second = StartExe(rt)
                    Try
                        PressOn("多重起動メッセージ", "Return")
                        Assert.True(second.WaitForExit(30000))
                    Finally
                        If Not second.HasExited Then second.Kill()
                    End Try
                End Using
                ' Only the second copy ends; the first must still be running after the second has
                ' quit.
                Assert.False(first.HasExited)
            Finally
                If Not first.HasExited Then first.Kill()
            End Try
        End Using
    End Sub

#Region "helpers"

    ''' <summary>Databases at the 1.0.0 layout (no 区分 or 備考, user IDs of 20, no 1.0.3 settings) with one record
    ''' whose file lies in the old folder layout; returns that file.</summary>
    Private Function MakeOldLayout() As String
        ' After the reset, nine ALTERs on DCData drop both tables' 区分 and 備考 columns and narrow
        ' five user-ID columns to VARCHAR(20); five more narrow the ID columns in DCUser.
        TestEnv.Reset()
        For Each s In {"D01DENSHI DROP COLUMN D01KBN", "D01DENSHI DROP COLUMN D01BIKO", "D02RIREKI DROP COLUMN D02KBN", "D02RIREKI DROP COLUMN D02BIKO",
                       "D01DENSHI ALTER COLUMN D01ADDUSERID VARCHAR(20)", "D01DENSHI ALTER COLUMN D01UPDUSERID VARCHAR(20)",
                       "D02RIREKI ALTER COLUMN D02RADDUSERID VARCHAR(20)", "D02RIREKI ALTER COLUMN D02RUPDUSERID VARCHAR(20)",
                       "D02RIREKI ALTER COLUMN D02UPDUSERID VARCHAR(20)"}
            Sql("DCData.mdb", "ALTER TABLE " & s)
        Next
        For Each s In {"LOCALINFO ALTER COLUMN UPDID VARCHAR(20)", "USERINFO ALTER COLUMN USERID VARCHAR(20)", "USERINFO ALTER COLUMN UPDID VARCHAR(20)",
                       "LOGINFO ALTER COLUMN UPDID VARCHAR(20)", "USERKEY ALTER COLUMN UPDID VARCHAR(20)"}
            Sql("DCUser.mdb", "ALTER TABLE " & s)
        Next
        ' These four LOCALINFO keys must be added back by the version-up; the tests check
        ' BACKUP_WARNING_PATH_CHK and EXCLUDED_FILE afterwards.
        Sql("DCUser.mdb", "DELETE FROM LOCALINFO WHERE KEYCD IN (?, ?, ?, ?)", "BACKUP_PATH", "BACKUP_WARNING_PATH_CHK", "B0100_REDISP_INTERVAL", "EXCLUDED_FILE")
        ' Record 7, dated 20230415 for ABC商事, gives the old path SaveDir\202304\ABC商事\a.pdf: year
        ' and month from D01TRDT, then the partner, then the file name.
        Sql("DCData.mdb", "INSERT INTO D01DENSHI (D01SEQ, D01KIND, D01FILENM, D01TRDT, D01TR, D01KIN, D01DENSHINM, D01DELFLG) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
            7, "請求書", "a.pdf", 20230415, "ABC商事", 1000, "a.pdf", "0")
        Dim f As String = Path.Combine(SaveDir, "202304", "ABC商事", "a.pdf")
        Directory.CreateDirectory(Path.GetDirectoryName(f))
        File.WriteAllText(f, "pdf")
        Return f
    End Function

    ''' <summary>The declared type of a column, Nothing when the table has no such column.</summary>
    Private Function ColumnType(mdb As String, table As String, column As String) As String
        Dim dt = Sql(mdb, "SELECT type FROM pragma_table_info(?) WHERE name = ?", table, column)
        Return If(dt.Rows.Count = 0, Nothing, CStr(dt.Rows(0)(0)))
    End Function

    ''' <summary>The server's databases, as the stand-in finds them (copies of the templates, company name set).</summary>
    Private Sub MakeServer(name As String)
        ' Each server name gets its own folder ExeDir\SQLServer\<name> holding copies of the two
        ' template databases; File.Copy throws if a copy already exists there.
        Dim dir As String = Path.Combine(ExeDir, "SQLServer", name)
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(ExeDir, "MDB\DCData_Base.mdb"), Path.Combine(dir, "DCData.mdb"))
        File.Copy(Path.Combine(ExeDir, "MDB\DCUser_Base.mdb"), Path.Combine(dir, "DCUser.mdb"))
        Sql(Path.Combine(dir, "DCUser.mdb"), "UPDATE LOCALINFO SET KEYNAME = ? WHERE KEYCD = ?", "サーバー上の会社", "COMPANYNM")
        ' Setting BACKUP_WARNING_PATH_CHK to "1" in the server's data keeps the backup dialog from
        ' opening on starts against it.
        Sql(Path.Combine(dir, "DCUser.mdb"), "UPDATE LOCALINFO SET KEYNAME = ? WHERE KEYCD = ?", "1", "BACKUP_WARNING_PATH_CHK")
    End Sub

    ''' <summary>
    ''' Starts in SQL Server mode with entry in SQLServerEntry.txt; after ui's own steps the server dialog is answered
    ''' with the server srv1. Returns the name that the dialog showed.
    ''' </summary>
    Private Function StartWithServerEntry(entry As String, ui As UiDriver) As String
        TestEnv.Reset()
        TestEnv.SetConfig("DenshiTorihikiMngSQLServerFlg", "1")
        ' The text is written exactly as given, so callers can test a trailing line break ("nosrv"
        ' & vbCrLf) or an empty file.
        File.WriteAllText(Path.Combine(ExeDir, "SQLServerEntry.txt"), entry)
        MakeServer("srv1")
        Dim shown As String = Nothing
        ' The name the dialog opened with is recorded before it is overwritten with srv1.
        ui.OnForm(Of FrmA0200)(Sub(f)
                                   shown = Field(Of TextBox)(f, "txtName").Text
                                   Field(Of TextBox)(f, "txtName").Text = "srv1"
                                   Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub) _
          .OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
        Return shown
    End Function

    ''' <summary>Starts the program's exe beside the tests on the same display.</summary>
    Private Function StartExe(runtime As String) As Diagnostics.Process
        Dim psi As New Diagnostics.ProcessStartInfo(runtime, "DenshiTorihikiMng.exe") With {.WorkingDirectory = ExeDir, .UseShellExecute = False}
        ' MONO_IOMAP=all lets mono resolve backslash paths and names that differ only in case,
        ' such as MDB\DCData.mdb.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Diagnostics.Process.Start(psi)
    End Function

    Private Function Sh(cmd As String) As String
        ' Inner double quotes are escaped so that cmd reaches bash -c as a single argument; stdout
        ' is decoded as UTF-8 so that Japanese window titles compare correctly.
        Dim psi As New Diagnostics.ProcessStartInfo("bash", "-c """ & cmd.Replace("""", "\""") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Diagnostics.Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

    ''' <summary>Waits (60 s at most) for a visible window whose title contains part; returns its id.</summary>
    Private Function WaitWindow(part As String) As String
        ' Polls every 300 ms until the deadline; each output line is "<id> <title>", so the id is
        ' the text before the first space.
        Dim until As Date = Now.AddSeconds(60)
        Do
            For Each line In Sh("for w in $(xdotool search --onlyvisible --name .); do echo $w $(xdotool getwindowname $w); done").Split(ChrW(10))
                If line.Contains(part) Then
                    ' The extra 500 ms after a match gives the window time before keys are sent to
                    ' it.
                    Threading.Thread.Sleep(500)
                    Return line.Split(" "c)(0)
                End If
            Next
            Threading.Thread.Sleep(300)
        Loop While Now < until
        Throw New TimeoutException("no window " & part)
    End Function

    Private Sub PressOn(title As String, keys As String)
        ' The keys are passed to xdotool unquoted, so space-separated keys such as "Tab Return"
        ' are pressed in turn, all sent to the first window whose title contains title.
        Sh("xdotool key --window " & WaitWindow(title) & " " & keys)
    End Sub

#End Region

End Class
