''' <summary>
''' SqlAccess のテストの接続先: stubs/SqlServer を、App.config の DBConnectionString が指すポートで新しいフォルダに起動する。
''' Initial Catalog の空のデータベースファイルを置き、スタンドインの表示 (ログインごとの行) を集める。
''' </summary>
Public Class SqlServerStandIn
    Implements IDisposable

    ''' <summary>
    ''' Lines are added from the output event's thread and polled by WaitFor on the test thread, so
    ''' every access holds the lock.
    ''' </summary>
    Private ReadOnly _output As New List(Of String)
    Private ReadOnly _process As Process
    Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "SqlServerStandIn-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim b As New SqlConnectionStringBuilder(Common.ConfigOperation.AppConfigRead("DBConnectionString"))
        IO.Directory.CreateDirectory(_folder)
        IO.File.Create(IO.Path.Combine(_folder, b.InitialCatalog & ".mdb")).Dispose()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe")
        _process = New Process With {.StartInfo = New ProcessStartInfo("mono", $"""{exe}"" ""{_folder}"" {b.DataSource.Split(","c)(1)}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler _process.OutputDataReceived, Sub(s, e)
                                                    If e.Data IsNot Nothing Then SyncLock _output : _output.Add(e.Data) : End SyncLock
                                                End Sub
        _process.Start()
        _process.BeginOutputReadLine()
        If Not WaitFor("SQL Server stand-in:") Then Throw New TimeoutException("stubs/SqlServer が起動しません")
    End Sub

    ' スタンドインが text で始まる行を表示したか (10 秒まで待つ)
    Public Function WaitFor(text As String) As Boolean
        ' 100 polls, 100 ms apart, give about 10 seconds; the lock is released before each sleep
        ' so new lines can arrive.
        For i As Integer = 1 To 100
            SyncLock _output
                If _output.Any(Function(l) l.StartsWith(text)) Then Return True
            End SyncLock
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pools are cleared before the kill, and the exit is awaited before the folder is deleted,
        ' so the process no longer holds its files.
        SqlConnection.ClearAllPools()
        _process.Kill()
        _process.WaitForExit()
        IO.Directory.Delete(_folder, True)
    End Sub

End Class
