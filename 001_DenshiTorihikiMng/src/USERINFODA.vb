Imports System.Data.OleDb

''' <summary>
''' ユーザー情報（USERINFO）DA
''' </summary>
Public Class USERINFODA
    Inherits BaseDA

    ''' <summary>
    ''' Includes USERPASS. Insert binds its ten values in this order.
    ''' </summary>
    Private Const COLS As String = "USERID, USERNAME, USERNAMEKANA, USERPASS, BUNRUIKBN, BIKO, DELFLG, UPDID, UPDDT, UPDTIME"

#Region "取得"
    Public Function GetListData(cn As OleDbConnection) As DataTable
        ' Loads every user, deleted ones too, ordered by USERID; USERINFOMst caches the result.
        Return GetTable("SELECT " & COLS & " FROM USERINFO ORDER BY USERID", cn)
    End Function

    ''' <summary>
    ''' ユーザー検索（ID：前方一致、名前・カナ：部分一致、分類：一致）
    ''' </summary>
    Public Function GetListDataSearchUser(userId As String, userName As String, bunruiKbn As String, delDisp As Boolean, cn As OleDbConnection) As DataTable
        ' The LEFT JOIN keeps users whose BUNRUIKBN has no LOCALINFO row, with BUNRUIKBN_DISP null
        ' for them. "WHERE 1 = 1" lets each filter simply append " AND ...".
        Dim sql As String = "SELECT U.USERID, U.USERNAME, U.USERNAMEKANA, U.BUNRUIKBN, L.KEYNAME AS BUNRUIKBN_DISP, U.BIKO, U.DELFLG" &
                            " FROM USERINFO AS U LEFT JOIN LOCALINFO AS L ON L.KEYCD = U.BUNRUIKBN WHERE 1 = 1"
        Dim prms As New List(Of Object)
        ' Nothing and surrounding spaces become "", and an empty value skips its filter.
        userId = Trim(userId & "")
        userName = Trim(userName & "")
        bunruiKbn = Trim(bunruiKbn & "")
        If userId <> "" Then
            sql &= " AND U.USERID LIKE ?"
            ' Prefix match: "A" becomes "A%".
            prms.Add(userId & "%")
        End If
        If userName <> "" Then
            sql &= " AND (U.USERNAME LIKE ? OR U.USERNAMEKANA LIKE ?)"
            ' The same pattern is added twice because the condition has two placeholders, for name
            ' and kana.
            prms.AddRange({"%" & userName & "%", "%" & userName & "%"})
        End If
        If bunruiKbn <> "" Then
            sql &= " AND U.BUNRUIKBN = ?"
            prms.Add(bunruiKbn)
        End If
        If Not delDisp Then
            ' A null DELFLG counts as not deleted; only "1" is hidden.
            sql &= " AND (U.DELFLG IS NULL OR U.DELFLG <> ?)"
            prms.Add("1")
        End If
        ' prms must follow placeholder order. Example: userId "A", no name or category, delDisp
        ' False gives {"A%", "1"}.
        Return GetTable(sql & " ORDER BY U.USERID", cn, prms.ToArray())
    End Function

    Public Function GetData(userId As String, cn As OleDbConnection) As DataTable
        ' Returns all COLS for one user, including USERPASS; the table is empty when the ID is not
        ' found.
        Return GetTable("SELECT " & COLS & " FROM USERINFO WHERE USERID = ?", cn, userId)
    End Function

    Public Function IsExist(userId As String, cn As OleDbConnection) As Boolean
        ' True when any row has this ID, deleted or not.
        Return CInt(GetScalar("SELECT COUNT(*) FROM USERINFO WHERE USERID = ?", cn, Nothing, userId)) > 0
    End Function

    Public Function CastUSERINFOModel(dr As DataRow) As USERINFOModel
        ' Appending "" turns each DBNull column into an empty string, so no model field is
        ' Nothing.
        Return New USERINFOModel With {
            .USERID = dr("USERID") & "", .USERNAME = dr("USERNAME") & "", .USERNAMEKANA = dr("USERNAMEKANA") & "",
            .USERPASS = dr("USERPASS") & "", .BUNRUIKBN = dr("BUNRUIKBN") & "", .BIKO = dr("BIKO") & "",
            .DELFLG = dr("DELFLG") & "", .UPDID = dr("UPDID") & "", .UPDDT = dr("UPDDT") & "", .UPDTIME = dr("UPDTIME") & ""}
    End Function
#End Region

#Region "更新"
    Public Function Insert(m As USERINFOModel, cn As OleDbConnection) As Integer
        ' The logged-in user is recorded as UPDID; the caller supplies DELFLG.
        Return Execute("INSERT INTO USERINFO (" & COLS & ") VALUES (" & Marks(10) & ")", cn, Nothing,
                       m.USERID, m.USERNAME, m.USERNAMEKANA, m.USERPASS, m.BUNRUIKBN, m.BIKO, m.DELFLG,
                       LoginUserId(), PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime())
    End Function

    Public Function Update(m As USERINFOModel, cn As OleDbConnection) As Integer
        ' USERID is bound last and only in WHERE, so it cannot be changed here.
        Return Execute("UPDATE USERINFO SET USERNAME = ?, USERNAMEKANA = ?, USERPASS = ?, BUNRUIKBN = ?, BIKO = ?, DELFLG = ?," &
                       " UPDID = ?, UPDDT = ?, UPDTIME = ? WHERE USERID = ?", cn, Nothing,
                       m.USERNAME, m.USERNAMEKANA, m.USERPASS, m.BUNRUIKBN, m.BIKO, m.DELFLG,
                       LoginUserId(), PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime(), m.USERID)
    End Function

    ''' <summary>
    ''' 削除フラグ更新（論理削除）
    ''' </summary>
    Public Function UpdateDelflg(userId As String, delFlg As String, cn As OleDbConnection) As Integer
        ' Logical delete or restore: the row stays, and the search hides it only when delFlg is
        ' "1".
        Return Execute("UPDATE USERINFO SET DELFLG = ?, UPDID = ?, UPDDT = ?, UPDTIME = ? WHERE USERID = ?", cn, Nothing,
                       delFlg, LoginUserId(), PrjCommonFunc.GetUpdateDate(), PrjCommonFunc.GetUpdateTime(), userId)
    End Function
#End Region

#Region "バージョンアップ"
    Public Sub Alter_1_0_2(trn As OleDbTransaction)
        ' Calls AlterColumnLength for USERID and UPDID with length 100 in the upgrade transaction.
        AlterColumnLength("USERINFO", {"USERID", "UPDID"}, 100, trn)
    End Sub
#End Region

End Class
