' xUnit tests that check the text helpers in modTextManipulation by passing fixed strings and
' comparing each result with an expected literal. The helpers covered strip leading or trailing
' articles, turn "Last, First" names around in both directions, collapse runs of spaces and cut
' text to 30 characters.
Imports GARRONO

' The program's forms and modules share state, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TextManipulationTests

    <Fact>
    Public Sub CleanTitle_RemovesLeadingAndTrailingArticles()
        Assert.Equal("Gambler", modTextManipulation.GBCleanTitle("The Gambler"))
        Assert.Equal("Gambler", modTextManipulation.GBCleanTitle("Gambler, The"))
        ' A trailing space after the article does not stop it from being removed.
        Assert.Equal("Gambler", modTextManipulation.GBCleanTitle("Gambler, The "))
        Assert.Equal("Day in the Life", modTextManipulation.GBCleanTitle("Day in the Life, A"))
        ' Exactly ", The" is too short to be stripped.
        Assert.Equal(", The", modTextManipulation.GBCleanTitle(", The"))
    End Sub

    <Fact>
    Public Sub CleanArtist_RemovesArticlesAndFlipsNames()
        Assert.Equal("Beatles", modTextManipulation.GBCleanArtist("The Beatles"))
        Assert.Equal("Beatles", modTextManipulation.GBCleanArtist("Beatles, The"))
        ' With no article present, the part after the comma moves to the front.
        Assert.Equal("Johnny Cash", modTextManipulation.GBCleanArtist("Cash, Johnny"))
        ' The ", A" rule belongs to titles only.
        Assert.Equal("A Band", modTextManipulation.GBCleanArtist("Band, A"))
    End Sub

    <Fact>
    Public Sub CommaFlipEntireArtist_FlipsEachSideOfTheAmpersand()
        ' The ampersand splits the input, and each side is flipped on its own before the sides are
        ' rejoined.
        Assert.Equal("Johnny Cash & June Carter", modTextManipulation.CommaFlipEntireArtist("Cash, Johnny & Carter, June"))
        Assert.Equal("Garth Brooks", modTextManipulation.CommaFlipEntireArtist("Brooks, Garth"))
        Assert.Equal("Madonna", modTextManipulation.CommaFlipEntireArtist("Madonna"))
        ' Everything after the comma moves to the front, so "Garth Band" goes before "Brooks".
        Assert.Equal("Garth Band Brooks", modTextManipulation.CommaFlipEntireArtist("Brooks, Garth Band"))
    End Sub

    <Fact>
    Public Sub CommaFlipReverse_MovesTheFirstWordBehindTheSecond()
        Assert.Equal("Cash, Johnny", modTextManipulation.CommaFlipReverseFirstTwoWords("Johnny Cash"))
        Assert.Equal("Brooks, Garth Band", modTextManipulation.CommaFlipReverseFirstTwoWords("Garth Brooks Band"))
        Assert.Equal("Madonna", modTextManipulation.CommaFlipReverseFirstTwoWords("Madonna"))
        ' Only the first two words are swapped, so the part after the ampersand stays as it is.
        Assert.Equal("Cash, Johnny & June", modTextManipulation.CommaFlipReverseFirstTwoWords("Johnny Cash & June"))
    End Sub

    <Fact>
    Public Sub RemoveExtraSpacesAndTrimTo30()
        Assert.Equal("A B C", modTextManipulation.RemoveExtraSpaces("A    B  C"))
        ' Input one character over the limit loses its last character, giving exactly 30.
        Assert.Equal(New String("x"c, 30), modTextManipulation.TrimTo30(New String("x"c, 31)))
        Assert.Equal("short", modTextManipulation.TrimTo30("short"))
    End Sub

End Class
