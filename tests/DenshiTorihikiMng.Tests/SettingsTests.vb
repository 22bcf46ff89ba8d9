Imports FarPoint.Win.Spread

''' <summary>
''' The settings menu FrmC0100 (FrmB0100's settings button) and its user and system-settings screens.
''' </summary>
Public Class SettingsTests

#Region "helpers"
    ''' <summary>
    ''' Delegates to TestEnv.Field. Every helper below reaches a form's members through this lookup
    ''' by field name, including non-control members such as the sheet "spdMain_Sheet1".
    ''' </summary>
    Private Shared Function Ctl(Of T)(f As Object, name As String) As T
        Return TestEnv.Field(Of T)(f, name)
    End Function

    ''' <summary>
    ''' PerformClick runs the button's Click handler as a user click would. Because WinForms skips
    ''' the click when the button cannot be selected, tests read Enabled to check a disabled button
    ''' instead of clicking it.
    ''' </summary>
    Private Shared Sub Click(f As Form, name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>A step that clicks the buttons in turn.</summary>
    Private Shared Function Press(ParamArray names() As String) As Action(Of Form)
        ' Returns a deferred step rather than clicking now. The names are clicked in the given
        ' order only when the driver runs the step against the form, as Run does with
        ' Press("btnClose").
        Return Sub(f)
                   For Each n In names
                       Click(f, n)
                   Next
               End Sub
    End Function

    ''' <summary>A step that selects the row of key and clicks the button.</summary>
    Private Shared Function Pick(key As String, button As String) As Action(Of Form)
        ' Selecting before clicking lets the button's handler see the key's row as the active row.
        Return Sub(f)
                   SelectRow(f, key)
                   Click(f, button)
               End Sub
    End Function

    ''' <summary>A step that fills (control, value) pairs and clicks 登録.</summary>
    Private Shared Function Enter(ParamArray pairs() As String) As Action(Of Form)
        ' When a check refuses the entry, the form stays open, so callers chain Answer for the
        ' refusal message and can reuse the same form in the next step.
        Return Sub(f)
                   Fill(f, pairs)
                   Click(f, "btnEnter")
               End Sub
    End Function

    ''' <summary>Sets Text, or SelectedCode of a code combo, of each (control, value) pair.</summary>
    Private Shared Sub Fill(f As Form, ParamArray pairs() As String)
        ' Pairs are read two at a time: pairs(i) is the field name and pairs(i + 1) is the value,
        ' so callers must pass an even count.
        For i = 0 To pairs.Length - 1 Step 2
            Dim c As Object = Ctl(Of Object)(f, pairs(i))
            ' c is typed Object, so SelectedCode and Text are resolved late. A code combo gets a
            ' code such as "USER_BUNRUIKBN002" rather than its display text.
            If TypeOf c Is UICommon.GcComboBoxEx Then c.SelectedCode = pairs(i + 1) Else c.Text = pairs(i + 1)
        Next
    End Sub

    ''' <summary>The first column of the list's rows, comma separated.</summary>
    Private Shared Function Keys(f As Form) As String
        ' Appending "" turns an empty cell into an empty entry. For example, a three-row list
        ' gives "A001,A002,USE".
        Dim sh = Ctl(Of SheetView)(f, "spdMain_Sheet1")
        Return String.Join(",", Enumerable.Range(0, sh.RowCount).Select(Function(r) sh.Cells(r, 0).Value & ""))
    End Function

    Private Shared Function ActiveKey(f As Form) As String
        ' Reads the first column of the row the list made active, which the tests use to see which
        ' row a screen selects after saving or deleting.
        Dim sh = Ctl(Of SheetView)(f, "spdMain_Sheet1")
        Return sh.Cells(sh.ActiveRowIndex, 0).Value & ""
    End Function

    Private Shared Sub SelectRow(f As Form, key As String)
        ' The row index is the key's position in Keys, so the key must be in the list and contain
        ' no comma.
        TestEnv.ClickCell(Ctl(Of FpSpread)(f, "spdMain"), Array.IndexOf(Keys(f).Split(","c), key), 0)
    End Sub

    ''' <summary>A registered start as USE whose first step presses FrmB0100's settings button.</summary>
    Private Shared Function Menu() As UiDriver
        ' Every test reaches this reset first, through Menu, Open or a direct call. Rows added
        ' with AddUser or AddLocal after it still exist when the forms load, because the queued
        ' steps only run in Run.
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        ' The driver starts with FrmB0100 and presses its settings button, so the next step finds
        ' FrmC0100.
        Return New UiDriver().OnForm(Of FrmB0100)(Press("btnSetting"))
    End Function

    ''' <summary>Menu, then one of its buttons.</summary>
    Private Shared Function Open(button As String) As UiDriver
        ' Queues the button press on FrmC0100, so the caller's next step is for the screen that
        ' button opens.
        Return Menu().OnForm(Of FrmC0100)(Press(button))
    End Function

    ''' <summary>A start through the login screen (LOGINKBN "1") as id, password "pw", up to the menu.</summary>
    Private Shared Function Login(id As String) As UiDriver
        ' Does no reset of its own; the test using it calls Menu beforehand and sets LOGINKBN to
        ' "1" so the program opens on this login form.
        Return New UiDriver().OnForm(Of FrmA0010)(Sub(f)
                                                     Fill(f, "txtUserId", id, "txtUserPass", "pw")
                                                     Click(f, "btnOk")
                                                 End Sub).OnForm(Of FrmB0100)(Press("btnSetting"))
    End Function

    ''' <summary>Closes the menu and FrmB0100 and runs the program with the steps.</summary>
    Private Shared Sub Run(ui As UiDriver)
        ' These closing steps are queued after the test's own steps, so each test must queue all
        ' its steps before calling Run. StartProgram then plays the whole sequence; values
        ' captured in steps are only set after this returns.
        ui.OnForm(Of FrmC0100)(Press("btnClose")).OnForm(Of FrmB0100)(Sub(f) f.Close())
        TestEnv.StartProgram(ui)
    End Sub

    Private Shared Sub AddUser(id As String, name As String, kana As String, kbn As String, Optional del As String = "0")
        ' The category is built as "USER_BUNRUIKBN" & kbn, so "001" becomes "USER_BUNRUIKBN001".
        ' The password is always "pw" to match Login, and BIKO is "備考" & id.
        TestEnv.Sql("DCUser.mdb", "INSERT INTO USERINFO (USERID, USERNAME, USERNAMEKANA, USERPASS, BUNRUIKBN, BIKO, DELFLG) VALUES (?,?,?,?,?,?,?)",
                    id, name, kana, "pw", "USER_BUNRUIKBN" & kbn, "備考" & id, del)
    End Sub

    ''' <summary>A LOCALINFO row; flags = ADDKAFLG, UPDKAFLG, DELKAFLG as "101".</summary>
    Private Shared Sub AddLocal(cd As String, flags As String)
        ' Each character of flags fills one flag column. For example, "100" gives ADDKAFLG "1",
        ' UPDKAFLG "0" and DELKAFLG "0". SORTNO is always 7, which the copy test expects to carry
        ' over.
        TestEnv.Sql("DCUser.mdb", "INSERT INTO LOCALINFO (KEYCD, KEYNAME, BIKO, SORTNO, ADDKAFLG, UPDKAFLG, DELKAFLG) VALUES (?,?,?,?,?,?,?)",
                    cd, "名" & cd, "備考" & cd, 7, flags(0).ToString, flags(1).ToString, flags(2).ToString)
    End Sub

    ''' <summary>The columns of a USERINFO or LOCALINFO row joined with "|", or "" when there is none.</summary>
    Private Shared Function Rec(table As String, key As String, cols As String) As String
        ' The key column follows the table name, USERID or KEYCD. The table and column names are
        ' spliced into the SQL text, and only the key is a parameter.
        Dim dt = TestEnv.Sql("DCUser.mdb", "SELECT " & cols & " FROM " & table & " WHERE " & If(table = "USERINFO", "USERID", "KEYCD") & " = ?", key)
        ' The empty result lets the delete test prove that a row is gone.
        If dt.Rows.Count = 0 Then Return ""
        ' Values come in the order of cols. For example, the columns USERNAME, USERNAMEKANA,
        ' USERPASS give "田中|タナカ|pass".
        Return String.Join("|", dt.Columns.Cast(Of DataColumn).Select(Function(c) dt.Rows(0)(c) & ""))
    End Function

    ''' <summary>The maintenance screens' log rows, "form:text:user".</summary>
    Private Shared Function Logs() As String()
        ' Only operations whose SOSAKEY starts with "FrmM" count, in LOGKEY order, so log rows
        ' from other screens cannot disturb the assertions. A row reads like "FrmM0110:…:USE".
        Return TestEnv.Sql("DCUser.mdb", "SELECT SOSAKEY, SOSANAIYO, UPDID FROM LOGINFO WHERE SOSAKEY LIKE ? ORDER BY LOGKEY", "FrmM%").
            Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & ":" & r(1) & ":" & r(2))).ToArray()
    End Function

    ''' <summary>Clicks the list's Excel button, answers the SaveFileDialog (under Mono a DialogForm) with file.</summary>
    Private Shared Sub Excel(Of T As Form)(ui As UiDriver, file As String)
        ' The first lookup takes the control field btnExcel on the form; the second takes the
        ' button of the same name inside it.
        ui.OnForm(Of T)(Sub(f) Ctl(Of Button)(Ctl(Of Control)(f, "btnExcel"), "btnExcel").PerformClick())
        ' Queued after the click, this answers the save dialog the click opens with the file path
        ' and its "Save" button.
        ui.FileDialog(file, "Save")
    End Sub


    Private Shared Function XlsxRows(file As String) As List(Of String)
        ' Each row comes back as a dictionary and its values are joined with commas. The tests
        ' expect the header row as the first item.
        Return MiniExcelLibs.MiniExcel.Query(file).Cast(Of IDictionary(Of String, Object)).
            Select(Function(r) String.Join(",", r.Values.Select(Function(v) v & ""))).ToList()
    End Function
#End Region

#Region "1. FrmC0100"
    <Fact>
    Public Sub EachMenuButtonOpensItsScreen()
        ' Each screen returns control to FrmC0100 when it closes, so the next step finds the menu
        ' again. FrmC0300 closes with btnClose, and FrmC9900 is closed directly.
        Dim ui = Menu()
        ui.OnForm(Of FrmC0100)(Press("btnUser")).OnForm(Of FrmM0100)(Press("btnCancel"))
        ui.OnForm(Of FrmC0100)(Press("btnLocalInfo")).OnForm(Of FrmM0200)(Press("btnCancel"))
        ui.OnForm(Of FrmC0100)(Press("btnBackup")).OnForm(Of FrmC0200)(Press("btnCancel"))
        ui.OnForm(Of FrmC0100)(Press("btnYusyou")).OnForm(Of FrmC0300)(Press("btnClose"))
        ui.OnForm(Of FrmC0100)(Press("btnHelp")).OnForm(Of FrmC9900)(Sub(f) f.Close())
        Run(ui)
    End Sub

    <Fact>
    Public Sub AdministratorButtonsRefuseOtherUsers()
        ' Called only for its reset and local setting; its driver is discarded.
        Menu()
        AddUser("IPPAN", "一般者", "", "001")
        AddUser("KANRI", "管理者", "", "000")
        TestEnv.SetLocal("LOGINKBN", "1")
        ' The lower-case id still reaches the menu, which the four refusals below depend on.
        Dim ui = Login("ippan")
        ' Each of the four buttons must be refused with the same administrator-only message for a
        ' user of category "001".
        For Each b In {"btnUser", "btnLocalInfo", "btnBackup", "btnYusyou"}
            ui.OnForm(Of FrmC0100)(Press(b)).Answer("この機能は管理者権限のあるユーザーのみ使用できます。")
        Next
        Run(ui)
        ' Exactly one message per refused button, and no other message during that run.
        Assert.Equal(4, ui.Messages.Count)
        ' a user of the administrator category is let in
        Run(Login("KANRI").OnForm(Of FrmC0100)(Press("btnUser")).OnForm(Of FrmM0100)(Press("btnCancel")))
        Assert.Equal("KANRI", GlobalInfo.LoginUser.USERID)
    End Sub

    <Fact>
    Public Sub BackupIsDisabledInSqlServerMode()
        Dim ui = Menu()
        Dim enabled As Boolean = True
        ' This reads Enabled only when the program runs in Run. By then the folder, entry file and
        ' config below are already set, even though they come later in the code.
        ui.OnForm(Of FrmC0100)(Sub(f) enabled = Ctl(Of Button)(f, "btnBackup").Enabled)
        ' the stand-in's server TESTSRV: its databases in <exe>\SQLServer\TESTSRV
        Dim server = Path.Combine(TestEnv.ExeDir, "SQLServer", "TESTSRV")
        Directory.CreateDirectory(server)
        For Each db In {"DCData.mdb", "DCUser.mdb"}
            File.Copy(Path.Combine(TestEnv.ExeDir, "MDB", db), Path.Combine(server, db))
        Next
        ' The name written here matches the folder created above.
        File.WriteAllText(Path.Combine(TestEnv.ExeDir, "SQLServerEntry.txt"), "TESTSRV" & vbCrLf)
        TestEnv.SetConfig("DenshiTorihikiMngSQLServerFlg", "1")
        ' Finally puts the flag back to "0" even when the run throws, so later tests start in the
        ' normal database mode.
        Try
            Run(ui)
        Finally
            TestEnv.SetConfig("DenshiTorihikiMngSQLServerFlg", "0")
        End Try
        Assert.True(GlobalInfo.SQLServerFlg)
        Assert.False(enabled)
    End Sub
#End Region

#Region "2. Users FrmM0100 / FrmM0110"
    <Fact>
    Public Sub UserSearchByIdNameAndCategoryWithAndWithoutDeleted()
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        AddUser("A002", "佐藤花子", "サトウハナコ", "002")
        AddUser("B001", "鈴木一郎", "スズキイチロウ", "001", "1")
        Dim got As New List(Of String)
        ' Four searches: by ID "A", by name "ハナ", by category "001" with deleted users shown, and
        ' with no criteria. Each step records the list before its own search, so got collects the
        ' starting list and the first three results.
        For Each c In {({"txtUSERID", "A"}), ({"txtUSERNAME", "ハナ"}), ({"cmbBUNRUIKBN", "USER_BUNRUIKBN001"}), ({"", ""})}
            ' s holds this iteration's pair for the step, which runs only later in Run.
            Dim s = c
            ui.OnForm(Of FrmM0100)(Sub(f)
                                       got.Add(Keys(f))
                                       Click(f, "btnClear")
                                       If s(0) <> "" Then Fill(f, s)
                                       ' deleted users too from the category search on
                                       If s(0) = "cmbBUNRUIKBN" Then Ctl(Of CheckBox)(f, "chkDelDisp").Checked = True
                                       Click(f, "btnSearch")
                                   End Sub)
        Next
        ' The search without criteria asks whether to show every row, and Yes lets it list all of
        ' them.
        ui.Answer("全件、表示しますか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   got.Add(Keys(f))
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        ' Trace: the start hides deleted B001 but shows USE. "A" gives A001,A002; "ハナ" matches
        ' サトウハナコ alone; category 001 with deleted users gives A001,B001; the last search lists all
        ' four.
        Assert.Equal({"A001,A002,USE", "A001,A002", "A002", "A001,B001", "A001,A002,B001,USE"}, got)
    End Sub

    <Fact>
    Public Sub UserAddSavesLogsAndReloadsTheCachedListOnClose()
        Dim ui = Open("btnUser")
        Dim selected As String = Nothing
        ui.OnForm(Of FrmM0100)(Press("btnAdd"))
        ui.OnForm(Of FrmM0110)(Enter("txtUserId", "U100", "txtUserPass", "pass", "txtUserName", "田中", "txtUserNameKana", "タナカ",
                                     "cmbBunruiKbn", "USER_BUNRUIKBN002", "txtBiko", "メモ"))
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   selected = ActiveKey(f)
                                   Assert.Null(GlobalInfo.USERINFOList.ItemsByKey("U100"))
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        Assert.Equal("U100", selected)
        ' UPDID is USE, the user the run is signed in as, and DELFLG starts at "0".
        Assert.Equal("田中|タナカ|pass|USER_BUNRUIKBN002|メモ|0|USE", Rec("USERINFO", "U100", "USERNAME, USERNAMEKANA, USERPASS, BUNRUIKBN, BIKO, DELFLG, UPDID"))
        Assert.Equal({"FrmM0110:利用者情報追加　利用者番号：U100:USE"}, Logs())
        Assert.Equal("田中", GlobalInfo.USERINFOList.GetName("U100"))
    End Sub

    <Fact>
    Public Sub UserCopyStartsWithoutIdAndSavesTheCopiedValues()
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        ui.OnForm(Of FrmM0100)(Pick("A001", "btnCopy"))
        ui.OnForm(Of FrmM0110)(Sub(f)
                                   ' A copy opens with an empty ID. Every other column equals the
                                   ' source, as the comparison after Run shows.
                                   Assert.Equal("", Ctl(Of Control)(f, "txtUserId").Text)
                                   Enter("txtUserId", "A009")(f)
                               End Sub)
        ui.OnForm(Of FrmM0100)(Press("btnCancel"))
        Run(ui)
        Dim cols = "USERNAME, USERNAMEKANA, USERPASS, BUNRUIKBN, BIKO, DELFLG"
        Assert.Equal(Rec("USERINFO", "A001", cols), Rec("USERINFO", "A009", cols))
        Assert.Equal({"FrmM0110:利用者情報追加　利用者番号：A009:USE"}, Logs())
    End Sub

    <Fact>
    Public Sub UserEditFromTheListUpdatesTheRow()
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        ' Double-clicking row 0, column 1 opens the edit form for that row with its ID read-only.
        ui.OnForm(Of FrmM0100)(Sub(f) TestEnv.DoubleClickCell(Ctl(Of FpSpread)(f, "spdMain"), 0, 1))
        ui.OnForm(Of FrmM0110)(Sub(f)
                                   Assert.True(Ctl(Of TextBoxBase)(f, "txtUserId").ReadOnly)
                                   Enter("txtUserName", "山田次郎", "cmbBunruiKbn", "USER_BUNRUIKBN003")(f)
                               End Sub)
        ui.OnForm(Of FrmM0100)(Press("btnCancel"))
        Run(ui)
        ' The password is not re-entered and stays "pw".
        Assert.Equal("A001|山田次郎|USER_BUNRUIKBN003|pw", Rec("USERINFO", "A001", "USERID, USERNAME, BUNRUIKBN, USERPASS"))
        Assert.Equal({"FrmM0110:利用者情報更新　利用者番号：A001:USE"}, Logs())
    End Sub

    <Fact>
    Public Sub UserDeleteSetsTheFlagAndUseCannotBeDeleted()
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        AddUser("A002", "佐藤花子", "サトウハナコ", "002")
        Dim got As New List(Of String)
        ' With no row picked, the first row, A001, is the one deleted. The list then hides it and
        ' makes A002 active, giving "A002,USE>A002".
        ui.OnForm(Of FrmM0100)(Press("btnDel")).Answer("1行目を削除します。よろしいですか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   got.Add(Keys(f) & ">" & ActiveKey(f))
                                   Pick("USE", "btnDel")(f)
                               End Sub).Answer("このユーザーは削除できません。")
        ' nor through its edit form
        ui.OnForm(Of FrmM0100)(Press("btnUpdate"))
        ui.OnForm(Of FrmM0110)(Sub(f)
                                   Ctl(Of CheckBox)(f, "chkDelFlg").Checked = True
                                   Click(f, "btnEnter")
                               End Sub).Answer("このユーザーは削除できません。")
        ' Leaving the edit form after a change asks whether to discard it.
        ui.OnForm(Of FrmM0110)(Press("btnCancel")).Answer("破棄されますがよろしいですか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   Ctl(Of CheckBox)(f, "chkDelDisp").Checked = True
                                   Click(f, "btnSearch")
                               End Sub).Answer("全件、表示しますか？", DialogResult.Yes)
        ' With deleted rows shown, A001 comes back, but its btnDel is disabled, giving
        ' "A001,A002,USE>False".
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   SelectRow(f, "A001")
                                   got.Add(Keys(f) & ">" & Ctl(Of Button)(f, "btnDel").Enabled)
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        Assert.Equal({"A002,USE>A002", "A001,A002,USE>False"}, got)
        ' A user delete only sets DELFLG to "1" and keeps the row. The cached list reflects it
        ' after the screen closes.
        Assert.Equal("1", Rec("USERINFO", "A001", "DELFLG"))
        Assert.Equal("0", Rec("USERINFO", "USE", "DELFLG"))
        Assert.Equal({"FrmM0100:利用者情報論理削除　利用者番号：A001:USE"}, Logs())
        Assert.Equal("1", GlobalInfo.USERINFOList.ItemsByKey("A001").DELFLG)
    End Sub

    <Fact>
    Public Sub UserChecksRefuseWithTheirMessages()
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        ui.OnForm(Of FrmM0100)(Press("btnAdd"))
        ' The form stays open between steps, so each entry adds one more field to the earlier
        ' ones. The messages fix the order of the checks: ID, password, name (a blank "  " counts
        ' as empty), category, then the duplicate of A001.
        For Each c In {({"txtUserId", "", "ユーザーIDは、必ず入力してください。"}), ({"txtUserId", "A001", "パスワードは、必ず入力してください。"}),
                       ({"txtUserPass", "pw", "ユーザー名は、必ず入力してください。"}), ({"txtUserName", "  ", "ユーザー名は、必ず入力してください。"}),
                       ({"txtUserName", "名", "利用者の分類は、必ず選択してください。"}),
                       ({"cmbBunruiKbn", "USER_BUNRUIKBN001", "入力したユーザーIDはすでに登録してあります。"})}
            ui.OnForm(Of FrmM0110)(Enter(c(0), c(1))).Answer(c(2))
        Next
        ui.OnForm(Of FrmM0110)(Press("btnCancel")).Answer("破棄されますがよろしいですか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0100)(Press("btnCancel"))
        Run(ui)
        ' Each of the six refusals is recorded with one of these two message prefixes.
        Assert.Equal(6, ui.Messages.Where(Function(m) m.StartsWith("入力チェック") OrElse m.StartsWith("重複チェック")).Count())
        ' Two users: A001 and USE. None of the refused entries was saved.
        Assert.Equal("2", TestEnv.Sql("DCUser.mdb", "SELECT COUNT(*) FROM USERINFO").Rows(0)(0) & "")
        Assert.Empty(Logs())
    End Sub

    <Fact>
    Public Sub UserListToExcel()
        Dim xlsx = Path.Combine(TestEnv.SaveDir, "users.xlsx")
        Dim ui = Open("btnUser")
        AddUser("A001", "山田太郎", "ヤマダタロウ", "001")
        ' Exports A001 and USE before any search narrows the list.
        Excel(Of FrmM0100)(ui, xlsx)
        ' an empty list is not exported
        ui.OnForm(Of FrmM0100)(Sub(f)
                                   Fill(f, "txtUSERID", "Z")
                                   Click(f, "btnSearch")
                               End Sub).Answer("該当データがありません。")
        ' After the search finds nothing, the export is refused, so the file keeps the first
        ' export's rows.
        ui.OnForm(Of FrmM0100)(Sub(f) Ctl(Of Button)(Ctl(Of Control)(f, "btnExcel"), "btnExcel").PerformClick()).Answer("出力データがありません。")
        ui.OnForm(Of FrmM0100)(Press("btnCancel"))
        Run(ui)
        Dim rows = XlsxRows(xlsx)
        ' The category code is exported as its display name, and USE's empty BIKO leaves a
        ' trailing comma.
        Assert.Equal({"ユーザーID,ユーザー名,カナ,分類区分,備考", "A001,山田太郎,ヤマダタロウ,一般,備考A001", "USE,システム管理者,システムカンリシャ,システム管理者,"}, rows)
    End Sub
#End Region

#Region "3. System settings FrmM0200 / FrmM0210"
    <Fact>
    Public Sub SettingsListButtonsFollowEachRowsFlags()
        Dim ui = Open("btnLocalInfo")
        AddLocal("ZZ_ALL", "111")
        Dim got As New List(Of String)
        ui.OnForm(Of FrmM0200)(Sub(f)
                                   got.Add(Keys(f))
                                   For Each k In {"LOGINKBN", "BACKUP_DT", "ZZ_ALL"}
                                       SelectRow(f, k)
                                       ' Each key gets three digits for Copy, Update and Delete,
                                       ' where 1 means enabled. ZZ_ALL, added with "111", shows
                                       ' all three enabled.
                                       got.Add(k & String.Concat({"btnCopy", "btnUpdate", "btnDel"}.Select(Function(b) If(Ctl(Of Button)(f, b).Enabled, "1", "0"))))
                                   Next
                                   ' a row that may not be edited does not open on a double-click either
                                   SelectRow(f, "BACKUP_DT")
                                   ' BACKUP_DT has Update disabled, and the double-click must not
                                   ' open the edit form either; the next step checks that no
                                   ' FrmM0210 is open.
                                   TestEnv.DoubleClickCell(Ctl(Of FpSpread)(f, "spdMain"), Ctl(Of SheetView)(f, "spdMain_Sheet1").ActiveRowIndex, 0)
                               End Sub)
        ui.OnForm(Of FrmM0200)(Sub(f)
                                   Assert.Empty(Application.OpenForms.OfType(Of FrmM0210))
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        ' The list must show every KEYCD in the table, in ordinal order.
        Dim all = TestEnv.Sql("DCUser.mdb", "SELECT KEYCD FROM LOCALINFO").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).OrderBy(Function(k) k, StringComparer.Ordinal)
        Assert.Equal({String.Join(",", all), "LOGINKBN010", "BACKUP_DT000", "ZZ_ALL111"}, got)
    End Sub

    <Fact>
    Public Sub SettingAddSavesWithAllFlagsAndLogs()
        Dim ui = Open("btnLocalInfo")
        Dim selected As String = Nothing
        ui.OnForm(Of FrmM0200)(Press("btnAdd"))
        ui.OnForm(Of FrmM0210)(Enter("txtKEYCD", "ZZ_NEW", "txtKEYNAME", "新値", "txtBIKO", "新備考", "txtSORTNO", "5"))
        ui.OnForm(Of FrmM0200)(Sub(f)
                                   selected = ActiveKey(f)
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        Assert.Equal("ZZ_NEW", selected)
        ' An added setting gets "1" for all three flags, and UPDID is USE.
        Assert.Equal("新値|新備考|5|1|1|1|USE", Rec("LOCALINFO", "ZZ_NEW", "KEYNAME, BIKO, SORTNO, ADDKAFLG, UPDKAFLG, DELKAFLG, UPDID"))
        Assert.Equal({"FrmM0210:システム情報追加　コード：ZZ_NEW コード名：新値:USE"}, Logs())
    End Sub

    <Fact>
    Public Sub SettingCopyTakesTheRowUnderANewCodeWithAllFlags()
        Dim ui = Open("btnLocalInfo")
        AddLocal("ZZ_SRC", "100")
        ui.OnForm(Of FrmM0200)(Pick("ZZ_SRC", "btnCopy"))
        ui.OnForm(Of FrmM0210)(Sub(f)
                                   ' Unlike a user copy, the code field keeps the source code and
                                   ' must be overwritten. The copy saves all flags as "1" although
                                   ' the source had "100", and keeps SORTNO 7.
                                   Assert.Equal("ZZ_SRC", Ctl(Of Control)(f, "txtKEYCD").Text)
                                   Enter("txtKEYCD", "ZZ_CPY")(f)
                               End Sub)
        ui.OnForm(Of FrmM0200)(Press("btnCancel"))
        Run(ui)
        Assert.Equal("名ZZ_SRC|備考ZZ_SRC|7|1|1|1", Rec("LOCALINFO", "ZZ_CPY", "KEYNAME, BIKO, SORTNO, ADDKAFLG, UPDKAFLG, DELKAFLG"))
        Assert.Equal({"FrmM0210:システム情報追加　コード：ZZ_CPY コード名：名ZZ_SRC:USE"}, Logs())
    End Sub

    <Fact>
    Public Sub SettingEditUpdatesAndReloadsTheCachedSettingsOnClose()
        Dim ui = Open("btnLocalInfo")
        ui.OnForm(Of FrmM0200)(Pick("COMPANYNM", "btnUpdate"))
        ui.OnForm(Of FrmM0210)(Sub(f)
                                   Assert.True(Ctl(Of TextBoxBase)(f, "txtKEYCD").ReadOnly)
                                   Enter("txtKEYNAME", "株式会社テスト")(f)
                               End Sub)
        ui.OnForm(Of FrmM0200)(Sub(f)
                                   Assert.Equal("COMPANYNM", ActiveKey(f))
                                   ' The cached LOCALINFOList still has the old empty name while
                                   ' the list is open; after it closes, it has the new name.
                                   Assert.Equal("", GlobalInfo.LOCALINFOList.GetName("COMPANYNM"))
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        ' Only KEYNAME changes; BIKO and the flags "0|1|0" stay as they were.
        Assert.Equal("株式会社テスト|会社名|0|1|0", Rec("LOCALINFO", "COMPANYNM", "KEYNAME, BIKO, ADDKAFLG, UPDKAFLG, DELKAFLG"))
        Assert.Equal({"FrmM0210:システム情報更新　コード：COMPANYNM コード名：株式会社テスト:USE"}, Logs())
        Assert.Equal("株式会社テスト", GlobalInfo.LOCALINFOList.GetName("COMPANYNM"))
    End Sub

    <Fact>
    Public Sub SettingDeleteRemovesTheRowAndSelectsTheNext()
        Dim ui = Open("btnLocalInfo")
        AddLocal("ZZ_A", "111")
        AddLocal("ZZ_B", "111")
        Dim selected As String = Nothing
        ' A setting delete removes the row itself, and the list then makes the following row,
        ' ZZ_B, active.
        ui.OnForm(Of FrmM0200)(Pick("ZZ_A", "btnDel")).Answer("行目を削除します。よろしいですか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0200)(Sub(f)
                                   selected = ActiveKey(f)
                                   Click(f, "btnCancel")
                               End Sub)
        Run(ui)
        Assert.Equal("ZZ_B", selected)
        Assert.Equal("", Rec("LOCALINFO", "ZZ_A", "KEYCD"))
        Assert.Equal({"FrmM0200:システム情報物理削除　コード：ZZ_A:USE"}, Logs())
    End Sub

    <Fact>
    Public Sub SettingChecksRefuseWithTheirMessages()
        Dim ui = Open("btnLocalInfo")
        ui.OnForm(Of FrmM0200)(Press("btnAdd"))
        ' Checks in order: empty code, empty name, blank name "  ", then the code LOGINKBN, which
        ' already exists.
        For Each c In {({"txtKEYCD", "", "コードは、必ず入力してください。"}), ({"txtKEYCD", "LOGINKBN", "コード名は、必ず入力してください。"}),
                       ({"txtKEYNAME", "  ", "コード名は、必ず入力してください。"}), ({"txtKEYNAME", "x", "入力したコードはすでに登録してあります。"})}
            ui.OnForm(Of FrmM0210)(Enter(c(0), c(1))).Answer(c(2))
        Next
        ui.OnForm(Of FrmM0210)(Press("btnCancel")).Answer("破棄されますがよろしいですか？", DialogResult.Yes)
        ui.OnForm(Of FrmM0200)(Press("btnCancel"))
        Run(ui)
        ' The refused duplicate left the existing LOGINKBN row's KEYNAME at "0".
        Assert.Equal("0", Rec("LOCALINFO", "LOGINKBN", "KEYNAME"))
        Assert.Empty(Logs())
    End Sub

    <Fact>
    Public Sub SettingSavePathAndFileKindsAskBeforeSaving()
        Dim ui = Open("btnLocalInfo")
        For Each k In {"DENSHI_CHOBO_SAVE_PATH", "DENSHI_KIND10"}
            ui.OnForm(Of FrmM0200)(Pick(k, "btnUpdate"))
            ' Answering No keeps the edit form open without saving. Pressing 登録 again and
            ' answering Yes saves, so each key asks twice.
            ui.OnForm(Of FrmM0210)(Enter("txtKEYNAME", "新" & k)).Answer("変更してもよろしいですか？", DialogResult.No)
            ui.OnForm(Of FrmM0210)(Press("btnEnter")).Answer("変更してもよろしいですか？", DialogResult.Yes)
        Next
        ui.OnForm(Of FrmM0200)(Press("btnCancel"))
        Run(ui)
        ' The text before "を変更" names the setting, so the four messages come two per key.
        Assert.Equal({"変更確認: 電子取引ファイル保存先フォルダのパス", "変更確認: 電子取引ファイル保存先フォルダのパス",
                      "変更確認: 電子取引ファイルの種類", "変更確認: 電子取引ファイルの種類"}, ui.Messages.Select(Function(m) m.Substring(0, m.IndexOf("を変更"))))
        Assert.Equal("新DENSHI_KIND10", Rec("LOCALINFO", "DENSHI_KIND10", "KEYNAME"))
        ' Only the two confirmed saves wrote a log row.
        Assert.Equal(2, Logs().Length)
    End Sub

    <Fact>
    Public Sub SettingListToExcel()
        Dim xlsx = Path.Combine(TestEnv.SaveDir, "settings.xlsx")
        Dim ui = Open("btnLocalInfo")
        Excel(Of FrmM0200)(ui, xlsx)
        ui.OnForm(Of FrmM0200)(Press("btnCancel"))
        Run(ui)
        Dim rows = XlsxRows(xlsx)
        Assert.Equal("コード,コード名,備考,表示順", rows(0))
        ' COMPANYNM is exported with an empty name and the display order 1.
        Assert.Contains("COMPANYNM,,会社名,1", rows)
        ' One header row plus one row per LOCALINFO record.
        Assert.Equal(TestEnv.Sql("DCUser.mdb", "SELECT KEYCD FROM LOCALINFO").Rows.Count + 1, rows.Count)
    End Sub
#End Region

End Class
