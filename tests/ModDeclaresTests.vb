Imports Remora_Configurator

''' <summary>
''' Tests the helpers imported from Remora_Configurator: settings-reply parsing, hex encoders,
''' address and port checks, escape handling and coloured console output.
''' </summary>
Public Class ModDeclaresTests

    ' The stand-in's settings with status 1 and other values in the reserved bytes, as a converter
    ' sends them.
    Private Const Reply As String = "0000010A2F0002FFFFFF000A2F00010A2F00010FA10FA20300000000000000000000287ABEF56FE30452656D6F72613120200001020300000000000104050601000A2F000131302E34372E302E310000000000000000000000000000000000000000000708005003E8EF010203000000000000000001"

    <Fact>
    Public Sub ParseDataStringReadsEachFieldAtItsOffset()
        ' There are 26 expected strings, listed in the order ParseDataString returns the fields it
        ' reads from the reply.
        Dim expected As String() = {"10.47.0.2", "255.255.255.0", "10.47.0.1", "10.47.0.1", "4001", "4002", "03", "28:7A:BE:F5:6F:E3", "4", "Remora1",
                                    "1", "2", "3", "1", "4", "5", "6", "1", "10.47.0.1", "7", "8", "80", "1000", "1", "239.1.2.3", "10.47.0.1"}
        Assert.Equal(expected, ParseDataString(Reply))
    End Sub

    <Fact>
    Public Sub HexHelpersWriteThePacketsFields()
        Assert.Equal("C0A8010A", IpToHex("192.168.1.10"))
        ' 4001 is 0x0FA1, so the result is padded with leading zeros to the four digits asked for.
        Assert.Equal("0FA1", DecimalToHex(4001, 4))
        Assert.Equal("41420D", AsciiToHex("AB" & vbCr))
        ' The length counts bytes: "AB" fills two of five bytes and three 00 bytes pad the rest,
        ' while the next case cuts "ABCDE" down to three bytes.
        Assert.Equal("4142000000", StringToHexWithPadding("AB", 5))
        Assert.Equal("414243", StringToHexWithPadding("ABCDE", 3))
        Assert.Equal(New Byte() {0, &HA, &HFF}, HexStringToByteArray("000AFF"))
        ' The position is 1-based, so "ABC" overwrites characters 3 to 5 and the string stays six
        ' long.
        Assert.Equal("00ABC0", ReplaceString("000000", 3, "ABC"))
    End Sub

    <Fact>
    Public Sub IsValidIPv4TakesFourNumbersUpTo255AndNothingElse()
        Assert.True(IsValidIPv4("0.0.0.0") AndAlso IsValidIPv4("255.255.255.255"))
        ' A leading space, a trailing dot, a sign, four digits and the empty string must each
        ' fail.
        For Each bad In {"256.0.0.1", "1.2.3", "1.2.3.4.5", "1.2.3.", "a.b.c.d", " 1.2.3.4", "1.2.3.-4", "1.2.3.1000", ""}
            Assert.False(IsValidIPv4(bad), bad)
        Next
    End Sub

    <Fact>
    Public Sub IsValidPortTakesWholeNumbersFrom1To65535()
        Assert.True(IsValidPort("1") AndAlso IsValidPort("65535"))
        ' Zero, a decimal point, a sign and any value above 65535 are refused.
        For Each bad In {"0", "65536", "80a", "-1", "8.0", "999999", ""}
            Assert.False(IsValidPort(bad), bad)
        Next
    End Sub

    <Fact>
    Public Sub ReplaceHexWithAsciiTurnsEscapesIntoCharacters()
        ' Only two hex digits follow each \x, so "\x010000" gives character 1 and then "0000" as
        ' typed.
        Assert.Equal("~" & ChrW(1) & "0000@QRYSYS;" & ChrW(3), ReplaceHexWithAscii("\x7e\x010000@QRYSYS\x3b\x03"))
        ' An escape without two hex digits is left unchanged.
        Assert.Equal("\xg1 \x4", ReplaceHexWithAscii("\xg1 \x4"))
    End Sub

    <Fact>
    Public Sub ConvertToVisibleShowsControlCharactersAsTagsOrHex()
        Dim text As String = "a" & ChrW(0) & ChrW(13) & ChrW(10) & ChrW(31) & ChrW(127) & " ~"
        Assert.Equal("a<NUL><CR><LF><US><DEL> ~", ConvertToVisible(text, True))
        ' Space and "~" stay as they are, but DEL (127) is escaped like the codes below 32.
        Assert.Equal("a\x00\x0d\x0a\x1f\x7f ~", ConvertToVisible(text, False))
    End Sub

    <Fact>
    Public Sub AppendColorTagsLineAddsALineWithItsTagsInASecondColour()
        Using rtb As New RichTextBox()
            AppendColorTagsLine(rtb, "first", Color.White)
            AppendColorTagsLine(rtb, "ok<CR>", Color.LightGreen)
            AppendColorTagsLine(rtb, "ab<ESC>[0m", Color.White)
            Assert.Equal({"first", "ok<CR>", "ab<ESC>[0m"}, rtb.Lines)
            ' "first" plus its line break takes offsets 0 to 5, so "ok" sits at 6-7 and "<CR>" at
            ' 8-11.
            rtb.Select(6, 2)
            Dim textColour As Color = rtb.SelectionColor
            rtb.Select(8, 4)
            Assert.Equal(Color.LightGreen.ToArgb(), textColour.ToArgb())
            Dim tagColour As Color = rtb.SelectionColor
            Assert.NotEqual(textColour.ToArgb(), tagColour.ToArgb())
            ' A tag with text after it on a later line: the tag, then the text, each in its own colour.
            For i As Integer = 0 To 9
                ' The third line starts at 13; i from 2 to 6 covers "<ESC>", with "ab" before it
                ' and "[0m" after it.
                rtb.Select(13 + i, 1)
                Assert.Equal(If(i >= 2 AndAlso i <= 6, tagColour, Color.White).ToArgb(), rtb.SelectionColor.ToArgb())
            Next
        End Using
    End Sub

End Class
