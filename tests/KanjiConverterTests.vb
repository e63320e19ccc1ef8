''' <summary>
''' Pins how KanjiConverter.henkan writes a number in the style named by a sample string, and how
''' suremoji adds the last digit after ノ.
''' </summary>
Public Class KanjiConverterTests

    <Fact>
    Public Sub HenkanWritesEachStyle()
        Assert.Equal("123", Mtm.KanjiConverter.henkan("123", "123"))
        Assert.Equal("１２３", Mtm.KanjiConverter.henkan("123", "１２３"))
        Assert.Equal("百二十三", Mtm.KanjiConverter.henkan("123", "百二十三"))
        Assert.Equal("二百十", Mtm.KanjiConverter.henkan("210", "百二十三"))
        ' Zero in the kanji style gives an empty string, as does a sample that names no known
        ' style.
        Assert.Equal("", Mtm.KanjiConverter.henkan("0", "百二十三"))
        ' The 一二三 style writes digit by digit with a full-width zero, so 7 is padded to ０七.
        Assert.Equal("一０五", Mtm.KanjiConverter.henkan("105", "一二三"))
        Assert.Equal("０七", Mtm.KanjiConverter.henkan("7", "一二三"))
        Assert.Equal("百弐拾参", Mtm.KanjiConverter.henkan("123", "百弐拾参"))
        Assert.Equal("壱百壱拾", Mtm.KanjiConverter.henkan("110", "壱百弐拾参"))
        Assert.Equal("", Mtm.KanjiConverter.henkan("123", "abc"))
    End Sub

    <Fact>
    Public Sub StyleOf003sFourthButtonGivesPositionalDigits()
        ' RadioButton4 and the .mta files it writes spell the style with katakana ニ.
        Assert.Equal("０七", Mtm.KanjiConverter.henkan("7", "一ニ三"))
        Assert.Equal("一０五", Mtm.KanjiConverter.suremoji("105", "一ニ三"))
    End Sub

    <Fact>
    Public Sub SuremojiAddsTheLastDigitAsTheNoPart()
        Assert.Equal("百二十三ノ五", Mtm.KanjiConverter.suremoji("1235", "百二十三"))
        ' A final 0 adds no ノ part, and the two-digit 12 is written whole as 十二.
        Assert.Equal("百二十三", Mtm.KanjiConverter.suremoji("1230", "百二十三"))
        Assert.Equal("十二", Mtm.KanjiConverter.suremoji("12", "百二十三"))
    End Sub

End Class
