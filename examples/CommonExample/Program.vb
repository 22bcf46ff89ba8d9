''' <summary>
''' Common の使用例：SqlAccess で SQL Server に表を作り、行を書いて読む。
''' 接続文字列は App.config の DBConnectionString (ユーザー ID とパスワードは暗号化した設定に移す)
''' </summary>
Module Program

    Sub Main()
        ' 接続文字列の User ID と Password を暗号化して DBConnectionStringID / DBConnectionStringPW に移す (移した後は何もしない)
        SqlAccess.setEncryptConnectionString("DBConnectionString", "sample", "sample-pw")
        For Each key As String In {"DBConnectionString", "DBConnectionStringID", "DBConnectionStringPW"}
            Console.WriteLine(key & " = " & ConfigOperation.AppConfigRead(key))
        Next

        ' 以下は既定の接続文字列 (getDecryptConnectionString が ID とパスワードを補ったもの) で実行する
        SqlAccess.ExecuteNonQuery("DROP TABLE IF EXISTS TORIHIKI")
        SqlAccess.ExecuteNonQuery("CREATE TABLE TORIHIKI (ID INT, TORIHIKISAKI NVARCHAR(50), KEYWORD NVARCHAR(50), TORIHIKIDATE DATETIME)")
        Insert(1, "O'Neil 商会", "値引き 10%", #2024/4/1#)
        Insert(2, "株式会社 電子", "100 円", #2024/4/15#)
        Insert(3, "山田商店", "10 個", #2024/5/7#)
        Console.WriteLine("件数: " & SqlAccess.ExecuteScalar("SELECT COUNT(*) FROM TORIHIKI"))

        ' SqlLike で % を文字として検索する (「10%」を含む行だけ)
        Dim dt As New DataTable
        SqlAccess.Fill("SELECT * FROM TORIHIKI WHERE KEYWORD LIKE " & SqlAccess.SqlChar("%" & SqlAccess.SqlLike("10%") & "%"), dt)
        For Each row As DataRow In dt.Rows
            Console.WriteLine($"{row("ID")} {row("TORIHIKISAKI")} {row("KEYWORD")} {row("TORIHIKIDATE"):yyyy/MM/dd}")
        Next
    End Sub

    Private Sub Insert(id As Integer, name As String, keyword As String, day As Date)
        SqlAccess.ExecuteNonQuery($"INSERT INTO TORIHIKI VALUES ({id}, {SqlAccess.SqlChar(name)}, {SqlAccess.SqlChar(keyword)}, {SqlAccess.SqlDateChar(day)})")
    End Sub

End Module
