''' <summary>
''' The data jobs through the DA classes on the databases the build made, connected as FrmMain.setinitMDB does.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Formatted once as yyyyMMdd, the form of the update dates the DA calls stamp, so the tests
    ''' compare it as text.
    ''' </summary>
    Private Shared ReadOnly Today As String = Now.ToString("yyyyMMdd")

    ''' <summary>Fresh databases, the connection strings and master lists as FrmMain sets them, logged in as USE.</summary>
    Private Shared Sub Open()
        TestEnv.Reset()
        ' setDataSource takes no argument, so each path global is set before its call.
        GlobalInfo.MdbFullPath_DataMdb = TestEnv.ExeDir & "\MDB\DCData.mdb"
        MdbAccess.setDataSource_DataMdb()
        GlobalInfo.MdbFullPath_UserMdb = TestEnv.ExeDir & "\MDB\DCUser.mdb"
        MdbAccess.setDataSource_UserMdb()
        ' The master lists are loaded from the user database before LoginUser is looked up. The
        ' calls under test stamp that user, USE, as the updater.
        Using cn = Opened(MdbAccess.CreateConnection(MdbAccess.ConnectionString_UserMdb))
            GlobalInfo.LOCALINFOList.Initialize(cn)
            GlobalInfo.USERINFOList.Initialize(cn)
        End Using
        GlobalInfo.LoginUser = GlobalInfo.USERINFOList.ItemsByKey("USE")
    End Sub

    Private Shared Function Opened(Of T)(cn As T) As T
        ' Late binding opens whatever connection type CreateConnection returns without naming it.
        ' Returning the same object lets a Using block own it.
        CObj(cn).Open()
        Return cn
    End Function

    Private Shared Function Row(kbn As String, kind As String, trdt As String, tr As String, kin As Decimal, file As String, biko As String) As D01DENSHIModel
        ' Every row gets the same stamps (20240101, 090000, USE) and a stored name built from date
        ' and partner, e.g. 20240115_ABC商事.pdf. D01SEQ is left for Add to set.
        Return New D01DENSHIModel With {.D01KBN = kbn, .D01KIND = kind, .D01TRDT = trdt, .D01TR = tr, .D01KIN = kin, .D01FILENM = file,
            .D01DENSHINM = trdt & "_" & tr & ".pdf", .D01BIKO = biko, .D01DELFLG = "0", .D01ADDDT = "20240101", .D01ADDTM = "090000",
            .D01ADDUSERID = "USE", .D01UPDDT = "20240101", .D01UPDTM = "090000", .D01UPDUSERID = "USE"}
    End Function

    ''' <summary>Adds a row in its own transaction as FrmB0120.RegisterData does; returns its number.</summary>
    Private Shared Function Add(cn As Object, m As D01DENSHIModel) As Decimal
        Dim da As New D01DENSHIDA
        ' The number is taken inside the insert's transaction; on fresh databases the first two
        ' calls give 1 and 2.
        Dim trn = cn.BeginTransaction()
        m.D01SEQ = da.GetNextSEQ(trn)
        Assert.Equal(1, da.Insert(m, trn))
        trn.Commit()
        Return m.D01SEQ
    End Function

    ''' <summary>A history row for seq (as FrmB0120 makes from the row before the change), optionally deleting the row too.</summary>
    Private Shared Sub AddHistory(cn As Object, seq As Decimal, riyu As String, Optional delete As Boolean = False)
        Dim d01 As New D01DENSHIDA, d02 As New D02RIREKIDA
        ' The row is read before the transaction starts, so the history copies its content from
        ' before the delete or the caller's later update.
        Dim r As DataRow = d01.GetData(seq, cn).Rows(0)
        Dim trn = cn.BeginTransaction()
        ' Delete is logical: the row stays, with D01DELFLG 1 and today and USE as its update
        ' stamps.
        If delete Then Assert.Equal(1, d01.Delete(seq, trn))
        ' D02TRDT is turned into a string with & "". D02DELFLG is 1 on delete and empty otherwise,
        ' and the D02RADD fields keep the original add stamp.
        Dim h As New D02RIREKIModel With {.D02DENSHISEQ = seq, .D02RIYU = riyu, .D02KBN = r("D01KBN"), .D02KIND = r("D01KIND"),
            .D02FILENM = r("D01FILENM"), .D02TRDT = r("D01TRDT") & "", .D02TR = r("D01TR"), .D02KIN = r("D01KIN"),
            .D02DENSHINM = r("D01DENSHINM"), .D02BIKO = r("D01BIKO"), .D02DELFLG = If(delete, "1", ""),
            .D02RADDDT = r("D01ADDDT"), .D02RADDTM = r("D01ADDTM"), .D02RADDUSERID = r("D01ADDUSERID"),
            .D02UPDDT = Today, .D02UPDTM = "120000", .D02UPDUSERID = "USE"}
        h.D02SEQ = d02.GetNextSEQ(trn)
        Assert.Equal(1, d02.Insert(h, trn))
        trn.Commit()
    End Sub

    <Fact>
    Public Sub ARowIsAddedReadUpdatedWithItsHistoryAndLogicallyDeleted()
        Open()
        Dim d01 As New D01DENSHIDA, d02 As New D02RIREKIDA
        Using cn = Opened(MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb))
            Dim m = Row("売手", "請求書", "20240115", "ABC商事", 5000, "C:\in\a.pdf", "初回")
            Assert.Equal(1D, Add(cn, m))
            Assert.Equal(2D, Add(cn, Row("買手", "領収書", "", "", 0, "b.pdf", "")))
            Dim r As DataRow = d01.GetData(1, cn).Rows(0)
            ' Numeric columns go through & "" before the string comparison, so D01KIN 5000 becomes
            ' "5000".
            Assert.Equal({"売手", "請求書", "20240115", "ABC商事", "5000", "C:\in\a.pdf", "20240115_ABC商事.pdf", "初回", "0", "20240101", "USE"},
                         {r("D01KBN"), r("D01KIND"), r("D01TRDT") & "", r("D01TR"), r("D01KIN") & "", r("D01FILENM"), r("D01DENSHINM"),
                          r("D01BIKO"), r("D01DELFLG"), r("D01ADDDT"), r("D01ADDUSERID")})
            ' The second row was given an empty trade date and reads back as 0.
            Assert.Equal(0D, CDec(d01.GetData(2, cn).Rows(0)("D01TRDT")))

            ' 修正：本体を更新し、更新前の内容を履歴に残す（追加日時は変わらない）
            AddHistory(cn, 1, "金額訂正")
            ' m still holds D01SEQ 1 from Add, so the Update below targets row 1.
            m.D01KIN = 5500 : m.D01TR = "XYZ" : m.D01BIKO = "訂正後" : m.D01ADDDT = "20991231" : m.D01UPDDT = Today : m.D01UPDUSERID = "U9"
            Using trn = cn.BeginTransaction()
                Assert.Equal(1, d01.Update(m, trn))
                ' No row has number 99, so Update reports 0 rows instead of failing.
                m.D01SEQ = 99
                Assert.Equal(0, d01.Update(m, trn))
                trn.Commit()
            End Using
            r = d01.GetData(1, cn).Rows(0)
            Assert.Equal({"5500", "XYZ", "訂正後", "20240101", Today, "U9", "0"},
                         {r("D01KIN") & "", r("D01TR"), r("D01BIKO"), r("D01ADDDT"), r("D01UPDDT"), r("D01UPDUSERID"), r("D01DELFLG")})
            ' The one history row holds the values from before the correction: 5000, ABC商事 and 初回.
            Dim h As DataTable = d02.GetDataB0200(1, cn)
            Assert.Equal(1, h.Rows.Count)
            Assert.Equal({"1", "金額訂正", "5000", "ABC商事", "20240115", "初回", "20240101"},
                         {h.Rows(0)("D02SEQ") & "", h.Rows(0)("D02RIYU"), h.Rows(0)("D02KIN") & "", h.Rows(0)("D02TR"), h.Rows(0)("D02TRDT") & "",
                          h.Rows(0)("D02BIKO"), h.Rows(0)("D02RADDDT")})

            ' 削除：論理削除（行は残る）と履歴
            AddHistory(cn, 1, "重複登録", True)
            r = d01.GetData(1, cn).Rows(0)
            ' The row survives the delete, and its stamps are today and USE, not the U9 of the
            ' earlier update.
            Assert.Equal({"1", Today, "USE"}, {r("D01DELFLG"), r("D01UPDDT"), r("D01UPDUSERID")})
            h = d02.GetDataB0200(1, cn)
            Assert.Equal({"1", "2"}, h.Rows.Cast(Of DataRow).Select(Function(x) x("D02SEQ") & ""))
            ' The second history row copies the corrected amount 5500 and has D02DELFLG 1.
            Assert.Equal({"重複登録", "5500", "1"}, {h.Rows(1)("D02RIYU"), h.Rows(1)("D02KIN") & "", h.Rows(1)("D02DELFLG")})
            Assert.Equal("重複登録", d02.GetData(2, cn).Rows(0)("D02RIYU"))
            Assert.Equal("0", d01.GetData(2, cn).Rows(0)("D01DELFLG"))
        End Using
    End Sub

    <Fact>
    Public Sub TheListHonoursEveryFilterAndTheSortAndCountsTheHistory()
        Open()
        Dim da As New D01DENSHIDA
        Using cn = Opened(MdbAccess.CreateConnection(MdbAccess.ConnectionString_DataMdb))
            Add(cn, Row("売手", "請求書", "20240110", "A社", 1000, "a.pdf", ""))
            Add(cn, Row("買手", "領収書", "20240220", "B社", 5000, "b.pdf", "急ぎ"))
            Add(cn, Row("売手", "見積書", "20240315", "A社", 0, "c.pdf", ""))
            Add(cn, Row("買手", "請求書", "20231201", "C社", 9000, "d.pdf", ""))
            AddHistory(cn, 3, "金額訂正")
            AddHistory(cn, 3, "取引先訂正")
            ' Row 3 now has two history rows; row 4 has one and is deleted.
            AddHistory(cn, 4, "重複", True)

            ' Joins the D01SEQ of each returned row with commas, e.g. "1,2,3".
            Dim list = Function(s As D01DENSHIDA.B0100SeekModel) String.Join(",", da.GetDataB0100(s, cn).Rows.Cast(Of DataRow).Select(Function(x) x("D01SEQ") & ""))
            Dim seek = Function() New D01DENSHIDA.B0100SeekModel
            Dim all = Function() New D01DENSHIDA.B0100SeekModel With {.DelFlg = "1"}

            ' An empty filter hides deleted row 4, and DelFlg 1 brings it back.
            Assert.Equal("1,2,3", list(seek()))
            Assert.Equal("1,2,3,4", list(all()))
            Assert.Equal("1,2,3", list(New D01DENSHIDA.B0100SeekModel With {.Kbn = New List(Of String) From {"売手", "買手"}, .AllChk = True}))
            Assert.Equal("2", list(New D01DENSHIDA.B0100SeekModel With {.Seq = 2}))
            Assert.Equal("2,4", list(New D01DENSHIDA.B0100SeekModel With {.Kbn = New List(Of String) From {"買手"}, .DelFlg = "1"}))
            ' Rows 1 and 3 match by kind. Row 4 is also 請求書 but is deleted, and the empty entry
            ' adds no row.
            Assert.Equal("1,3", list(New D01DENSHIDA.B0100SeekModel With {.Kind = New List(Of String) From {"請求書", "見積書", ""}}))
            ' Both date bounds are inclusive: the rows dated 20240110 and 20240220 are kept.
            Assert.Equal("1,2", list(New D01DENSHIDA.B0100SeekModel With {.TrDtS = 20240110, .TrDtE = 20240220}))
            Assert.Equal("1,3", list(New D01DENSHIDA.B0100SeekModel With {.Tr = "A社"}))
            ' 金額：入力の有無は Text で見る（0 は「0 以下」、空は制限なし）
            Assert.Equal("1,2", list(New D01DENSHIDA.B0100SeekModel With {.KinS = 1000, .KinSText = "1,000", .KinE = 5000, .KinEText = "5,000"}))
            ' A typed upper bound of 0 keeps only row 3, whose amount is 0.
            Assert.Equal("3", list(New D01DENSHIDA.B0100SeekModel With {.KinE = 0, .KinEText = "0"}))
            ' KinS 5000 with empty text sets no lower bound, so only the date filter applies: rows
            ' 2 and 3, dated from February on.
            Assert.Equal("2,3", list(New D01DENSHIDA.B0100SeekModel With {.KinS = 5000, .KinSText = "", .TrDtS = 20240201}))
            Assert.Equal("2", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord = "急ぎ"}))
            ' The keyword also reaches the file name: c.p is found in c.pdf.
            Assert.Equal("3", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord = "c.p"}))
            ' The history keyword matches row 3's reason 取引先訂正.
            Assert.Equal("3", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord_Rireki = "先訂"}))
            ' Row 4's reason 重複 is found only once deleted rows are included.
            Assert.Equal("", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord_Rireki = "重複"}))
            Assert.Equal("4", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord_Rireki = "重複", .DelFlg = "1"}))
            ' c.pdf matches row 3, whose history rows copied that file name.
            Assert.Equal("3", list(New D01DENSHIDA.B0100SeekModel With {.KeyWord_Rireki = "c.pdf"}))

            ' 表示順：指定列の昇順、同順は番号順。一覧の列以外は無視
            Assert.Equal("4,1,2,3", list(New D01DENSHIDA.B0100SeekModel With {.Jyun = New List(Of String) From {"D01TRDT"}, .DelFlg = "1"}))
            ' Partner first, then date: A社 rows 1 (January) and 3 (March), then B社 row 2 and C社
            ' row 4.
            Assert.Equal("1,3,2,4", list(New D01DENSHIDA.B0100SeekModel With {.Jyun = New List(Of String) From {"D01TR", "D01TRDT"}, .DelFlg = "1"}))
            ' By amount: 0 (3), 1000 (1), 5000 (2), 9000 (4).
            Assert.Equal("3,1,2,4", list(New D01DENSHIDA.B0100SeekModel With {.Jyun = New List(Of String) From {"D01KIN"}, .DelFlg = "1"}))
            ' "D01KIN DESC" is not a list column and is ignored, which leaves the trade-date
            ' order.
            Assert.Equal("4,1,2,3", list(New D01DENSHIDA.B0100SeekModel With {.Jyun = New List(Of String) From {"D01KIN DESC", "D01TRDT"}, .DelFlg = "1"}))

            Dim dt As DataTable = da.GetDataB0100(all(), cn)
            ' D02CNT counts each row's history rows: 0, 0, 2 and 1.
            Assert.Equal({"0", "0", "2", "1"}, dt.Rows.Cast(Of DataRow).Select(Function(x) x("D02CNT") & ""))
        End Using
    End Sub

    <Fact>
    Public Sub TheUserSearchMatchesEachFieldShowsTheKindNameAndHidesDeletedUsers()
        Open()
        Dim da As New USERINFODA
        Using cn = Opened(MdbAccess.CreateConnection(MdbAccess.ConnectionString_UserMdb))
            da.Insert(New USERINFOModel With {.USERID = "U001", .USERNAME = "山田太郎", .USERNAMEKANA = "ヤマダタロウ", .USERPASS = "p", .BUNRUIKBN = "USER_BUNRUIKBN001", .DELFLG = "0"}, cn)
            da.Insert(New USERINFOModel With {.USERID = "U002", .USERNAME = "山本花子", .USERNAMEKANA = "ヤマモトハナコ", .BUNRUIKBN = "USER_BUNRUIKBN003", .DELFLG = "1"}, cn)
            ' U002 is deleted, and X01 has neither kana nor class.
            da.Insert(New USERINFOModel With {.USERID = "X01", .USERNAME = "田中", .BIKO = "外部", .DELFLG = "0"}, cn)
            Dim ids = Function(id As String, name As String, kbn As String, del As Boolean) String.Join(",",
                          da.GetListDataSearchUser(id, name, kbn, del, cn).Rows.Cast(Of DataRow).Select(Function(x) x("USERID") & ""))

            ' Results come in USERID order and include USE from the fresh database; deleted U002
            ' appears only when the flag is True.
            Assert.Equal("U001,USE,X01", ids("", "", "", False))
            Assert.Equal("U001,U002,USE,X01", ids("", "", "", True))
            ' "001" lies inside U001 yet matches nothing below, so the ID filter is anchored at
            ' the start; the spaces around " U " are dropped.
            Assert.Equal("U001,U002,USE", ids(" U ", "", "", True))
            Assert.Equal("", ids("001", "", "", True))
            ' "山" matches 山田太郎 and 山本花子 but not 田中.
            Assert.Equal("U001,U002", ids("", "山", "", True))
            ' The name filter also searches the kana, and a Nothing class sets no class filter.
            Assert.Equal("U002", ids("", "ハナ", Nothing, True))
            Assert.Equal("U001", ids("", "", "USER_BUNRUIKBN001", False))
            Assert.Equal("", ids("", "", "USER_BUNRUIKBN003", False))

            Dim dt As DataTable = da.GetListDataSearchUser("", "", "", True, cn)
            ' BUNRUIKBN_DISP is each user's class name from LOCALINFO; it is empty for X01, which
            ' has no class.
            Assert.Equal({"一般", "参照のみ", "システム管理者", ""}, dt.Rows.Cast(Of DataRow).Select(Function(x) x("BUNRUIKBN_DISP") & ""))
            Assert.Equal({"ヤマダタロウ", "USER_BUNRUIKBN001", "", "0"}, {dt.Rows(0)("USERNAMEKANA"), dt.Rows(0)("BUNRUIKBN"), dt.Rows(0)("BIKO") & "", dt.Rows(0)("DELFLG")})

            ' 論理削除・復活
            Assert.Equal(1, da.UpdateDelflg("U001", "1", cn))
            Assert.Equal("USE,X01", ids("", "", "", False))
            da.UpdateDelflg("U002", "0", cn)
            Assert.Equal("U002,USE,X01", ids("", "", "", False))
            Dim u = da.CastUSERINFOModel(da.GetData("U001", cn).Rows(0))
            ' After the logical delete, U001 shows USE and today as its updater, and its password
            ' p is unchanged.
            Assert.Equal({"1", "USE", Today, "p"}, {u.DELFLG, u.UPDID, u.UPDDT, u.USERPASS})
        End Using
    End Sub

    <Fact>
    Public Sub LocalInfoIsAddedChangedAndDeletedAndTheListsReadIt()
        Open()
        Dim da As New LOCALINFODA
        Using cn = Opened(MdbAccess.CreateConnection(MdbAccess.ConnectionString_UserMdb))
            Dim m As New LOCALINFOModel With {.KEYCD = "DENSHI_KIND11", .KEYNAME = "仮", .BIKO = "b", .SORTNO = 0, .ADDKAFLG = "0", .UPDKAFLG = "1", .DELKAFLG = "1"}
            Assert.Equal(1, da.Insert(m, cn))
            Assert.True(da.IsExist("DENSHI_KIND11", cn))
            Dim r As DataRow = da.GetData("DENSHI_KIND11", cn).Rows(0)
            ' Insert stamps the login user USE and today into UPDID and UPDDT.
            Assert.Equal({"仮", "b", "0", "1", "USE", Today}, {r("KEYNAME"), r("BIKO"), r("SORTNO") & "", r("DELKAFLG"), r("UPDID"), r("UPDDT")})

            m.KEYNAME = "本" : m.SORTNO = 12
            Assert.Equal(1, da.Update(m, cn))
            m.UPDID = "A0300"
            ' UpdateA0300 stores the UPDID carried in the model, as the read-back of A0300 shows.
            Assert.Equal(1, da.UpdateA0300(m, cn))
            r = da.GetData("DENSHI_KIND11", cn).Rows(0)
            Assert.Equal({"本", "12", "A0300"}, {r("KEYNAME"), r("SORTNO") & "", r("UPDID")})

            ' 表示順は SORTNO の数値順、同順はコード順
            TestEnv.Sql("DCUser.mdb", "UPDATE LOCALINFO SET SORTNO = 11 WHERE KEYCD = 'DENSHI_KIND01'")
            ' Initialize is called again so the list picks up the SORTNO change made through SQL.
            GlobalInfo.LOCALINFOList.Initialize(cn)
            ' KIND01 now sorts as 11 and KIND11 as 12, so both follow KIND02 to KIND10.
            Assert.Equal({"DENSHI_KIND02", "DENSHI_KIND03", "DENSHI_KIND04", "DENSHI_KIND05", "DENSHI_KIND06", "DENSHI_KIND07", "DENSHI_KIND08",
                          "DENSHI_KIND09", "DENSHI_KIND10", "DENSHI_KIND01", "DENSHI_KIND11"},
                         GlobalInfo.LOCALINFOList.GetListByTop("DENSHI_KIND").Select(Function(x) x.KEYCD))
            Assert.Equal({"システム管理者", "一般", "参照・印刷", "参照のみ"}, GlobalInfo.LOCALINFOList.GetListByTop("USER_BUNRUIKBN").Select(Function(x) x.KEYNAME))
            Assert.Equal("本", GlobalInfo.LOCALINFOList.GetName("DENSHI_KIND11"))
            ' An unknown key gives an empty name, and an unknown prefix gives an empty list.
            Assert.Equal("", GlobalInfo.LOCALINFOList.GetName("NO_SUCH_KEY"))
            Assert.Empty(GlobalInfo.LOCALINFOList.GetListByTop("NO_SUCH_"))

            ' Delete removes the row for good: it no longer exists, and deleting or updating it
            ' again affects 0 rows.
            Assert.Equal(1, da.Delete("DENSHI_KIND11", cn))
            Assert.False(da.IsExist("DENSHI_KIND11", cn))
            Assert.Equal(0, da.Delete("DENSHI_KIND11", cn))
            Assert.Equal(0, da.Update(m, cn))
        End Using
    End Sub

    <Fact>
    Public Sub OutputlogWritesANumberedStampedLogRow()
        Open()
        ' Nothing is passed as the first argument, and the log rows get LOGKEY 1 and 2 on the
        ' fresh database.
        PrjCommonFunc.Outputlog(Nothing, "FrmB0120", "電子取引データ追加　電子取引番号：1")
        PrjCommonFunc.Outputlog(Nothing, "FrmM0100", "ユーザー削除")
        Dim dt As DataTable = TestEnv.Sql("DCUser.mdb", "SELECT * FROM LOGINFO ORDER BY LOGKEY")
        Assert.Equal({"1", "2"}, dt.Rows.Cast(Of DataRow).Select(Function(x) x("LOGKEY") & ""))
        Dim r As DataRow = dt.Rows(0)
        ' Each log row records the machine name, the login user USE and today.
        Assert.Equal({"FrmB0120", "電子取引データ追加　電子取引番号：1", Environment.MachineName, "USE", Today},
                     {r("SOSAKEY"), r("SOSANAIYO"), r("PCNAME"), r("UPDID"), r("UPDDT")})
        Assert.Matches("^\d{6}$", r("UPDTIME") & "")
    End Sub

End Class
