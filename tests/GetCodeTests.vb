''' <summary>
''' Checks that GetCode inspects raw bytes and returns Nothing for empty, plain ASCII or binary
''' data, and otherwise an Encoding that matches how the UTF-16, JIS or Japanese text was produced.
''' </summary>
Public Class GetCodeTests
    <Fact>
    Public Sub AsciiEmptyAndBinaryGiveNothing()
        Assert.Null(GetCode(New Byte() {}))
        Assert.Null(GetCode(Encoding.ASCII.GetBytes("LINE 0,0")))
        Assert.Null(GetCode(New Byte() {&H41, &H2, &H42}))
    End Sub

    <Fact>
    Public Sub AsciiStoredAsUtf16GivesUnicode()
        ' ASCII stored as UTF-16 must be reported as Encoding.Unicode.
        Assert.Equal(Encoding.Unicode, GetCode(Encoding.Unicode.GetBytes("LINE")))
    End Sub

    <Fact>
    Public Sub JisEscapeGivesCodePage50220()
        ' ESC $ B, two JIS bytes, ESC ( B
        Assert.Equal(50220, GetCode(New Byte() {&H1B, &H24, &H42, &H46, &H7C, &H1B, &H28, &H42}).CodePage)
    End Sub

    <Fact>
    Public Sub JapaneseTextGivesItsEncoding()
        ' Each code page encodes the same text, so GetCode must give that code page back.
        For Each cp In {932, 51932, 65001}
            Assert.Equal(cp, GetCode(Encoding.GetEncoding(cp).GetBytes("日本語の図面")).CodePage)
        Next
    End Sub
End Class
