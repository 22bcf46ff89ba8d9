Imports System.Configuration

Public Class SqlAccessTests

    <Fact>
    Public Sub PlainIdAndPasswordMoveIntoEncryptedSettingsAndComeBack()
        Dim conf As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        For Each k As String In {"TestConn", "TestConnID", "TestConnPW"}
            conf.AppSettings.Settings.Remove(k)
        Next
        conf.AppSettings.Settings.Add("TestConn", "Data Source=s;User ID=app;Password=secret;Initial Catalog=db")
        conf.Save(ConfigurationSaveMode.Modified)

        Common.SqlAccess.setEncryptConnectionString("TestConn", "app", "secret")

        Assert.Equal("Data Source=s;Initial Catalog=db", Common.ConfigOperation.AppConfigRead("TestConn"))
        Assert.NotEqual("app", Common.ConfigOperation.AppConfigRead("TestConnID"))
        Assert.NotEqual("", Common.ConfigOperation.AppConfigRead("TestConnPW") & "")
        Assert.Equal("Data Source=s;Initial Catalog=db;User ID=app;password=secret",
                     Common.SqlAccess.getDecryptConnectionString("TestConn"))
    End Sub

End Class
