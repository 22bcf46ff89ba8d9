' 代替 (stand-in): JRO (Microsoft Jet and Replication Objects) の JetEngine.CompactDatabase。
' OleDb の代替と同じ SQLite ファイルを VACUUM INTO で移し先へ圧縮コピーする。
Namespace Global.JRO

    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Using cn As New System.Data.OleDb.OleDbConnection(SourceConnection)
                cn.Open()
                Dim cmd As New System.Data.OleDb.OleDbCommand("VACUUM INTO ?", cn)
                cmd.Parameters.AddWithValue("?", System.Data.OleDb.OleDbConnection.DbFile(Destconnection))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
