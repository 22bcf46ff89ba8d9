' 代替 (stand-in): SQL Server。Common.SqlAccess (System.Data.SqlClient) の接続先として、
' 127.0.0.1:<port> で TDS 7.4 (MS-TDS) を受け、SQL を SQLite ファイル <folder>/<Initial Catalog>.mdb で
' Mono.Data.Sqlite により実行する (stubs/OleDb の SQL Server モードと同じ配置)。
' 起動: mono SqlServer.exe <folder> [port]   (port の既定は 1433)
' サインインは代替: どのユーザーも受け付け、ログインごとにユーザーとデータベースを表示する。
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("使い方: mono SqlServer.exe <folder> [port]")
            Return 1
        End If
        Dim folder As String = IO.Path.GetFullPath(args(0))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 1433)
        Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(TsqlLike))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in: 127.0.0.1," & port & " " & folder)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, folder)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

End Module
