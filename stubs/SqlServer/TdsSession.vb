' 代替 (stand-in): SQL Server の 1 接続。TDS のパケットを読み、PRELOGIN (暗号化なし)・LOGIN7・SQL バッチ・
' RPC (sp_executesql とストアドプロシージャ)・トランザクション要求に答える。SQL の実行は SqlRunner。
' 数値はリトルエンディアン (パケット長と PRELOGIN のオフセットだけビッグエンディアン)。
Imports System.Net.Sockets
Imports System.Text

Friend Class TdsSession

    ''' <summary>
    ''' The packet size asked for in LOGIN7 is ignored and no packet-size ENVCHANGE is sent, whereas
    ''' SQL Server agrees a size with the client and reports it.
    ''' </summary>
    Private Const PacketData As Integer = 4088          ' 1 パケットのデータ (ヘッダ 8 バイトを足して 4096)
    Private Shared ReadOnly Collation As Byte() = {&H11, &H4, &HD0, &H0, &H0}   ' 日本語 (932)

    Private ReadOnly _client As TcpClient
    Private ReadOnly _stream As NetworkStream
    Private ReadOnly _folder As String
    Private ReadOnly _out As New IO.MemoryStream
    Private ReadOnly _w As New IO.BinaryWriter(_out)
    Private _db As SqlRunner
    Private _tranId As Long

    Public Sub New(client As TcpClient, folder As String)
        _client = client
        _stream = client.GetStream()
        _folder = folder
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type, status As Byte
                Dim msg As Byte() = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                ' RESETCONNECTION: プールから再利用された接続。開いたトランザクションは戻す
                If (status And &H8) <> 0 AndAlso _db IsNot Nothing Then _db.Rollback()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10
                        If Not Login(msg) Then Send() : Exit Do
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    Case &HE : TransactionManager(msg)
                    ' Any other message type, an attention (cancel) included, ends the connection,
                    ' while SQL Server answers an attention with a DONE that carries the attention
                    ' flag.
                    Case Else : Exit Do
                End Select
                Send()
            Loop
        Catch ex As Exception
            ' 切断、または読めない要求: この接続だけを閉じる (スレッドの例外はプロセスを止める)
            If Not TypeOf ex Is IO.IOException Then Console.WriteLine("error: " & ex.Message)
        Finally
            If _db IsNot Nothing Then _db.Dispose()
            _client.Close()
        End Try
    End Sub

#Region " パケット "

    ' 1 メッセージ (最後のパケットまで) のデータ。切断されたら Nothing
    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim body As New IO.MemoryStream
        Dim hdr(7) As Byte
        Dim first As Boolean = True
        Do
            If Not ReadFull(hdr) Then Return Nothing
            Dim data(hdr(2) * 256 + hdr(3) - 9) As Byte
            If Not ReadFull(data) Then Return Nothing
            If first Then type = hdr(0) : status = hdr(1) : first = False
            body.Write(data, 0, data.Length)
            If (hdr(1) And &H1) <> 0 Then Return body.ToArray()
        Loop
    End Function

    Private Function ReadFull(buf As Byte()) As Boolean
        Dim n As Integer = 0
        While n < buf.Length
            Dim r As Integer = _stream.Read(buf, n, buf.Length - n)
            If r <= 0 Then Return False
            n += r
        End While
        Return True
    End Function

    ' 書きためた応答を表形式結果 (0x04) のパケットに分けて送る
    Private Sub Send()
        Dim data As Byte() = _out.ToArray()
        _out.SetLength(0)
        Dim pos As Integer = 0
        Dim id As Integer = 1
        Do
            Dim n As Integer = Math.Min(PacketData, data.Length - pos)
            Dim last As Boolean = pos + n >= data.Length
            Dim hdr As Byte() = {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}
            _stream.Write(hdr, 0, 8)
            _stream.Write(data, pos, n)
            pos += n
            id += 1
        Loop Until pos >= data.Length
    End Sub

#End Region

