''' <summary>
''' Checks how GoogleSearchPage.ParseFromHTML reads hand-written results pages in the layout
''' SearchServer renders. The page title gives SearchTerm, "About N results" gives TotalResults,
''' each div of class "g" gives a numbered result, and a list under "Sponsored Links" gives the ads,
''' reported both as PageAds and as AdWords. Redirect links are unwrapped and decoded, and a page
''' cut off mid-tag is rejected with "Incomplete HTML". StringFromTo is checked for an empty match
''' between markers.
''' </summary>
Public Class ParserTests

    ''' <summary>
    ''' The second result links through /url?q= with an escaped query and extra &amp;amp;
    ''' parameters.
    ''' </summary>
    Private Const Results As String =
        "<ol><li class=""g"">" &
        "<div class=""g""><h3 class=""r""><a href=""http://blog.example.com/post"">Dog <b>Training</b> Blog</a></h3><div class=""s"">Tips on training &amp; care<br><cite>blog.example.com/post</cite></div></div>" &
        "<div class=""g""><h3 class=""r""><a href=""/url?q=http://www.example.edu/dogs%3Fpage%3D2&amp;sa=U&amp;ei=x"">Dogs at Example U</a></h3><div class=""s"">A campus page<br><cite>www.example.edu/dogs</cite></div></div>" &
        "</li></ol></body></html>"

    ''' <summary>
    ''' One sponsored entry. n makes its title, text lines and shop URL distinct.
    ''' </summary>
    Private Shared Function Ad(n As Integer) As String
        Return String.Format("<li><h3><a id=""pa{0}"" href=""/aclk?sa=L&amp;q=http://www.shop{0}.com/"">Ad {0}</a></h3>First line {0}<br>Second line {0}<br><cite>www.shop{0}.com</cite></li>", n)
    End Function

    <Fact>
    Public Sub ParsesRegularResults()
        Dim page As New GoogleSearchPage
        Assert.True(page.ParseFromHTML("<html><head><title>dog training - Google Search</title></head><body><div>About 1,234 results</div>" & Results, 0))
        Assert.Equal("dog training", page.SearchTerm)
        Assert.Equal(1234.0, page.TotalResults)
        ' The redirect is unwrapped, %3F and %3D are decoded, and the trailing sa and ei
        ' parameters are dropped.
        Assert.Equal({"http://blog.example.com/post", "http://www.example.edu/dogs?page=2"}, page.Results.Select(Function(r) r.URL))
        Assert.Equal({"Dog Training Blog", "Dogs at Example U"}, page.Results.Select(Function(r) r.Title))
        ' "&amp;" becomes " and ", and the spaces around it are kept, which gives two spaces on
        ' each side.
        Assert.Equal({"Tips on training  and  care", "A campus page"}, page.Results.Select(Function(r) r.Text))
        Assert.Equal({1L, 2L}, page.Results.Select(Function(r) r.Position))
        Assert.Equal("", page.ParseErrorDetails)
    End Sub

    <Fact>
    Public Sub ParsesSponsoredAds()
        Dim page As New GoogleSearchPage
        Assert.True(page.ParseFromHTML("<html><head><title>shoes - Google Search</title></head><body><div>About 9 results</div><h2>Sponsored Links</h2><ol>" & Ad(1) & Ad(2) & "</ol>" & Results, 0))
        Assert.Equal({"Ad 1", "Ad 2"}, page.PageAds.Select(Function(a) a.Title))
        Assert.Equal({1L, 2L}, page.PageAds.Select(Function(a) a.Position))
        Assert.Equal({"www.shop1.com", "www.shop2.com"}, page.PageAds.Select(Function(a) a.URLLine))
        Assert.Equal("http://www.shop2.com/", page.PageAds(1).DestinationURL)
        Assert.Equal(2, page.AdWords.Count)
        Dim second = page.AdWords(1)
        Assert.Equal({"Ad 2", "First line 2", "Second line 2", "www.shop2.com", "http://www.shop2.com/"}, {second.Title, second.TextLine1, second.TextLine2, second.URLLine, second.DestinationURL})
        Assert.Equal(2L, second.Position)
    End Sub

    <Fact>
    Public Sub EmptyTextBetweenMarkersIsFound()
        ' With False, the empty text between the first pair of markers is returned. The default
        ' call returns "<b>".
        Assert.Equal("", StringFromTo("<b></b> and <b>bold</b>", "<b>", "</b>", False))
        Assert.Equal("<b>", StringFromTo("<b></b> and <b>bold</b>", "<b>", "</b>"))
    End Sub

    <Fact>
    Public Sub RejectsTruncatedPage()
        Dim page As New GoogleSearchPage
        ' The page ends inside a tag.
        Assert.False(page.ParseFromHTML("<html><head><title>cats - Google Search</title></head><body><div>About 3 results</div><ol><li cl", 0))
        Assert.Equal("Incomplete HTML", page.ParseErrorDetails)
    End Sub

End Class
