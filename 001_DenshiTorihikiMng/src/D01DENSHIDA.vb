Imports System.Data.OleDb

''' <summary>
''' 電子取引データ（D01DENSHI）DA
''' </summary>
Public Class D01DENSHIDA
    Inherits BaseDA

    ''' <summary>
    ''' Reads and writes the electronic transaction table D01DENSHI and holds the upgrade steps for
    ''' it. GetDataB0100 turns a B0100SeekModel into SQL by appending one AND condition per filled
    ''' field. It adds that field's values to a parameter list at the same moment, so the
    ''' placeholders and the values stay in step. Delete is logical: it sets D01DELFLG to "1", and
    ''' the list queries leave such rows out unless asked. Writes take the caller's transaction and
    ''' run on its connection.
    ''' </summary>
    Private Const COLS As String = "D01SEQ, D01KBN, D01KIND, D01FILENM, D01TRDT, D01TR, D01KIN, D01DENSHINM, D01BIKO, D01DELFLG, " &
                                   "D01ADDDT, D01ADDTM, D01ADDUSERID, D01UPDDT, D01UPDTM, D01UPDUSERID"

    '表示順に指定できる列
    Private Shared ReadOnly JYUN_COLS As String() = {"D01SEQ", "D01TRDT", "D01TR", "D01KIND", "D01KIN"}

#Region "検索条件"
    ''' <summary>
    ''' 電子取引一覧（B0100）の検索条件
    ''' </summary>
    Public Class B0100SeekModel
        ''' <summary>
        ''' A value of 0 or less means no filter on D01SEQ; only a positive number adds a condition.
        ''' </summary>
        Public Property Seq As Decimal = 0
        ''' <summary>
        ''' An empty list means no filter on the category. Otherwise a row must match one of the
        ''' listed values.
        ''' </summary>
        Public Property Kbn As New List(Of String)
        Public Property AllChk As Boolean = False
        Public Property Kind As New List(Of String)
        Public Property TrDtS As Decimal = 0
        Public Property TrDtE As Decimal = 0
        Public Property Tr As String = ""
        Public Property KinS As Decimal = 0
        ''' <summary>
        ''' The amount bounds are applied when their text is non-empty, not when the number is
        ''' non-zero. A typed 0 therefore still filters, with KinS and KinE supplying the bound
        ''' values.
        ''' </summary>
        Public Property KinSText As String = ""
        Public Property KinE As Decimal = 0
        Public Property KinEText As String = ""
        Public Property KeyWord As String = ""
        Public Property KeyWord_Rireki As String = ""
        Public Property Jyun As New List(Of String)
        ''' <summary>
        ''' "0" hides logically deleted rows; any other value includes them.
        ''' </summary>
        Public Property DelFlg As String = "0"
    End Class
#End Region

#Region "取得"
    ''' <summary>
    ''' 電子取引一覧（履歴件数 D02CNT 付き）
    ''' </summary>
    Public Function GetDataB0100(seek As B0100SeekModel, cn As OleDbConnection) As DataTable
        ' D02CNT is a correlated count of history rows for each transaction, so a transaction with
        ' no history shows 0 and is still listed. "WHERE 1 = 1" lets every filter below begin with
        ' AND.
        Dim sql As String = "SELECT " & COLS & ", (SELECT COUNT(*) FROM D02RIREKI WHERE D02RIREKI.D02DENSHISEQ = D01DENSHI.D01SEQ) AS D02CNT" &
                            " FROM D01DENSHI WHERE 1 = 1"
        Dim prms As New List(Of Object)

        If seek.Seq > 0 Then
            sql &= " AND D01SEQ = ?"
            prms.Add(seek.Seq)
        End If
        If seek.Kbn.Count > 0 Then
            sql &= " AND D01KBN IN (" & Marks(seek.Kbn.Count) & ")"
            prms.AddRange(seek.Kbn)
        End If
        If seek.Kind.Count > 0 Then
            sql &= " AND D01KIND IN (" & Marks(seek.Kind.Count) & ")"
            prms.AddRange(seek.Kind)
        End If
        ' Dates are compared as plain numbers in yyyyMMdd form. A value of 0 leaves that side of
        ' the range open.
        If seek.TrDtS > 0 Then
            sql &= " AND D01TRDT >= ?"
            prms.Add(seek.TrDtS)
        End If
        If seek.TrDtE > 0 Then
            sql &= " AND D01TRDT <= ?"
            prms.Add(seek.TrDtE)
        End If
        If seek.Tr <> "" Then
            sql &= " AND D01TR = ?"
            prms.Add(seek.Tr)
        End If
        If seek.KinSText <> "" Then
            sql &= " AND D01KIN >= ?"
            prms.Add(seek.KinS)
        End If
        If seek.KinEText <> "" Then
            sql &= " AND D01KIN <= ?"
            prms.Add(seek.KinE)
        End If
        ' The keyword matches anywhere in the file name or the remarks. The same %keyword% value
        ' is bound twice, once for each placeholder.
        If seek.KeyWord <> "" Then
            sql &= " AND (D01FILENM LIKE ? OR D01BIKO LIKE ?)"
            prms.AddRange({"%" & seek.KeyWord & "%", "%" & seek.KeyWord & "%"})
        End If
        ' A transaction is kept only if at least one of its history rows matches in file name,
        ' remarks or reason. Three copies of the pattern fill the three placeholders.
        If seek.KeyWord_Rireki <> "" Then
            sql &= " AND EXISTS (SELECT * FROM D02RIREKI WHERE D02RIREKI.D02DENSHISEQ = D01DENSHI.D01SEQ" &
                   " AND (D02FILENM LIKE ? OR D02BIKO LIKE ? OR D02RIYU LIKE ?))"
            Dim kw As String = "%" & seek.KeyWord_Rireki & "%"
            prms.AddRange({kw, kw, kw})
        End If
        If seek.DelFlg = "0" Then
            '削除分は除く
            sql &= " AND (D01DELFLG IS NULL OR D01DELFLG <> ?)"
            ' NULL is tested separately because NULL <> '1' is not true in SQL. Without that test,
            ' rows whose flag was never set would be dropped.
            prms.Add("1")
        End If

        '表示順
        Dim jyun As List(Of String) = seek.Jyun.Where(Function(x) JYUN_COLS.Contains(x)).ToList()
        ' D01SEQ is added last as a tie-breaker, so the ORDER BY clause is never empty even when
        ' no valid column was requested.
        If Not jyun.Contains("D01SEQ") Then jyun.Add("D01SEQ")
        sql &= " ORDER BY " & String.Join(", ", jyun)

        Return GetTable(sql, cn, prms.ToArray())
    End Function

    ''' <summary>
    ''' 取引先一覧
    ''' </summary>
    Public Function GetTrData(cn As OleDbConnection) As DataTable
        ' The empty string is bound as a parameter so that blank partner names are excluded along
        ' with NULLs.
        Return GetTable("SELECT DISTINCT D01TR FROM D01DENSHI WHERE D01TR IS NOT NULL AND D01TR <> ? ORDER BY D01TR", cn, "")
    End Function

    Public Function GetData(seq As Decimal, cn As OleDbConnection) As DataTable
        Return GetTable("SELECT " & COLS & " FROM D01DENSHI WHERE D01SEQ = ?", cn, seq)
    End Function

    ''' <summary>
    ''' 削除されていないデータ（Ver1.0.3 フォルダ移行用。Ver1.0.2 の列のみ使用）
    ''' </summary>
    Public Function GetActiveListData(cn As OleDbConnection) As DataTable
        Return GetTable("SELECT D01SEQ, D01KBN, D01TRDT, D01TR, D01DENSHINM FROM D01DENSHI" &
                        " WHERE D01DELFLG IS NULL OR D01DELFLG <> ? ORDER BY D01SEQ", cn, "1")
    End Function

    ''' <summary>
    ''' 区分一覧（システムリセット：保存先直下のフォルダ名）
    ''' </summary>
    Public Function GetDataC0400Kbn(cn As OleDbConnection) As DataTable
        Return GetTable("SELECT DISTINCT D01KBN FROM D01DENSHI WHERE D01KBN IS NOT NULL AND D01KBN <> ?", cn, "")
    End Function

    ''' <summary>
    ''' 取引年月（yyyyMM）一覧（システムリセット：保存先直下のフォルダ名）
    ''' </summary>
    Public Function GetDataC0400TrDt(cn As OleDbConnection) As DataTable
        Dim ret As New DataTable
        ret.Columns.Add("D01TRDT", GetType(String))
        ' Distinct dates are reduced to distinct months here rather than in SQL. The number
        ' 20230415 is formatted as "2023/04/15", parsed by CDate and reformatted as "202304".
        For Each dr As DataRow In GetTable("SELECT DISTINCT D01TRDT FROM D01DENSHI WHERE D01TRDT IS NOT NULL", cn).Rows
            ' Zero, negative and non-numeric values are skipped before CDate, which cannot parse
            ' "0000/00/00".
            If Val(dr("D01TRDT") & "") <= 0 Then Continue For
            Dim ym As String = CDate(Val(dr("D01TRDT") & "").ToString("0000/00/00")).ToString("yyyyMM")
            ' Several days of the same month map to one yyyyMM value, so each month is added only
            ' once.
            If ret.Select("D01TRDT = '" & ym & "'").Length = 0 Then ret.Rows.Add(ym)
        Next
        Return ret
    End Function
