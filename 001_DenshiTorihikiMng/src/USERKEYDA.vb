Imports System.Data.OleDb

''' <summary>
''' 認証キー（USERKEY）DA
''' </summary>
Public Class USERKEYDA
    Inherits BaseDA

    Public Function GetListData(cn As OleDbConnection) As DataTable
        ' No WHERE or ORDER BY: every row comes back, in the order the database returns them.
        Return GetTable("SELECT NINSYOKEY, PCNAME, UPDID, UPDDT, UPDTIME FROM USERKEY", cn)
    End Function

    Public Function CastUSERKEYModel(dr As DataRow) As USERKEYModel
        ' Appending "" turns DBNull into an empty string for each field.
        Return New USERKEYModel With {
            .NINSYOKEY = dr("NINSYOKEY") & "", .PCNAME = dr("PCNAME") & "",
            .UPDID = dr("UPDID") & "", .UPDDT = dr("UPDDT") & "", .UPDTIME = dr("UPDTIME") & ""}
    End Function

    ''' <summary>
    ''' 登録（更新者・更新日時はモデルの値）
    ''' </summary>
    Public Function Insert(m As USERKEYModel, cn As OleDbConnection) As Integer
        ' Unlike the other DAs, it stores the model's UPDID, UPDDT and UPDTIME as they are, so the
        ' caller must set them.
        Return Execute("INSERT INTO USERKEY (NINSYOKEY, PCNAME, UPDID, UPDDT, UPDTIME) VALUES (" & Marks(5) & ")", cn, Nothing,
                       m.NINSYOKEY, m.PCNAME, m.UPDID, m.UPDDT, m.UPDTIME)
    End Function

    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        ' Calls AlterColumnLength for USERKEY.UPDID with length 100 in the upgrade transaction.
        AlterColumnLength("USERKEY", {"UPDID"}, 100, trn)
    End Sub

End Class
