Imports System.Data.OleDb

''' <summary>
''' 電子取引履歴データ（D02RIREKI）DA
''' </summary>
Public Class D02RIREKIDA
    Inherits BaseDA

    ''' <summary>
    ''' Reads and inserts history rows in D02RIREKI; each row is linked to a transaction row through
    ''' D02DENSHISEQ. Queries bind their values as parameters through BaseDA, and inserts run in the
    ''' caller's transaction. The upgrade members match those of D01DENSHIDA: they add the category
    ''' and remarks columns and widen this table's three user ID columns to 100.
    ''' </summary>
    Private Const COLS As String = "D02SEQ, D02DENSHISEQ, D02RIYU, D02KBN, D02KIND, D02FILENM, D02TRDT, D02TR, D02KIN, D02DENSHINM, D02BIKO, D02DELFLG, " &
                                   "D02RADDDT, D02RADDTM, D02RADDUSERID, D02RUPDDT, D02RUPDTM, D02RUPDUSERID, D02UPDDT, D02UPDTM, D02UPDUSERID"

#Region "取得"
    ''' <summary>
    ''' 電子取引番号（D01SEQ）の履歴一覧
    ''' </summary>
    Public Function GetDataB0200(denshiSeq As Decimal, cn As OleDbConnection) As DataTable
        ' Rows are sorted by D02SEQ, so history appears in the order it was numbered by GetNextSEQ
        ' (MAX plus one).
        Return GetTable("SELECT " & COLS & " FROM D02RIREKI WHERE D02DENSHISEQ = ? ORDER BY D02SEQ", cn, denshiSeq)
    End Function

    Public Function GetData(seq As Decimal, cn As OleDbConnection) As DataTable
        Return GetTable("SELECT " & COLS & " FROM D02RIREKI WHERE D02SEQ = ?", cn, seq)
    End Function
#End Region

#Region "更新"
    Public Function GetNextSEQ(trn As OleDbTransaction) As Decimal
        Return GetNextNo("D02RIREKI", "D02SEQ", Nothing, trn)
    End Function

    Public Function Insert(m As D02RIREKIModel, trn As OleDbTransaction) As Integer
        ' The 21 values follow the COLS order. D02TRDT goes through Val, so an empty date is
        ' stored as 0.
        Return Execute("INSERT INTO D02RIREKI (" & COLS & ") VALUES (" & Marks(21) & ")", Nothing, trn,
                       m.D02SEQ, m.D02DENSHISEQ, m.D02RIYU, m.D02KBN, m.D02KIND, m.D02FILENM, CDec(Val(m.D02TRDT)), m.D02TR, m.D02KIN,
                       m.D02DENSHINM, m.D02BIKO, m.D02DELFLG, m.D02RADDDT, m.D02RADDTM, m.D02RADDUSERID,
                       m.D02RUPDDT, m.D02RUPDTM, m.D02RUPDUSERID, m.D02UPDDT, m.D02UPDTM, m.D02UPDUSERID)
    End Function
#End Region

#Region "バージョンアップ"
    Public ReadOnly Property Alter_1_0_1 As String
        Get
            Return "ALTER TABLE D02RIREKI ADD COLUMN D02KBN VARCHAR(10)"
        End Get
    End Property

    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        AlterColumnLength("D02RIREKI", {"D02RADDUSERID", "D02RUPDUSERID", "D02UPDUSERID"}, 100, trn)
    End Sub

    Public Sub Alter_1_0_3(trn As OleDbTransaction)
        Execute("ALTER TABLE D02RIREKI ADD COLUMN D02BIKO LONGTEXT", Nothing, trn)
    End Sub
#End Region

End Class
