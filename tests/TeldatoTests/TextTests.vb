Imports Teldato.Utils

Public Class TextTests

    <Fact>
    Public Sub LimitTextLengthCutsOnlyLongerText()
        ' Only text longer than the limit is cut, and Nothing passes through.
        Assert.Equal("abc", Text.LimitTextLength("abcdef", 3))
        Assert.Equal("ab", Text.LimitTextLength("ab", 3))
        Assert.Null(Text.LimitTextLength(Nothing, 3))
    End Sub

    <Fact>
    Public Sub WordWrapBreaksBeforeTheWordThatOverflows()
        ' The result starts with a space. "aa bb" has 5 characters and fits, but adding " cc"
        ' makes 8, so cc starts a new line.
        Assert.Equal(" aa bb" & vbNewLine & "cc", Text.WordWrap("aa bb cc", 5))
        ' A word longer than the limit goes on a line of its own and is not broken.
        Assert.Equal(" a" & vbNewLine & "toolongword", Text.WordWrap("a toolongword", 5))
        ' A line after a break counts its separator too.
        Assert.Equal(" Sehr geehrte" & vbNewLine & "Frau" & vbNewLine & "Schröder", Text.WordWrap("Sehr geehrte Frau Schröder", 12))
    End Sub

    <Fact>
    Public Sub SplitMailAdressFindsEveryAddressInOrder()
        ' Addresses come back in the order found, duplicates included, without display names or
        ' the ; and , separators.
        Assert.Equal({"ann@example.com", "bob@example.org", "ann@example.com"},
                     Text.SplitMailAdress("Ann <ann@example.com>; bob@example.org, again ann@example.com"))
        Assert.Empty(Text.SplitMailAdress("  "))
    End Sub

    <Fact>
    Public Sub QuoteSplitKeepsQuotedDelimiters()
        ' Only the first line is split, the quotes around a field are removed, and its comma is
        ' kept.
        Assert.Equal({"a", "b,c", "d"}, Text.QuoteSplit("a,""b,c"",d" & vbCrLf & "x,y", ","))
        ' Extra delimiters can be passed as further arguments.
        Assert.Equal({"a", "b", "c"}, Text.QuoteSplit("a;b|c", ";", "|"))
    End Sub

    <Fact>
    Public Sub MergeTextArraySkipsEmptyEntries()
        ' Empty and Nothing entries are skipped, so no separators are doubled.
        Assert.Equal("a;b", Text.MergeTextArray({"a", "", Nothing, "b"}, ";"))
        Assert.Equal("", Text.MergeTextArray(Nothing, ";"))
        Assert.Equal("", Text.MergeTextArray({}, ";"))
    End Sub

    <Fact>
    Public Sub TextToByteRoundTripsUtf8()
        Dim bytes = Text.TextToByte("Grüße")
        ' In UTF-8, ü and ß take two bytes each, so 5 characters become 7 bytes.
        Assert.Equal(7, bytes.Length)
        Assert.Equal("Grüße", Text.ByteToText(bytes))
        ' Text that is only whitespace gives Nothing.
        Assert.Null(Text.TextToByte("   "))
        Assert.Null(Text.ByteToText(Nothing))
    End Sub

End Class
