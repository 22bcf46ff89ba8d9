' 代替 (stand-in): System.Data.OleDb (Jet 4.0 / SQLOLEDB) の接続・トランザクション・例外。
' Mono は OleDb を実装していないため、接続先を SQLite ファイルとして Mono.Data.Sqlite で開く。
'  Jet      : Data Source=<path.mdb> の .mdb がそのまま SQLite ファイル (パスワードは無視)
'  SQLOLEDB : Data Source=<server>;Initial Catalog=<db> → <folder>\<server>\<db>.mdb
'             folder は appSettings "OleDbStandInSQLServerFolder" (既定 <exe>\SQLServer)
' ファイルが無ければ Open は OleDbException (応答しないサーバーと同じ)。
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Inner As SqliteConnection

        Public Property ConnectionString As String

        Public Sub New(Optional connectionString As String = Nothing)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Dim path As String = DbFile(ConnectionString)
            If Not IO.File.Exists(path) Then Throw New OleDbException("データベースに接続できません。(" & path & ")", Nothing)
            Inner = New SqliteConnection("Data Source=" & path)
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me)
        End Function

        ' 接続文字列 → SQLite ファイルのパス
        Friend Shared Function DbFile(connStr As String) As String
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = connStr}
            Dim path As String = b("Data Source")
            If b.ContainsKey("Initial Catalog") Then
                Dim dir As String = Global.System.Configuration.ConfigurationManager.AppSettings("OleDbStandInSQLServerFolder")
                If String.IsNullOrEmpty(dir) Then dir = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SQLServer")
                path = IO.Path.Combine(dir, path, b("Initial Catalog") & ".mdb")
            End If
            Return If(IO.Path.DirectorySeparatorChar = "/"c, path.Replace("\"c, "/"c), path)
        End Function

        ' Columns のみ: TABLE_NAME, COLUMN_NAME, CHARACTER_MAXIMUM_LENGTH (宣言型の桁数)
        ' restrictions = {catalog, schema, table, column}
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            ' The schema Guid is never read, so any Guid gives this column list, whereas the real
            ' method returns the rowset that the Guid names.
            Dim dt As New DataTable
            dt.Columns.Add("TABLE_NAME")
            dt.Columns.Add("COLUMN_NAME")
            dt.Columns.Add("CHARACTER_MAXIMUM_LENGTH", GetType(Long))
            Dim tbl As String = restrictions(2)
            Dim col As String = restrictions(3)
            Using cmd As New SqliteCommand("SELECT name, type FROM pragma_table_info(?)", Inner)
                cmd.Parameters.Add(New SqliteParameter With {.Value = tbl})
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If col IsNot Nothing AndAlso String.Compare(col, r.GetString(0), True) <> 0 Then Continue While
                        Dim m = Regex.Match(r.GetString(1), "\(\s*(\d+)")
                        dt.Rows.Add(tbl, r.GetString(0), If(m.Success, CObj(CLng(m.Groups(1).Value)), DBNull.Value))
                    End While
                End Using
            End Using
            Return dt
        End Function

    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend Inner As SqliteTransaction

        Public ReadOnly Property Connection As OleDbConnection

        Friend Sub New(cn As OleDbConnection)
            Connection = cn
            Inner = cn.Inner.BeginTransaction()
        End Sub

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

    End Class

    Public Class OleDbException
        Inherits DbException

        Friend Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

    End Class

    Public NotInheritable Class OleDbSchemaGuid
        ''' <summary>
        ''' A new Guid is made in each process here, while the real OleDbSchemaGuid.Columns is a
        ''' fixed constant.
        ''' </summary>
        Public Shared ReadOnly Columns As Guid = Guid.NewGuid()
    End Class

End Namespace