#End Region

#Region "更新"
    Public Function GetNextSEQ(trn As OleDbTransaction) As Decimal
        ' The connection comes from the transaction, so MAX is read inside it.
        Return GetNextNo("D01DENSHI", "D01SEQ", Nothing, trn)
    End Function

    Public Function Insert(m As D01DENSHIModel, trn As OleDbTransaction) As Integer
        ' The 16 values must follow the COLS order. D01TRDT goes through Val, so text such as
        ' "20230415" is stored as a number and empty text is stored as 0.
        Return Execute("INSERT INTO D01DENSHI (" & COLS & ") VALUES (" & Marks(16) & ")", Nothing, trn,
                       m.D01SEQ, m.D01KBN, m.D01KIND, m.D01FILENM, CDec(Val(m.D01TRDT)), m.D01TR, m.D01KIN, m.D01DENSHINM,
                       m.D01BIKO, m.D01DELFLG, m.D01ADDDT, m.D01ADDTM, m.D01ADDUSERID, m.D01UPDDT, m.D01UPDTM, m.D01UPDUSERID)
    End Function

    ''' <summary>
    ''' 更新（追加日時・削除フラグは変更しない）
    ''' </summary>
    Public Function Update(m As D01DENSHIModel, trn As OleDbTransaction) As Integer
        ' D01SEQ is bound last to match the WHERE placeholder, which comes after the eleven SET
        ' placeholders.
        Return Execute("UPDATE D01DENSHI SET D01KBN = ?, D01KIND = ?, D01FILENM = ?, D01TRDT = ?, D01TR = ?, D01KIN = ?," &
                       " D01DENSHINM = ?, D01BIKO = ?, D01UPDDT = ?, D01UPDTM = ?, D01UPDUSERID = ? WHERE D01SEQ = ?", Nothing, trn,
                       m.D01KBN, m.D01KIND, m.D01FILENM, CDec(Val(m.D01TRDT)), m.D01TR, m.D01KIN,
                       m.D01DENSHINM, m.D01BIKO, m.D01UPDDT, m.D01UPDTM, m.D01UPDUSERID, m.D01SEQ)
    End Function

    ''' <summary>
    ''' 論理削除（D01DELFLG = "1"）
    ''' </summary>
    Public Function Delete(seq As Decimal, trn As OleDbTransaction) As Integer
        ' Stamps the update date, the time and the current login user along with the flag. The
        ' login user is empty before login, and the row itself stays in the table.
        Return Execute("UPDATE D01DENSHI SET D01DELFLG = ?, D01UPDDT = ?, D01UPDTM = ?, D01UPDUSERID = ? WHERE D01SEQ = ?", Nothing, trn,
                       "1", PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime(), LoginUserId(), seq)
    End Function
