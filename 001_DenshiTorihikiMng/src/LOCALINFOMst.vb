''' <summary>
''' システム情報（LOCALINFO）マスタリスト
''' </summary>
Public Class LOCALINFOMst

    ''' <summary>
    ''' Replaced as a whole by Initialize; read by GetName and GetListByTop.
    ''' </summary>
    Private _list As New List(Of LOCALINFOModel)

    Public Sub Initialize(cn As OleDb.OleDbConnection)
        Dim ret As New List(Of LOCALINFOModel)
        For Each dr As DataRow In New LOCALINFODA().GetListData(cn).Rows
            ' Appending "" turns DBNull into an empty string. Val turns a null or non-numeric
            ' SORTNO into 0.
            ret.Add(New LOCALINFOModel With {
                .KEYCD = dr("KEYCD") & "", .KEYNAME = dr("KEYNAME") & "", .BIKO = dr("BIKO") & "",
                .SORTNO = CDec(Val(dr("SORTNO") & "")), .ADDKAFLG = dr("ADDKAFLG") & "",
                .UPDKAFLG = dr("UPDKAFLG") & "", .DELKAFLG = dr("DELKAFLG") & ""})
        Next
        ' The cache is swapped only after every row converts, so an exception while loading leaves
        ' the earlier list in place.
        _list = ret
    End Sub

    ''' <summary>
    ''' コード名を取得する（該当なしは空文字）
    ''' </summary>
    Public Function GetName(keyCd As String) As String
        ' Exact, case-sensitive match on KEYCD; the first match wins.
        Dim m As LOCALINFOModel = _list.Find(Function(x) x.KEYCD = keyCd)
        If m Is Nothing Then Return ""
        Return m.KEYNAME
    End Function

    ''' <summary>
    ''' コードが指定文字で始まるものを表示順で取得する
    ''' </summary>
    Public Function GetListByTop(keyTop As String) As List(Of LOCALINFOModel)
        ' An empty keyTop matches every code. Sorts by SORTNO, then KEYCD, so items with SORTNO 1
        ' "B_X" and 1 "B_A" come out as B_A, then B_X.
        Return _list.Where(Function(x) x.KEYCD.StartsWith(keyTop)).OrderBy(Function(x) x.SORTNO).ThenBy(Function(x) x.KEYCD).ToList()
    End Function

End Class
