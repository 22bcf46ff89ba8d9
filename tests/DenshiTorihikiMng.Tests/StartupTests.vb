''' <summary>
''' Runs FrmMain's usual local starts through a UiDriver: a registered start as the built-in user,
''' login with LOGINKBN set to 1, a registration that is refused and then cancelled, and the log and
''' Temp cleanup. Each test begins with TestEnv.Reset, queues form handlers and expected message
''' answers on a UiDriver, then starts the program and checks GlobalInfo, the databases and the
''' files. BACKUP_WARNING_PATH_CHK is set to 1 wherever the list form FrmB0100 is the expected stop,
''' so the backup-folder dialog does not come in between. Login builds the handler that fills in and
''' submits the login form.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub RegisteredStartReachesTheListAsTheBuiltInUser()
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        Dim title As String = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   title = f.Text
                                   f.Close()
                               End Sub)
        TestEnv.StartProgram(ui)
        Assert.Equal("USE", GlobalInfo.LoginUser.USERID)
        Assert.Contains("スタンドアロン版", title)
    End Sub

    ''' <summary>
    ''' Returning a handler instead of acting at once lets one login attempt be queued per OnForm;
    ''' each call fills both boxes and presses OK.
    ''' </summary>
    Private Shared Function Login(id As String, pass As String) As Action(Of FrmA0010)
        Return Sub(f)
                   TestEnv.Field(Of TextBox)(f, "txtUserId").Text = id
                   TestEnv.Field(Of TextBox)(f, "txtUserPass").Text = pass
                   TestEnv.Field(Of Button)(f, "btnOk").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndADeletedUserThenLetsTheUserIn()
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        TestEnv.SetLocal("LOGINKBN", "1")
        For Each u In {"TARO", "GONE"}
            TestEnv.Sql("DCUser.mdb", "INSERT INTO USERINFO (USERID, USERNAME, USERPASS, BUNRUIKBN, DELFLG, UPDID) VALUES (?, ?, 'pw', 'USER_BUNRUIKBN000', ?, 'USE')",
                        u, u, If(u = "GONE", "1", "0"))
        Next
        Dim user As String = Nothing
        Dim ui As New UiDriver()
        ' TARO is stored in upper case but typed as "taro", while "PW" is refused where "pw" gets
        ' in, so the ID match ignores case but the password match does not; the deleted user GONE
        ' gets its own message.
        ui.OnForm(Login("taro", "PW")).Answer("ユーザーIDまたはパスワードが正しくありません").
           OnForm(Login("gone", "pw")).Answer("削除されている").
           OnForm(Login("taro", "pw")).
           OnForm(Of FrmB0100)(Sub(f)
                                   user = GlobalInfo.LoginUser.USERID
                                   f.Close()
                               End Sub)
        TestEnv.StartProgram(ui)
        Assert.Equal("TARO", user)
        ' There is one message per refused attempt; the successful login adds none.
        Assert.Equal(2, ui.Messages.Count)
    End Sub

    <Fact>
    Public Sub FirstStartRegistrationRefusesABadKeyWritesNothingAndCancelEndsTheStart()
        TestEnv.Reset(registered:=False)
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmA0300)(Sub(f)
                                   TestEnv.Field(Of TextBox)(f, "txtCompanyNm").Text = "テスト会社"
                                   TestEnv.Field(Of TextBox)(f, "txtNinsyoKey").Text = "ABCDEFGHIJKLMNOP"
                                   TestEnv.Field(Of Button)(f, "btnOk").PerformClick()
                               End Sub).
           Answer("認証キーが正しくありません").
           OnForm(Of FrmA0300)(Sub(f) TestEnv.Field(Of Button)(f, "btnCancel").PerformClick())
        Dim closed As Boolean
        ' FrmMain is shown directly, so closed can be read as soon as Show returns after the
        ' cancel.
        ui.Run(Sub()
                   Using main As New FrmMain()
                       main.Show()
                       closed = main.IsDisposed OrElse Not main.Visible
                   End Using
               End Sub)
        Assert.True(closed)
        Assert.Equal(1, ui.Messages.Count)
        Assert.False(File.Exists(Path.Combine(TestEnv.ExeDir, "UserEntry.txt")))
        Assert.Equal(0, TestEnv.Sql("DCUser.mdb", "SELECT * FROM USERKEY").Rows.Count)
        ' Concatenating with "" turns a NULL KEYNAME into an empty string, so both a NULL and an
        ' empty company name pass.
        Assert.Equal("", TestEnv.Sql("DCUser.mdb", "SELECT KEYNAME FROM LOCALINFO WHERE KEYCD = 'COMPANYNM'").Rows(0)(0) & "")
    End Sub

    <Fact>
    Public Sub StartDeletesLogsPastRetentionAndEmptiesTemp()
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        ' Dates 31 and 29 days back fall on either side of the retention limit, so only the older
        ' log may be deleted; the Finally removes both either way.
        Dim old = Path.Combine(TestEnv.ExeDir, "DenshiTorihikiMng_" & Now.AddDays(-31).ToString("yyyyMMdd") & "_09.log")
        Dim recent = Path.Combine(TestEnv.ExeDir, "DenshiTorihikiMng_" & Now.AddDays(-29).ToString("yyyyMMdd") & "_09.log")
        Dim temp = Path.Combine(TestEnv.ExeDir, "Temp")
        Directory.CreateDirectory(Path.Combine(temp, "sub"))
        For Each f In {old, recent, Path.Combine(temp, "a.txt"), Path.Combine(temp, "sub", "b.txt")}
            File.WriteAllText(f, "x")
        Next
        Try
            Dim ui As New UiDriver()
            ui.OnForm(Of FrmB0100)(Sub(f) f.Close())
            TestEnv.StartProgram(ui)
            Assert.False(File.Exists(old))
            Assert.True(File.Exists(recent))
            ' Temp must be emptied together with its sub folder, not only the files at its top
            ' level.
            Assert.Empty(Directory.GetFileSystemEntries(temp))
        Finally
            File.Delete(old)
            File.Delete(recent)
        End Try
    End Sub

End Class
