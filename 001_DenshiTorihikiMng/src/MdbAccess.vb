''' <summary>
''' DB接続文字列の管理
''' </summary>
Public Module MdbAccess

    ''' <summary>
    ''' Empty until one of the setDataSource methods runs; CreateConnection callers pass these
    ''' strings in.
    ''' </summary>
    Public ConnectionString_DataMdb As String = ""
    Public ConnectionString_UserMdb As String = ""

    ''' <summary>
    ''' データ用MDBの接続文字列を設定する（SQL Server接続時は変更しない）
    ''' </summary>
    Public Sub setDataSource_DataMdb()
        ' In SQL Server mode this returns at once, so the string set by the _SQLServer method is
        ' kept even if this is called afterwards.
        If GlobalInfo.SQLServerFlg Then Exit Sub
        ConnectionString_DataMdb = getMdbConnectionString(GlobalInfo.MdbFullPath_DataMdb, GlobalInfo.MdbPW_DataMdb)
    End Sub

    ''' <summary>
    ''' ユーザー用MDBの接続文字列を設定する（SQL Server接続時は変更しない）
    ''' </summary>
    Public Sub setDataSource_UserMdb()
        If GlobalInfo.SQLServerFlg Then Exit Sub
        ConnectionString_UserMdb = getMdbConnectionString(GlobalInfo.MdbFullPath_UserMdb, GlobalInfo.MdbPW_UserMdb)
    End Sub

    Public Sub setDataSource_DataMdb_SQLServer()
        ConnectionString_DataMdb = getSQLServerConnectionString(GlobalInfo.SQLServerDBName_DataMdb)
    End Sub

    Public Sub setDataSource_UserMdb_SQLServer()
        ConnectionString_UserMdb = getSQLServerConnectionString(GlobalInfo.SQLServerDBName_UserMdb)
    End Sub

    ''' <summary>
    ''' 接続を作成する（未オープン）
    ''' </summary>
    Public Function CreateConnection(connStr As String) As OleDb.OleDbConnection
        ' The connection is returned unopened; the caller must open and dispose it.
        Return New OleDb.OleDbConnection(connStr)
    End Function

    Private Function getMdbConnectionString(mdbPath As String, pw As String) As String
        Dim ret As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
        ' The Jet password clause is added only for a non-empty password, so an empty value means
        ' an unprotected MDB.
        If pw <> "" Then
            ret &= "Jet OLEDB:Database Password=" & pw & ";"
        End If
        ' Data Source comes last, and the path is appended as given.
        Return ret & "Data Source=" & mdbPath
    End Function

    Private Function getSQLServerConnectionString(dbName As String) As String
        ' Integrated Security=SSPI signs in with the process's Windows account, so the string
        ' holds no user name or password.
        Return "Provider=SQLOLEDB;Data Source=" & GlobalInfo.SQLServerADR & ";Initial Catalog=" & dbName & ";Integrated Security=SSPI"
    End Function

End Module
