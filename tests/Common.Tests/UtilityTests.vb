''' <summary>
''' Checks that the byte-length helpers count full-width characters as two bytes: "ABあいC" is 7, and
''' LeftB(s, 3) drops the half-cut あ.
''' </summary>
Public Class UtilityTests

    <Fact>
    Public Sub ByteFunctionsCountFullWidthAsTwo()
        Dim s As String = "ABあいC"
        Assert.Equal(7, Common.Utility.LenB(s))
        Assert.Equal("ABあ", Common.Utility.LeftB(s, 4))
        Assert.Equal("AB", Common.Utility.LeftB(s, 3))
        Assert.Equal("いC", Common.Utility.RightB(s, 3))
        Assert.Equal("あい", Common.Utility.MidB(s, 3, 4))
    End Sub

End Class
