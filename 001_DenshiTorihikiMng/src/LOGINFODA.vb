Imports System.Data.OleDb

''' <summary>
''' 操作ログ（LOGINFO）DA
''' </summary>
Public Class LOGINFODA
    Inherits BaseDA

    ''' <summary>
    ''' 登録（LOGKEY・更新者・更新日時はここで設定）
    ''' </summary>
    Public Function Insert(m As LOGINFOModel, cn As OleDbConnection) As Integer
        ' The key comes from GetNextNo with no transaction, and it is written into the caller's
        ' model.
        m.LOGKEY = GetNextNo("LOGINFO", "LOGKEY", cn, Nothing)
        ' The audit fields are set on m itself, so after Insert the caller can read what was
        ' stored.
        m.UPDID = LoginUserId()
        m.UPDDT = PrjCommonFunc.GetUpdateDate()
        m.UPDTIME = PrjCommonFunc.GetUpdateTime()
        ' The seven values follow the column list order because "?" placeholders bind by position.
        Return Execute("INSERT INTO LOGINFO (LOGKEY, SOSAKEY, SOSANAIYO, PCNAME, UPDID, UPDDT, UPDTIME) VALUES (" & Marks(7) & ")", cn, Nothing,
                       m.LOGKEY, m.SOSAKEY, m.SOSANAIYO, m.PCNAME, m.UPDID, m.UPDDT, m.UPDTIME)
    End Function

    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        ' Calls AlterColumnLength for LOGINFO.UPDID with length 100 inside the upgrade
        ' transaction.
        AlterColumnLength("LOGINFO", {"UPDID"}, 100, trn)
    End Sub

End Class
