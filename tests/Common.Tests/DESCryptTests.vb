Imports Common.Security.Cryptography

Public Class DESCryptTests

    <Fact>
    Public Sub DecryptRefusesWrongPassword()
        Dim cipher As String = DESCrypt.EncryptString("STD20301231", "会社＠電子取引")
        Assert.Equal("STD20301231", DESCrypt.DecryptString(cipher, "会社＠電子取引"))
        ' ThrowsAny passes for any exception type, derived ones included, so the test fixes only
        ' that decrypting with another password fails.
        Assert.ThrowsAny(Of Exception)(Function() DESCrypt.DecryptString(cipher, "別会社＠電子取引"))
    End Sub

End Class