#Region " ログイン・要求 "

    Private Sub PreLogin()
        ' VERSION (6 バイト) と ENCRYPTION = 0x02 (暗号化なし)、終端 0xFF
        _w.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2})
    End Sub

    Private Function Login(msg As Byte()) As Boolean
        Dim user As String = LoginText(msg, 40)
        Dim db As String = LoginText(msg, 68)
        Console.WriteLine("login: user=" & user & " database=" & db)
        Dim path As String = IO.Path.Combine(_folder, db & ".mdb")
        If Not IO.File.Exists(path) Then
            WriteError(4060, "Cannot open database """ & db & """ requested by the login. The login failed.")
            WriteDone(&HFD, &H2, 0, 0)
            Return False
        End If
        _db = New SqlRunner(path)
        ' ENVCHANGE 7 (照合順序) は必須: 無いとパラメータ付きコマンドがクライアント内で失敗する
        _w.Write(New Byte() {&HE3, 8, 0, 7, 5})
        _w.Write(Collation)
        _w.Write(CByte(0))
        Dim prog As Byte() = Encoding.Unicode.GetBytes("SQL Server stand-in")
        _w.Write(CByte(&HAD))
        _w.Write(CUShort(10 + prog.Length))
        _w.Write(New Byte() {1, &H74, 0, 0, 4, CByte(prog.Length \ 2)})
        _w.Write(prog)
        _w.Write(New Byte() {15, 0, 7, &HD0})
        WriteDone(&HFD, 0, 0, 0)
        Return True
    End Function

    ' LOGIN7 の可変部: offset の位置に (オフセット, 文字数)
    Private Shared Function LoginText(msg As Byte(), offset As Integer) As String
        Return Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, offset), BitConverter.ToUInt16(msg, offset + 2) * 2)
    End Function

    Private Sub Batch(msg As Byte())
        Dim p As Integer = BitConverter.ToInt32(msg, 0)      ' ALL_HEADERS を飛ばす
        Dim sql As String = Encoding.Unicode.GetString(msg, p, msg.Length - p)
        Try
            _db.RunBatch(sql, New Dictionary(Of String, Object), Sub(r, more) WriteResult(r, &HFD, If(more, &H1, 0)))
        Catch ex As Exception
            WriteError(ex)
            WriteDone(&HFD, &H2, 0, 0)
        End Try
    End Sub

    Private Sub Rpc(msg As Byte())
        Dim p As Integer = BitConverter.ToInt32(msg, 0)
        Dim nameLen As Integer = BitConverter.ToUInt16(msg, p)
        p += 2
        Dim proc As String = Nothing                         ' Nothing = sp_executesql (0xFFFF + 手続き番号)
        If nameLen <> &HFFFF Then proc = Encoding.Unicode.GetString(msg, p, nameLen * 2)
        p += If(proc Is Nothing, 2, nameLen * 2) + 2         ' 手続き番号または名前、オプション
        Dim values As New List(Of Object)
        Dim args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        While p < msg.Length
            Dim name As String = Encoding.Unicode.GetString(msg, p + 1, msg(p) * 2)
            p += 2 + msg(p) * 2                              ' 名前と状態バイト
            Dim value As Object = ReadValue(msg, p)
            values.Add(value)
            If name <> "" Then args(name) = value
        End While
        Try
            Dim emit As Action(Of SqlResult, Boolean) = Sub(r, more) WriteResult(r, &HFF, &H1)
            Dim ret As Integer = If(proc Is Nothing, _db.RunBatch(CStr(values(0)), args, emit), _db.RunProcedure(proc, args, emit))
            ' Only the return status is sent, with no RETURNVALUE tokens, so OUTPUT parameters get
            ' no values back as they would from SQL Server.
            _w.Write(CByte(&H79))
            _w.Write(ret)
            WriteDone(&HFE, 0, 0, 0)
        Catch ex As Exception
            WriteError(ex)
            WriteDone(&HFF, &H3, 0, 0)
            WriteDone(&HFE, &H2, 0, 0)
        End Try
    End Sub

    ' RPC の引数: NVARCHAR (0xE7) と BINARY (0xAD) / VARBINARY (0xA5)。最大長 0xFFFF は PLP
    Private Shared Function ReadValue(msg As Byte(), ByRef p As Integer) As Object
        Dim type As Byte = msg(p)
        ' Parameters of other types, such as int or datetime, which SQL Server accepts, are
        ' refused here, and because Rpc reads them before its Try, the exception ends the
        ' connection instead of giving an error token.
        If type <> &HE7 AndAlso type <> &HAD AndAlso type <> &HA5 Then Throw New NotSupportedException("型 0x" & Hex(type))
        Dim maxLen As Integer = BitConverter.ToUInt16(msg, p + 1)
        p += If(type = &HE7, 8, 3)                           ' 型、最大長、照合順序
        Dim data As Byte()
        If maxLen = &HFFFF Then
            Dim total As ULong = BitConverter.ToUInt64(msg, p)
            p += 8
            If total = ULong.MaxValue Then Return DBNull.Value
            Dim buf As New IO.MemoryStream
            Do
                Dim n As Integer = BitConverter.ToInt32(msg, p)
                p += 4
                If n = 0 Then Exit Do
                buf.Write(msg, p, n)
                p += n
            Loop
            data = buf.ToArray()
        Else
            Dim n As Integer = BitConverter.ToUInt16(msg, p)
            p += 2
            If n = &HFFFF Then Return DBNull.Value
            data = New Byte(n - 1) {}
            Array.Copy(msg, p, data, 0, n)
            p += n
        End If
        Return If(type = &HE7, CObj(Encoding.Unicode.GetString(data)), data)
    End Function

    ' 5 = 開始、7 = コミット、8 = ロールバック
    Private Sub TransactionManager(msg As Byte())
        Dim request As Integer = BitConverter.ToUInt16(msg, BitConverter.ToInt32(msg, 0))
        Try
            Select Case request
                Case 5
                    ' The isolation level and transaction name carried in the request are not
                    ' read.
                    _db.Begin()
                    _tranId += 1
                    WriteEnvChange(8, BitConverter.GetBytes(_tranId), New Byte() {})
                Case 7, 8
                    If request = 7 Then _db.Commit() Else _db.Rollback()
                    WriteEnvChange(If(request = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(_tranId))
                Case Else
                    Throw New NotSupportedException("トランザクション要求 " & request)
            End Select
            WriteDone(&HFD, 0, 0, 0)
        Catch ex As Exception
            WriteError(ex)
            WriteDone(&HFD, &H2, 0, 0)
        End Try
    End Sub

#End Region

#Region " トークン "

    Private Sub WriteDone(token As Byte, status As Integer, command As Integer, count As Long)
        _w.Write(token)
        _w.Write(CUShort(status))
        _w.Write(CUShort(command))
        _w.Write(count)
    End Sub

    Private Sub WriteEnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        _w.Write(CByte(&HE3))
        _w.Write(CUShort(3 + newValue.Length + oldValue.Length))
        _w.Write(type)
        _w.Write(CByte(newValue.Length))
        _w.Write(newValue)
        _w.Write(CByte(oldValue.Length))
        _w.Write(oldValue)
    End Sub

    Private Sub WriteError(ex As Exception)
        WriteError(If(TypeOf ex Is SqlError, DirectCast(ex, SqlError).Number, 50000), ex.Message)
    End Sub

    Private Sub WriteError(number As Integer, message As String)
        Dim text As Byte() = Encoding.Unicode.GetBytes(message)
        _w.Write(CByte(&HAA))
        _w.Write(CUShort(4 + 1 + 1 + 2 + text.Length + 1 + 1 + 4))
        _w.Write(number)
        _w.Write(New Byte() {1, 16})                         ' 状態、重大度 16
        _w.Write(CUShort(message.Length))
        _w.Write(text)
        _w.Write(New Byte() {0, 0})                          ' サーバー名、手続き名 (空)
        _w.Write(1)                                          ' 行番号
    End Sub

    ' 1 文の結果: 列があれば COLMETADATA と ROW、最後に DONE / DONEINPROC (件数があれば DONE_COUNT)
    Private Sub WriteResult(r As SqlResult, token As Byte, status As Integer)
        If r.Columns IsNot Nothing Then
            _w.Write(CByte(&H81))
            _w.Write(CUShort(r.Columns.Count))
            For i As Integer = 0 To r.Columns.Count - 1
                _w.Write(0UI)                                ' UserType
                _w.Write(CUShort(1))                         ' NULL 可
                ' String and binary columns are always described with maximum length 0xFFFF (max),
                ' whatever length the column declares, unlike SQL Server, which sends the declared
                ' size.
                Select Case r.Types(i)
                    Case "I"c : _w.Write(New Byte() {&H26, 4})
                    Case "L"c : _w.Write(New Byte() {&H26, 8})
                    Case "F"c : _w.Write(New Byte() {&H6D, 8})
                    Case "D"c : _w.Write(New Byte() {&H6F, 8})
                    Case "B"c : _w.Write(New Byte() {&HA5, &HFF, &HFF})
                    Case Else
                        _w.Write(New Byte() {&HE7, &HFF, &HFF})
                        _w.Write(Collation)
                End Select
                _w.Write(CByte(r.Columns(i).Length))
                _w.Write(Encoding.Unicode.GetBytes(r.Columns(i)))
            Next
            For Each row As Object() In r.Rows
                _w.Write(CByte(&HD1))
                For i As Integer = 0 To row.Length - 1
                    WriteValue(r.Types(i), row(i))
                Next
            Next
        End If
        WriteDone(token, status Or If(r.Count >= 0, &H10, 0), r.Command, Math.Max(r.Count, 0))
    End Sub

    Private Sub WriteValue(type As Char, v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case type
            Case "I"c, "L"c, "F"c, "D"c
                If isNull Then _w.Write(CByte(0)) : Return
                _w.Write(CByte(If(type = "I"c, 4, 8)))
                If type = "I"c Then _w.Write(CInt(v))
                If type = "L"c Then _w.Write(CLng(v))
                If type = "F"c Then _w.Write(CDbl(v))
                If type = "D"c Then
                    ' 1900/01/01 からの日数と、その日の 1/300 秒
                    Dim d As Date = v
                    _w.Write(CInt((d.Date - New Date(1900, 1, 1)).TotalDays))
                    _w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                End If
            Case Else
                ' PLP: 全長 (NULL は全ビット 1)、チャンク (長さ + データ)、終端 0
                If isNull Then _w.Write(ULong.MaxValue) : Return
                Dim data As Byte() = If(type = "B"c, DirectCast(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                _w.Write(CULng(data.Length))
                If data.Length > 0 Then _w.Write(data.Length) : _w.Write(data)
                _w.Write(0)
        End Select
    End Sub

#End Region

End Class
