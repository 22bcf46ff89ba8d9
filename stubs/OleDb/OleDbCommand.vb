' 代替 (stand-in): System.Data.OleDb のコマンド・パラメータ・データアダプタ。
' SQL と ? パラメータ (位置順) をそのまま SQLite へ渡す。SQLite の例外は OleDbException にする。
' SQL の変換はひとつだけ: SQLite に無い ALTER TABLE t ALTER COLUMN c 型 (Access / SQL Server 構文) は、
' sqlite_master の CREATE TABLE 文で c の宣言型を 型 に書き換えて行う (データはそのまま)。
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(Optional cmdText As String = Nothing, Optional connection As OleDbConnection = Nothing, Optional transaction As OleDbTransaction = Nothing)
            CommandText = cmdText
            Me.Connection = connection
            Me.Transaction = transaction
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If AlterColumn() Then Return 0
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(c) c.ExecuteScalar())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Function Run(Of T)(f As Func(Of SqliteCommand, T)) As T
            Try
                Using c As New SqliteCommand(CommandText, Connection.Inner)
                    If Transaction IsNot Nothing Then c.Transaction = Transaction.Inner
                    For Each p In Parameters
                        ' A parameter whose Value is Nothing is sent as NULL here, while the real
                        ' OleDbCommand treats a Nothing value as a parameter that was not
                        ' supplied.
                        c.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
                    Next
                    Return f(c)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        ' ALTER TABLE t ALTER COLUMN c 型 [NULL/NOT NULL 等は無視]
        Private Function AlterColumn() As Boolean
            Dim m = Regex.Match(CommandText, "^\s*ALTER\s+TABLE\s+\[?(\w+)\]?\s+ALTER\s+COLUMN\s+\[?(\w+)\]?\s+(\w+(\s*\([\d\s,]*\))?)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            Dim tbl As String = m.Groups(1).Value
            Dim sql As String = Sql1("SELECT sql FROM sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", tbl)
            Dim re As New Regex("(?<=[(,]\s*)([""\[`]?" & m.Groups(2).Value & "[""\]`]?\s+)\w+(\s*\([\d\s,]*\))?", RegexOptions.IgnoreCase)
            If Not re.IsMatch(sql) Then Throw New OleDbException("列がありません: " & m.Groups(2).Value, Nothing)
            Dim ver As Long = Sql1("PRAGMA schema_version")
            Sql1("PRAGMA writable_schema=ON")
            Sql1("UPDATE sqlite_master SET sql=? WHERE type='table' AND name=? COLLATE NOCASE", re.Replace(sql, "${1}" & m.Groups(3).Value, 1), tbl)
            Sql1("PRAGMA schema_version=" & (ver + 1))
            Sql1("PRAGMA writable_schema=OFF")
            Return True
        End Function

        Private Function Sql1(text As String, ParamArray values As Object()) As Object
            Dim cmd As New OleDbCommand(text, Connection, Transaction)
            For Each v In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            Return cmd.Run(Function(c) c.ExecuteScalar())
        End Function

    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly _cmd As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            _cmd = selectCommand
        End Sub

        Public Function Fill(dataTable As DataTable) As Integer
            ' The real adapter opens a closed connection for the fill and closes it again, but
            ' this Fill needs an open connection because Run uses its SQLite connection directly.
            Return _cmd.Run(Function(c) New SqliteDataAdapter(c).Fill(dataTable))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
