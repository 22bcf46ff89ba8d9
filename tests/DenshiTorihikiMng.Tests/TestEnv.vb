Imports System.Configuration
Imports System.Reflection

''' <summary>
''' The program's folder (the test assembly's own, where the build puts the exe, its templates and the
''' save folder), put back to a known state before each test, and helpers to drive its screens.
''' </summary>
Public Module TestEnv

    Public ReadOnly Property ExeDir As String
        Get
            Return My.Application.Info.DirectoryPath
        End Get
    End Property

    Public ReadOnly Property SaveDir As String
        Get
            Return Path.Combine(ExeDir, "Denshi")
        End Get
    End Property

    ''' <summary>
    ''' Fresh databases from the templates, an empty save folder, no leftover files and MDB stand-alone
    ''' settings; registered writes UserEntry.txt as the registration does.
    ''' </summary>
    Public Sub Reset(Optional registered As Boolean = True)
        For Each f In {"MDB\DCData.mdb", "MDB\DCUser.mdb", "UserEntry.txt", "SQLServerEntry.txt", "FormSettings.xml",
                       "FormSettings_DenshiTorihikiMng.xml", "DenshiTorihikiMng_VU103.log"}
            File.Delete(Path.Combine(ExeDir, f))
        Next
        For Each d In {SaveDir, Path.Combine(ExeDir, "バックアップ"), Path.Combine(ExeDir, "Temp"), Path.Combine(ExeDir, "SQLServer")}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        Directory.CreateDirectory(SaveDir)
        File.Copy(Path.Combine(ExeDir, "MDB\DCData_Base.mdb"), Path.Combine(ExeDir, "MDB\DCData.mdb"))
        File.Copy(Path.Combine(ExeDir, "MDB\DCUser_Base.mdb"), Path.Combine(ExeDir, "MDB\DCUser.mdb"))
        If registered Then
            File.WriteAllText(Path.Combine(ExeDir, "UserEntry.txt"), Now.ToString("yyyy/MM/dd") & vbCrLf & "テスト会社" & vbCrLf)
        End If
        SetConfig("DenshiTorihikiMngSQLServerFlg", "0")
        SetConfig("DenshiTorihikiMngMultiUserFlg", "0")
        GlobalInfo.SQLServerFlg = False
        GlobalInfo.LoginUser = Nothing
    End Sub

    Public Sub SetConfig(key As String, value As String)
        Dim conf As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        conf.AppSettings.Settings.Remove(key)
        conf.AppSettings.Settings.Add(key, value)
        conf.Save(ConfigurationSaveMode.Modified)
    End Sub

    ''' <summary>Runs SQL with ? parameters on a database file of the program's folder.</summary>
    Public Function Sql(mdb As String, text As String, ParamArray values() As Object) As DataTable
        Using cn = MdbAccess.CreateConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(ExeDir, "MDB", mdb))
            cn.Open()
            ' The OleDb stand-in is compiled into the program, so its types are reached through it.
            Dim asm = GetType(MdbAccess).Assembly
            Dim cmd As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), text, cn, Nothing)
            For Each v In values
                cmd.Parameters.AddWithValue("p", v)
            Next
            Dim dt As New DataTable
            If text.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                Dim da As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), cmd)
                da.Fill(dt)
            Else
                cmd.ExecuteNonQuery()
            End If
            Return dt
        End Using
    End Function

    ''' <summary>How many handles this process holds on a database file of the program's folder: an open connection holds one.</summary>
    Public Function OpenHandles(mdb As String) As Integer
        Dim psi As New Diagnostics.ProcessStartInfo("ls", "-l /proc/" & Diagnostics.Process.GetCurrentProcess().Id & "/fd") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Diagnostics.Process.Start(psi)
            Return p.StandardOutput.ReadToEnd().Split(ChrW(10)).Count(Function(l) l.EndsWith(" -> " & Path.Combine(ExeDir, "MDB", mdb)))
        End Using
    End Function

    ''' <summary>Sets a LOCALINFO value in the user database.</summary>
    Public Sub SetLocal(key As String, value As String)
        Sql("DCUser.mdb", "UPDATE LOCALINFO SET KEYNAME = ? WHERE KEYCD = ?", value, key)
    End Sub

    ''' <summary>Starts the program as it starts itself (FrmMain) while the driver plays its steps.</summary>
    Public Sub StartProgram(ui As UiDriver)
        ui.Run(Sub()
                   Using main As New FrmMain()
                       main.Show()
                   End Using
               End Sub)
    End Sub

    Public Function Grid(spd As FarPoint.Win.Spread.FpSpread) As DataGridView
        Return spd.Controls.OfType(Of DataGridView)().First()
    End Function

    ''' <summary>Double-clicks a cell of the grid as the mouse would.</summary>
    Public Sub DoubleClickCell(spd As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        Dim g = Grid(spd)
        g.CurrentCell = g(col, row)
        Dim m = GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        m.Invoke(g, {New DataGridViewCellMouseEventArgs(col, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
    End Sub

    ''' <summary>Clicks a cell of the grid as the mouse would.</summary>
    Public Sub ClickCell(spd As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        Dim g = Grid(spd)
        If row >= 0 Then g.CurrentCell = g(col, row)
        Dim m = GetType(DataGridView).GetMethod(If(row >= 0, "OnCellMouseClick", "OnColumnHeaderMouseClick"), BindingFlags.NonPublic Or BindingFlags.Instance)
        m.Invoke(g, {New DataGridViewCellMouseEventArgs(col, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
    End Sub

    ''' <summary>A private field of a form (its controls are Friend WithEvents fields).</summary>
    Public Function Field(Of T)(owner As Object, name As String) As T
        Dim t0 As Type = owner.GetType()
        While t0 IsNot Nothing
            Dim fi = t0.GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If fi Is Nothing Then fi = t0.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return CType(fi.GetValue(owner), T)
            t0 = t0.BaseType
        End While
        Throw New MissingFieldException(owner.GetType().Name, name)
    End Function

End Module
