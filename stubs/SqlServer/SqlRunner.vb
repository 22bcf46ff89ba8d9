' 代替 (stand-in): SQL Server の SQL 実行。1 接続に 1 つの SQLite 接続 (<folder>/<Initial Catalog>.mdb)。
' T-SQL のうち SQLite が受け付けないもの: N'..' は N を外す。型の (MAX) は外す (列は宣言型のまま)。SET 文は何もしない。LIKE の [..] は TsqlLike。
' CREATE PROCEDURE 名 @引数 型, ... AS 文; ...; RETURN n はデータベースの表 sysprocedures に保存し、
' RPC で呼ばれたら引数を @名前 のパラメータとして文を実行し、RETURN の値を返す (無ければ 0)。
' 列の型は宣言型から (整数・実数・文字列・バイナリ・日時)、式の列は値から決める。
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Class SqlResult
    Public Columns As List(Of String)                       ' Nothing = 行を返さない文
    Public Types As New List(Of Char)                        ' I int, L bigint, F float, D datetime, S nvarchar, B varbinary
    Public Rows As New List(Of Object())
    Public Count As Integer = -1                             ' -1 = 件数なし
    Public Command As Integer                                ' DONE の文の種類
End Class

Friend Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Friend Class SqlRunner
    Implements IDisposable

    Private Shared ReadOnly ProcDef As New Regex("^\s*CREATE\s+PROC(?:EDURE)?\s+(?:\[?dbo\]?\.)?\[?(\w+)\]?(.*?)\bAS\b(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private ReadOnly _cn As SqliteConnection
    Private _inTran As Boolean

    Public Sub New(path As String)
        _cn = New SqliteConnection("Data Source=" & path)
        _cn.Open()
    End Sub

    Public Sub Begin()
        Exec("BEGIN")
        _inTran = True
    End Sub

    Public Sub Commit()
        Exec("COMMIT")
        _inTran = False
    End Sub

    Public Sub Rollback()
        If _inTran Then Exec("ROLLBACK")
        _inTran = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Rollback()
        _cn.Dispose()
    End Sub

    ' バッチ (または手続きの本体) を文ごとに実行し、各文の結果を emit (結果, 後に文が続くか) に渡す。戻り値は RETURN の値
    Public Function RunBatch(sql As String, args As Dictionary(Of String, Object), emit As Action(Of SqlResult, Boolean)) As Integer
        Dim proc As Match = ProcDef.Match(sql)
        If proc.Success Then
            ' CREATE PROCEDURE はバッチにひとつだけ
            Dim name As String = proc.Groups(1).Value
            Exec("CREATE TABLE IF NOT EXISTS sysprocedures (name TEXT PRIMARY KEY COLLATE NOCASE, definition TEXT)")
            If Exec("SELECT COUNT(*) FROM sysprocedures WHERE name = @p0", name) > 0 Then
                Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
            End If
            Exec("INSERT INTO sysprocedures VALUES (@p0, @p1)", name, sql)
            emit(New SqlResult, False)
            Return 0
        End If
        ' N'..' の N と型の後の (MAX) を外し (リテラルの中は除く)、; で文に分ける
        sql = Regex.Replace(sql, "'(?:[^']|'')*'?|(?<![\w@#$])N(?=')|(?<=CHAR|BINARY)\s*\(\s*MAX\s*\)", Function(m) If(m.Value.StartsWith("'"), m.Value, ""), RegexOptions.IgnoreCase)
        ' Statements are split only at semicolons outside quotes, so two statements with no ;
        ' between them reach SQLite as one text, whereas SQL Server needs no separator.
        Dim statements As List(Of String) = (From m As Match In Regex.Matches(sql, "(?:'(?:[^']|'')*'?|[^;'])+")
                                             Where m.Value.Trim() <> "" Select m.Value.Trim()).ToList()
        For i As Integer = 0 To statements.Count - 1
            Dim word As String = Regex.Match(statements(i), "^\w*").Value.ToUpperInvariant()
            If word = "RETURN" Then
                ' RETURN takes only an integer literal here, and an expression, which SQL Server
                ' allows, fails in CInt.
                Dim value As String = statements(i).Substring(6).Trim()
                emit(New SqlResult, False)
                Return If(value = "", 0, CInt(value))
            End If
            emit(If(word = "SET", New SqlResult, Execute(statements(i), word, args)), i < statements.Count - 1)
        Next
        If statements.Count = 0 Then emit(New SqlResult, False)
        Return 0
    End Function

    Public Function RunProcedure(name As String, args As Dictionary(Of String, Object), emit As Action(Of SqlResult, Boolean)) As Integer
        name = Regex.Replace(name, "^(\[?dbo\]?\.)|[\[\]]", "", RegexOptions.IgnoreCase)
        Dim definition As Object = Nothing
        If Exec("SELECT COUNT(*) FROM sqlite_master WHERE name = 'sysprocedures'") > 0 Then
            definition = Exec("SELECT definition FROM sysprocedures WHERE name = @p0", name)
        End If
        If definition Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim m As Match = ProcDef.Match(CStr(definition))
        ' 宣言された引数で渡されなかったものは NULL
        Dim all As New Dictionary(Of String, Object)(args, StringComparer.OrdinalIgnoreCase)
        ' Parameter defaults written in the definition are not read, so any declared parameter
        ' that the call omits is NULL, where SQL Server would use the default or, lacking one,
        ' fail with error 201.
        For Each p As Match In Regex.Matches(m.Groups(2).Value, "@\w+")
            If Not all.ContainsKey(p.Value) Then all(p.Value) = DBNull.Value
        Next
        Return RunBatch(m.Groups(3).Value, all, emit)
    End Function

    Private Function Execute(sql As String, word As String, args As Dictionary(Of String, Object)) As SqlResult
        Dim result As New SqlResult
        Try
            Using cmd As New SqliteCommand(sql, _cn)
                For Each a In args
                    cmd.Parameters.Add(New SqliteParameter(a.Key, a.Value))
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    If r.FieldCount = 0 Then
                        Dim command As Integer = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, word)
                        If command >= 0 Then result.Count = r.RecordsAffected : result.Command = &HC3 + command
                        Return result
                    End If
                    result.Columns = New List(Of String)
                    For i As Integer = 0 To r.FieldCount - 1
                        result.Columns.Add(r.GetName(i))
                        result.Types.Add(DeclaredType(r.GetDataTypeName(i)))
                    Next
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i As Integer = 0 To r.FieldCount - 1
                            ' 文字列と日時は格納された文字列のまま読む (Mono.Data.Sqlite は 'yyyy/MM/dd' を日時にできない)
                            row(i) = If(r.IsDBNull(i), DBNull.Value, If("SD".Contains(result.Types(i)), r.GetString(i), r.GetValue(i)))
                        Next
                        result.Rows.Add(row)
                    End While
                End Using
            End Using
        Catch ex As SqliteException
            ' "SQLite error" の次の行が本文
            Throw New SqlError(50000, ex.Message.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Last().Trim())
        End Try
        For i As Integer = 0 To result.Columns.Count - 1
            Dim col As Integer = i
            If result.Types(i) = "?"c Then result.Types(i) = ValueType(From row In result.Rows Select row(col))
            For Each row In result.Rows
                If Not TypeOf row(i) Is DBNull Then row(i) = Convert(result.Types(i), row(i))
            Next
        Next
        result.Count = result.Rows.Count
        result.Command = &HC1
        Return result
    End Function

    ' 宣言型から (SQLite の型の決め方に沿って)。宣言型の無い式の列は "?"
    Private Shared Function DeclaredType(decl As String) As Char
        Dim t As String = decl.ToUpperInvariant()
        If t = "" Then Return "?"c
        If t.Contains("BIGINT") Then Return "L"c
        ' tinyint and smallint also contain INT, so they are sent as int rather than as their own
        ' SQL Server types.
        If t.Contains("INT") Then Return "I"c
        If t.Contains("CHAR") OrElse t.Contains("TEXT") OrElse t.Contains("CLOB") Then Return "S"c
        If t.Contains("BINARY") OrElse t.Contains("BLOB") OrElse t.Contains("IMAGE") Then Return "B"c
        If t.Contains("DATE") OrElse t.Contains("TIME") Then Return "D"c
        ' Decimal, numeric and money columns come back as float, not as the exact decimal or money
        ' types that SQL Server sends.
        If {"REAL", "FLOA", "DOUB", "DEC", "NUM", "MONEY"}.Any(Function(k) t.Contains(k)) Then Return "F"c
        ' Any other declared type, bit and uniqueidentifier included, is sent as a string instead
        ' of as SQL Server's own type.
        Return "S"c
    End Function

    ' 式の列: 値がすべて整数なら int (int の範囲を超えれば bigint)、実数を含めば float、バイナリなら varbinary
    Private Shared Function ValueType(values As IEnumerable(Of Object)) As Char
        Dim present As List(Of Object) = values.Where(Function(v) Not TypeOf v Is DBNull).ToList()
        If present.Count = 0 Then Return "S"c
        If present.All(Function(v) TypeOf v Is Long) Then
            Return If(present.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), "I"c, "L"c)
        End If
        If present.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return "F"c
        If present.All(Function(v) TypeOf v Is Byte()) Then Return "B"c
        Return "S"c
    End Function

    Private Shared Function Convert(type As Char, v As Object) As Object
        Select Case type
            Case "I"c : Return CInt(v)
            Case "L"c : Return CLng(v)
            Case "F"c : Return CDbl(v)
            Case "D"c : Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            Case "B"c : Return v
            Case Else : Return System.Convert.ToString(v, CultureInfo.InvariantCulture)
        End Select
    End Function

    ' スタンドイン自身の SQL (値は @p0, @p1 ...)。先頭行の先頭列を返す
    Private Function Exec(sql As String, ParamArray values As Object()) As Object
        Using cmd As New SqliteCommand(sql, _cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Class

' T-SQL の LIKE: % と _、[..] の文字クラス ([^..] は否定。[%] [_] [[] で記号そのもの)、大文字小文字は区別しない
<SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class TsqlLike
    Inherits SqliteFunction

    ' X LIKE Y は like(Y, X)
    Public Overrides Function Invoke(args As Object()) As Object
        If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
        Dim pattern As String = CStr(args(0))
        Dim re As New Text.StringBuilder("^")
        Dim i As Integer = 0
        While i < pattern.Length
            Dim c As Char = pattern(i)
            Dim close As Integer = If(c = "["c AndAlso i + 2 <= pattern.Length, pattern.IndexOf("]"c, i + 2), -1)
            If c = "%"c Then
                re.Append(".*")
            ElseIf c = "_"c Then
                re.Append(".")
            ElseIf close > 0 Then
                Dim cls As String = pattern.Substring(i + 1, close - i - 1)
                Dim negate As Boolean = cls.Length > 1 AndAlso cls.StartsWith("^")
                If negate Then cls = cls.Substring(1)
                re.Append(If(negate, "[^", "[")).Append(Regex.Replace(cls, "[\\\[\]^]", "\$0")).Append("]")
                i = close
            Else
                re.Append(Regex.Escape(c))
            End If
            i += 1
        End While
        Return If(Regex.IsMatch(CStr(args(1)), re.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
    End Function

End Class
