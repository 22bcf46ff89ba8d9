Imports System.Configuration

''' <summary>
''' xUnit creates one SqlServerStandIn for all tests here and passes it to the constructor; because
''' the tests share one database, each one creates a table under its own name.
''' </summary>
Public Class SqlAccessTests
    Implements IClassFixture(Of SqlServerStandIn)

    Private ReadOnly _server As SqlServerStandIn

    Public Sub New(server As SqlServerStandIn)
        _server = server
    End Sub

    <Fact>
    Public Sub PlainIdAndPasswordMoveIntoEncryptedSettingsAndComeBack()
        ' Removing the three keys first lets the test start from a plain connection string, even
        ' after an earlier run saved encrypted ones.
        Dim conf As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        For Each k As String In {"TestConn", "TestConnID", "TestConnPW"}
            conf.AppSettings.Settings.Remove(k)
        Next
        conf.AppSettings.Settings.Add("TestConn", "Data Source=s;User ID=app;Password=secret;Initial Catalog=db")
        conf.Save(ConfigurationSaveMode.Modified)

        Common.SqlAccess.setEncryptConnectionString("TestConn", "app", "secret")

        ' After the move, the stored string keeps only Data Source and Initial Catalog; the ID and
        ' password are held in TestConnID and TestConnPW.
        Assert.Equal("Data Source=s;Initial Catalog=db", Common.ConfigOperation.AppConfigRead("TestConn"))
        Assert.NotEqual("app", Common.ConfigOperation.AppConfigRead("TestConnID"))
        ' Appending an empty string turns a missing setting into an empty one, so a setting that
        ' was never written fails this check too.
        Assert.NotEqual("", Common.ConfigOperation.AppConfigRead("TestConnPW") & "")
        ' Decryption appends User ID and then password, spelled in lower case, after the remaining
        ' parts.
        Assert.Equal("Data Source=s;Initial Catalog=db;User ID=app;password=secret",
                     Common.SqlAccess.getDecryptConnectionString("TestConn"))
    End Sub

    <Fact>
    Public Sub NonQueryGivesTheRowsAffected()
        ' CREATE TABLE affects no rows, so the result is -1; the two-row INSERT gives 2 and the
        ' UPDATE of ID 2 gives 1.
        Assert.Equal(-1, Common.SqlAccess.ExecuteNonQuery("CREATE TABLE NQ (ID INT, NAME NVARCHAR(20))"))
        Assert.Equal(2, Common.SqlAccess.ExecuteNonQuery("INSERT INTO NQ VALUES (1, N'a'), (2, N'b')"))
        Assert.Equal(1, Common.SqlAccess.ExecuteNonQuery("UPDATE NQ SET NAME = N'c' WHERE ID = 2"))
    End Sub

    <Fact>
    Public Sub VarBinaryComesBackAsWritten()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE VB (ID INT, FILEDATA VARBINARY(MAX))")
        Dim small As Byte() = {0, 1, 255}
        Dim large As Byte() = Enumerable.Range(0, 9000).Select(Function(i) CByte(i Mod 251)).ToArray()   ' 8000 バイトを超えるので列は VARBINARY(MAX)
        ' The bytes go in through the @FILEDATA parameter, and each call inserts one row.
        Assert.Equal(1, Common.SqlAccess.ExecuteNonQueryForVarBinaly("INSERT INTO VB VALUES (1, @FILEDATA)", small))
        Assert.Equal(1, Common.SqlAccess.ExecuteNonQueryForVarBinaly("INSERT INTO VB VALUES (2, @FILEDATA)", large))
        ' Assert.Equal compares the returned arrays element by element, so any altered or missing
        ' byte fails.
        Assert.Equal(small, CType(Common.SqlAccess.ExecuteScalar("SELECT FILEDATA FROM VB WHERE ID = 1"), Byte()))
        Assert.Equal(large, CType(Common.SqlAccess.ExecuteScalar("SELECT FILEDATA FROM VB WHERE ID = 2"), Byte()))
    End Sub

    <Fact>
    Public Sub ReaderReadsTheRowsAsWritten()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE RD (ID INT, NAME NVARCHAR(20), AMOUNT FLOAT)")
        ' SqlChar's output is spliced into the statement as a literal, so it must keep the
        ' apostrophe and the Japanese text intact; the first row read back shows both.
        Common.SqlAccess.ExecuteNonQuery("INSERT INTO RD VALUES (1, " & Common.SqlAccess.SqlChar("O'Neil 株式会社") & ", 1.5), (2, NULL, NULL)")
        Using r As SqlDataReader = Common.SqlAccess.ExecuteReader("SELECT ID, NAME, AMOUNT FROM RD ORDER BY ID")
            Assert.True(r.Read())
            Assert.Equal(1, r.GetInt32(0))
            Assert.Equal("O'Neil 株式会社", r.GetString(1))
            Assert.Equal(1.5, r.GetDouble(2))
            Assert.True(r.Read())
            Assert.True(r.IsDBNull(1) AndAlso r.IsDBNull(2))
            Assert.False(r.Read())
        End Using
    End Sub

    <Fact>
    Public Sub ScalarGivesTheCountAsInt()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE SC (ID INT)")
        Common.SqlAccess.ExecuteNonQuery("INSERT INTO SC VALUES (1), (2), (3)")
        ' Boxing both sides means COUNT(*) has to come back as an Integer; a boxed Long 3 would
        ' not be equal.
        Assert.Equal(CObj(3), Common.SqlAccess.ExecuteScalar("SELECT COUNT(*) FROM SC"))
    End Sub

    <Fact>
    Public Sub FillDataTableComparesSqlDateCharDates()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE FT (ID INT, DAY DATETIME)")
        Common.SqlAccess.ExecuteNonQuery("INSERT INTO FT VALUES (1, " & Common.SqlAccess.SqlDateChar(#2024/3/15 10:20:00#) & "), (2, " &
                                         Common.SqlAccess.SqlDateChar(#2024/4/1#) & ")")
        Dim dt As New DataTable
        Assert.Equal(1, Common.SqlAccess.Fill("SELECT ID, DAY FROM FT WHERE DAY < " & Common.SqlAccess.SqlDateChar(#2024/3/31#), dt))
        ' Row 1 was written at 10:20 but is expected back at midnight, so SqlDateChar carries only
        ' the date. Row 1 is also the only row dated before 31 March.
        Assert.Equal(#2024/3/15#, dt.Rows(0)("DAY"))
    End Sub

    <Fact>
    Public Sub FillDataSetMakesATablePerSelect()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE FS (ID INT)")
        Common.SqlAccess.ExecuteNonQuery("INSERT INTO FS VALUES (1), (2)")
        Dim ds As New DataSet
        Common.SqlAccess.Fill("SELECT ID FROM FS; SELECT ID FROM FS WHERE ID = 2", ds)
        ' The two-statement batch gives two tables under the default names Table and Table1, with
        ' 2 rows and 1 row.
        Assert.Equal({"Table", "Table1"}, ds.Tables.Cast(Of DataTable).Select(Function(t) t.TableName).ToArray())
        Assert.Equal({2, 1}, ds.Tables.Cast(Of DataTable).Select(Function(t) t.Rows.Count).ToArray())
    End Sub

    <Fact>
    Public Sub TransactionKeepsOnlyWhatWasCommitted()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE TR (ID INT)")
        For Each commit As Boolean In {True, False}
            Dim tran As SqlTransaction = Common.SqlAccess.CreateTransaction()
            ' The connection is taken first because SqlTransaction.Connection returns Nothing once
            ' the transaction is committed or rolled back.
            Dim cn As SqlConnection = tran.Connection                 ' Commit / Rollback の後は呼び出し側が閉じる
            Common.SqlAccess.ExecuteNonQuery("INSERT INTO TR VALUES (" & If(commit, 1, 2) & ")", tran)
            ' Run through tran, the count already sees the uncommitted row.
            Assert.Equal(CObj(1), Common.SqlAccess.ExecuteScalar("SELECT COUNT(*) FROM TR WHERE ID = " & If(commit, 1, 2), tran))
            If commit Then tran.Commit() Else tran.Rollback()
            cn.Close()
        Next
        ' ID 1 was committed and ID 2 rolled back, so the sum is 1; if both rows had been kept, it
        ' would be 3.
        Assert.Equal(CObj(1), Common.SqlAccess.ExecuteScalar("SELECT SUM(ID) FROM TR"))
    End Sub

    <Fact>
    Public Sub StoredProcedureAnswersWhetherItReturnedOne()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE SP (NAME NVARCHAR(20))")
        Common.SqlAccess.ExecuteNonQuery("CREATE PROCEDURE SP_ADD @NAME NVARCHAR(20) AS INSERT INTO SP VALUES (@NAME); RETURN 1")
        Common.SqlAccess.ExecuteNonQuery("CREATE PROCEDURE SP_NONE @NAME NVARCHAR(20) AS RETURN 0")
        Dim arg As New Common.SqlAccess.StoredProcedureArg With {.keyOrder = "@NAME", .argVal = "電子取引"}
        Assert.True(Common.SqlAccess.runStoredProcedure("SP_ADD", {arg}))
        Assert.False(Common.SqlAccess.runStoredProcedure("SP_NONE", {arg}))
        ' Through the explicit connection string, SP_ADD inserts again and gives the second row
        ' counted below; SP_NONE inserted nothing.
        Common.SqlAccess.runStoredProcedure(Common.SqlAccess.getDecryptConnectionString("DBConnectionString"), "SP_ADD", {arg})
        Assert.Equal(CObj(2), Common.SqlAccess.ExecuteScalar("SELECT COUNT(*) FROM SP WHERE NAME = N'電子取引'"))
    End Sub

    <Fact>
    Public Sub DefaultConnectionSignsInWithTheEncryptedSettings()
        Assert.Equal(CObj(1), Common.SqlAccess.ExecuteScalar("SELECT 1"))
        Assert.True(_server.WaitFor("login: user=tester database=CommonTests"))
    End Sub

    <Fact>
    Public Sub ServerErrorsAndUnknownProceduresThrowSqlException()
        Dim ex As SqlException = Assert.Throws(Of SqlException)(Sub() Common.SqlAccess.ExecuteNonQuery("INSERT INTO NOSUCH VALUES (1)"))
        Assert.Contains("NOSUCH", ex.Errors(0).Message)
        ex = Assert.Throws(Of SqlException)(Sub() Common.SqlAccess.runStoredProcedure("SP_NOSUCH", {}))
        Assert.Contains("SP_NOSUCH", ex.Errors(0).Message)
    End Sub

    <Fact>
    Public Sub SqlLikeMatchesPercentAndUnderscoreOnlyAsThemselves()
        Common.SqlAccess.ExecuteNonQuery("CREATE TABLE LK (V NVARCHAR(10))")
        Common.SqlAccess.ExecuteNonQuery("INSERT INTO LK VALUES (N'a%b'), (N'axb'), (N'a_b')")
        For Each v As String In {"a%b", "a_b"}
            Dim dt As New DataTable
            ' SqlLike makes % and _ literal inside the outer wildcards, so a%b finds only a%b and
            ' not axb, and a_b finds only a_b, although a bare _ would also match a%b and axb.
            Common.SqlAccess.Fill("SELECT V FROM LK WHERE V LIKE " & Common.SqlAccess.SqlChar("%" & Common.SqlAccess.SqlLike(v) & "%"), dt)
            Assert.Equal({v}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Next
    End Sub

End Class
