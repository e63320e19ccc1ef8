Public Class KanjiConverterTests

    <Fact>
    Public Sub HenkanWritesEachStyle()
        Assert.Equal("123", Mtm.fnc.henkan("123", "123"))
        Assert.Equal("１２３", Mtm.fnc.henkan("123", "１２３"))
    End Sub

End Class
