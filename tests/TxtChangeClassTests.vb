''' <summary>
''' xUnit tests for TxtChangeClass: one Fact per converter checks a short sample, then further Facts
''' pin shared rules, namely empty output for empty or Nothing input, the joining of voiced marks,
''' and which characters a converter leaves untouched.
''' </summary>
Public Class TxtChangeClassTests

    ''' <summary>
    ''' xUnit makes a new instance of this class for each Fact, so no test sees another test's
    ''' converter.
    ''' </summary>
    Private ReadOnly conv As New txtchangeclass.TxtChangeClass()

    ' One test a job.

    <Fact>
    Public Sub StrChWideWidensLettersDigitsSpacesAndKana()
        Assert.Equal("Ａｂ９　ガス", conv.StrChWide("Ab9 ｶﾞｽ"))
    End Sub

    <Fact>
    Public Sub StrChNarrowNarrowsLettersDigitsSpacesAndKana()
        ' The input is StrChWide's expected output, so these two tests together show a round trip
        ' on this sample.
        Assert.Equal("Ab9 ｶﾞｽ", conv.StrChNarrow("Ａｂ９　ガス"))
    End Sub

    <Fact>
    Public Sub StrChKtoHTurnsKatakanaIntoHiragana()
        Assert.Equal("がす", conv.StrChKtoH("ガス"))
    End Sub

    <Fact>
    Public Sub StrChHtoKTurnsHiraganaIntoKatakana()
        Assert.Equal("ガス", conv.StrChHtoK("がす"))
    End Sub

    <Fact>
    Public Sub StrChWideAWidensLatinLettersAndDigits()
        Assert.Equal("Ａｂ９", conv.StrChWideA("Ab9"))
    End Sub

    <Fact>
    Public Sub StrChNarrowANarrowsLatinLettersAndDigits()
        Assert.Equal("Ab9", conv.StrChNarrowA("Ａｂ９"))
    End Sub

    <Fact>
    Public Sub StrChWideKWidensHalfWidthKatakana()
        Assert.Equal("ガス", conv.StrChWideK("ｶﾞｽ"))
    End Sub

    <Fact>
    Public Sub StrChNarrowKNarrowsFullWidthKatakana()
        Assert.Equal("ｶﾞｽ", conv.StrChNarrowK("ガス"))
    End Sub

    ' The rules the jobs rest on.

    <Fact>
    Public Sub EveryMethodGivesEmptyForEmptyOrNothing()
        Dim methods As Func(Of String, String)() = {
            AddressOf conv.StrChWide, AddressOf conv.StrChNarrow, AddressOf conv.StrChKtoH,
            AddressOf conv.StrChHtoK, AddressOf conv.StrChWideA, AddressOf conv.StrChNarrowA,
            AddressOf conv.StrChWideK, AddressOf conv.StrChNarrowK}
        For Each method In methods
            Assert.Equal("", method(""))
            Assert.Equal("", method(Nothing))
        Next
    End Sub

    <Fact>
    Public Sub StrChWideKJoinsVoicedPairsAndLeavesUnlistedKanaHalfWidth()
        ' Half-width ﾊ plus the separate ﾟ mark must join into the single character パ, so two
        ' characters become one.
        Assert.Equal("パン", conv.StrChWideK("ﾊﾟﾝ"))
        ' The expected output equals the input, so small ｯ, the long mark and a lone voiced mark
        ' all stay half-width.
        Assert.Equal("ｯｰﾞ", conv.StrChWideK("ｯｰﾞ"))
    End Sub

    <Fact>
    Public Sub StrChWideAAndStrChNarrowALeaveSymbolsSpacesAndKanaAlone()
        Assert.Equal("Ａ! ｶ", conv.StrChWideA("A! ｶ"))
        Assert.Equal("A！　カ", conv.StrChNarrowA("Ａ！　カ"))
    End Sub

    <Fact>
    Public Sub StrChNarrowKLeavesHiraganaSmallKanaAndLongMarkAlone()
        Assert.Equal("ｶかッー", conv.StrChNarrowK("カかッー"))
    End Sub

End Class
