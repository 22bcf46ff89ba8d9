Imports System.Data.OleDb

''' <summary>
''' システム情報（LOCALINFO）DA
''' </summary>
Public Class LOCALINFODA
    Inherits BaseDA

    ''' <summary>
    ''' OleDb "?" placeholders bind by position, so the value order passed in insertRow must follow
    ''' this column order exactly.
    ''' </summary>
    Private Const COLS As String = "KEYCD, KEYNAME, BIKO, SORTNO, ADDKAFLG, UPDKAFLG, DELKAFLG, UPDID, UPDDT, UPDTIME"

#Region "取得"
    Public Function GetListData(cn As OleDbConnection) As DataTable
        ' Rows come back ordered by KEYCD; LOCALINFOMst.Initialize loads its whole cache from this
        ' call.
        Return GetTable("SELECT " & COLS & " FROM LOCALINFO ORDER BY KEYCD", cn)
    End Function

    Public Function GetData(keyCd As String, cn As OleDbConnection) As DataTable
        ' The key code is passed as a bound parameter, so it is never concatenated into the SQL
        ' text.
        Return GetTable("SELECT " & COLS & " FROM LOCALINFO WHERE KEYCD = ?", cn, keyCd)
    End Function

    Public Function IsExist(keyCd As String, cn As OleDbConnection) As Boolean
        ' Counts rows on the given connection with no transaction, so rows that another
        ' transaction has not committed may not be counted.
        Return CInt(GetScalar("SELECT COUNT(*) FROM LOCALINFO WHERE KEYCD = ?", cn, Nothing, keyCd)) > 0
    End Function
#End Region

#Region "更新"
    Public Function Insert(m As LOCALINFOModel, cn As OleDbConnection) As Integer
        ' The logged-in user's ID becomes UPDID, and no transaction is used.
        Return insertRow(m, LoginUserId(), cn, Nothing)
    End Function

    Public Function Update(m As LOCALINFOModel, cn As OleDbConnection) As Integer
        ' Records the logged-in user as UPDID and stamps the current update date and time.
        Return updateRow(m, LoginUserId(), cn)
    End Function

    ''' <summary>
    ''' 更新（更新者IDはモデルの値）
    ''' </summary>
    Public Function UpdateA0300(m As LOCALINFOModel, cn As OleDbConnection) As Integer
        ' Unlike Update, this keeps the caller's m.UPDID as the updater ID, so the caller must
        ' fill it.
        Return updateRow(m, m.UPDID, cn)
    End Function

    ''' <summary>
    ''' 物理削除
    ''' </summary>
    Public Function Delete(keyCd As String, cn As OleDbConnection) As Integer
        Return Execute("DELETE FROM LOCALINFO WHERE KEYCD = ?", cn, Nothing, keyCd)
    End Function

    Private Function insertRow(m As LOCALINFOModel, updId As String, cn As OleDbConnection, trn As OleDbTransaction) As Integer
        ' The ten values follow COLS, and the last three are the audit fields set by the caller
        ' and by PrjCommonFunc at call time.
        Return Execute("INSERT INTO LOCALINFO (" & COLS & ") VALUES (" & Marks(10) & ")", cn, trn,
                       m.KEYCD, m.KEYNAME, m.BIKO, m.SORTNO, m.ADDKAFLG, m.UPDKAFLG, m.DELKAFLG,
                       updId, PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime())
    End Function

    Private Function updateRow(m As LOCALINFOModel, updId As String, cn As OleDbConnection) As Integer
        ' KEYCD appears only in WHERE and is bound last, so an update can never change a row's
        ' key; a KEYCD with no row matches nothing.
        Return Execute("UPDATE LOCALINFO SET KEYNAME = ?, BIKO = ?, SORTNO = ?, ADDKAFLG = ?, UPDKAFLG = ?, DELKAFLG = ?," &
                       " UPDID = ?, UPDDT = ?, UPDTIME = ? WHERE KEYCD = ?", cn, Nothing,
                       m.KEYNAME, m.BIKO, m.SORTNO, m.ADDKAFLG, m.UPDKAFLG, m.DELKAFLG,
                       updId, PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime(), m.KEYCD)
    End Function
#End Region

#Region "バージョンアップ"
    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        ' Version-up step that calls AlterColumnLength for UPDID with length 100 inside the
        ' caller's transaction.
        AlterColumnLength("LOCALINFO", {"UPDID"}, 100, trn)
    End Sub

    ''' <summary>
    ''' Ver1.0.3 の新項目を追加する（登録済みのコードは追加しない）
    ''' </summary>
    Public Sub Insert_1_0_3(trn As OleDbTransaction)
        ' Default rows added by the 1.0.3 version-up; KEYNAME holds the setting value and BIKO
        ' describes it.
        Dim items As LOCALINFOModel() = {
            New LOCALINFOModel With {.KEYCD = "BACKUP_PATH", .KEYNAME = "", .BIKO = "バックアップ先フォルダ（空白：プログラムのフォルダ\バックアップ）"},
            New LOCALINFOModel With {.KEYCD = "BACKUP_WARNING_PATH_CHK", .KEYNAME = "1", .BIKO = "バックアップ先のドライブ確認（1：確認しない）"},
            New LOCALINFOModel With {.KEYCD = "B0100_REDISP_INTERVAL", .KEYNAME = "300", .BIKO = "一覧の再表示間隔（秒）"},
            New LOCALINFOModel With {.KEYCD = "EXCLUDED_FILE", .KEYNAME = "exe,bat,cmd,com,vbs,js,msi", .BIKO = "登録できないファイルの拡張子（カンマ区切り）"}}
        For Each m As LOCALINFOModel In items
            ' The count runs inside the transaction, so it sees earlier inserts in the same
            ' upgrade. Codes that already exist keep their current values, so running the step
            ' twice adds no duplicates.
            If CInt(GetScalar("SELECT COUNT(*) FROM LOCALINFO WHERE KEYCD = ?", Nothing, trn, m.KEYCD)) > 0 Then Continue For
            ' Every new item gets sort number 1, and its flags are set before the insert because
            ' the model literals leave them empty.
            m.SORTNO = 1
            m.ADDKAFLG = "0"
            m.UPDKAFLG = "1"
            m.DELKAFLG = "0"
            ' Passes no connection, only the transaction, and the returned row count is ignored.
            insertRow(m, LoginUserId(), Nothing, trn)
        Next
    End Sub
#End Region

End Class
