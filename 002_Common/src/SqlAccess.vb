' Runs SQL Server commands for the rest of the program through shared members only. A shared
' constructor reads two connection strings from the application configuration. When a stored
' string lacks a User ID or password, the constructor appends one decrypted from the companion
' settings key & "ID" and key & "PW". setEncryptConnectionString does the reverse, moving plain
' credentials out into those encrypted settings. The ExecuteNonQuery, ExecuteReader, ExecuteScalar
' and Fill groups are layered the same way: the cmdText-only overload uses the default string, the
' string overload opens its own connection, and the connection or transaction overloads run on a
' caller-owned open connection.
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation

Public Class SqlAccess

    ''' <summary>
    ''' Default connection string behind every overload that takes no connection argument. It is set
    ''' once by the shared constructor; setEncryptConnectionString does not refresh it.
    ''' </summary>
    Private Shared m_ConnectionString As String = String.Empty
    ''' <summary>
    ''' Second connection string, exposed only through ConnectionStringGMS so callers can pass it to
    ''' the string-taking overloads.
    ''' </summary>
    Private Shared m_ConnectionString_GMS As String = String.Empty

    ''' <summary>
    ''' Seconds, so the default of 1800 is 30 minutes. It is shared process-wide and applied by
    ''' ExecuteNonQuery, ExecuteNonQueryForVarBinaly, Fill and the Boolean runStoredProcedure;
    ''' ExecuteReader, ExecuteScalar and the Sub runStoredProcedure keep the SqlCommand default.
    ''' </summary>
    Private Shared cmdTimeout As Integer = 1800

    ''' <summary>
    ''' Host names that have answered a ping once. Only successes are stored, so an unreachable host
    ''' is pinged again on every check.
    ''' </summary>
    Private Shared canConnectionDataSources As New List(Of String)

    ' 2014.02.10 パスワード復号・暗号化の追加対応
    '    従来の接続文字列はそのままの形でも利用可能
    Private Const cryptKey As String = "YOUR_CRYPT_KEY"

    ''' <summary>
    ''' Runs once, before the first use of any shared member. Both strings already carry their
    ''' decrypted credentials, so the rest of the class never decrypts again.
    ''' </summary>
    Shared Sub New()
        m_ConnectionString = SqlAccess.getDecryptConnectionString("DBConnectionString")
        m_ConnectionString_GMS = SqlAccess.getDecryptConnectionString("DBConnectionString_GMS")
    End Sub

    ''' <summary>
    ''' Changing this affects every later command from every caller, because the backing field is
    ''' shared.
    ''' </summary>
    Public Shared Property TimeOut() As Integer
        Get
            Return cmdTimeout
        End Get
        Set(ByVal value As Integer)
            cmdTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' Instance property over the shared field, so setting it through any instance changes the
    ''' default string for all shared overloads.
    ''' </summary>
    Private Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property

    Public Shared ReadOnly Property ConnectionStringGMS As String
        Get
            Return m_ConnectionString_GMS
        End Get
    End Property
    ''' <summary>
    ''' Returns an unopened connection; the caller opens and disposes it.
    ''' </summary>
    Public Shared Function CreateConnection() As SqlConnection
        Return New SqlConnection(m_ConnectionString)
    End Function

    Public Shared Function CreateConnection(aConnectString As String) As SqlConnection
        Return New SqlConnection(aConnectString)
    End Function
    ''' <summary>
    ''' The connection is opened here and owned by the caller through Transaction.Connection. Keep
    ''' that reference before Commit or Rollback, because SqlTransaction.Connection returns Nothing
    ''' afterwards, and then close it.
    ''' </summary>
    Public Shared Function CreateTransaction() As SqlTransaction
        Dim conn As SqlConnection = New SqlConnection(m_ConnectionString)
        conn.Open()
        Return conn.BeginTransaction()
    End Function

    Public Shared Function CreateTransaction(aConnectString As String) As SqlTransaction
        Dim conn As SqlConnection = New SqlConnection(aConnectString)
        conn.Open()
        Return conn.BeginTransaction()
    End Function

    Public Shared Function getDecryptConnectionString(key As String) As String
        ' Appending "" turns a Nothing setting into an empty string, and TrimEnd removes trailing
        ' whitespace before any pair is appended.
        Dim result As String = (ConfigOperation.AppConfigRead(key) & "").TrimEnd
        ' 2014.02.19 変更点
        '    "User ID="が存在するかどうか、Passwordが存在するかどうかを確認するように変更
        '    ID又はパスワードが暗号化できない場合は、接続文字列にログインの入力なしの状態にする
        '    →暗号化、復号に失敗してSQL認証が行われていなくてもWIN認証の接続がコケないため
        If result.ToUpper.IndexOf("USER ID") < 0 Then
            ' ユーザーIDが不在の場合、復号して追加
            Dim id As String = ""
            ' Example: for "Data Source=s;Initial Catalog=d;" with a DBConnectionStringID setting
            ' that decrypts to "u", the trailing ";" is trimmed and the result becomes "Data
            ' Source=s;Initial Catalog=d;User ID=u".
            Dim enId As String = ConfigOperation.AppConfigRead(key & "ID") & ""
            If enId <> "" Then
                Try
                    id = Common.Security.Cryptography.DESCrypt.DecryptString(enId, cryptKey)
                Catch ex As Exception
                    '復号できない場合は空文字列が追加される
                    ' 運用、開発環境ではここに入ってはいけない
                End Try
            End If
            ' When the ID setting is absent or fails to decrypt, an empty "User ID=" pair is still
            ' appended.
            result = result.TrimEnd(";"c) & ";User ID=" & id
        Else
            ' do nothing
        End If

        ' The search is a case-insensitive substring test, so any occurrence of PASSWORD in the
        ' string counts as present. The pair is added after the ID pair, giving for example
        ' "...;User ID=u;password=p".
        If result.ToUpper.IndexOf("PASSWORD") < 0 Then
            ' パスワードが不在の場合、復号して追加
            Dim pw As String = ""
            Dim enPw As String = ConfigOperation.AppConfigRead(key & "PW") & ""
            If enPw <> "" Then
                Try
                    pw = Common.Security.Cryptography.DESCrypt.DecryptString(enPw, cryptKey)
                Catch ex As Exception
                    '復号できない場合は空文字列が追加される
                    ' 運用、開発環境ではここに入ってはいけない
                End Try
            End If
            result = result.TrimEnd(";"c) & ";password=" & pw
        Else
            ' do nothing
        End If

        Return result
    End Function

    Public Shared Sub setEncryptConnectionString(key As String, id As String, pw As String)
        ' Takes the same plain-text source as getDecryptConnectionString, so a string whose
        ' credentials were moved out earlier finds neither pair and saves nothing.
        Dim connectionString As String = (ConfigOperation.AppConfigRead(key) & "").TrimEnd
        Dim enId As String = ""
        Dim enPw As String = ""

        ' ID
        Dim idIdx As Integer = (connectionString & ";").ToUpper.IndexOf("USER ID=" & id.ToUpper & ";")
        ' The search is case-insensitive and appends ";" so a final pair still matches. The second
        ' test then requires the exact case of id at idIdx + 8, the length of "USER ID=". Example:
        ' in "Data Source=s;User ID=Sa;Password=x" with id "Sa", the match is at 14 and
        ' Substring(22, 2) is "Sa".
        If idIdx >= 0 AndAlso connectionString.Substring(idIdx + 8, id.Length) = id Then
            ' ID見つかった
            Try

                ' Encryption runs before the pair is cut, so a failure leaves connectionString
                ' unchanged and enId empty, and no ID setting is written.
                enId = Common.Security.Cryptography.DESCrypt.EncryptString(id, cryptKey)
                ' Cuts out the whole "User ID=...;" pair: fromPair starts at the key and is cut after
                ' its first ";". If it is the last pair, the tail is dropped along with the ";"
                ' before it.
                Dim before As String = connectionString.Substring(0, idIdx)
                Dim fromPair As String = connectionString.Substring(idIdx)
                Dim semicolonIdx As Integer = fromPair.ToUpper.IndexOf(";")
                If semicolonIdx >= 0 Then
                    connectionString = before & fromPair.Substring(semicolonIdx + 1)
                Else
                    connectionString = before.TrimEnd(";"c)
                End If
            Catch ex As Exception
                enId = ""
            End Try
        Else
            ' do nothing
        End If

        ' pass
        Dim passKeyIdx As Integer = (connectionString & ";").ToUpper.IndexOf("PASSWORD=" & pw.ToUpper & ";")
        ' The password index is searched in the string after the ID pair was removed, so the ID
        ' step must come first. 9 is the length of "PASSWORD=", and the value must match pw with
        ' its exact case.
        If passKeyIdx >= 0 AndAlso connectionString.Substring(passKeyIdx + 9, pw.Length) = pw Then
            ' password発見
            Try

                enPw = Common.Security.Cryptography.DESCrypt.EncryptString(pw, cryptKey)
                Dim before As String = connectionString.Substring(0, passKeyIdx)
                Dim fromPair As String = connectionString.Substring(passKeyIdx)
                Dim semicolonIdx As Integer = fromPair.ToUpper.IndexOf(";")
                If semicolonIdx >= 0 Then
                    connectionString = before & fromPair.Substring(semicolonIdx + 1)
                Else
                    connectionString = before.TrimEnd(";"c)
                End If
            Catch ex As Exception
                enPw = ""
            End Try
        Else
            ' do nothing
        End If

        ' Nothing is written unless at least one credential was found and encrypted. The stripped
        ' connection string is saved only in that case, so credentials are never dropped without
        ' their encrypted copies.
        If enId <> "" OrElse enPw <> "" Then
            ' 設定保存
            Dim conf As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
            If enId <> "" Then
                ' Remove before Add so each key ends up holding only the new value.
                conf.AppSettings.Settings.Remove(key & "ID")
                conf.AppSettings.Settings.Add(key & "ID", enId)
            End If
            If enPw <> "" Then
                conf.AppSettings.Settings.Remove(key & "PW")
                conf.AppSettings.Settings.Add(key & "PW", enPw)
            End If
            conf.AppSettings.Settings.Remove(key)
            conf.AppSettings.Settings.Add(key, connectionString)

            ' Writes to the executable's own configuration file. RefreshSection makes later
            ' ConfigurationManager reads see the saved values rather than cached ones.
            conf.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection("appSettings")
        Else
            ' 何もしない
        End If
    End Sub

    Public Shared Function chkDataSource() As Boolean
        ' Checks the default connection string's host.
        Return chkDataSource(m_ConnectionString)
    End Function

    Public Shared Function chkDataSource(connectionString As String) As Boolean
        ' 実行する接続文字列をいったん分解化
        ' 一度通信できるならOK、ただし通信できなくなったらNG　とするため、制度は高くない
        Dim ds As String = ""
        ' Only a pair split into exactly two parts whose key is "DATA SOURCE" in upper case
        ' counts. Spaces around the key are not trimmed, and if several pairs match, the last one
        ' wins.
        For Each kvp As String In connectionString.Split(";"c)
            Dim kv() As String = kvp.Split("="c)
            If kv.Length = 2 AndAlso kv(0).ToUpper = "DATA SOURCE" Then
                ds = kv(1) & ""
            Else
                ' do nothing
            End If
        Next

        ' インスタンスを除去
        Dim idx As Integer = ds.IndexOf("\")
        ' Drops a named instance, so "srv01\SQLEXPRESS" is pinged as "srv01". Nothing else, such
        ' as a ",port" suffix, is removed.
        If idx >= 0 Then
            ds = ds.Substring(0, idx)
        Else
            ' do nothing
        End If

        ' すでに調査済みなようリストに保持
        For Each item In canConnectionDataSources
            ' A host cached by an earlier successful ping returns True without touching the
            ' network.
            If item = ds Then
                Return True
            Else
                ' do nothing
            End If
        Next

        ' リストになかった場合、問い合わせ

        Try

            Using p As New Ping()
                ' Uses the Ping default timeout. Any exception thrown here, for example for a host
                ' name that cannot be resolved, is caught below and returns False.
                Dim reply As PingReply = p.Send(ds)

                If reply.Status = IPStatus.Success Then
                    ' 通信できる
                    canConnectionDataSources.Add(ds)
                Else
                    ' 通信できない場合はすぐさまFalseを返す
                    Return False
                End If
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region " ストアドプロシージャを実行するメソッド群 "

    ''' <summary>
    ''' Executes procedureNm with the given arguments and discards any result rows. Exceptions
    ''' propagate to the caller; the connection is closed in Finally.
    ''' </summary>
    Public Shared Sub runStoredProcedure(ByVal aConnectString As String, ByVal procedureNm As String, ByVal arrArg As StoredProcedureArg())
        Dim connection As New SqlConnection(aConnectString)
        Try
            connection.Open()
            Dim command As New SqlCommand

            command.Connection = connection
            command.CommandType = CommandType.StoredProcedure
            command.CommandText = procedureNm
            command.Parameters.Clear()
            For Each item In arrArg
                ' Each argument becomes an input parameter named keyOrder, found again by that
                ' name, and its Value ends as the string argVal.
                command.Parameters.Add(New SqlParameter(item.keyOrder, item.argType))
                command.Parameters.Item(item.keyOrder).Direction = ParameterDirection.Input
                command.Parameters.Item(item.keyOrder).Value = item.argVal
            Next
            '' Update DataBase
            command.ExecuteReader()
            ''
            command.Dispose()
        Catch ex As Exception
            Throw
        Finally
            If connection.State <> ConnectionState.Closed Then
                connection.Close()
                connection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure's RETURN value is exactly 1, so RETURN 0 or any other
    ''' code gives False. Exceptions propagate after the connection is closed.
    ''' </summary>
    Public Shared Function runStoredProcedure(ByVal procedureNm As String, ByVal arrArg As StoredProcedureArg()) As Boolean
        Dim connection As New SqlConnection(m_ConnectionString)
        Try
            connection.Open()
            Dim command As New SqlCommand
            Dim reader As SqlDataReader
            Dim ReturnValue As Integer
            Dim IsSucceeded As Boolean

            command.Connection = connection
            command.CommandTimeout = cmdTimeout
            command.CommandText = "SET ARITHABORT ON"
            ' Issued on the same connection before the call, so the session setting applies to the
            ' procedure that follows.
            command.ExecuteNonQuery()
            command.CommandType = CommandType.StoredProcedure
            command.CommandText = procedureNm
            command.Parameters.Clear()
            For Each item In arrArg
                command.Parameters.Add(New SqlParameter(item.keyOrder, item.argType))
                command.Parameters.Item(item.keyOrder).Direction = ParameterDirection.Input
                command.Parameters.Item(item.keyOrder).Value = item.argVal
            Next
            ' Added after the input arguments, with direction ReturnValue, to capture the
            ' procedure's RETURN code.
            command.Parameters.Add("ReturnValue", SqlDbType.Int)
            command.Parameters("ReturnValue").Direction = ParameterDirection.ReturnValue
            '' Update DataBase
            reader = command.ExecuteReader
            ' The reader is closed before the return value is read, because ADO.NET fills
            ' ReturnValue only once the reader is closed.
            reader.Close()
            ''
            IsSucceeded = False
            ReturnValue = DirectCast(command.Parameters("ReturnValue").Value, Integer)
            If ReturnValue = 1 Then
                IsSucceeded = True
            End If

            command.Dispose()

            Return IsSucceeded
        Catch ex As Exception
            Throw
        Finally
            If connection.State <> ConnectionState.Closed Then
                connection.Close()
                connection.Dispose()
            End If
        End Try
    End Function

#End Region

#Region " パラメータ用 "

    Public Shared Function SqlChar(ByVal value As String) As String
        ' Doubles single quotes and removes CR and LF, then wraps the result as an N'' literal.
        ' Example: "O'Neil" followed by CRLF and "X" gives N'O''NeilX'. Nothing gives N''.
        Return "N'" & (value & "").Replace("'", "''").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "") & "'"
    End Function

    Public Shared Function SqlCharCrlfOk(ByVal value As String) As String
        ' Same quoting as SqlChar, but line breaks are kept inside the literal.
        Return "N'" & (value & "").Replace("'", "''") & "'"
    End Function

    Public Shared Function SqlTrimChar(ByVal Value As String) As String
        ' Trailing whitespace is trimmed first, so "ab  " gives N'ab'.
        Return SqlChar((Value & "").TrimEnd)
    End Function

    ' SQL文の% or _ 記号をエスケープ ('%'や'_'を文字として扱わせる)
    Public Shared Function SqlLike(ByVal Value As String) As String
        Dim sqlStr As String = Value & String.Empty

        ' "[" must be escaped first; otherwise the brackets added for % and _ would be escaped
        ' again. Example: "10%_a[" gives "10[%][_]a[[]". No quotes are added or doubled, so
        ' wrapping such as SqlChar is a separate step.
        sqlStr = sqlStr.Replace("[", "[[]")
        sqlStr = sqlStr.Replace("%", "[%]")
        sqlStr = sqlStr.Replace("_", "[_]")

        Return sqlStr
    End Function

    Public Shared Function SqlDateChar(ByVal value As DateTime) As String
        If IsDBNull(value) Then
            Return "NULL"
        Else
            ' The "/" in the format is replaced by the current culture's date separator, and the
            ' value is wrapped in single quotes.
            Return "'" & value.ToString("yyyy/MM/dd") & "'"
        End If
    End Function

    Public Shared Function SqlDateTimeChar(ByVal value As DateTime) As String
        If IsDBNull(value) Then
            Return "NULL"
        Else
            ' Uses a 24-hour clock; as in SqlDateChar, "/" follows the current culture's date
            ' separator.
            Return "'" & value.ToString("yyyy/MM/dd HH:mm:ss") & "'"
        End If
    End Function

#End Region

#Region " ExecuteNonQuery "

    ''' <summary>
    ''' Transact-SQL ステートメントを実行します。
    ''' </summary>
    ''' <returns>影響を受けた行数となります。</returns>
    Public Shared Function ExecuteNonQuery(ByVal cmdText As String) As Integer
        Return ExecuteNonQuery(cmdText, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行します。
    ''' </summary>
    ''' <returns>影響を受けた行数となります。</returns>
    Public Shared Function ExecuteNonQuery(ByVal cmdText As String, ByVal ConnectionString As String) As Integer
        Using Connection As SqlConnection = New SqlConnection(ConnectionString)
            Connection.Open()
            ' Opens a connection from the string and hands it to the connection overload; Using
            ' closes the connection when the call returns or throws.
            Return ExecuteNonQuery(cmdText, Connection)
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行します。
    ''' </summary>
    ''' <returns>影響を受けた行数となります。</returns>
    Public Shared Function ExecuteNonQuery(ByVal cmdText As String, ByVal Connection As SqlConnection) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            Command.CommandTimeout = cmdTimeout
            ' Returns the affected row count; statements that affect no rows return -1.
            Return Command.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行します。
    ''' </summary>
    ''' <returns>影響を受けた行数となります。</returns>
    Public Shared Function ExecuteNonQuery(ByVal cmdText As String, ByVal Transaction As SqlTransaction) As Integer
        ' Transaction.Connection must still be open, so this cannot be called after Commit or
        ' Rollback.
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Command.CommandTimeout = cmdTimeout
            Return Command.ExecuteNonQuery()
        End Using
    End Function

    Public Shared Function ExecuteNonQueryForVarBinaly(ByVal cmdText As String, fileData As Byte()) As Integer
        Return ExecuteNonQueryForVarBinaly(cmdText, fileData, m_ConnectionString)
    End Function

    Public Shared Function ExecuteNonQueryForVarBinaly(ByVal cmdText As String, fileData As Byte(), ByVal ConnectionString As String) As Integer
        Using Connection As SqlConnection = New SqlConnection(ConnectionString)
            Connection.Open()
            Return ExecuteNonQueryForVarBinaly(cmdText, fileData, Connection)
        End Using
    End Function

    Public Shared Function ExecuteNonQueryForVarBinaly(ByVal cmdText As String, fileData As Byte(), ByVal Connection As SqlConnection) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            Command.CommandTimeout = cmdTimeout
            ' cmdText must reference @FILEDATA. The parameter is sized to the whole array, so
            ' fileData must not be Nothing.
            Command.Parameters.Add("@FILEDATA", SqlDbType.Binary, fileData.Length).Value = fileData
            Return Command.ExecuteNonQuery()
        End Using
    End Function

    Public Shared Function ExecuteNonQueryForVarBinaly(ByVal cmdText As String, fileData As Byte(), ByVal Transaction As SqlTransaction) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Command.CommandTimeout = cmdTimeout
            Command.Parameters.Add("@FILEDATA", SqlDbType.Binary, fileData.Length).Value = fileData
            Return Command.ExecuteNonQuery()
        End Using
    End Function
#End Region

#Region " ExecuteReader "

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、行を返します。
    ''' </summary>
    ''' <returns>SqlDataReader オブジェクトとなります。</returns>
    Public Shared Function ExecuteReader(ByVal cmdText As String) As SqlDataReader
        Return ExecuteReader(cmdText, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、行を返します。
    ''' </summary>
    ''' <returns>SqlDataReader オブジェクトとなります。</returns>
    Public Shared Function ExecuteReader(ByVal cmdText As String, ByVal ConnectionString As String) As SqlDataReader
        ' The connection is not in a Using, because it must outlive this method.
        ' CommandBehavior.CloseConnection closes it when the caller closes the returned reader.
        Dim Connection As SqlConnection = New SqlConnection(ConnectionString)
        Connection.Open()
        Try
            Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
                Return Command.ExecuteReader(CommandBehavior.CloseConnection)
            End Using
        Catch ex As Exception
            ' If execution throws, no reader owns the connection, so it is closed here before the
            ' exception is rethrown.
            Connection.Close()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、行を返します。
    ''' </summary>
    ''' <returns>SqlDataReader オブジェクトとなります。</returns>
    Public Shared Function ExecuteReader(ByVal cmdText As String, ByVal Connection As SqlConnection) As SqlDataReader
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            ' The caller's connection stays open after the reader is closed. It cannot run another
            ' command while this reader is open unless MARS is enabled.
            Return Command.ExecuteReader()
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、行を返します。
    ''' </summary>
    ''' <returns>SqlDataReader オブジェクトとなります。</returns>
    Public Shared Function ExecuteReader(ByVal cmdText As String, ByVal Transaction As SqlTransaction) As SqlDataReader
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Return Command.ExecuteReader()
        End Using
    End Function

#End Region

#Region " ExecuteScalar "

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、先頭の行の先頭の列にある項目を取得します。
    ''' </summary>
    ''' <returns>Object オブジェクトとなります。</returns>
    Public Shared Function ExecuteScalar(ByVal cmdText As String) As Object
        Return ExecuteScalar(cmdText, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、先頭の行の先頭の列にある項目を取得します。
    ''' </summary>
    ''' <returns>Object オブジェクトとなります。</returns>
    Public Shared Function ExecuteScalar(ByVal cmdText As String, ByVal ConnectionString As String) As Object
        Using Connection As SqlConnection = New SqlConnection(ConnectionString)
            Connection.Open()
            Return ExecuteScalar(cmdText, Connection)
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、先頭の行の先頭の列にある項目を取得します。
    ''' </summary>
    ''' <returns>Object オブジェクトとなります。</returns>
    Public Shared Function ExecuteScalar(ByVal cmdText As String, ByVal Connection As SqlConnection) As Object
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            ' Returns Nothing when no row comes back and DBNull.Value when the first column is
            ' NULL.
            Return Command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、先頭の行の先頭の列にある項目を取得します。
    ''' </summary>
    ''' <returns>Object オブジェクトとなります。</returns>
    Public Shared Function ExecuteScalar(ByVal cmdText As String, ByVal Transaction As SqlTransaction) As Object
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Return Command.ExecuteScalar()
        End Using
    End Function

#End Region

#Region " Fill "

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataTable に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataTable As DataTable) As Integer
        Return Fill(cmdText, dataTable, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataTable に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataTable As DataTable, ByVal ConnectionString As String) As Integer
        Using Connection As SqlConnection = New SqlConnection(ConnectionString)
            Connection.Open()
            Return Fill(cmdText, dataTable, Connection)
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataTable に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataTable As DataTable, ByVal Connection As SqlConnection) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            Command.CommandTimeout = cmdTimeout
            Dim Adapter As SqlDataAdapter = New SqlDataAdapter(Command)
            ' SqlDataAdapter.Fill adds the rows to the existing table contents and returns the
            ' number of rows added or refreshed.
            Return Adapter.Fill(dataTable)
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataTable に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataTable As DataTable, ByVal Transaction As SqlTransaction) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Using Adapter As SqlDataAdapter = New SqlDataAdapter(Command)
                ' The timeout is set before Fill runs, so it still applies even though the adapter
                ' was created first.
                Command.CommandTimeout = cmdTimeout
                Return Adapter.Fill(dataTable)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataSet に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataSet As DataSet) As Integer
        Return Fill(cmdText, dataSet, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataSet に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataSet As DataSet, ByVal ConnectionString As String) As Integer
        Using Connection As SqlConnection = New SqlConnection(ConnectionString)
            Connection.Open()
            Return Fill(cmdText, dataSet, Connection)
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataSet に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataSet As DataSet, ByVal Connection As SqlConnection) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Connection)
            Command.CommandTimeout = cmdTimeout
            Using Adapter As SqlDataAdapter = New SqlDataAdapter(Command)
                ' Each result set fills its own table, named Table, Table1 and so on, unless the
                ' DataSet already has tables with those names.
                Return Adapter.Fill(dataSet)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Transact-SQL ステートメントを実行し、取得した行を DataSet に追加します。
    ''' </summary>
    ''' <returns>DataSet または DataTable に設定または更新された行数となります。</returns>
    Public Shared Function Fill(ByVal cmdText As String, ByVal dataSet As DataSet, ByVal Transaction As SqlTransaction) As Integer
        Using Command As SqlCommand = New SqlCommand(cmdText, Transaction.Connection, Transaction)
            Command.CommandTimeout = cmdTimeout
            Using Adapter As SqlDataAdapter = New SqlDataAdapter(Command)
                Return Adapter.Fill(dataSet)
            End Using
        End Using
    End Function

#End Region

    ''' <summary>
    ''' Argument holder for runStoredProcedure; all three values are strings and start out empty.
    ''' </summary>
    Public Class StoredProcedureArg
        ''' <summary>
        ''' Used as the parameter name and as the key for looking the parameter up again, so it
        ''' should include the "@" prefix the procedure expects.
        ''' </summary>
        Public Property keyOrder As String = String.Empty
        Public Property argType As String = String.Empty
        Public Property argVal As String = String.Empty
    End Class

End Class
