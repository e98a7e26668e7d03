Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Public Class PagerTests

    <Fact>
    Public Sub LongListsKeepTheEndsAndSeparateTheSkippedRuns()
        ' Page 10 of 100 items at 5 per page gives 20 pages. The list keeps two pages at each end
        ' and one on each side of the current page, with a separator for each skipped run.
        Dim pager As New PagerModel(10, 100, 5)

        Dim pages = pager.SevenItemPagerList.Select(Function(i) If(i.Seperator, "…", i.PageNumber.ToString())).ToList()

        Assert.Equal({"1", "2", "…", "9", "10", "11", "…", "19", "20"}, pages)
        Assert.True(pager.SevenItemPagerList.Single(Function(i) i.Selected).PageNumber = 10)
    End Sub

    <Fact>
    Public Sub TheLastPageEndsAtTheItemCount()
        ' At 5 per page, 12 items make pages 1-5, 6-10 and 11-12, so PageEnd is clipped to 12
        ' instead of 15.
        Dim pager As New PagerModel(3, 12, 5)

        Assert.Equal(3, pager.PageCount)
        Assert.Equal(11, pager.PageStart)
        Assert.Equal(12, pager.PageEnd)
    End Sub

End Class
