Imports Etabs2013ksoft

Public Class LibraryTests
    <Fact>
    Public Sub SplitLineTakesTheWordAtTheIndex()
        ' The doubled space counts as a word here, so index 2 is Frame.
        Assert.Equal("Frame", Class_etabs2013_convert.split_line("Concrete  Frame Design", 2))
        ' Index 0 gives a whole phrase.
        Assert.Equal("Concrete Column Design", Class_etabs2013_convert.split_line("Concrete  Column Design Summary", 0))
    End Sub
End Class
