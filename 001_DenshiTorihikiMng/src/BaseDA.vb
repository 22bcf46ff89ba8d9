Imports System.Data.OleDb

''' <summary>
''' DAクラス共通処理（SQLの値はすべて ? パラメータ）
''' </summary>
Public MustInherit Class BaseDA

    ''' <summary>
    ''' Holds the shared helpers that the data-access classes use to run SQL. CreateCommand binds
    ''' values by position as OleDb "?" parameters, so callers must pass values in the same order as
    ''' the placeholders in their SQL. GetTable fills a new DataTable without a transaction. Execute
    ''' and GetScalar accept a transaction and, when one is given, run on that transaction's
    ''' connection, so callers may pass Nothing for the connection. The remaining helpers support
    ''' key numbering, schema upgrades and placeholder lists.
    ''' </summary>
    Protected Function CreateCommand(sql As String, cn As OleDbConnection, trn As OleDbTransaction, prms As IEnumerable(Of Object)) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, If(trn Is Nothing, cn, trn.Connection), trn)
        For Each p As Object In prms
            ' A Nothing value is bound as an empty string rather than as a database null, so a
            ' model field left as Nothing is stored as ''.
            cmd.Parameters.AddWithValue("?", If(p, ""))
        Next
        Return cmd
    End Function

    Protected Function GetTable(sql As String, cn As OleDbConnection, ParamArray prms() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As OleDbCommand = CreateCommand(sql, cn, Nothing, prms)
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Protected Function Execute(sql As String, cn As OleDbConnection, trn As OleDbTransaction, ParamArray prms() As Object) As Integer
        Using cmd As OleDbCommand = CreateCommand(sql, cn, trn, prms)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Protected Function GetScalar(sql As String, cn As OleDbConnection, trn As OleDbTransaction, ParamArray prms() As Object) As Object
        Using cmd As OleDbCommand = CreateCommand(sql, cn, trn, prms)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' 最大値＋１（データなしは１）
    ''' </summary>
    Protected Function GetNextNo(table As String, column As String, cn As OleDbConnection, trn As OleDbTransaction) As Decimal
        Dim v As Object = GetScalar("SELECT MAX(" & column & ") FROM " & table, cn, trn)
        ' MAX over an empty table returns DBNull, so numbering starts at 1. Otherwise the result
        ' is the highest value plus one: existing 1, 2 and 7 give 8, so gaps are not reused.
        If v Is Nothing OrElse IsDBNull(v) Then Return 1
        Return CDec(v) + 1
    End Function

    ''' <summary>
    ''' 列の定義桁数（列なし：-1、桁なし：0）
    ''' </summary>
    Protected Function GetColumnLength(table As String, column As String, cn As OleDbConnection) As Integer
        Dim dt As DataTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, table, column})
        ' A result of -1 means the column does not exist. A column with no defined maximum length
        ' yields DBNull, which Val of "" turns into 0.
        If dt.Rows.Count = 0 Then Return -1
        Return CInt(Val(dt.Rows(0)("CHARACTER_MAXIMUM_LENGTH") & ""))
    End Function

    ''' <summary>
    ''' 列の桁数変更（バージョンアップ用）
    ''' </summary>
    Protected Sub AlterColumnLength(table As String, columns() As String, length As Integer, trn As OleDbTransaction)
        For Each c As String In columns
            Execute("ALTER TABLE " & table & " ALTER COLUMN " & c & " VARCHAR(" & length & ")", Nothing, trn)
        Next
    End Sub

    ''' <summary>
    ''' ログインユーザーID（ログイン前は空文字）
    ''' </summary>
    Protected Function LoginUserId() As String
        If GlobalInfo.LoginUser Is Nothing Then Return ""
        Return GlobalInfo.LoginUser.USERID
    End Function

    ''' <summary>
    ''' "?, ?, ..." を件数分作成
    ''' </summary>
    Protected Function Marks(count As Integer) As String
        ' A count of 3 gives "?, ?, ?". A count of 0 gives an empty string, so callers build IN
        ' lists only when the list has items.
        Return String.Join(", ", Enumerable.Repeat("?", count))
    End Function

End Class