#End Region

#Region "バージョンアップ"
    ''' <summary>
    ''' Ver1.0.1（区分追加）済みか。未適用の場合は例外となる
    ''' </summary>
    Public Sub CheckVersion_1_0_1(cn As OleDbConnection)
        ' The count is discarded. The query is run only so that it fails when the D01KBN column is
        ' missing.
        GetScalar("SELECT COUNT(D01KBN) FROM D01DENSHI", cn, Nothing)
    End Sub

    ''' <summary>
    ''' This step is returned as SQL text for the caller to run, unlike the later steps, which
    ''' execute directly.
    ''' </summary>
    Public ReadOnly Property Alter_1_0_1 As String
        Get
            Return "ALTER TABLE D01DENSHI ADD COLUMN D01KBN VARCHAR(10)"
        End Get
    End Property

    ''' <summary>
    ''' Ver1.0.2（ユーザーIDの桁数 20→100）済みか
    ''' </summary>
    Public Function CheckVersion_1_0_2(cn As OleDbConnection) As Boolean
        ' The table counts as upgraded when the user ID column holds at least 100 characters. A
        ' missing column gives -1 and reads as not upgraded.
        Return GetColumnLength("D01DENSHI", "D01ADDUSERID", cn) >= 100
    End Function

    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        AlterColumnLength("D01DENSHI", {"D01ADDUSERID", "D01UPDUSERID"}, 100, trn)
    End Sub

    ''' <summary>
    ''' Ver1.0.3（備考追加）済みか
    ''' </summary>
    Public Function CheckVersion_1_0_3(cn As OleDbConnection) As Boolean
        ' Any value of 0 or more means D01BIKO exists, because -1 is returned only when the column
        ' is missing. A column with no defined length gives 0 and still counts.
        Return GetColumnLength("D01DENSHI", "D01BIKO", cn) >= 0
    End Function

    Public Sub Alter_1_0_3(trn As OleDbTransaction)
        Execute("ALTER TABLE D01DENSHI ADD COLUMN D01BIKO LONGTEXT", Nothing, trn)
    End Sub
#End Region

End Class
