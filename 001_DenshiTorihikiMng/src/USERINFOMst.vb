''' <summary>
''' ユーザー情報（USERINFO）マスタリスト
''' </summary>
Public Class USERINFOMst

    ''' <summary>
    ''' Keyed by USERID with the default case-sensitive comparer; rebuilt by Initialize.
    ''' </summary>
    Private _dic As New Dictionary(Of String, USERINFOModel)

    Public Sub Initialize(cn As OleDb.OleDbConnection)
        Dim da As New USERINFODA
        Dim ret As New Dictionary(Of String, USERINFOModel)
        For Each dr As DataRow In da.GetListData(cn).Rows
            Dim m As USERINFOModel = da.CastUSERINFOModel(dr)
            ' Uses the indexer rather than Add, so a repeated USERID overwrites the earlier entry
            ' instead of throwing.
            ret(m.USERID) = m
        Next
        ' Swapped in only after the full load, so a failure keeps the previous dictionary.
        _dic = ret
    End Sub

    ''' <summary>
    ''' ユーザー名を取得する（該当なしは空文字）
    ''' </summary>
    Public Function GetName(userId As String) As String
        ' Deleted users are cached too, so their names are still returned.
        Dim m As USERINFOModel = ItemsByKey(userId)
        If m Is Nothing Then Return ""
        Return m.USERNAME
    End Function

    ''' <summary>
    ''' ユーザー情報を取得する（該当なしはNothing）
    ''' </summary>
    Public Function ItemsByKey(userId As String) As USERINFOModel
        Dim m As USERINFOModel = Nothing
        ' Guards against Nothing because Dictionary.TryGetValue throws on a null key; an unknown
        ' ID leaves m as Nothing.
        If userId IsNot Nothing Then _dic.TryGetValue(userId, m)
        Return m
    End Function

End Class
