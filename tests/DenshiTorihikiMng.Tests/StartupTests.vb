Public Class StartupTests

    <Fact>
    Public Sub RegisteredStartReachesTheListAsTheBuiltInUser()
        TestEnv.Reset()
        TestEnv.SetLocal("BACKUP_WARNING_PATH_CHK", "1")
        Dim title As String = Nothing
        Dim ui As New UiDriver()
        ui.OnForm(Of FrmB0100)(Sub(f)
                                   title = f.Text
                                   f.Close()
                               End Sub)
        TestEnv.StartProgram(ui)
        Assert.Equal("USE", GlobalInfo.LoginUser.USERID)
        Assert.Contains("スタンドアロン版", title)
    End Sub

End Class
