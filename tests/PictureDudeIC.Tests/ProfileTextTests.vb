Imports PictureDudeIC

''' <summary>The comma-separated lists of profiles.xml, such as effectslist="2,5".</summary>
Public Class ProfileTextTests

    <Theory>
    <InlineData(Nothing, 0)>
    <InlineData("", 0)>
    <InlineData("7", 1)>
    <InlineData("2, 5,9", 3)>
    <InlineData("a,,b", 3)>
    <InlineData("a,", 2)>
    Public Sub CountCSWordsCountsEmptyWordsToo(ByVal text As String, ByVal count As Integer)
        ' Nothing and "" give 0. Otherwise the count is one more than the number of commas, so
        ' "a,," gives 3 and "a," gives 2.
        Assert.Equal(count, New ProfileHelper().CountCSWords(text))
    End Sub

    <Fact>
    Public Sub GetCSWordReturnsTrimmedWordsAndNothingOutOfRange()
        Dim helper As New ProfileHelper()
        ' Indexes start at 1.
        Assert.Equal("2", helper.GetCSWord("2, 5,9", 1))
        ' The word " 5" comes back trimmed as "5".
        Assert.Equal("5", helper.GetCSWord("2, 5,9", 2))
        Assert.Equal("9", helper.GetCSWord("2, 5,9", 3))
        ' An empty word between two commas gives "", not Nothing.
        Assert.Equal("", helper.GetCSWord("a,,b", 2))
        ' Index 0, an index past the last word, and any index into "" all give Nothing.
        Assert.Null(helper.GetCSWord("2, 5,9", 0))
        Assert.Null(helper.GetCSWord("2, 5,9", 4))
        Assert.Null(helper.GetCSWord("", 1))
    End Sub
End Class
